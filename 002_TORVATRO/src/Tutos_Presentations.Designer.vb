<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tutos_Presentations
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox_tutos = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(15, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tutorial presentations (double-click to open)"
        '
        'ListBox_tutos
        '
        Me.ListBox_tutos.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListBox_tutos.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListBox_tutos.Location = New System.Drawing.Point(15, 32)
        Me.ListBox_tutos.Name = "ListBox_tutos"
        Me.ListBox_tutos.Size = New System.Drawing.Size(400, 250)
        Me.ListBox_tutos.TabIndex = 1
        '
        'Tutos_Presentations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 295)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox_tutos)
        Me.Name = "Tutos_Presentations"
        Me.Text = "Tutorials and presentations"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox_tutos As System.Windows.Forms.ListBox
End Class

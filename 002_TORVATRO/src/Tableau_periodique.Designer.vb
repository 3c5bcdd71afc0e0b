<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Tableau_periodique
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
        Me.Panel_table = New System.Windows.Forms.Panel()
        Me.lbl_element = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Panel_table
        '
        Me.Panel_table.Location = New System.Drawing.Point(10, 10)
        Me.Panel_table.Name = "Panel_table"
        Me.Panel_table.Size = New System.Drawing.Size(770, 370)
        Me.Panel_table.TabIndex = 0
        '
        'lbl_element
        '
        Me.lbl_element.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lbl_element.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_element.Location = New System.Drawing.Point(10, 385)
        Me.lbl_element.Name = "lbl_element"
        Me.lbl_element.Size = New System.Drawing.Size(770, 25)
        Me.lbl_element.TabIndex = 1
        Me.lbl_element.Text = "Click an element"
        '
        'Tableau_periodique
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(790, 420)
        Me.Controls.Add(Me.Panel_table)
        Me.Controls.Add(Me.lbl_element)
        Me.Name = "Tableau_periodique"
        Me.Text = "Periodic Table of the Elements"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_table As System.Windows.Forms.Panel
    Friend WithEvents lbl_element As System.Windows.Forms.Label
End Class

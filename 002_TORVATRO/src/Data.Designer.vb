<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Data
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
        Me.ListBox_examples = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox_phases = New System.Windows.Forms.ListBox()
        Me.btn_add_phases = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(15, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Examples (double-click to open)"
        '
        'ListBox_examples
        '
        Me.ListBox_examples.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListBox_examples.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListBox_examples.Location = New System.Drawing.Point(15, 32)
        Me.ListBox_examples.Name = "ListBox_examples"
        Me.ListBox_examples.Size = New System.Drawing.Size(300, 250)
        Me.ListBox_examples.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(330, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Phases database"
        '
        'ListBox_phases
        '
        Me.ListBox_phases.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListBox_phases.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListBox_phases.Location = New System.Drawing.Point(330, 32)
        Me.ListBox_phases.Name = "ListBox_phases"
        Me.ListBox_phases.Size = New System.Drawing.Size(300, 250)
        Me.ListBox_phases.TabIndex = 3
        '
        'btn_add_phases
        '
        Me.btn_add_phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_phases.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_phases.Location = New System.Drawing.Point(330, 290)
        Me.btn_add_phases.Name = "btn_add_phases"
        Me.btn_add_phases.Size = New System.Drawing.Size(160, 30)
        Me.btn_add_phases.TabIndex = 4
        Me.btn_add_phases.Text = "Add phases (xml)..."
        '
        'Data
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(645, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox_examples)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox_phases)
        Me.Controls.Add(Me.btn_add_phases)
        Me.Name = "Data"
        Me.Text = "Examples and phases database"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox_examples As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox_phases As System.Windows.Forms.ListBox
    Friend WithEvents btn_add_phases As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class import_EB3D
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
        Me.NUD_stepZ = New System.Windows.Forms.NumericUpDown()
        Me.btn_add_sections = New System.Windows.Forms.Button()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.btn_import = New System.Windows.Forms.Button()
        Me.ListBox_sections = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Step between sections Z (um)"
        '
        'NUD_stepZ
        '
        Me.NUD_stepZ.DecimalPlaces = 3
        Me.NUD_stepZ.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_stepZ.Location = New System.Drawing.Point(220, 15)
        Me.NUD_stepZ.Name = "NUD_stepZ"
        Me.NUD_stepZ.Size = New System.Drawing.Size(150, 22)
        Me.NUD_stepZ.TabIndex = 1
        '
        'btn_add_sections
        '
        Me.btn_add_sections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_sections.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_sections.Location = New System.Drawing.Point(15, 50)
        Me.btn_add_sections.Name = "btn_add_sections"
        Me.btn_add_sections.Size = New System.Drawing.Size(120, 30)
        Me.btn_add_sections.TabIndex = 2
        Me.btn_add_sections.Text = "Add sections (ctf)..."
        '
        'btn_clear
        '
        Me.btn_clear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_clear.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_clear.Location = New System.Drawing.Point(145, 50)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(120, 30)
        Me.btn_clear.TabIndex = 3
        Me.btn_clear.Text = "Clear"
        '
        'btn_import
        '
        Me.btn_import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_import.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_import.Location = New System.Drawing.Point(275, 50)
        Me.btn_import.Name = "btn_import"
        Me.btn_import.Size = New System.Drawing.Size(120, 30)
        Me.btn_import.TabIndex = 4
        Me.btn_import.Text = "Import"
        '
        'ListBox_sections
        '
        Me.ListBox_sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListBox_sections.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListBox_sections.Location = New System.Drawing.Point(15, 90)
        Me.ListBox_sections.Name = "ListBox_sections"
        Me.ListBox_sections.Size = New System.Drawing.Size(400, 200)
        Me.ListBox_sections.TabIndex = 5
        '
        'import_EB3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 300)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUD_stepZ)
        Me.Controls.Add(Me.btn_add_sections)
        Me.Controls.Add(Me.btn_clear)
        Me.Controls.Add(Me.btn_import)
        Me.Controls.Add(Me.ListBox_sections)
        Me.Name = "import_EB3D"
        Me.Text = "3D Electron BackScatter Diffraction import"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUD_stepZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_add_sections As System.Windows.Forms.Button
    Friend WithEvents btn_clear As System.Windows.Forms.Button
    Friend WithEvents btn_import As System.Windows.Forms.Button
    Friend WithEvents ListBox_sections As System.Windows.Forms.ListBox
End Class

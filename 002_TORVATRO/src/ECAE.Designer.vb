<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ECAE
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
        Me.NUD_Phi = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_Psi = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_passes = New System.Windows.Forms.NumericUpDown()
        Me.btn_compute = New System.Windows.Forms.Button()
        Me.lbl_strain = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Channel angle Phi (deg)"
        '
        'NUD_Phi
        '
        Me.NUD_Phi.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Phi.Value = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Phi.Location = New System.Drawing.Point(220, 15)
        Me.NUD_Phi.Name = "NUD_Phi"
        Me.NUD_Phi.Size = New System.Drawing.Size(150, 22)
        Me.NUD_Phi.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(15, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Outer corner angle Psi (deg)"
        '
        'NUD_Psi
        '
        Me.NUD_Psi.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Psi.Location = New System.Drawing.Point(220, 45)
        Me.NUD_Psi.Name = "NUD_Psi"
        Me.NUD_Psi.Size = New System.Drawing.Size(150, 22)
        Me.NUD_Psi.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label3.Location = New System.Drawing.Point(15, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Number of passes"
        '
        'NUD_passes
        '
        Me.NUD_passes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_passes.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NUD_passes.Location = New System.Drawing.Point(220, 75)
        Me.NUD_passes.Name = "NUD_passes"
        Me.NUD_passes.Size = New System.Drawing.Size(150, 22)
        Me.NUD_passes.TabIndex = 5
        '
        'btn_compute
        '
        Me.btn_compute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_compute.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_compute.Location = New System.Drawing.Point(15, 110)
        Me.btn_compute.Name = "btn_compute"
        Me.btn_compute.Size = New System.Drawing.Size(120, 30)
        Me.btn_compute.TabIndex = 6
        Me.btn_compute.Text = "Compute"
        '
        'lbl_strain
        '
        Me.lbl_strain.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_strain.Location = New System.Drawing.Point(15, 150)
        Me.lbl_strain.Name = "lbl_strain"
        Me.lbl_strain.Size = New System.Drawing.Size(360, 40)
        Me.lbl_strain.TabIndex = 7
        Me.lbl_strain.Text = ""
        '
        'ECAE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(390, 200)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUD_Phi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NUD_Psi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NUD_passes)
        Me.Controls.Add(Me.btn_compute)
        Me.Controls.Add(Me.lbl_strain)
        Me.Name = "ECAE"
        Me.Text = "Equal Channel Angular Extrusion"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUD_Phi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NUD_Psi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NUD_passes As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_compute As System.Windows.Forms.Button
    Friend WithEvents lbl_strain As System.Windows.Forms.Label
End Class

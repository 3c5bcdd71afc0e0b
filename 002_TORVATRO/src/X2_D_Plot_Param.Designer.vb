<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class X2_D_Plot_Param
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
        Me.NUD_maxlevel = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_minlevel = New System.Windows.Forms.NumericUpDown()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btn_apply = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_Layer_maxlevel = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_Layer_minlevel = New System.Windows.Forms.NumericUpDown()
        Me.SuspendLayout()
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.NUD_Layer_maxlevel)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Controls.Add(Me.NUD_Layer_minlevel)
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Maximum level"
        '
        'NUD_maxlevel
        '
        Me.NUD_maxlevel.DecimalPlaces = 2
        Me.NUD_maxlevel.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.NUD_maxlevel.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.NUD_maxlevel.Location = New System.Drawing.Point(170, 15)
        Me.NUD_maxlevel.Name = "NUD_maxlevel"
        Me.NUD_maxlevel.Size = New System.Drawing.Size(120, 22)
        Me.NUD_maxlevel.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(15, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Minimum level"
        '
        'NUD_minlevel
        '
        Me.NUD_minlevel.DecimalPlaces = 2
        Me.NUD_minlevel.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.NUD_minlevel.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.NUD_minlevel.Location = New System.Drawing.Point(170, 45)
        Me.NUD_minlevel.Name = "NUD_minlevel"
        Me.NUD_minlevel.Size = New System.Drawing.Size(120, 22)
        Me.NUD_minlevel.TabIndex = 3
        '
        'Panel8
        '
        Me.Panel8.Location = New System.Drawing.Point(5, 75)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 65)
        Me.Panel8.TabIndex = 4
        '
        'btn_apply
        '
        Me.btn_apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_apply.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_apply.Location = New System.Drawing.Point(15, 150)
        Me.btn_apply.Name = "btn_apply"
        Me.btn_apply.Size = New System.Drawing.Size(120, 30)
        Me.btn_apply.TabIndex = 5
        Me.btn_apply.Text = "Apply"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label3.Location = New System.Drawing.Point(10, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Layer maximum"
        '
        'NUD_Layer_maxlevel
        '
        Me.NUD_Layer_maxlevel.DecimalPlaces = 2
        Me.NUD_Layer_maxlevel.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.NUD_Layer_maxlevel.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.NUD_Layer_maxlevel.Location = New System.Drawing.Point(165, 5)
        Me.NUD_Layer_maxlevel.Name = "NUD_Layer_maxlevel"
        Me.NUD_Layer_maxlevel.Size = New System.Drawing.Size(120, 22)
        Me.NUD_Layer_maxlevel.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label4.Location = New System.Drawing.Point(10, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Layer minimum"
        '
        'NUD_Layer_minlevel
        '
        Me.NUD_Layer_minlevel.DecimalPlaces = 2
        Me.NUD_Layer_minlevel.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.NUD_Layer_minlevel.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.NUD_Layer_minlevel.Location = New System.Drawing.Point(165, 35)
        Me.NUD_Layer_minlevel.Name = "NUD_Layer_minlevel"
        Me.NUD_Layer_minlevel.Size = New System.Drawing.Size(120, 22)
        Me.NUD_Layer_minlevel.TabIndex = 9
        '
        'X2_D_Plot_Param
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(310, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUD_maxlevel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NUD_minlevel)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.btn_apply)
        Me.Name = "X2_D_Plot_Param"
        Me.Text = "2-D pattern plot levels"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUD_maxlevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NUD_minlevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btn_apply As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NUD_Layer_maxlevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_Layer_minlevel As System.Windows.Forms.NumericUpDown
End Class

Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.Label291.BackColor = System.Drawing.Color.Transparent
        Me.Label291.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label291.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label291.Location = New System.Drawing.Point(27, 34)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(47, 15)
        Me.Label291.TabIndex = 152
        Me.Label291.Text = "[X,Y,Z]:"
        '
        'NUD_angleaxis_V
        '
        Me.NUD_angleaxis_V.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_angleaxis_V.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_angleaxis_V.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_angleaxis_V.Location = New System.Drawing.Point(132, 57)
        Me.NUD_angleaxis_V.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_angleaxis_V.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_angleaxis_V.Name = "NUD_angleaxis_V"
        Me.NUD_angleaxis_V.Size = New System.Drawing.Size(47, 20)
        Me.NUD_angleaxis_V.TabIndex = 158
        Me.NUD_angleaxis_V.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_angleaxis_V.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label264
        '
        Me.Label264.AutoSize = True
        Me.Label264.BackColor = System.Drawing.Color.Transparent
        Me.Label264.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label264.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label264.Location = New System.Drawing.Point(27, 60)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(49, 15)
        Me.Label264.TabIndex = 152
        Me.Label264.Text = "[u,v,w]:"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.btn_IPF)
        Me.Panel8.Controls.Add(Me.lbl_phasename_IPF)
        Me.Panel8.Controls.Add(Me.RB_IPF_z)
        Me.Panel8.Controls.Add(Me.RB_IPF_y)
        Me.Panel8.Controls.Add(Me.RB_IPF_x)
        Me.Panel8.Controls.Add(Me.NUD_IPF_3)
        Me.Panel8.Controls.Add(Me.NUD_IPF_1)
        Me.Panel8.Controls.Add(Me.NUD_BC_IPF_ratio)
        Me.Panel8.Controls.Add(Me.NUD_IPF_2)
        Me.Panel8.Controls.Add(Me.Button12)
        Me.Panel8.Controls.Add(Me.Label98)
        Me.Panel8.Controls.Add(Me.CB_IPF_allphase)
        Me.Panel8.Controls.Add(Me.CB_BC_IPF)
        Me.Panel8.Controls.Add(Me.IPF_NUDPhase)
        Me.Panel8.Controls.Add(Me.Label93)
        Me.Panel8.Controls.Add(Me.Label94)
        Me.Panel8.Controls.Add(Me.PB_diable)
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(279, 146)
        Me.Panel8.TabIndex = 319
        '
        'btn_IPF
        '
        Me.btn_IPF.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_IPF.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_IPF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_IPF.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_IPF.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_IPF.FlatAppearance.BorderSize = 0
        Me.btn_IPF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_IPF.Location = New System.Drawing.Point(255, 19)
        Me.btn_IPF.Name = "btn_IPF"
        Me.btn_IPF.Size = New System.Drawing.Size(24, 127)
        Me.btn_IPF.TabIndex = 122
        Me.btn_IPF.UseVisualStyleBackColor = False
        '
        'lbl_phasename_IPF
        '
        Me.lbl_phasename_IPF.AutoSize = True
        Me.lbl_phasename_IPF.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename_IPF.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_phasename_IPF.Location = New System.Drawing.Point(110, 98)
        Me.lbl_phasename_IPF.Name = "lbl_phasename_IPF"
        Me.lbl_phasename_IPF.Size = New System.Drawing.Size(82, 15)
        Me.lbl_phasename_IPF.TabIndex = 477
        Me.lbl_phasename_IPF.Text = "Phase Name 1"
        Me.lbl_phasename_IPF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_IPF_z
        '
        Me.RB_IPF_z.AutoSize = True
        Me.RB_IPF_z.Checked = True
        Me.RB_IPF_z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_z.Location = New System.Drawing.Point(168, 29)
        Me.RB_IPF_z.Name = "RB_IPF_z"
        Me.RB_IPF_z.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_z.TabIndex = 148
        Me.RB_IPF_z.TabStop = True
        Me.RB_IPF_z.Text = "Z"
        Me.RB_IPF_z.UseVisualStyleBackColor = True
        '
        'RB_IPF_y
        '
        Me.RB_IPF_y.AutoSize = True
        Me.RB_IPF_y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_y.Location = New System.Drawing.Point(134, 29)
        Me.RB_IPF_y.Name = "RB_IPF_y"
        Me.RB_IPF_y.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_y.TabIndex = 147
        Me.RB_IPF_y.Text = "Y"
        Me.RB_IPF_y.UseVisualStyleBackColor = True
        '
        'RB_IPF_x
        '
        Me.RB_IPF_x.AutoSize = True
        Me.RB_IPF_x.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_x.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_x.Location = New System.Drawing.Point(100, 29)
        Me.RB_IPF_x.Name = "RB_IPF_x"
        Me.RB_IPF_x.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_x.TabIndex = 146
        Me.RB_IPF_x.Text = "X"
        Me.RB_IPF_x.UseVisualStyleBackColor = True
        '
        'NUD_IPF_3
        '
        Me.NUD_IPF_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_IPF_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_IPF_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_IPF_3.Location = New System.Drawing.Point(154, 54)
        Me.NUD_IPF_3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_IPF_3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_IPF_3.Name = "NUD_IPF_3"
        Me.NUD_IPF_3.Size = New System.Drawing.Size(47, 20)
        Me.NUD_IPF_3.TabIndex = 135
        Me.NUD_IPF_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_IPF_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_IPF_1
        '
        Me.NUD_IPF_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_IPF_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_IPF_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_IPF_1.Location = New System.Drawing.Point(40, 54)
        Me.NUD_IPF_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_IPF_1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_IPF_1.Name = "NUD_IPF_1"
        Me.NUD_IPF_1.Size = New System.Drawing.Size(47, 20)
        Me.NUD_IPF_1.TabIndex = 134
        Me.NUD_IPF_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_BC_IPF_ratio
        '
        Me.NUD_BC_IPF_ratio.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BC_IPF_ratio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BC_IPF_ratio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BC_IPF_ratio.Location = New System.Drawing.Point(175, 116)
        Me.NUD_BC_IPF_ratio.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_BC_IPF_ratio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_BC_IPF_ratio.Name = "NUD_BC_IPF_ratio"
        Me.NUD_BC_IPF_ratio.Size = New System.Drawing.Size(55, 20)
        Me.NUD_BC_IPF_ratio.TabIndex = 133
        Me.NUD_BC_IPF_ratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BC_IPF_ratio.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'NUD_IPF_2
        '
        Me.NUD_IPF_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_IPF_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_IPF_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_IPF_2.Location = New System.Drawing.Point(97, 54)
        Me.NUD_IPF_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_IPF_2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_IPF_2.Name = "NUD_IPF_2"
        Me.NUD_IPF_2.Size = New System.Drawing.Size(47, 20)
        Me.NUD_IPF_2.TabIndex = 133
        Me.NUD_IPF_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(154, 93)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(24, 23)
        Me.Button12.TabIndex = 124
        Me.Button12.Text = "Button12"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label98.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label98.Location = New System.Drawing.Point(0, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(279, 19)
        Me.Label98.TabIndex = 42
        Me.Label98.Text = "Inverse Pole Figure Maps"
        '
        'CB_IPF_allphase
        '
        Me.CB_IPF_allphase.AutoSize = True
        Me.CB_IPF_allphase.BackColor = System.Drawing.Color.Transparent
        Me.CB_IPF_allphase.Checked = True
        Me.CB_IPF_allphase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_IPF_allphase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_IPF_allphase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_IPF_allphase.Location = New System.Drawing.Point(110, 80)
        Me.CB_IPF_allphase.Name = "CB_IPF_allphase"
        Me.CB_IPF_allphase.Size = New System.Drawing.Size(80, 19)
        Me.CB_IPF_allphase.TabIndex = 123
        Me.CB_IPF_allphase.Text = "All Phases"
        Me.CB_IPF_allphase.UseVisualStyleBackColor = False
        '
        'CB_BC_IPF
        '
        Me.CB_BC_IPF.AutoSize = True
        Me.CB_BC_IPF.BackColor = System.Drawing.Color.Transparent
        Me.CB_BC_IPF.Checked = True
        Me.CB_BC_IPF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_BC_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BC_IPF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BC_IPF.Location = New System.Drawing.Point(8, 118)
        Me.CB_BC_IPF.Name = "CB_BC_IPF"
        Me.CB_BC_IPF.Size = New System.Drawing.Size(166, 19)
        Me.CB_BC_IPF.TabIndex = 123
        Me.CB_BC_IPF.Text = "% of Band Contrast in BkG"
        Me.CB_BC_IPF.UseVisualStyleBackColor = False
        '
        'IPF_NUDPhase
        '
        Me.IPF_NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.IPF_NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.IPF_NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.IPF_NUDPhase.Location = New System.Drawing.Point(57, 92)
        Me.IPF_NUDPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IPF_NUDPhase.Name = "IPF_NUDPhase"
        Me.IPF_NUDPhase.Size = New System.Drawing.Size(47, 20)
        Me.IPF_NUDPhase.TabIndex = 59
        Me.IPF_NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.IPF_NUDPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label93.Location = New System.Drawing.Point(10, 94)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(42, 15)
        Me.Label93.TabIndex = 88
        Me.Label93.Text = "Phase:"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label94.Location = New System.Drawing.Point(5, 30)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(93, 15)
        Me.Label94.TabIndex = 86
        Me.Label94.Text = "Projection Axis:"
        '
        'PB_diable
        '
        Me.PB_diable.BackgroundImage = My.Resources.Resources.diable
        Me.PB_diable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_diable.ErrorImage = Nothing
        Me.PB_diable.Location = New System.Drawing.Point(180, 13)
        Me.PB_diable.Name = "PB_diable"
        Me.PB_diable.Size = New System.Drawing.Size(71, 129)
        Me.PB_diable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_diable.TabIndex = 145
        Me.PB_diable.TabStop = False
        Me.PB_diable.Visible = False
        '
        'Panel_IPF_Color_Codes
        '
        Me.Panel_IPF_Color_Codes.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.Panel35)
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.Panel34)
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.Label163)
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.btn_open_dir_ipf)
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.TreeView_ipf)
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.Label161)
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.PB_ipfcolorcode)
        Me.Panel_IPF_Color_Codes.Controls.Add(Me.Label162)
        Me.Panel_IPF_Color_Codes.Location = New System.Drawing.Point(3, 338)
        Me.Panel_IPF_Color_Codes.Name = "Panel_IPF_Color_Codes"
        Me.Panel_IPF_Color_Codes.Size = New System.Drawing.Size(279, 469)
        Me.Panel_IPF_Color_Codes.TabIndex = 322
        Me.Panel_IPF_Color_Codes.Visible = False
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel35.Controls.Add(Me.btn_lattice3D)
        Me.Panel35.Controls.Add(Me.Label140)
        Me.Panel35.Location = New System.Drawing.Point(139, 387)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(70, 60)
        Me.Panel35.TabIndex = 321
        Me.Panel35.Visible = False
        '
        'btn_lattice3D
        '
        Me.btn_lattice3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_lattice3D.BackgroundImage = My.Resources.Resources.cube_bleu
        Me.btn_lattice3D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_lattice3D.FlatAppearance.BorderSize = 0
        Me.btn_lattice3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_lattice3D.Location = New System.Drawing.Point(34, 23)
        Me.btn_lattice3D.Name = "btn_lattice3D"
        Me.btn_lattice3D.Size = New System.Drawing.Size(60, 60)
        Me.btn_lattice3D.TabIndex = 125
        Me.btn_lattice3D.UseVisualStyleBackColor = False
        '
        'Label140
        '
        Me.Label140.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label140.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label140.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label140.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label140.Location = New System.Drawing.Point(0, 0)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(70, 19)
        Me.Label140.TabIndex = 42
        Me.Label140.Text = "Lattice 3D"
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel34.Controls.Add(Me.btn_idealdeso)
        Me.Panel34.Controls.Add(Me.Label141)
        Me.Panel34.Location = New System.Drawing.Point(210, 387)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(63, 60)
        Me.Panel34.TabIndex = 320
        Me.Panel34.Visible = False
        '
        'btn_idealdeso
        '
        Me.btn_idealdeso.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_idealdeso.BackgroundImage = My.Resources.Resources.list_numbered_bleu
        Me.btn_idealdeso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_idealdeso.FlatAppearance.BorderSize = 0
        Me.btn_idealdeso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_idealdeso.Location = New System.Drawing.Point(35, 24)
        Me.btn_idealdeso.Name = "btn_idealdeso"
        Me.btn_idealdeso.Size = New System.Drawing.Size(60, 60)
        Me.btn_idealdeso.TabIndex = 125
        Me.btn_idealdeso.UseVisualStyleBackColor = False
        '
        'Label141
        '
        Me.Label141.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label141.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label141.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label141.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label141.Location = New System.Drawing.Point(0, 0)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(63, 19)
        Me.Label141.TabIndex = 42
        Me.Label141.Text = "Components"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.BackColor = System.Drawing.Color.Transparent
        Me.Label163.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label163.Location = New System.Drawing.Point(207, 275)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(58, 15)
        Me.Label163.TabIndex = 393
        Me.Label163.Text = "Open dir."
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label163.Visible = False
        '
        'btn_open_dir_ipf
        '
        Me.btn_open_dir_ipf.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_open_dir_ipf.BackgroundImage = My.Resources.Resources.folder_open_bleu1
        Me.btn_open_dir_ipf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_open_dir_ipf.FlatAppearance.BorderSize = 0
        Me.btn_open_dir_ipf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_open_dir_ipf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_open_dir_ipf.Location = New System.Drawing.Point(215, 291)
        Me.btn_open_dir_ipf.Name = "btn_open_dir_ipf"
        Me.btn_open_dir_ipf.Size = New System.Drawing.Size(45, 45)
        Me.btn_open_dir_ipf.TabIndex = 392
        Me.btn_open_dir_ipf.UseVisualStyleBackColor = False
        Me.btn_open_dir_ipf.Visible = False
        '
        'TreeView_ipf
        '
        Me.TreeView_ipf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView_ipf.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_ipf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_ipf.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.TreeView_ipf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TreeView_ipf.LineColor = System.Drawing.Color.DimGray
        Me.TreeView_ipf.Location = New System.Drawing.Point(4, 312)
        Me.TreeView_ipf.Margin = New System.Windows.Forms.Padding(0)
        Me.TreeView_ipf.Name = "TreeView_ipf"
        Me.TreeView_ipf.Size = New System.Drawing.Size(270, 152)
        Me.TreeView_ipf.TabIndex = 391
        '
        'Label161
        '
        Me.Label161.BackColor = System.Drawing.Color.Transparent
        Me.Label161.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label161.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label161.Location = New System.Drawing.Point(9, 275)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(256, 37)
        Me.Label161.TabIndex = 390
        Me.Label161.Text = "Right click on the color code to save it"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_ipfcolorcode
        '
        Me.PB_ipfcolorcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.PB_ipfcolorcode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_ipfcolorcode.ContextMenuStrip = Me.ContextMenuStrip_colorcode
        Me.PB_ipfcolorcode.Location = New System.Drawing.Point(3, 23)
        Me.PB_ipfcolorcode.Name = "PB_ipfcolorcode"
        Me.PB_ipfcolorcode.Size = New System.Drawing.Size(270, 247)
        Me.PB_ipfcolorcode.TabIndex = 389
        Me.PB_ipfcolorcode.TabStop = False
        '
        'Label162
        '
        Me.Label162.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label162.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label162.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label162.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label162.Location = New System.Drawing.Point(0, 0)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(279, 19)
        Me.Label162.TabIndex = 42
        Me.Label162.Text = "IPF Color Codes"
        '
        'Boundaries
        '
        Me.Boundaries.AutoScroll = True
        Me.Boundaries.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Boundaries.Controls.Add(Me.btn_single_color_bound_layer)
        Me.Boundaries.Controls.Add(Me.Panel_GB_All_Bound)
        Me.Boundaries.Controls.Add(Me.Panel16)
        Me.Boundaries.Controls.Add(Me.Panel13)
        Me.Boundaries.Controls.Add(Me.Panel_GB_Custom)
        Me.Boundaries.Location = New System.Drawing.Point(4, 22)
        Me.Boundaries.Margin = New System.Windows.Forms.Padding(0)
        Me.Boundaries.Name = "Boundaries"
        Me.Boundaries.Size = New System.Drawing.Size(304, 866)
        Me.Boundaries.TabIndex = 5
        Me.Boundaries.Text = "Boundaries"
        '
        'btn_single_color_bound_layer
        '
        Me.btn_single_color_bound_layer.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_single_color_bound_layer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_single_color_bound_layer.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_single_color_bound_layer.FlatAppearance.BorderSize = 0
        Me.btn_single_color_bound_layer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_single_color_bound_layer.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_single_color_bound_layer.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_single_color_bound_layer.Location = New System.Drawing.Point(2, 547)
        Me.btn_single_color_bound_layer.Name = "btn_single_color_bound_layer"
        Me.btn_single_color_bound_layer.Size = New System.Drawing.Size(279, 28)
        Me.btn_single_color_bound_layer.TabIndex = 483
        Me.btn_single_color_bound_layer.Text = "Redraw Single Color Boundary Layers"
        Me.btn_single_color_bound_layer.UseVisualStyleBackColor = False
        '
        'Panel_GB_All_Bound
        '
        Me.Panel_GB_All_Bound.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_All_Bound.Controls.Add(Me.CB_TALLAZA_add_scale)
        Me.Panel_GB_All_Bound.Controls.Add(Me.btn_bound)
        Me.Panel_GB_All_Bound.Controls.Add(Me.Label59)
        Me.Panel_GB_All_Bound.Controls.Add(Me.lbl_GB_All_Bound)
        Me.Panel_GB_All_Bound.Controls.Add(Me.NUD_MaxBoundAngle)
        Me.Panel_GB_All_Bound.Controls.Add(Me.NUD_MinBoundAngle)
        Me.Panel_GB_All_Bound.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_GB_All_Bound.Location = New System.Drawing.Point(3, 3)
        Me.Panel_GB_All_Bound.Name = "Panel_GB_All_Bound"
        Me.Panel_GB_All_Bound.Size = New System.Drawing.Size(279, 77)
        Me.Panel_GB_All_Bound.TabIndex = 318
        '
        'CB_TALLAZA_add_scale
        '
        Me.CB_TALLAZA_add_scale.AutoSize = True
        Me.CB_TALLAZA_add_scale.BackColor = System.Drawing.Color.Transparent
        Me.CB_TALLAZA_add_scale.Checked = True
        Me.CB_TALLAZA_add_scale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TALLAZA_add_scale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TALLAZA_add_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TALLAZA_add_scale.Location = New System.Drawing.Point(11, 48)
        Me.CB_TALLAZA_add_scale.Name = "CB_TALLAZA_add_scale"
        Me.CB_TALLAZA_add_scale.Size = New System.Drawing.Size(80, 19)
        Me.CB_TALLAZA_add_scale.TabIndex = 140
        Me.CB_TALLAZA_add_scale.Text = "Add Scale"
        Me.CB_TALLAZA_add_scale.UseVisualStyleBackColor = False
        '
        'btn_bound
        '
        Me.btn_bound.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_bound.BackgroundImage = CType(resources.GetObject("btn_bound.BackgroundImage"), System.Drawing.Image)
        Me.btn_bound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_bound.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_bound.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_bound.FlatAppearance.BorderSize = 0
        Me.btn_bound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_bound.Location = New System.Drawing.Point(255, 19)
        Me.btn_bound.Name = "btn_bound"
        Me.btn_bound.Size = New System.Drawing.Size(24, 58)
        Me.btn_bound.TabIndex = 122
        Me.btn_bound.UseVisualStyleBackColor = False
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(51, 26)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(196, 15)
        Me.Label59.TabIndex = 86
        Me.Label59.Text = "Min / Max Disorientation Angle (°):"
        '
        'lbl_GB_All_Bound
        '
        Me.lbl_GB_All_Bound.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_GB_All_Bound.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_GB_All_Bound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_GB_All_Bound.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GB_All_Bound.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GB_All_Bound.Location = New System.Drawing.Point(0, 0)
        Me.lbl_GB_All_Bound.Name = "lbl_GB_All_Bound"
        Me.lbl_GB_All_Bound.Size = New System.Drawing.Size(279, 19)
        Me.lbl_GB_All_Bound.TabIndex = 42
        Me.lbl_GB_All_Bound.Text = "All Boundaries Colored"
        '
        'NUD_MaxBoundAngle
        '
        Me.NUD_MaxBoundAngle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxBoundAngle.DecimalPlaces = 1
        Me.NUD_MaxBoundAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxBoundAngle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxBoundAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MaxBoundAngle.Location = New System.Drawing.Point(183, 47)
        Me.NUD_MaxBoundAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxBoundAngle.Name = "NUD_MaxBoundAngle"
        Me.NUD_MaxBoundAngle.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MaxBoundAngle.TabIndex = 134
        Me.NUD_MaxBoundAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxBoundAngle.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_MinBoundAngle
        '
        Me.NUD_MinBoundAngle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinBoundAngle.DecimalPlaces = 1
        Me.NUD_MinBoundAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinBoundAngle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinBoundAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MinBoundAngle.Location = New System.Drawing.Point(117, 47)
        Me.NUD_MinBoundAngle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MinBoundAngle.Name = "NUD_MinBoundAngle"
        Me.NUD_MinBoundAngle.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MinBoundAngle.TabIndex = 133
        Me.NUD_MinBoundAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MinBoundAngle.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel16.Controls.Add(Me.Label43)
        Me.Panel16.Controls.Add(Me.CB_GB_only)
        Me.Panel16.Controls.Add(Me.RB_TALLAZA_CUSTOM_THICKNESS)
        Me.Panel16.Controls.Add(Me.RB_TALLAZA_DEFAUT_THICKNESS)
        Me.Panel16.Controls.Add(Me.btn_colorbar_TALLAZA)
        Me.Panel16.Controls.Add(Me.Label138)
        Me.Panel16.Controls.Add(Me.CB_plot_disor_axes)
        Me.Panel16.Controls.Add(Me.Label73)
        Me.Panel16.Controls.Add(Me.btn_show_phase_bound)
        Me.Panel16.Controls.Add(Me.NUD_Th_phase)
        Me.Panel16.Controls.Add(Me.ComboBoxColoringBG)
        Me.Panel16.Controls.Add(Me.btn_color_phase)
        Me.Panel16.Controls.Add(Me.Label77)
        Me.Panel16.Controls.Add(Me.CB_colorbound_phase)
        Me.Panel16.Controls.Add(Me.Label75)
        Me.Panel16.Controls.Add(Me.NUD_show_phase_bound)
        Me.Panel16.Controls.Add(Me.CB_show_phase_bound)
        Me.Panel16.Controls.Add(Me.Label71)
        Me.Panel16.Controls.Add(Me.CB_nonindexed)
        Me.Panel16.Controls.Add(Me.NUD_sizebound)
        Me.Panel16.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel16.Location = New System.Drawing.Point(2, 372)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(279, 168)
        Me.Panel16.TabIndex = 386
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(174, 128)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(63, 15)
        Me.Label43.TabIndex = 161
        Me.Label43.Text = "Thickness:"
        Me.Label43.Visible = False
        '
        'CB_GB_only
        '
        Me.CB_GB_only.AutoSize = True
        Me.CB_GB_only.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_only.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_only.Location = New System.Drawing.Point(12, 85)
        Me.CB_GB_only.Name = "CB_GB_only"
        Me.CB_GB_only.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GB_only.Size = New System.Drawing.Size(221, 19)
        Me.CB_GB_only.TabIndex = 153
        Me.CB_GB_only.Text = "Boundaries of grains only (all maps)"
        Me.CB_GB_only.UseVisualStyleBackColor = False
        '
        'RB_TALLAZA_CUSTOM_THICKNESS
        '
        Me.RB_TALLAZA_CUSTOM_THICKNESS.AutoSize = True
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TALLAZA_CUSTOM_THICKNESS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Location = New System.Drawing.Point(145, 58)
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Name = "RB_TALLAZA_CUSTOM_THICKNESS"
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Size = New System.Drawing.Size(70, 19)
        Me.RB_TALLAZA_CUSTOM_THICKNESS.TabIndex = 160
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Text = "Custom:"
        Me.RB_TALLAZA_CUSTOM_THICKNESS.UseVisualStyleBackColor = True
        '
        'RB_TALLAZA_DEFAUT_THICKNESS
        '
        Me.RB_TALLAZA_DEFAUT_THICKNESS.AutoSize = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Checked = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TALLAZA_DEFAUT_THICKNESS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Location = New System.Drawing.Point(79, 58)
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Name = "RB_TALLAZA_DEFAUT_THICKNESS"
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Size = New System.Drawing.Size(65, 19)
        Me.RB_TALLAZA_DEFAUT_THICKNESS.TabIndex = 159
        Me.RB_TALLAZA_DEFAUT_THICKNESS.TabStop = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Text = "Default"
        Me.RB_TALLAZA_DEFAUT_THICKNESS.UseVisualStyleBackColor = True
        '
        'btn_colorbar_TALLAZA
        '
        Me.btn_colorbar_TALLAZA.Location = New System.Drawing.Point(75, 30)
        Me.btn_colorbar_TALLAZA.Name = "btn_colorbar_TALLAZA"
        Me.btn_colorbar_TALLAZA.Size = New System.Drawing.Size(188, 19)
        Me.btn_colorbar_TALLAZA.TabIndex = 157
        Me.btn_colorbar_TALLAZA.UseVisualStyleBackColor = True
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        Me.Label138.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label138.Location = New System.Drawing.Point(9, 31)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(57, 15)
        Me.Label138.TabIndex = 156
        Me.Label138.Text = "Colorbar:"
        '
        'CB_plot_disor_axes
        '
        Me.CB_plot_disor_axes.AutoSize = True
        Me.CB_plot_disor_axes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_plot_disor_axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_plot_disor_axes.Location = New System.Drawing.Point(12, 105)
        Me.CB_plot_disor_axes.Name = "CB_plot_disor_axes"
        Me.CB_plot_disor_axes.Size = New System.Drawing.Size(221, 19)
        Me.CB_plot_disor_axes.TabIndex = 155
        Me.CB_plot_disor_axes.Text = "Plot disorientation axes projections"
        Me.CB_plot_disor_axes.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label73.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label73.Location = New System.Drawing.Point(0, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(279, 19)
        Me.Label73.TabIndex = 42
        Me.Label73.Text = "Plotting Options"
        '
        'btn_show_phase_bound
        '
        Me.btn_show_phase_bound.BackColor = System.Drawing.Color.Red
        Me.btn_show_phase_bound.Enabled = False
        Me.btn_show_phase_bound.Location = New System.Drawing.Point(172, 167)
        Me.btn_show_phase_bound.Name = "btn_show_phase_bound"
        Me.btn_show_phase_bound.Size = New System.Drawing.Size(48, 25)
        Me.btn_show_phase_bound.TabIndex = 142
        Me.btn_show_phase_bound.UseVisualStyleBackColor = False
        Me.btn_show_phase_bound.Visible = False
        '
        'NUD_Th_phase
        '
        Me.NUD_Th_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Th_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Th_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Th_phase.Location = New System.Drawing.Point(241, 126)
        Me.NUD_Th_phase.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Th_phase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_phase.Name = "NUD_Th_phase"
        Me.NUD_Th_phase.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Th_phase.TabIndex = 138
        Me.NUD_Th_phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Th_phase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_phase.Visible = False
        '
        'ComboBoxColoringBG
        '
        Me.ComboBoxColoringBG.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringBG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringBG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringBG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringBG.FormattingEnabled = True
        Me.ComboBoxColoringBG.Items.AddRange(New Object() {"Band Contrast", "Band Slope", "M. A. D.", "I. P. F.", "Custom Color..."})
        Me.ComboBoxColoringBG.Location = New System.Drawing.Point(157, 157)
        Me.ComboBoxColoringBG.Name = "ComboBoxColoringBG"
        Me.ComboBoxColoringBG.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringBG.TabIndex = 84
        Me.ComboBoxColoringBG.Visible = False
        '
        'btn_color_phase
        '
        Me.btn_color_phase.BackColor = System.Drawing.Color.Black
        Me.btn_color_phase.Location = New System.Drawing.Point(149, 126)
        Me.btn_color_phase.Name = "btn_color_phase"
        Me.btn_color_phase.Size = New System.Drawing.Size(47, 18)
        Me.btn_color_phase.TabIndex = 137
        Me.btn_color_phase.UseVisualStyleBackColor = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label77.Location = New System.Drawing.Point(152, 163)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(17, 15)
        Me.Label77.TabIndex = 141
        Me.Label77.Text = "in"
        Me.Label77.Visible = False
        '
        'CB_colorbound_phase
        '
        Me.CB_colorbound_phase.AutoSize = True
        Me.CB_colorbound_phase.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbound_phase.Checked = True
        Me.CB_colorbound_phase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_colorbound_phase.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_colorbound_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorbound_phase.Location = New System.Drawing.Point(12, 125)
        Me.CB_colorbound_phase.Name = "CB_colorbound_phase"
        Me.CB_colorbound_phase.Size = New System.Drawing.Size(139, 19)
        Me.CB_colorbound_phase.TabIndex = 136
        Me.CB_colorbound_phase.Text = "Plot Phase bounds in"
        Me.CB_colorbound_phase.UseVisualStyleBackColor = False
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label75.Location = New System.Drawing.Point(10, 60)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(63, 15)
        Me.Label75.TabIndex = 129
        Me.Label75.Text = "Thickness:"
        '
        'NUD_show_phase_bound
        '
        Me.NUD_show_phase_bound.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_show_phase_bound.Enabled = False
        Me.NUD_show_phase_bound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_show_phase_bound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_show_phase_bound.Location = New System.Drawing.Point(106, 160)
        Me.NUD_show_phase_bound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_show_phase_bound.Name = "NUD_show_phase_bound"
        Me.NUD_show_phase_bound.Size = New System.Drawing.Size(40, 20)
        Me.NUD_show_phase_bound.TabIndex = 140
        Me.NUD_show_phase_bound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_show_phase_bound.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_show_phase_bound.Visible = False
        '
        'CB_show_phase_bound
        '
        Me.CB_show_phase_bound.AutoSize = True
        Me.CB_show_phase_bound.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_phase_bound.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_phase_bound.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_phase_bound.Location = New System.Drawing.Point(12, 161)
        Me.CB_show_phase_bound.Name = "CB_show_phase_bound"
        Me.CB_show_phase_bound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_show_phase_bound.Size = New System.Drawing.Size(92, 19)
        Me.CB_show_phase_bound.TabIndex = 139
        Me.CB_show_phase_bound.Text = "Show Phase"
        Me.CB_show_phase_bound.UseVisualStyleBackColor = False
        Me.CB_show_phase_bound.Visible = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label71.Location = New System.Drawing.Point(45, 160)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(107, 15)
        Me.Label71.TabIndex = 83
        Me.Label71.Text = "Background color:"
        Me.Label71.Visible = False
        '
        'CB_nonindexed
        '
        Me.CB_nonindexed.AutoSize = True
        Me.CB_nonindexed.BackColor = System.Drawing.Color.Transparent
        Me.CB_nonindexed.Checked = True
        Me.CB_nonindexed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_nonindexed.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_nonindexed.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_nonindexed.Location = New System.Drawing.Point(12, 145)
        Me.CB_nonindexed.Name = "CB_nonindexed"
        Me.CB_nonindexed.Size = New System.Drawing.Size(188, 19)
        Me.CB_nonindexed.TabIndex = 124
        Me.CB_nonindexed.Text = "Plot Non-Indexed Boundaries"
        Me.CB_nonindexed.UseVisualStyleBackColor = False
        '
        'NUD_sizebound
        '
        Me.NUD_sizebound.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sizebound.Enabled = False
        Me.NUD_sizebound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sizebound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sizebound.Location = New System.Drawing.Point(216, 58)
        Me.NUD_sizebound.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_sizebound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_sizebound.Name = "NUD_sizebound"
        Me.NUD_sizebound.Size = New System.Drawing.Size(47, 20)
        Me.NUD_sizebound.TabIndex = 131
        Me.NUD_sizebound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_sizebound.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.lbl_results_split2)
        Me.Panel13.Controls.Add(Me.CB_TALLAZA_parti_add_scale)
        Me.Panel13.Controls.Add(Me.lbl_results_split)
        Me.Panel13.Controls.Add(Me.Label181)
        Me.Panel13.Controls.Add(Me.NUD_MinAngle_par2)
        Me.Panel13.Controls.Add(Me.CB_split_coherent)
        Me.Panel13.Controls.Add(Me.Label68)
        Me.Panel13.Controls.Add(Me.Label66)
        Me.Panel13.Controls.Add(Me.CB_CSL)
        Me.Panel13.Controls.Add(Me.NUD_axDes_w)
        Me.Panel13.Controls.Add(Me.lbl_split_coherent_tol)
        Me.Panel13.Controls.Add(Me.Label70)
        Me.Panel13.Controls.Add(Me.NUD_axDes_u)
        Me.Panel13.Controls.Add(Me.NUD_split_coherent_tol)
        Me.Panel13.Controls.Add(Me.NUD_AxeTolAng)
        Me.Panel13.Controls.Add(Me.NUD_MaxAngle_par)
        Me.Panel13.Controls.Add(Me.NUD_axDes_v)
        Me.Panel13.Controls.Add(Me.btn_boundpar)
        Me.Panel13.Controls.Add(Me.Label56)
        Me.Panel13.Controls.Add(Me.Label60)
        Me.Panel13.Controls.Add(Me.Label61)
        Me.Panel13.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel13.Location = New System.Drawing.Point(3, 86)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(279, 283)
        Me.Panel13.TabIndex = 319
        '
        'lbl_results_split2
        '
        Me.lbl_results_split2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_results_split2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_results_split2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_results_split2.Location = New System.Drawing.Point(6, 259)
        Me.lbl_results_split2.Name = "lbl_results_split2"
        Me.lbl_results_split2.Size = New System.Drawing.Size(243, 21)
        Me.lbl_results_split2.TabIndex = 145
        '
        'CB_TALLAZA_parti_add_scale
        '
        Me.CB_TALLAZA_parti_add_scale.AutoSize = True
        Me.CB_TALLAZA_parti_add_scale.BackColor = System.Drawing.Color.Transparent
        Me.CB_TALLAZA_parti_add_scale.Checked = True
        Me.CB_TALLAZA_parti_add_scale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TALLAZA_parti_add_scale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TALLAZA_parti_add_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TALLAZA_parti_add_scale.Location = New System.Drawing.Point(19, 143)
        Me.CB_TALLAZA_parti_add_scale.Name = "CB_TALLAZA_parti_add_scale"
        Me.CB_TALLAZA_parti_add_scale.Size = New System.Drawing.Size(80, 19)
        Me.CB_TALLAZA_parti_add_scale.TabIndex = 144
        Me.CB_TALLAZA_parti_add_scale.Text = "Add Scale"
        Me.CB_TALLAZA_parti_add_scale.UseVisualStyleBackColor = False
        '
        'lbl_results_split
        '
        Me.lbl_results_split.BackColor = System.Drawing.Color.Transparent
        Me.lbl_results_split.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_results_split.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_results_split.Location = New System.Drawing.Point(6, 239)
        Me.lbl_results_split.Name = "lbl_results_split"
        Me.lbl_results_split.Size = New System.Drawing.Size(243, 21)
        Me.lbl_results_split.TabIndex = 143
        Me.lbl_results_split.Text = "--> Results Consistent/Inconsistent: -"
        '
        'Label181
        '
        Me.Label181.BackColor = System.Drawing.Color.Transparent
        Me.Label181.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label181.Location = New System.Drawing.Point(6, 206)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(243, 31)
        Me.Label181.TabIndex = 142
        Me.Label181.Text = "--> Setup the kernel size for GB normals in ""Bound. Adv."" tab"
        '
        'NUD_MinAngle_par2
        '
        Me.NUD_MinAngle_par2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinAngle_par2.DecimalPlaces = 1
        Me.NUD_MinAngle_par2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinAngle_par2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinAngle_par2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MinAngle_par2.Location = New System.Drawing.Point(122, 53)
        Me.NUD_MinAngle_par2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MinAngle_par2.Name = "NUD_MinAngle_par2"
        Me.NUD_MinAngle_par2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MinAngle_par2.TabIndex = 141
        Me.NUD_MinAngle_par2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MinAngle_par2.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'CB_split_coherent
        '
        Me.CB_split_coherent.AutoSize = True
        Me.CB_split_coherent.BackColor = System.Drawing.Color.Transparent
        Me.CB_split_coherent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_split_coherent.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_split_coherent.Location = New System.Drawing.Point(19, 162)
        Me.CB_split_coherent.Name = "CB_split_coherent"
        Me.CB_split_coherent.Size = New System.Drawing.Size(216, 19)
        Me.CB_split_coherent.TabIndex = 139
        Me.CB_split_coherent.Text = "Split Consistent/Inconsistent twins"
        Me.CB_split_coherent.UseVisualStyleBackColor = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(48, 25)
        Me.Label68.Margin = New System.Windows.Forms.Padding(0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(19, 20)
        Me.Label68.TabIndex = 137
        Me.Label68.Text = "S"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(19, 28)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(27, 15)
        Me.Label66.TabIndex = 135
        Me.Label66.Text = "CSL"
        '
        'CB_CSL
        '
        Me.CB_CSL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_CSL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_CSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CSL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_CSL.FormattingEnabled = True
        Me.CB_CSL.Location = New System.Drawing.Point(70, 25)
        Me.CB_CSL.Name = "CB_CSL"
        Me.CB_CSL.Size = New System.Drawing.Size(150, 21)
        Me.CB_CSL.TabIndex = 136
        '
        'NUD_axDes_w
        '
        Me.NUD_axDes_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_w.DecimalPlaces = 3
        Me.NUD_axDes_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axDes_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_w.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_w.Location = New System.Drawing.Point(157, 98)
        Me.NUD_axDes_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_w.Name = "NUD_axDes_w"
        Me.NUD_axDes_w.Size = New System.Drawing.Size(63, 20)
        Me.NUD_axDes_w.TabIndex = 132
        Me.NUD_axDes_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_split_coherent_tol
        '
        Me.lbl_split_coherent_tol.AutoSize = True
        Me.lbl_split_coherent_tol.BackColor = System.Drawing.Color.Transparent
        Me.lbl_split_coherent_tol.Enabled = False
        Me.lbl_split_coherent_tol.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_split_coherent_tol.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_split_coherent_tol.Location = New System.Drawing.Point(35, 185)
        Me.lbl_split_coherent_tol.Name = "lbl_split_coherent_tol"
        Me.lbl_split_coherent_tol.Size = New System.Drawing.Size(115, 15)
        Me.lbl_split_coherent_tol.TabIndex = 129
        Me.lbl_split_coherent_tol.Text = "Tolerance Angle (°):"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(10, 124)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(141, 15)
        Me.Label70.TabIndex = 129
        Me.Label70.Text = "Axis Tolerance Angle (°):"
        '
        'NUD_axDes_u
        '
        Me.NUD_axDes_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_u.DecimalPlaces = 3
        Me.NUD_axDes_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axDes_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_u.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_u.Location = New System.Drawing.Point(19, 98)
        Me.NUD_axDes_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_u.Name = "NUD_axDes_u"
        Me.NUD_axDes_u.Size = New System.Drawing.Size(63, 20)
        Me.NUD_axDes_u.TabIndex = 131
        Me.NUD_axDes_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_split_coherent_tol
        '
        Me.NUD_split_coherent_tol.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_split_coherent_tol.DecimalPlaces = 1
        Me.NUD_split_coherent_tol.Enabled = False
        Me.NUD_split_coherent_tol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_split_coherent_tol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_split_coherent_tol.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_split_coherent_tol.Location = New System.Drawing.Point(157, 183)
        Me.NUD_split_coherent_tol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_split_coherent_tol.Name = "NUD_split_coherent_tol"
        Me.NUD_split_coherent_tol.Size = New System.Drawing.Size(63, 20)
        Me.NUD_split_coherent_tol.TabIndex = 128
        Me.NUD_split_coherent_tol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_split_coherent_tol.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
    End Sub
End Class

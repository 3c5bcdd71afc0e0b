Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        NUD_PF1_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.BackColor = Color.Transparent
        Label5.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label5.ForeColor = Color.DodgerBlue
        Label5.Location = New Point(9, 29)
        Label5.Name = "Label5"
        Label5.Size = New Size(62, 15)
        Label5.TabIndex = 519
        Label5.Text = "HKL PF 1:"
        '
        'Panel10
        '
        Panel10.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel10.Controls.Add(NUD_wulf_ax3)
        Panel10.Controls.Add(NUD_wulf_ax2)
        Panel10.Controls.Add(NUD_wulf_ax1)
        Panel10.Controls.Add(NUD_wulf_rot)
        Panel10.Controls.Add(NUD_taille_wulf)
        Panel10.Controls.Add(Label33)
        Panel10.Controls.Add(CB_Wulf)
        Panel10.Controls.Add(Label4)
        Panel10.Controls.Add(Label51)
        Panel10.Controls.Add(Label50)
        Panel10.Location = New Point(3, 262)
        Panel10.Name = "Panel10"
        Panel10.Size = New Size(419, 110)
        Panel10.TabIndex = 518
        '
        'NUD_wulf_ax3
        '
        NUD_wulf_ax3.BackColor = Color.DodgerBlue
        NUD_wulf_ax3.BorderStyle = BorderStyle.FixedSingle
        NUD_wulf_ax3.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_wulf_ax3.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_wulf_ax3.Location = New Point(252, 79)
        NUD_wulf_ax3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_wulf_ax3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_wulf_ax3.Name = "NUD_wulf_ax3"
        NUD_wulf_ax3.Size = New Size(48, 20)
        NUD_wulf_ax3.TabIndex = 518
        NUD_wulf_ax3.TextAlign = HorizontalAlignment.Center
        '
        'NUD_wulf_ax2
        '
        NUD_wulf_ax2.BackColor = Color.DodgerBlue
        NUD_wulf_ax2.BorderStyle = BorderStyle.FixedSingle
        NUD_wulf_ax2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_wulf_ax2.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_wulf_ax2.Location = New Point(198, 79)
        NUD_wulf_ax2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_wulf_ax2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_wulf_ax2.Name = "NUD_wulf_ax2"
        NUD_wulf_ax2.Size = New Size(48, 20)
        NUD_wulf_ax2.TabIndex = 518
        NUD_wulf_ax2.TextAlign = HorizontalAlignment.Center
        NUD_wulf_ax2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_wulf_ax1
        '
        NUD_wulf_ax1.BackColor = Color.DodgerBlue
        NUD_wulf_ax1.BorderStyle = BorderStyle.FixedSingle
        NUD_wulf_ax1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_wulf_ax1.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_wulf_ax1.Location = New Point(144, 79)
        NUD_wulf_ax1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_wulf_ax1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_wulf_ax1.Name = "NUD_wulf_ax1"
        NUD_wulf_ax1.Size = New Size(48, 20)
        NUD_wulf_ax1.TabIndex = 518
        NUD_wulf_ax1.TextAlign = HorizontalAlignment.Center
        '
        'NUD_wulf_rot
        '
        NUD_wulf_rot.BackColor = Color.DodgerBlue
        NUD_wulf_rot.BorderStyle = BorderStyle.FixedSingle
        NUD_wulf_rot.DecimalPlaces = 1
        NUD_wulf_rot.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_wulf_rot.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_wulf_rot.Location = New Point(206, 53)
        NUD_wulf_rot.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_wulf_rot.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_wulf_rot.Name = "NUD_wulf_rot"
        NUD_wulf_rot.Size = New Size(94, 20)
        NUD_wulf_rot.TabIndex = 517
        NUD_wulf_rot.TextAlign = HorizontalAlignment.Center
        NUD_wulf_rot.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_taille_wulf
        '
        NUD_taille_wulf.BackColor = Color.DodgerBlue
        NUD_taille_wulf.BorderStyle = BorderStyle.FixedSingle
        NUD_taille_wulf.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_taille_wulf.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_taille_wulf.Location = New Point(249, 27)
        NUD_taille_wulf.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        NUD_taille_wulf.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_taille_wulf.Name = "NUD_taille_wulf"
        NUD_taille_wulf.Size = New Size(51, 20)
        NUD_taille_wulf.TabIndex = 325
        NUD_taille_wulf.TextAlign = HorizontalAlignment.Center
        NUD_taille_wulf.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label33
        '
        Label33.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label33.Dock = DockStyle.Top
        Label33.FlatStyle = FlatStyle.Flat
        Label33.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label33.ForeColor = Color.GreenYellow
        Label33.Location = New Point(0, 0)
        Label33.Name = "Label33"
        Label33.Size = New Size(419, 19)
        Label33.TabIndex = 42
        Label33.Text = "Wulff Net Options"
        Label33.TextAlign = ContentAlignment.MiddleLeft
        '
        'CB_Wulf
        '
        CB_Wulf.AutoSize = True
        CB_Wulf.Checked = True
        CB_Wulf.CheckState = CheckState.Checked
        CB_Wulf.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        CB_Wulf.ForeColor = Color.DodgerBlue
        CB_Wulf.Location = New Point(17, 26)
        CB_Wulf.Name = "CB_Wulf"
        CB_Wulf.Size = New Size(86, 19)
        CB_Wulf.TabIndex = 516
        CB_Wulf.Text = "Show Wulf"
        CB_Wulf.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label4.ForeColor = Color.DodgerBlue
        Label4.Location = New Point(151, 27)
        Label4.Name = "Label4"
        Label4.Size = New Size(92, 15)
        Label4.TabIndex = 324
        Label4.Text = "Line Thickness:"
        '
        'Label51
        '
        Label51.AutoSize = True
        Label51.BackColor = Color.Transparent
        Label51.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label51.ForeColor = Color.DodgerBlue
        Label51.Location = New Point(10, 79)
        Label51.Name = "Label51"
        Label51.Size = New Size(133, 15)
        Label51.TabIndex = 321
        Label51.Text = "Wulff Net Rotation Axis:"
        '
        'Label50
        '
        Label50.AutoSize = True
        Label50.BackColor = Color.Transparent
        Label50.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label50.ForeColor = Color.DodgerBlue
        Label50.Location = New Point(42, 53)
        Label50.Name = "Label50"
        Label50.Size = New Size(158, 15)
        Label50.TabIndex = 323
        Label50.Text = "Wulff Net Rotation Angle (°):"
        '
        'RB_Equal_Area
        '
        RB_Equal_Area.AutoSize = True
        RB_Equal_Area.Font = New Font("Candara", 9.75!)
        RB_Equal_Area.ForeColor = Color.DodgerBlue
        RB_Equal_Area.Location = New Point(196, 26)
        RB_Equal_Area.Name = "RB_Equal_Area"
        RB_Equal_Area.Size = New Size(84, 19)
        RB_Equal_Area.TabIndex = 517
        RB_Equal_Area.Text = "Equal Area"
        RB_Equal_Area.UseVisualStyleBackColor = True
        RB_Equal_Area.Visible = False
        '
        'RB_stereo
        '
        RB_stereo.AutoSize = True
        RB_stereo.Checked = True
        RB_stereo.Font = New Font("Candara", 9.75!)
        RB_stereo.ForeColor = Color.DodgerBlue
        RB_stereo.Location = New Point(286, 28)
        RB_stereo.Name = "RB_stereo"
        RB_stereo.Size = New Size(104, 19)
        RB_stereo.TabIndex = 517
        RB_stereo.TabStop = True
        RB_stereo.Text = "Stereographic"
        RB_stereo.UseVisualStyleBackColor = True
        RB_stereo.Visible = False
        '
        'CB_draw_faces
        '
        CB_draw_faces.AutoSize = True
        CB_draw_faces.Checked = True
        CB_draw_faces.CheckState = CheckState.Checked
        CB_draw_faces.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        CB_draw_faces.ForeColor = Color.DodgerBlue
        CB_draw_faces.Location = New Point(16, 54)
        CB_draw_faces.Name = "CB_draw_faces"
        CB_draw_faces.Size = New Size(88, 19)
        CB_draw_faces.TabIndex = 515
        CB_draw_faces.Text = "Draw Faces"
        CB_draw_faces.UseVisualStyleBackColor = True
        '
        'Panel68
        '
        Panel68.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel68.Controls.Add(lbl_system)
        Panel68.Controls.Add(Label20)
        Panel68.Controls.Add(lbl_phase_ga)
        Panel68.Controls.Add(lbl_phase_be)
        Panel68.Controls.Add(lbl_phase_al)
        Panel68.Controls.Add(lbl_phase_a)
        Panel68.Controls.Add(lbl_phase_b)
        Panel68.Controls.Add(lbl_phase_c)
        Panel68.Controls.Add(lbl_phase_name)
        Panel68.Controls.Add(lbl_phase_spg)
        Panel68.Controls.Add(Label34)
        Panel68.Controls.Add(btn_choose_phase)
        Panel68.Controls.Add(Label306)
        Panel68.Controls.Add(Label324)
        Panel68.Controls.Add(Label307)
        Panel68.Controls.Add(Label308)
        Panel68.Controls.Add(Label309)
        Panel68.Controls.Add(Label311)
        Panel68.Controls.Add(Label310)
        Panel68.Location = New Point(3, 3)
        Panel68.Name = "Panel68"
        Panel68.Size = New Size(419, 278)
        Panel68.TabIndex = 514
        '
        'lbl_phase_ga
        '
        lbl_phase_ga.AutoSize = True
        lbl_phase_ga.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_ga.ForeColor = Color.GreenYellow
        lbl_phase_ga.Location = New Point(109, 218)
        lbl_phase_ga.Name = "lbl_phase_ga"
        lbl_phase_ga.Size = New Size(29, 17)
        lbl_phase_ga.TabIndex = 520
        lbl_phase_ga.Text = "229"
        '
        'lbl_phase_be
        '
        lbl_phase_be.AutoSize = True
        lbl_phase_be.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_be.ForeColor = Color.GreenYellow
        lbl_phase_be.Location = New Point(109, 195)
        lbl_phase_be.Name = "lbl_phase_be"
        lbl_phase_be.Size = New Size(29, 17)
        lbl_phase_be.TabIndex = 520
        lbl_phase_be.Text = "229"
        '
        'lbl_phase_al
        '
        lbl_phase_al.AutoSize = True
        lbl_phase_al.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_al.ForeColor = Color.GreenYellow
        lbl_phase_al.Location = New Point(109, 172)
        lbl_phase_al.Name = "lbl_phase_al"
        lbl_phase_al.Size = New Size(29, 17)
        lbl_phase_al.TabIndex = 520
        lbl_phase_al.Text = "229"
        '
        'lbl_phase_a
        '
        lbl_phase_a.AutoSize = True
        lbl_phase_a.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_a.ForeColor = Color.GreenYellow
        lbl_phase_a.Location = New Point(109, 103)
        lbl_phase_a.Name = "lbl_phase_a"
        lbl_phase_a.Size = New Size(29, 17)
        lbl_phase_a.TabIndex = 520
        lbl_phase_a.Text = "229"
        '
        'lbl_phase_b
        '
        lbl_phase_b.AutoSize = True
        lbl_phase_b.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_b.ForeColor = Color.GreenYellow
        lbl_phase_b.Location = New Point(109, 126)
        lbl_phase_b.Name = "lbl_phase_b"
        lbl_phase_b.Size = New Size(29, 17)
        lbl_phase_b.TabIndex = 520
        lbl_phase_b.Text = "229"
        '
        'lbl_phase_c
        '
        lbl_phase_c.AutoSize = True
        lbl_phase_c.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_c.ForeColor = Color.GreenYellow
        lbl_phase_c.Location = New Point(109, 149)
        lbl_phase_c.Name = "lbl_phase_c"
        lbl_phase_c.Size = New Size(29, 17)
        lbl_phase_c.TabIndex = 520
        lbl_phase_c.Text = "229"
        '
        'lbl_phase_name
        '
        lbl_phase_name.AutoSize = True
        lbl_phase_name.Font = New Font("Segoe UI Semibold", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_name.ForeColor = Color.GreenYellow
        lbl_phase_name.Location = New Point(158, 35)
        lbl_phase_name.Name = "lbl_phase_name"
        lbl_phase_name.Size = New Size(37, 21)
        lbl_phase_name.TabIndex = 520
        lbl_phase_name.Text = "229"
        '
        'lbl_phase_spg
        '
        lbl_phase_spg.AutoSize = True
        lbl_phase_spg.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbl_phase_spg.ForeColor = Color.GreenYellow
        lbl_phase_spg.Location = New Point(109, 241)
        lbl_phase_spg.Name = "lbl_phase_spg"
        lbl_phase_spg.Size = New Size(29, 17)
        lbl_phase_spg.TabIndex = 520
        lbl_phase_spg.Text = "229"
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label34.ForeColor = Color.DodgerBlue
        Label34.Location = New Point(34, 241)
        Label34.Name = "Label34"
        Label34.Size = New Size(70, 17)
        Label34.TabIndex = 517
        Label34.Text = "Sp. Group:"
        '
        'btn_choose_phase
        '
        btn_choose_phase.BackColor = Color.DodgerBlue
        btn_choose_phase.BackgroundImageLayout = ImageLayout.Center
        btn_choose_phase.FlatAppearance.BorderSize = 0
        btn_choose_phase.FlatStyle = FlatStyle.Flat
        btn_choose_phase.Font = New Font("Segoe UI Semibold", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_choose_phase.ForeColor = Color.White
        btn_choose_phase.Location = New Point(9, 26)
        btn_choose_phase.Name = "btn_choose_phase"
        btn_choose_phase.Size = New Size(138, 40)
        btn_choose_phase.TabIndex = 515
        btn_choose_phase.Text = " Choose Phasis"
        btn_choose_phase.UseVisualStyleBackColor = False
        '
        'Label306
        '
        Label306.AutoSize = True
        Label306.Font = New Font("Symbol", 11.25!, FontStyle.Regular, GraphicsUnit.Point, CType(2, Byte))
        Label306.ForeColor = Color.DodgerBlue
        Label306.Location = New Point(85, 218)
        Label306.Name = "Label306"
        Label306.Size = New Size(19, 19)
        Label306.TabIndex = 337
        Label306.Text = "g:"
        '
        'Label324
        '
        Label324.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label324.Dock = DockStyle.Top
        Label324.FlatStyle = FlatStyle.Flat
        Label324.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label324.ForeColor = Color.GreenYellow
        Label324.Location = New Point(0, 0)
        Label324.Name = "Label324"
        Label324.Size = New Size(419, 19)
        Label324.TabIndex = 42
        Label324.Text = "Lattice parameters"
        Label324.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label307
        '
        Label307.AutoSize = True
        Label307.Font = New Font("Symbol", 11.25!, FontStyle.Regular, GraphicsUnit.Point, CType(2, Byte))
        Label307.ForeColor = Color.DodgerBlue
        Label307.Location = New Point(83, 195)
        Label307.Name = "Label307"
        Label307.Size = New Size(21, 19)
        Label307.TabIndex = 337
        Label307.Text = "b:"
        '
        'Label308
        '
        Label308.AutoSize = True
        Label308.Font = New Font("Symbol", 11.25!, FontStyle.Regular, GraphicsUnit.Point, CType(2, Byte))
        Label308.ForeColor = Color.DodgerBlue
        Label308.Location = New Point(81, 172)
        Label308.Name = "Label308"
        Label308.Size = New Size(23, 19)
        Label308.TabIndex = 337
        Label308.Text = "a:"
        '
        'Label309
        '
        Label309.AutoSize = True
        Label309.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label309.ForeColor = Color.DodgerBlue
        Label309.Location = New Point(87, 149)
        Label309.Name = "Label309"
        Label309.Size = New Size(17, 17)
        Label309.TabIndex = 337
        Label309.Text = "c:"
        '
        'Label311
        '
        Label311.AutoSize = True
        Label311.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label311.ForeColor = Color.DodgerBlue
        Label311.Location = New Point(86, 103)
        Label311.Name = "Label311"
        Label311.Size = New Size(18, 17)
        Label311.TabIndex = 337
        Label311.Text = "a:"
        '
        'Label310
        '
        Label310.AutoSize = True
        Label310.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label310.ForeColor = Color.DodgerBlue
        Label310.Location = New Point(85, 126)
        Label310.Name = "Label310"
        Label310.Size = New Size(19, 17)
        Label310.TabIndex = 337
        Label310.Text = "b:"
        '
        'Panel_Texture_Hexa_Conv
        '
        Panel_Texture_Hexa_Conv.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Texture_Hexa_Conv.BackgroundImageLayout = ImageLayout.Stretch
        Panel_Texture_Hexa_Conv.Controls.Add(btn_Y_A)
        Panel_Texture_Hexa_Conv.Controls.Add(btn_X_A)
        Panel_Texture_Hexa_Conv.Controls.Add(RB_y_in_a)
        Panel_Texture_Hexa_Conv.Controls.Add(RB_x_in_a)
        Panel_Texture_Hexa_Conv.Controls.Add(Label_Texture_Hexa_Conv)
        Panel_Texture_Hexa_Conv.Enabled = False
        Panel_Texture_Hexa_Conv.Location = New Point(3, 284)
        Panel_Texture_Hexa_Conv.Name = "Panel_Texture_Hexa_Conv"
        Panel_Texture_Hexa_Conv.Size = New Size(419, 80)
        Panel_Texture_Hexa_Conv.TabIndex = 405
        '
        'btn_Y_A
        '
        btn_Y_A.BackColor = Color.Transparent
        btn_Y_A.BackgroundImage = My.Resources.Resources.X_A
        btn_Y_A.BackgroundImageLayout = ImageLayout.Zoom
        btn_Y_A.FlatAppearance.BorderSize = 0
        btn_Y_A.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        btn_Y_A.FlatAppearance.MouseOverBackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        btn_Y_A.FlatStyle = FlatStyle.Flat
        btn_Y_A.Location = New Point(162, 24)
        btn_Y_A.Name = "btn_Y_A"
        btn_Y_A.Size = New Size(50, 50)
        btn_Y_A.TabIndex = 128
        btn_Y_A.UseVisualStyleBackColor = False
        '
        'btn_X_A
        '
        btn_X_A.BackColor = Color.Transparent
        btn_X_A.BackgroundImage = My.Resources.Resources.Y_A
        btn_X_A.BackgroundImageLayout = ImageLayout.Zoom
        btn_X_A.FlatAppearance.BorderSize = 0
        btn_X_A.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        btn_X_A.FlatAppearance.MouseOverBackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        btn_X_A.FlatStyle = FlatStyle.Flat
        btn_X_A.Location = New Point(67, 24)
        btn_X_A.Name = "btn_X_A"
        btn_X_A.Size = New Size(50, 50)
        btn_X_A.TabIndex = 128
        btn_X_A.UseVisualStyleBackColor = False
        '
        'RB_y_in_a
        '
        RB_y_in_a.AutoSize = True
        RB_y_in_a.Font = New Font("Candara", 9.75!)
        RB_y_in_a.Location = New Point(143, 46)
        RB_y_in_a.Name = "RB_y_in_a"
        RB_y_in_a.Size = New Size(14, 13)
        RB_y_in_a.TabIndex = 127
        RB_y_in_a.UseVisualStyleBackColor = True
        '
        'RB_x_in_a
        '
        RB_x_in_a.AutoSize = True
        RB_x_in_a.Checked = True
        RB_x_in_a.Font = New Font("Candara", 9.75!)
        RB_x_in_a.Location = New Point(48, 46)
        RB_x_in_a.Name = "RB_x_in_a"
        RB_x_in_a.Size = New Size(14, 13)
        RB_x_in_a.TabIndex = 126
        RB_x_in_a.TabStop = True
        RB_x_in_a.UseVisualStyleBackColor = True
        '
        'Label_Texture_Hexa_Conv
        '
        Label_Texture_Hexa_Conv.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label_Texture_Hexa_Conv.Dock = DockStyle.Top
        Label_Texture_Hexa_Conv.FlatStyle = FlatStyle.Flat
        Label_Texture_Hexa_Conv.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label_Texture_Hexa_Conv.ForeColor = Color.GreenYellow
        Label_Texture_Hexa_Conv.Location = New Point(0, 0)
        Label_Texture_Hexa_Conv.Name = "Label_Texture_Hexa_Conv"
        Label_Texture_Hexa_Conv.Size = New Size(419, 19)
        Label_Texture_Hexa_Conv.TabIndex = 42
        Label_Texture_Hexa_Conv.Text = "Hexagonal Convention"
        '
        'CB_show_lattice
        '
        CB_show_lattice.AutoSize = True
        CB_show_lattice.BackColor = Color.Transparent
        CB_show_lattice.Checked = True
        CB_show_lattice.CheckState = CheckState.Checked
        CB_show_lattice.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        CB_show_lattice.ForeColor = Color.DodgerBlue
        CB_show_lattice.Location = New Point(16, 29)
        CB_show_lattice.Name = "CB_show_lattice"
        CB_show_lattice.Size = New Size(98, 19)
        CB_show_lattice.TabIndex = 404
        CB_show_lattice.Text = "Show Lattice"
        CB_show_lattice.UseVisualStyleBackColor = False
        '
        'NUD_phi2
        '
        NUD_phi2.BackColor = Color.DodgerBlue
        NUD_phi2.BorderStyle = BorderStyle.FixedSingle
        NUD_phi2.DecimalPlaces = 1
        NUD_phi2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_phi2.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_phi2.Location = New Point(199, 26)
        NUD_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_phi2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_phi2.Name = "NUD_phi2"
        NUD_phi2.Size = New Size(90, 20)
        NUD_phi2.TabIndex = 154
        NUD_phi2.TextAlign = HorizontalAlignment.Center
        '
        'NUD_phi0
        '
        NUD_phi0.BackColor = Color.DodgerBlue
        NUD_phi0.BorderStyle = BorderStyle.FixedSingle
        NUD_phi0.DecimalPlaces = 1
        NUD_phi0.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_phi0.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_phi0.Location = New Point(104, 26)
        NUD_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_phi0.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_phi0.Name = "NUD_phi0"
        NUD_phi0.Size = New Size(90, 20)
        NUD_phi0.TabIndex = 153
        NUD_phi0.TextAlign = HorizontalAlignment.Center
        '
        'NUD_phi1
        '
        NUD_phi1.BackColor = Color.DodgerBlue
        NUD_phi1.BorderStyle = BorderStyle.FixedSingle
        NUD_phi1.DecimalPlaces = 1
        NUD_phi1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_phi1.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_phi1.Location = New Point(9, 26)
        NUD_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_phi1.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_phi1.Name = "NUD_phi1"
        NUD_phi1.Size = New Size(90, 20)
        NUD_phi1.TabIndex = 152
        NUD_phi1.TextAlign = HorizontalAlignment.Center
        '
        'FP_Figures_de_Poles
        '
        FP_Figures_de_Poles.AutoScroll = True
        FP_Figures_de_Poles.BackColor = Color.Transparent
        FP_Figures_de_Poles.Controls.Add(PB_FDP_1)
        FP_Figures_de_Poles.Controls.Add(PB_FDP_2)
        FP_Figures_de_Poles.Controls.Add(PB_FDP_3)
        FP_Figures_de_Poles.Location = New Point(444, 9)
        FP_Figures_de_Poles.Name = "FP_Figures_de_Poles"
        FP_Figures_de_Poles.Size = New Size(316, 950)
        FP_Figures_de_Poles.TabIndex = 0
        '
        'PB_FDP_1
        '
        PB_FDP_1.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_FDP_1.Location = New Point(3, 3)
        PB_FDP_1.Name = "PB_FDP_1"
        PB_FDP_1.Size = New Size(310, 310)
        PB_FDP_1.TabIndex = 0
        PB_FDP_1.TabStop = False
        '
        'PB_FDP_2
        '
        PB_FDP_2.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_FDP_2.Location = New Point(3, 319)
        PB_FDP_2.Name = "PB_FDP_2"
        PB_FDP_2.Size = New Size(310, 310)
        PB_FDP_2.TabIndex = 1
        PB_FDP_2.TabStop = False
        '
        'PB_FDP_3
        '
        PB_FDP_3.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_FDP_3.Location = New Point(3, 635)
        PB_FDP_3.Name = "PB_FDP_3"
        PB_FDP_3.Size = New Size(310, 310)
        PB_FDP_3.TabIndex = 2
        PB_FDP_3.TabStop = False
        '
        'FP_Inverse_Figures_de_Poles
        '
        FP_Inverse_Figures_de_Poles.AutoScroll = True
        FP_Inverse_Figures_de_Poles.BackColor = Color.Transparent
        FP_Inverse_Figures_de_Poles.Controls.Add(PB_IPF_1)
        FP_Inverse_Figures_de_Poles.Controls.Add(PB_IPF_2)
        FP_Inverse_Figures_de_Poles.Controls.Add(PB_IPF_3)
        FP_Inverse_Figures_de_Poles.Location = New Point(765, 9)
        FP_Inverse_Figures_de_Poles.Name = "FP_Inverse_Figures_de_Poles"
        FP_Inverse_Figures_de_Poles.Size = New Size(316, 950)
        FP_Inverse_Figures_de_Poles.TabIndex = 1
        '
        'PB_IPF_1
        '
        PB_IPF_1.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_IPF_1.Location = New Point(3, 3)
        PB_IPF_1.Name = "PB_IPF_1"
        PB_IPF_1.Size = New Size(310, 310)
        PB_IPF_1.TabIndex = 1
        PB_IPF_1.TabStop = False
        '
        'PB_IPF_2
        '
        PB_IPF_2.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_IPF_2.Location = New Point(3, 319)
        PB_IPF_2.Name = "PB_IPF_2"
        PB_IPF_2.Size = New Size(310, 310)
        PB_IPF_2.TabIndex = 2
        PB_IPF_2.TabStop = False
        '
        'PB_IPF_3
        '
        PB_IPF_3.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_IPF_3.Location = New Point(3, 635)
        PB_IPF_3.Name = "PB_IPF_3"
        PB_IPF_3.Size = New Size(310, 310)
        PB_IPF_3.TabIndex = 3
        PB_IPF_3.TabStop = False
        '
        'FlowLayoutPanel1
        '
        FlowLayoutPanel1.AllowDrop = True
        FlowLayoutPanel1.AutoScroll = True
        FlowLayoutPanel1.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        FlowLayoutPanel1.Controls.Add(Pict_ODF_1)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_2)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_3)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_4)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_5)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_6)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_7)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_8)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_9)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_10)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_11)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_12)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_13)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_14)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_15)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_16)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_17)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_18)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_19)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_20)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_21)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_22)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_23)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_24)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_25)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_26)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_27)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_28)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_29)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_30)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_31)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_32)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_33)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_34)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_35)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_36)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_37)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_38)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_39)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_40)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_41)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_42)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_43)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_44)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_45)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_46)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_47)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_48)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_49)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_50)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_51)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_52)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_53)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_54)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_55)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_56)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_57)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_58)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_59)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_60)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_61)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_62)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_63)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_64)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_65)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_66)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_67)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_68)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_69)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_70)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_71)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_72)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_73)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_74)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_75)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_76)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_77)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_78)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_79)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_80)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_81)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_82)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_83)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_84)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_85)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_86)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_87)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_88)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_89)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_90)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_91)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_92)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_93)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_94)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_95)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_96)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_97)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_98)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_99)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_100)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_101)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_102)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_103)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_104)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_105)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_106)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_107)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_108)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_109)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_110)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_111)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_112)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_113)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_114)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_115)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_116)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_117)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_118)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_119)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_120)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_121)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_122)
        FlowLayoutPanel1.Controls.Add(Pict_ODF_Ref_Sys)
        FlowLayoutPanel1.Location = New Point(1086, 9)
        FlowLayoutPanel1.Margin = New Padding(0)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        FlowLayoutPanel1.Size = New Size(553, 950)
        FlowLayoutPanel1.TabIndex = 397
        '
        'Pict_ODF_1
        '
        Pict_ODF_1.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_1.Location = New Point(3, 3)
        Pict_ODF_1.Name = "Pict_ODF_1"
        Pict_ODF_1.Size = New Size(100, 50)
        Pict_ODF_1.TabIndex = 347
        Pict_ODF_1.TabStop = False
        '
        'Pict_ODF_2
        '
        Pict_ODF_2.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_2.Location = New Point(109, 3)
        Pict_ODF_2.Name = "Pict_ODF_2"
        Pict_ODF_2.Size = New Size(100, 50)
        Pict_ODF_2.TabIndex = 348
        Pict_ODF_2.TabStop = False
        '
        'Pict_ODF_3
        '
        Pict_ODF_3.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_3.Location = New Point(215, 3)
        Pict_ODF_3.Name = "Pict_ODF_3"
        Pict_ODF_3.Size = New Size(100, 50)
        Pict_ODF_3.TabIndex = 349
        Pict_ODF_3.TabStop = False
        '
        'Pict_ODF_4
        '
        Pict_ODF_4.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_4.Location = New Point(321, 3)
        Pict_ODF_4.Name = "Pict_ODF_4"
        Pict_ODF_4.Size = New Size(100, 50)
        Pict_ODF_4.TabIndex = 350
        Pict_ODF_4.TabStop = False
        '
        'Pict_ODF_5
        '
        Pict_ODF_5.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_5.Location = New Point(427, 3)
        Pict_ODF_5.Name = "Pict_ODF_5"
        Pict_ODF_5.Size = New Size(100, 50)
        Pict_ODF_5.TabIndex = 351
        Pict_ODF_5.TabStop = False
        '
        'Pict_ODF_6
        '
        Pict_ODF_6.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_6.Location = New Point(3, 59)
        Pict_ODF_6.Name = "Pict_ODF_6"
        Pict_ODF_6.Size = New Size(100, 50)
        Pict_ODF_6.TabIndex = 352
        Pict_ODF_6.TabStop = False
        '
        'Pict_ODF_7
        '
        Pict_ODF_7.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_7.Location = New Point(109, 59)
        Pict_ODF_7.Name = "Pict_ODF_7"
        Pict_ODF_7.Size = New Size(100, 50)
        Pict_ODF_7.TabIndex = 353
        Pict_ODF_7.TabStop = False
        '
        'Pict_ODF_8
        '
        Pict_ODF_8.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_8.Location = New Point(215, 59)
        Pict_ODF_8.Name = "Pict_ODF_8"
        Pict_ODF_8.Size = New Size(100, 50)
        Pict_ODF_8.TabIndex = 354
        Pict_ODF_8.TabStop = False
        '
        'Pict_ODF_9
        '
        Pict_ODF_9.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_9.Location = New Point(321, 59)
        Pict_ODF_9.Name = "Pict_ODF_9"
        Pict_ODF_9.Size = New Size(100, 50)
        Pict_ODF_9.TabIndex = 355
        Pict_ODF_9.TabStop = False
        '
        'Pict_ODF_10
        '
        Pict_ODF_10.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_10.Location = New Point(427, 59)
        Pict_ODF_10.Name = "Pict_ODF_10"
        Pict_ODF_10.Size = New Size(100, 50)
        Pict_ODF_10.TabIndex = 356
        Pict_ODF_10.TabStop = False
        '
        'Pict_ODF_11
        '
        Pict_ODF_11.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_11.Location = New Point(3, 115)
        Pict_ODF_11.Name = "Pict_ODF_11"
        Pict_ODF_11.Size = New Size(100, 50)
        Pict_ODF_11.TabIndex = 357
        Pict_ODF_11.TabStop = False
        '
        'Pict_ODF_12
        '
        Pict_ODF_12.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_12.Location = New Point(109, 115)
        Pict_ODF_12.Name = "Pict_ODF_12"
        Pict_ODF_12.Size = New Size(100, 50)
        Pict_ODF_12.TabIndex = 358
        Pict_ODF_12.TabStop = False
        '
        'Pict_ODF_13
        '
        Pict_ODF_13.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_13.Location = New Point(215, 115)
        Pict_ODF_13.Name = "Pict_ODF_13"
        Pict_ODF_13.Size = New Size(100, 50)
        Pict_ODF_13.TabIndex = 359
        Pict_ODF_13.TabStop = False
        '
        'Pict_ODF_14
        '
        Pict_ODF_14.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_14.Location = New Point(321, 115)
        Pict_ODF_14.Name = "Pict_ODF_14"
        Pict_ODF_14.Size = New Size(100, 50)
        Pict_ODF_14.TabIndex = 360
        Pict_ODF_14.TabStop = False
        '
        'Pict_ODF_15
        '
        Pict_ODF_15.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_15.Location = New Point(427, 115)
        Pict_ODF_15.Name = "Pict_ODF_15"
        Pict_ODF_15.Size = New Size(100, 50)
        Pict_ODF_15.TabIndex = 361
        Pict_ODF_15.TabStop = False
        '
        'Pict_ODF_16
        '
        Pict_ODF_16.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_16.Location = New Point(3, 171)
        Pict_ODF_16.Name = "Pict_ODF_16"
        Pict_ODF_16.Size = New Size(100, 50)
        Pict_ODF_16.TabIndex = 362
        Pict_ODF_16.TabStop = False
        '
        'Pict_ODF_17
        '
        Pict_ODF_17.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_17.Location = New Point(109, 171)
        Pict_ODF_17.Name = "Pict_ODF_17"
        Pict_ODF_17.Size = New Size(100, 50)
        Pict_ODF_17.TabIndex = 363
        Pict_ODF_17.TabStop = False
        '
        'Pict_ODF_18
        '
        Pict_ODF_18.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_18.Location = New Point(215, 171)
        Pict_ODF_18.Name = "Pict_ODF_18"
        Pict_ODF_18.Size = New Size(100, 50)
        Pict_ODF_18.TabIndex = 364
        Pict_ODF_18.TabStop = False
        '
        'Pict_ODF_19
        '
        Pict_ODF_19.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_19.Location = New Point(321, 171)
        Pict_ODF_19.Name = "Pict_ODF_19"
        Pict_ODF_19.Size = New Size(100, 50)
        Pict_ODF_19.TabIndex = 365
        Pict_ODF_19.TabStop = False
        '
        'Pict_ODF_20
        '
        Pict_ODF_20.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_20.Location = New Point(427, 171)
        Pict_ODF_20.Name = "Pict_ODF_20"
        Pict_ODF_20.Size = New Size(100, 50)
        Pict_ODF_20.TabIndex = 366
        Pict_ODF_20.TabStop = False
        '
        'Pict_ODF_21
        '
        Pict_ODF_21.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_21.Location = New Point(3, 227)
        Pict_ODF_21.Name = "Pict_ODF_21"
        Pict_ODF_21.Size = New Size(100, 50)
        Pict_ODF_21.TabIndex = 367
        Pict_ODF_21.TabStop = False
        '
        'Pict_ODF_22
        '
        Pict_ODF_22.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_22.Location = New Point(109, 227)
        Pict_ODF_22.Name = "Pict_ODF_22"
        Pict_ODF_22.Size = New Size(100, 50)
        Pict_ODF_22.TabIndex = 368
        Pict_ODF_22.TabStop = False
        '
        'Pict_ODF_23
        '
        Pict_ODF_23.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_23.Location = New Point(215, 227)
        Pict_ODF_23.Name = "Pict_ODF_23"
        Pict_ODF_23.Size = New Size(100, 50)
        Pict_ODF_23.TabIndex = 369
        Pict_ODF_23.TabStop = False
        '
        'Pict_ODF_24
        '
        Pict_ODF_24.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_24.Location = New Point(321, 227)
        Pict_ODF_24.Name = "Pict_ODF_24"
        Pict_ODF_24.Size = New Size(100, 50)
        Pict_ODF_24.TabIndex = 370
        Pict_ODF_24.TabStop = False
        '
        'Pict_ODF_25
        '
        Pict_ODF_25.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_25.Location = New Point(427, 227)
        Pict_ODF_25.Name = "Pict_ODF_25"
        Pict_ODF_25.Size = New Size(100, 50)
        Pict_ODF_25.TabIndex = 371
        Pict_ODF_25.TabStop = False
        '
        'Pict_ODF_26
        '
        Pict_ODF_26.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_26.Location = New Point(3, 283)
        Pict_ODF_26.Name = "Pict_ODF_26"
        Pict_ODF_26.Size = New Size(100, 50)
        Pict_ODF_26.TabIndex = 372
        Pict_ODF_26.TabStop = False
        '
        'Pict_ODF_27
        '
        Pict_ODF_27.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_27.Location = New Point(109, 283)
        Pict_ODF_27.Name = "Pict_ODF_27"
        Pict_ODF_27.Size = New Size(100, 50)
        Pict_ODF_27.TabIndex = 373
        Pict_ODF_27.TabStop = False
        '
        'Pict_ODF_28
        '
        Pict_ODF_28.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_28.Location = New Point(215, 283)
        Pict_ODF_28.Name = "Pict_ODF_28"
        Pict_ODF_28.Size = New Size(100, 50)
        Pict_ODF_28.TabIndex = 374
        Pict_ODF_28.TabStop = False
        '
        'Pict_ODF_29
        '
        Pict_ODF_29.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_29.Location = New Point(321, 283)
        Pict_ODF_29.Name = "Pict_ODF_29"
        Pict_ODF_29.Size = New Size(100, 50)
        Pict_ODF_29.TabIndex = 375
        Pict_ODF_29.TabStop = False
        '
        'Pict_ODF_30
        '
        Pict_ODF_30.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_30.Location = New Point(427, 283)
        Pict_ODF_30.Name = "Pict_ODF_30"
        Pict_ODF_30.Size = New Size(100, 50)
        Pict_ODF_30.TabIndex = 376
        Pict_ODF_30.TabStop = False
        '
        'Pict_ODF_31
        '
        Pict_ODF_31.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_31.Location = New Point(3, 339)
        Pict_ODF_31.Name = "Pict_ODF_31"
        Pict_ODF_31.Size = New Size(100, 50)
        Pict_ODF_31.TabIndex = 377
        Pict_ODF_31.TabStop = False
        '
        'Pict_ODF_32
        '
        Pict_ODF_32.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_32.Location = New Point(109, 339)
        Pict_ODF_32.Name = "Pict_ODF_32"
        Pict_ODF_32.Size = New Size(100, 50)
        Pict_ODF_32.TabIndex = 378
        Pict_ODF_32.TabStop = False
        '
        'Pict_ODF_33
        '
        Pict_ODF_33.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_33.Location = New Point(215, 339)
        Pict_ODF_33.Name = "Pict_ODF_33"
        Pict_ODF_33.Size = New Size(100, 50)
        Pict_ODF_33.TabIndex = 379
        Pict_ODF_33.TabStop = False
        '
        'Pict_ODF_34
        '
        Pict_ODF_34.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_34.Location = New Point(321, 339)
        Pict_ODF_34.Name = "Pict_ODF_34"
        Pict_ODF_34.Size = New Size(100, 50)
        Pict_ODF_34.TabIndex = 380
        Pict_ODF_34.TabStop = False
        '
        'Pict_ODF_35
        '
        Pict_ODF_35.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_35.Location = New Point(427, 339)
        Pict_ODF_35.Name = "Pict_ODF_35"
        Pict_ODF_35.Size = New Size(100, 50)
        Pict_ODF_35.TabIndex = 381
        Pict_ODF_35.TabStop = False
        '
        'Pict_ODF_36
        '
        Pict_ODF_36.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_36.Location = New Point(3, 395)
        Pict_ODF_36.Name = "Pict_ODF_36"
        Pict_ODF_36.Size = New Size(100, 50)
        Pict_ODF_36.TabIndex = 382
        Pict_ODF_36.TabStop = False
        '
        'Pict_ODF_37
        '
        Pict_ODF_37.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_37.Location = New Point(109, 395)
        Pict_ODF_37.Name = "Pict_ODF_37"
        Pict_ODF_37.Size = New Size(100, 50)
        Pict_ODF_37.TabIndex = 383
        Pict_ODF_37.TabStop = False
        '
        'Pict_ODF_38
        '
        Pict_ODF_38.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_38.Location = New Point(215, 395)
        Pict_ODF_38.Name = "Pict_ODF_38"
        Pict_ODF_38.Size = New Size(100, 50)
        Pict_ODF_38.TabIndex = 384
        Pict_ODF_38.TabStop = False
        '
        'Pict_ODF_39
        '
        Pict_ODF_39.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_39.Location = New Point(321, 395)
        Pict_ODF_39.Name = "Pict_ODF_39"
        Pict_ODF_39.Size = New Size(100, 50)
        Pict_ODF_39.TabIndex = 385
        Pict_ODF_39.TabStop = False
        '
        'Pict_ODF_40
        '
        Pict_ODF_40.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Pict_ODF_40.Location = New Point(427, 395)
        Pict_ODF_40.Name = "Pict_ODF_40"
        Pict_ODF_40.Size = New Size(100, 50)
        Pict_ODF_40.TabIndex = 386
        Pict_ODF_40.TabStop = False
        '
        'Pict_ODF_41
        '
        Pict_ODF_41.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
    End Sub

End Class

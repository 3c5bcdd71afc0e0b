Imports System.Windows.Forms.DataVisualization.Charting

Partial Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Label74.Location = New System.Drawing.Point(41, 130)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(159, 15)
        Label74.TabIndex = 480
        Label74.Text = "Strain rate sensitivity (1/m):"
        '
        'btn_Add
        '
        btn_Add.BackColor = Color.Transparent
        btn_Add.BackgroundImage = My.Resources.Resources.plus_bleu
        btn_Add.BackgroundImageLayout = ImageLayout.Center
        btn_Add.FlatAppearance.BorderSize = 0
        btn_Add.FlatStyle = FlatStyle.Flat
        btn_Add.ForeColor = Color.White
        btn_Add.Location = New System.Drawing.Point(8, 398)
        btn_Add.Name = "btn_Add"
        btn_Add.Size = New System.Drawing.Size(55, 55)
        btn_Add.TabIndex = 251
        btn_Add.UseVisualStyleBackColor = False
        '
        'btn_load_plasticity
        '
        btn_load_plasticity.BackColor = Color.Transparent
        btn_load_plasticity.BackgroundImage = My.Resources.Resources.box_add_bleu
        btn_load_plasticity.BackgroundImageLayout = ImageLayout.Center
        btn_load_plasticity.FlatAppearance.BorderSize = 0
        btn_load_plasticity.FlatStyle = FlatStyle.Flat
        btn_load_plasticity.ForeColor = Color.White
        btn_load_plasticity.Location = New System.Drawing.Point(285, 78)
        btn_load_plasticity.Name = "btn_load_plasticity"
        btn_load_plasticity.Size = New System.Drawing.Size(44, 44)
        btn_load_plasticity.TabIndex = 252
        btn_load_plasticity.UseVisualStyleBackColor = False
        '
        'btn_remove
        '
        btn_remove.BackColor = Color.Transparent
        btn_remove.BackgroundImage = My.Resources.Resources.bin_bleu
        btn_remove.BackgroundImageLayout = ImageLayout.Center
        btn_remove.FlatAppearance.BorderSize = 0
        btn_remove.FlatStyle = FlatStyle.Flat
        btn_remove.ForeColor = Color.White
        btn_remove.Location = New System.Drawing.Point(144, 398)
        btn_remove.Name = "btn_remove"
        btn_remove.Size = New System.Drawing.Size(55, 55)
        btn_remove.TabIndex = 252
        btn_remove.UseVisualStyleBackColor = False
        '
        'CB_isectwx
        '
        CB_isectwx.AutoSize = True
        CB_isectwx.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        CB_isectwx.ForeColor = Color.DodgerBlue
        CB_isectwx.Location = New System.Drawing.Point(266, 376)
        CB_isectwx.Name = "CB_isectwx"
        CB_isectwx.Size = New System.Drawing.Size(115, 19)
        CB_isectwx.TabIndex = 345
        CB_isectwx.Text = "isectwx Twining"
        CB_isectwx.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = Color.DodgerBlue
        Label1.Location = New System.Drawing.Point(69, 421)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(63, 15)
        Label1.TabIndex = 249
        Label1.Text = "Add to list"
        Label1.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = Color.DodgerBlue
        Label40.Location = New System.Drawing.Point(200, 421)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(124, 15)
        Label40.TabIndex = 250
        Label40.Text = "Remove last from list"
        Label40.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Label41.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label41.Dock = DockStyle.Top
        Label41.FlatStyle = FlatStyle.Flat
        Label41.Font = New System.Drawing.Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label41.ForeColor = Color.GreenYellow
        Label41.Location = New System.Drawing.Point(0, 0)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(394, 19)
        Label41.TabIndex = 42
        Label41.Text = "Select Slip Systems"
        Label41.TextAlign = ContentAlignment.MiddleLeft
        '
        'CB_Ideal
        '
        CB_Ideal.BackColor = Color.DodgerBlue
        CB_Ideal.FlatStyle = FlatStyle.Flat
        CB_Ideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        CB_Ideal.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_Ideal.FormattingEnabled = True
        CB_Ideal.Items.AddRange(New Object() {"(111)<110>", "(100)<110>", "(110)<110>", "(110)<100>", "(110)<111>", "(112)<111>", "(123)<111>", "(332)<113>Twin", "(00.1)<12.0>", "(10.0)<12.0>", "(10.1)<12.0>", "(10.1)<21.3>", "(21.2)<21.3>", "(10.2)<10.1>Twin", "(11.1)<11.6>Twin", "(11.2)<11.3>Twin", "(10.1)<10.2>Twin", "(10.3)<30.2>Twin"})
        CB_Ideal.Location = New System.Drawing.Point(72, 375)
        CB_Ideal.Name = "CB_Ideal"
        CB_Ideal.Size = New System.Drawing.Size(176, 21)
        CB_Ideal.TabIndex = 230
        '
        'ListView1
        '
        ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ListView1.ForeColor = System.Drawing.Color.GhostWhite
        ListView1.HideSelection = False
        ListView1.Location = New System.Drawing.Point(8, 461)
        ListView1.Name = "ListView1"
        ListView1.Size = New System.Drawing.Size(379, 116)
        ListView1.TabIndex = 479
        ListView1.UseCompatibleStateImageBehavior = False
        ListView1.View = View.List
        '
        'nud_q4
        '
        nud_q4.BackColor = Color.DodgerBlue
        nud_q4.BorderStyle = BorderStyle.FixedSingle
        nud_q4.DecimalPlaces = 1
        nud_q4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        nud_q4.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        nud_q4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nud_q4.Location = New System.Drawing.Point(260, 288)
        nud_q4.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        nud_q4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nud_q4.Name = "nud_q4"
        nud_q4.Size = New System.Drawing.Size(64, 20)
        nud_q4.TabIndex = 238
        nud_q4.TextAlign = HorizontalAlignment.Center
        nud_q4.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'nud_q3
        '
        nud_q3.BackColor = Color.DodgerBlue
        nud_q3.BorderStyle = BorderStyle.FixedSingle
        nud_q3.DecimalPlaces = 1
        nud_q3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        nud_q3.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        nud_q3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nud_q3.Location = New System.Drawing.Point(181, 288)
        nud_q3.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        nud_q3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nud_q3.Name = "nud_q3"
        nud_q3.Size = New System.Drawing.Size(64, 20)
        nud_q3.TabIndex = 238
        nud_q3.TextAlign = HorizontalAlignment.Center
        nud_q3.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nud_q2
        '
        nud_q2.BackColor = Color.DodgerBlue
        nud_q2.BorderStyle = BorderStyle.FixedSingle
        nud_q2.DecimalPlaces = 1
        nud_q2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        nud_q2.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        nud_q2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nud_q2.Location = New System.Drawing.Point(102, 288)
        nud_q2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        nud_q2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nud_q2.Name = "nud_q2"
        nud_q2.Size = New System.Drawing.Size(64, 20)
        nud_q2.TabIndex = 238
        nud_q2.TextAlign = HorizontalAlignment.Center
        nud_q2.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'nud_q1
        '
        nud_q1.BackColor = Color.DodgerBlue
        nud_q1.BorderStyle = BorderStyle.FixedSingle
        nud_q1.DecimalPlaces = 1
        nud_q1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        nud_q1.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        nud_q1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nud_q1.Location = New System.Drawing.Point(23, 288)
        nud_q1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        nud_q1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nud_q1.Name = "nud_q1"
        nud_q1.Size = New System.Drawing.Size(64, 20)
        nud_q1.TabIndex = 238
        nud_q1.TextAlign = HorizontalAlignment.Center
        nud_q1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label58
        '
        Label58.AutoSize = True
        Label58.BackColor = Color.Transparent
        Label58.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label58.ForeColor = Color.DodgerBlue
        Label58.Location = New System.Drawing.Point(11, 265)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(371, 15)
        Label58.TabIndex = 237
        Label58.Text = "coplanar, colinear, perpendicular and other case hardening param:"
        '
        'NUD_strength
        '
        NUD_strength.BackColor = Color.DodgerBlue
        NUD_strength.BorderStyle = BorderStyle.FixedSingle
        NUD_strength.DecimalPlaces = 2
        NUD_strength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NUD_strength.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_strength.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_strength.Location = New System.Drawing.Point(206, 155)
        NUD_strength.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        NUD_strength.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        NUD_strength.Name = "NUD_strength"
        NUD_strength.Size = New System.Drawing.Size(64, 20)
        NUD_strength.TabIndex = 238
        NUD_strength.TextAlign = HorizontalAlignment.Center
        NUD_strength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.BackColor = Color.Transparent
        Label71.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label71.ForeColor = Color.DodgerBlue
        Label71.Location = New System.Drawing.Point(13, 377)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(54, 15)
        Label71.TabIndex = 237
        Label71.Text = "Families:"
        '
        'Label72
        '
        Label72.AutoSize = True
        Label72.BackColor = Color.Transparent
        Label72.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label72.ForeColor = Color.DodgerBlue
        Label72.Location = New System.Drawing.Point(14, 157)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(186, 15)
        Label72.TabIndex = 237
        Label72.Text = "initial reference strength [MPa]:"
        '
        'Label4
        '
        Label4.BackColor = Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Label4.Dock = DockStyle.Top
        Label4.FlatStyle = FlatStyle.Flat
        Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label4.ForeColor = Color.GreenYellow
        Label4.Location = New System.Drawing.Point(0, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(841, 39)
        Label4.TabIndex = 42
        Label4.Text = "Materials Parameters"
        Label4.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Panel12.BorderStyle = BorderStyle.FixedSingle
        Panel12.Controls.Add(Label53)
        Panel12.Controls.Add(Panel_mat_isotrope)
        Panel12.Controls.Add(btn_load_elasticity)
        Panel12.Controls.Add(Panel_mat_anisotrope)
        Panel12.Controls.Add(RB_mat_el_anisotrope)
        Panel12.Controls.Add(Label52)
        Panel12.Controls.Add(RB_mat_el_isotrope)
        Panel12.Location = New System.Drawing.Point(3, 315)
        Panel12.Name = "Panel12"
        Panel12.Size = New System.Drawing.Size(422, 342)
        Panel12.TabIndex = 499
        '
        'Label53
        '
        Label53.BackColor = Color.Transparent
        Label53.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
        Label53.ForeColor = Color.DodgerBlue
        Label53.Location = New System.Drawing.Point(17, 300)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(270, 23)
        Label53.TabIndex = 518
        Label53.Text = "Load Elasticity file from my previous simulations"
        Label53.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel_mat_isotrope
        '
        Panel_mat_isotrope.BackColor = Color.Transparent
        Panel_mat_isotrope.Controls.Add(Label86)
        Panel_mat_isotrope.Controls.Add(Label85)
        Panel_mat_isotrope.Controls.Add(TB_YOUNG)
        Panel_mat_isotrope.Controls.Add(TB_Poisson)
        Panel_mat_isotrope.Enabled = False
        Panel_mat_isotrope.Location = New System.Drawing.Point(91, 25)
        Panel_mat_isotrope.Name = "Panel_mat_isotrope"
        Panel_mat_isotrope.Size = New System.Drawing.Size(322, 32)
        Panel_mat_isotrope.TabIndex = 520
        '
        'Label86
        '
        Label86.AutoSize = True
        Label86.BackColor = Color.Transparent
        Label86.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
        Label86.ForeColor = Color.DodgerBlue
        Label86.Location = New System.Drawing.Point(183, 8)
        Label86.Name = "Label86"
        Label86.Size = New System.Drawing.Size(80, 15)
        Label86.TabIndex = 520
        Label86.Text = "Poisson ratio:"
        '
        'Label85
        '
        Label85.AutoSize = True
        Label85.BackColor = Color.Transparent
        Label85.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
        Label85.ForeColor = Color.DodgerBlue
        Label85.Location = New System.Drawing.Point(3, 8)
        Label85.Name = "Label85"
        Label85.Size = New System.Drawing.Size(127, 15)
        Label85.TabIndex = 519
        Label85.Text = "Young Modulus (GPa):"
        '
        'TB_YOUNG
        '
        TB_YOUNG.BackColor = Color.DodgerBlue
        TB_YOUNG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_YOUNG.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_YOUNG.Location = New System.Drawing.Point(133, 5)
        TB_YOUNG.Name = "TB_YOUNG"
        TB_YOUNG.Size = New System.Drawing.Size(45, 20)
        TB_YOUNG.TabIndex = 517
        TB_YOUNG.Text = "210"
        TB_YOUNG.TextAlign = HorizontalAlignment.Center
        '
        'TB_Poisson
        '
        TB_Poisson.BackColor = Color.DodgerBlue
        TB_Poisson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_Poisson.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_Poisson.Location = New System.Drawing.Point(269, 5)
        TB_Poisson.Name = "TB_Poisson"
        TB_Poisson.Size = New System.Drawing.Size(49, 20)
        TB_Poisson.TabIndex = 518
        TB_Poisson.Text = "0.33"
        TB_Poisson.TextAlign = HorizontalAlignment.Center
        '
        'btn_load_elasticity
        '
        btn_load_elasticity.BackColor = Color.Transparent
        btn_load_elasticity.BackgroundImage = My.Resources.Resources.box_add_bleu
        btn_load_elasticity.BackgroundImageLayout = ImageLayout.Center
        btn_load_elasticity.FlatAppearance.BorderSize = 0
        btn_load_elasticity.FlatStyle = FlatStyle.Flat
        btn_load_elasticity.ForeColor = Color.White
        btn_load_elasticity.Location = New System.Drawing.Point(293, 289)
        btn_load_elasticity.Name = "btn_load_elasticity"
        btn_load_elasticity.Size = New System.Drawing.Size(44, 44)
        btn_load_elasticity.TabIndex = 517
        btn_load_elasticity.UseVisualStyleBackColor = False
        '
        'Panel_mat_anisotrope
        '
        Panel_mat_anisotrope.BackColor = Color.Transparent
        Panel_mat_anisotrope.Controls.Add(CB_Material)
        Panel_mat_anisotrope.Controls.Add(Panel16)
        Panel_mat_anisotrope.Location = New System.Drawing.Point(16, 80)
        Panel_mat_anisotrope.Name = "Panel_mat_anisotrope"
        Panel_mat_anisotrope.Size = New System.Drawing.Size(363, 206)
        Panel_mat_anisotrope.TabIndex = 519
        '
        'CB_Material
        '
        CB_Material.BackColor = Color.DodgerBlue
        CB_Material.FlatStyle = FlatStyle.Flat
        CB_Material.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        CB_Material.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_Material.FormattingEnabled = True
        CB_Material.Location = New System.Drawing.Point(10, 4)
        CB_Material.Name = "CB_Material"
        CB_Material.Size = New System.Drawing.Size(245, 21)
        CB_Material.TabIndex = 508
        CB_Material.Text = "Materials"
        '
        'Panel16
        '
        Panel16.Controls.Add(Label55)
        Panel16.Controls.Add(Label57)
        Panel16.Controls.Add(Label59)
        Panel16.Controls.Add(Label60)
        Panel16.Controls.Add(Label61)
        Panel16.Controls.Add(Label62)
        Panel16.Controls.Add(Label63)
        Panel16.Controls.Add(Label64)
        Panel16.Controls.Add(Label65)
        Panel16.Controls.Add(Label66)
        Panel16.Controls.Add(Label67)
        Panel16.Controls.Add(Label68)
        Panel16.Controls.Add(Label69)
        Panel16.Controls.Add(TB_vel13)
        Panel16.Controls.Add(TB_vel01)
        Panel16.Controls.Add(TB_vel21)
        Panel16.Controls.Add(TB_vel02)
        Panel16.Controls.Add(TB_vel20)
        Panel16.Controls.Add(TB_vel12)
        Panel16.Controls.Add(TB_vel22)
        Panel16.Controls.Add(TB_vel10)
        Panel16.Controls.Add(TB_vel00)
        Panel16.Controls.Add(TB_vel11)
        Panel16.Controls.Add(TB_vel03)
        Panel16.Controls.Add(TB_vel23)
        Panel16.Controls.Add(TB_vel31)
        Panel16.Controls.Add(TB_vel30)
        Panel16.Controls.Add(TB_vel32)
        Panel16.Controls.Add(TB_vel33)
        Panel16.Controls.Add(TB_vel04)
        Panel16.Controls.Add(TB_vel14)
        Panel16.Controls.Add(TB_vel24)
        Panel16.Controls.Add(TB_vel34)
        Panel16.Controls.Add(TB_vel05)
        Panel16.Controls.Add(TB_vel15)
        Panel16.Controls.Add(TB_vel25)
        Panel16.Controls.Add(TB_vel35)
        Panel16.Controls.Add(TB_vel41)
        Panel16.Controls.Add(TB_vel40)
        Panel16.Controls.Add(TB_vel42)
        Panel16.Controls.Add(TB_vel43)
        Panel16.Controls.Add(TB_vel44)
        Panel16.Controls.Add(TB_vel45)
        Panel16.Controls.Add(TB_vel51)
        Panel16.Controls.Add(TB_vel50)
        Panel16.Controls.Add(TB_vel52)
        Panel16.Controls.Add(TB_vel53)
        Panel16.Controls.Add(TB_vel54)
        Panel16.Controls.Add(TB_vel55)
        Panel16.Location = New System.Drawing.Point(1, 32)
        Panel16.Name = "Panel16"
        Panel16.Size = New System.Drawing.Size(358, 174)
        Panel16.TabIndex = 501
        '
        'Label55
        '
        Label55.AutoSize = True
        Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label55.ForeColor = Color.DodgerBlue
        Label55.Location = New System.Drawing.Point(316, 155)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(19, 13)
        Label55.TabIndex = 498
        Label55.Text = "12"
        Label55.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Label57.AutoSize = True
        Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label57.ForeColor = Color.DodgerBlue
        Label57.Location = New System.Drawing.Point(263, 155)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(19, 13)
        Label57.TabIndex = 497
        Label57.Text = "31"
        Label57.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Label59.AutoSize = True
        Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label59.ForeColor = Color.DodgerBlue
        Label59.Location = New System.Drawing.Point(210, 155)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(19, 13)
        Label59.TabIndex = 496
        Label59.Text = "23"
        Label59.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Label60.AutoSize = True
        Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label60.ForeColor = Color.DodgerBlue
        Label60.Location = New System.Drawing.Point(157, 155)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(19, 13)
        Label60.TabIndex = 495
        Label60.Text = "33"
        Label60.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label61.ForeColor = Color.DodgerBlue
        Label61.Location = New System.Drawing.Point(104, 155)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(19, 13)
        Label61.TabIndex = 494
        Label61.Text = "22"
        Label61.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label62.ForeColor = Color.DodgerBlue
        Label62.Location = New System.Drawing.Point(50, 155)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(19, 13)
        Label62.TabIndex = 493
        Label62.Text = "11"
        Label62.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Label63.AutoSize = True
        Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label63.ForeColor = Color.DodgerBlue
        Label63.Location = New System.Drawing.Point(11, 135)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(19, 13)
        Label63.TabIndex = 492
        Label63.Text = "12"
        Label63.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label64
        '
        Label64.AutoSize = True
        Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label64.ForeColor = Color.DodgerBlue
        Label64.Location = New System.Drawing.Point(11, 114)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(19, 13)
        Label64.TabIndex = 491
        Label64.Text = "31"
        Label64.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Label65.AutoSize = True
        Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label65.ForeColor = Color.DodgerBlue
        Label65.Location = New System.Drawing.Point(11, 93)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(19, 13)
        Label65.TabIndex = 490
        Label65.Text = "23"
        Label65.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label66
        '
        Label66.AutoSize = True
        Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label66.ForeColor = Color.DodgerBlue
        Label66.Location = New System.Drawing.Point(11, 72)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(19, 13)
        Label66.TabIndex = 489
        Label66.Text = "33"
        Label66.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label67.ForeColor = Color.DodgerBlue
        Label67.Location = New System.Drawing.Point(11, 51)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(19, 13)
        Label67.TabIndex = 488
        Label67.Text = "22"
        Label67.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label68.ForeColor = Color.DodgerBlue
        Label68.Location = New System.Drawing.Point(11, 30)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(19, 13)
        Label68.TabIndex = 487
        Label68.Text = "11"
        Label68.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Label69.AutoSize = True
        Label69.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label69.ForeColor = Color.DodgerBlue
        Label69.Location = New System.Drawing.Point(6, 5)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(219, 15)
        Label69.TabIndex = 486
        Label69.Text = "C in Voigt matrix representation (GPa)"
        Label69.TextAlign = ContentAlignment.MiddleCenter
        '
        'TB_vel13
        '
        TB_vel13.BackColor = Color.DodgerBlue
        TB_vel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel13.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel13.Location = New System.Drawing.Point(193, 48)
        TB_vel13.Name = "TB_vel13"
        TB_vel13.Size = New System.Drawing.Size(52, 20)
        TB_vel13.TabIndex = 461
        TB_vel13.Text = "0"
        TB_vel13.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel01
        '
        TB_vel01.BackColor = Color.DodgerBlue
        TB_vel01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel01.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel01.Location = New System.Drawing.Point(87, 27)
        TB_vel01.Name = "TB_vel01"
        TB_vel01.Size = New System.Drawing.Size(52, 20)
        TB_vel01.TabIndex = 457
        TB_vel01.Text = "121.45"
        TB_vel01.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel21
        '
        TB_vel21.BackColor = Color.DodgerBlue
        TB_vel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel21.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel21.Location = New System.Drawing.Point(87, 69)
        TB_vel21.Name = "TB_vel21"
        TB_vel21.Size = New System.Drawing.Size(52, 20)
        TB_vel21.TabIndex = 454
        TB_vel21.Text = "121.45"
        TB_vel21.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel02
        '
        TB_vel02.BackColor = Color.DodgerBlue
        TB_vel02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel02.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel02.Location = New System.Drawing.Point(140, 27)
        TB_vel02.Name = "TB_vel02"
        TB_vel02.Size = New System.Drawing.Size(52, 20)
        TB_vel02.TabIndex = 455
        TB_vel02.Text = "121.45"
        TB_vel02.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel20
        '
        TB_vel20.BackColor = Color.DodgerBlue
        TB_vel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel20.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel20.Location = New System.Drawing.Point(34, 69)
        TB_vel20.Name = "TB_vel20"
        TB_vel20.Size = New System.Drawing.Size(52, 20)
        TB_vel20.TabIndex = 452
        TB_vel20.Text = "121.45"
        TB_vel20.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel12
        '
        TB_vel12.BackColor = Color.DodgerBlue
        TB_vel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel12.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel12.Location = New System.Drawing.Point(140, 48)
        TB_vel12.Name = "TB_vel12"
        TB_vel12.Size = New System.Drawing.Size(52, 20)
        TB_vel12.TabIndex = 456
        TB_vel12.Text = "121.45"
        TB_vel12.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel22
        '
        TB_vel22.BackColor = Color.DodgerBlue
        TB_vel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel22.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel22.Location = New System.Drawing.Point(140, 69)
        TB_vel22.Name = "TB_vel22"
        TB_vel22.Size = New System.Drawing.Size(52, 20)
        TB_vel22.TabIndex = 453
        TB_vel22.Text = "168.09"
        TB_vel22.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel10
        '
        TB_vel10.BackColor = Color.DodgerBlue
        TB_vel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel10.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel10.Location = New System.Drawing.Point(34, 48)
        TB_vel10.Name = "TB_vel10"
        TB_vel10.Size = New System.Drawing.Size(52, 20)
        TB_vel10.TabIndex = 451
        TB_vel10.Text = "121.45"
        TB_vel10.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel00
        '
        TB_vel00.BackColor = Color.DodgerBlue
        TB_vel00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel00.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel00.Location = New System.Drawing.Point(34, 27)
        TB_vel00.Name = "TB_vel00"
        TB_vel00.Size = New System.Drawing.Size(52, 20)
        TB_vel00.TabIndex = 450
        TB_vel00.Text = "168.09"
        TB_vel00.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel11
        '
        TB_vel11.BackColor = Color.DodgerBlue
        TB_vel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel11.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel11.Location = New System.Drawing.Point(87, 48)
        TB_vel11.Name = "TB_vel11"
        TB_vel11.Size = New System.Drawing.Size(52, 20)
        TB_vel11.TabIndex = 458
        TB_vel11.Text = "168.09"
        TB_vel11.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel03
        '
        TB_vel03.BackColor = Color.DodgerBlue
        TB_vel03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel03.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel03.Location = New System.Drawing.Point(193, 27)
        TB_vel03.Name = "TB_vel03"
        TB_vel03.Size = New System.Drawing.Size(52, 20)
        TB_vel03.TabIndex = 460
        TB_vel03.Text = "0"
        TB_vel03.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel23
        '
        TB_vel23.BackColor = Color.DodgerBlue
        TB_vel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel23.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel23.Location = New System.Drawing.Point(193, 69)
        TB_vel23.Name = "TB_vel23"
        TB_vel23.Size = New System.Drawing.Size(52, 20)
        TB_vel23.TabIndex = 459
        TB_vel23.Text = "0"
        TB_vel23.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel31
        '
        TB_vel31.BackColor = Color.DodgerBlue
        TB_vel31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel31.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel31.Location = New System.Drawing.Point(87, 90)
        TB_vel31.Name = "TB_vel31"
        TB_vel31.Size = New System.Drawing.Size(52, 20)
        TB_vel31.TabIndex = 464
        TB_vel31.Text = "0"
        TB_vel31.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel30
        '
        TB_vel30.BackColor = Color.DodgerBlue
        TB_vel30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel30.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel30.Location = New System.Drawing.Point(34, 90)
        TB_vel30.Name = "TB_vel30"
        TB_vel30.Size = New System.Drawing.Size(52, 20)
        TB_vel30.TabIndex = 462
        TB_vel30.Text = "0"
        TB_vel30.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel32
        '
        TB_vel32.BackColor = Color.DodgerBlue
        TB_vel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel32.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel32.Location = New System.Drawing.Point(140, 90)
        TB_vel32.Name = "TB_vel32"
        TB_vel32.Size = New System.Drawing.Size(52, 20)
        TB_vel32.TabIndex = 463
        TB_vel32.Text = "0"
        TB_vel32.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel33
        '
        TB_vel33.BackColor = Color.DodgerBlue
        TB_vel33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel33.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel33.Location = New System.Drawing.Point(193, 90)
        TB_vel33.Name = "TB_vel33"
        TB_vel33.Size = New System.Drawing.Size(52, 20)
        TB_vel33.TabIndex = 465
        TB_vel33.Text = "75.11"
        TB_vel33.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel04
        '
        TB_vel04.BackColor = Color.DodgerBlue
        TB_vel04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel04.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel04.Location = New System.Drawing.Point(246, 27)
        TB_vel04.Name = "TB_vel04"
        TB_vel04.Size = New System.Drawing.Size(52, 20)
        TB_vel04.TabIndex = 467
        TB_vel04.Text = "0"
        TB_vel04.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel14
        '
        TB_vel14.BackColor = Color.DodgerBlue
        TB_vel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel14.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel14.Location = New System.Drawing.Point(246, 48)
        TB_vel14.Name = "TB_vel14"
        TB_vel14.Size = New System.Drawing.Size(52, 20)
        TB_vel14.TabIndex = 468
        TB_vel14.Text = "0"
        TB_vel14.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel24
        '
        TB_vel24.BackColor = Color.DodgerBlue
        TB_vel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel24.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel24.Location = New System.Drawing.Point(246, 69)
        TB_vel24.Name = "TB_vel24"
        TB_vel24.Size = New System.Drawing.Size(52, 20)
        TB_vel24.TabIndex = 466
        TB_vel24.Text = "0"
        TB_vel24.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel34
        '
        TB_vel34.BackColor = Color.DodgerBlue
        TB_vel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel34.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel34.Location = New System.Drawing.Point(246, 90)
        TB_vel34.Name = "TB_vel34"
        TB_vel34.Size = New System.Drawing.Size(52, 20)
        TB_vel34.TabIndex = 469
        TB_vel34.Text = "0"
        TB_vel34.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel05
        '
        TB_vel05.BackColor = Color.DodgerBlue
        TB_vel05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel05.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel05.Location = New System.Drawing.Point(299, 27)
        TB_vel05.Name = "TB_vel05"
        TB_vel05.Size = New System.Drawing.Size(52, 20)
        TB_vel05.TabIndex = 471
        TB_vel05.Text = "0"
        TB_vel05.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel15
        '
        TB_vel15.BackColor = Color.DodgerBlue
        TB_vel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel15.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel15.Location = New System.Drawing.Point(299, 48)
        TB_vel15.Name = "TB_vel15"
        TB_vel15.Size = New System.Drawing.Size(52, 20)
        TB_vel15.TabIndex = 472
        TB_vel15.Text = "0"
        TB_vel15.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel25
        '
        TB_vel25.BackColor = Color.DodgerBlue
        TB_vel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel25.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel25.Location = New System.Drawing.Point(299, 69)
        TB_vel25.Name = "TB_vel25"
        TB_vel25.Size = New System.Drawing.Size(52, 20)
        TB_vel25.TabIndex = 470
        TB_vel25.Text = "0"
        TB_vel25.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel35
        '
        TB_vel35.BackColor = Color.DodgerBlue
        TB_vel35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel35.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel35.Location = New System.Drawing.Point(299, 90)
        TB_vel35.Name = "TB_vel35"
        TB_vel35.Size = New System.Drawing.Size(52, 20)
        TB_vel35.TabIndex = 473
        TB_vel35.Text = "0"
        TB_vel35.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel41
        '
        TB_vel41.BackColor = Color.DodgerBlue
        TB_vel41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel41.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel41.Location = New System.Drawing.Point(87, 111)
        TB_vel41.Name = "TB_vel41"
        TB_vel41.Size = New System.Drawing.Size(52, 20)
        TB_vel41.TabIndex = 476
        TB_vel41.Text = "0"
        TB_vel41.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel40
        '
        TB_vel40.BackColor = Color.DodgerBlue
        TB_vel40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel40.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel40.Location = New System.Drawing.Point(34, 111)
        TB_vel40.Name = "TB_vel40"
        TB_vel40.Size = New System.Drawing.Size(52, 20)
        TB_vel40.TabIndex = 474
        TB_vel40.Text = "0"
        TB_vel40.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel42
        '
        TB_vel42.BackColor = Color.DodgerBlue
        TB_vel42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel42.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel42.Location = New System.Drawing.Point(140, 111)
        TB_vel42.Name = "TB_vel42"
        TB_vel42.Size = New System.Drawing.Size(52, 20)
        TB_vel42.TabIndex = 475
        TB_vel42.Text = "0"
        TB_vel42.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel43
        '
        TB_vel43.BackColor = Color.DodgerBlue
        TB_vel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel43.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel43.Location = New System.Drawing.Point(193, 111)
        TB_vel43.Name = "TB_vel43"
        TB_vel43.Size = New System.Drawing.Size(52, 20)
        TB_vel43.TabIndex = 477
        TB_vel43.Text = "0"
        TB_vel43.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel44
        '
        TB_vel44.BackColor = Color.DodgerBlue
        TB_vel44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel44.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel44.Location = New System.Drawing.Point(246, 111)
        TB_vel44.Name = "TB_vel44"
        TB_vel44.Size = New System.Drawing.Size(52, 20)
        TB_vel44.TabIndex = 478
        TB_vel44.Text = "75.11"
        TB_vel44.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel45
        '
        TB_vel45.BackColor = Color.DodgerBlue
        TB_vel45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel45.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel45.Location = New System.Drawing.Point(299, 111)
        TB_vel45.Name = "TB_vel45"
        TB_vel45.Size = New System.Drawing.Size(52, 20)
        TB_vel45.TabIndex = 479
        TB_vel45.Text = "0"
        TB_vel45.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel51
        '
        TB_vel51.BackColor = Color.DodgerBlue
        TB_vel51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel51.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel51.Location = New System.Drawing.Point(87, 132)
        TB_vel51.Name = "TB_vel51"
        TB_vel51.Size = New System.Drawing.Size(52, 20)
        TB_vel51.TabIndex = 482
        TB_vel51.Text = "0"
        TB_vel51.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel50
        '
        TB_vel50.BackColor = Color.DodgerBlue
        TB_vel50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel50.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel50.Location = New System.Drawing.Point(34, 132)
        TB_vel50.Name = "TB_vel50"
        TB_vel50.Size = New System.Drawing.Size(52, 20)
        TB_vel50.TabIndex = 480
        TB_vel50.Text = "0"
        TB_vel50.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel52
        '
        TB_vel52.BackColor = Color.DodgerBlue
        TB_vel52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel52.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel52.Location = New System.Drawing.Point(140, 132)
        TB_vel52.Name = "TB_vel52"
        TB_vel52.Size = New System.Drawing.Size(52, 20)
        TB_vel52.TabIndex = 481
        TB_vel52.Text = "0"
        TB_vel52.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel53
        '
        TB_vel53.BackColor = Color.DodgerBlue
        TB_vel53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel53.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel53.Location = New System.Drawing.Point(193, 132)
        TB_vel53.Name = "TB_vel53"
        TB_vel53.Size = New System.Drawing.Size(52, 20)
        TB_vel53.TabIndex = 483
        TB_vel53.Text = "0"
        TB_vel53.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel54
        '
        TB_vel54.BackColor = Color.DodgerBlue
        TB_vel54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel54.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel54.Location = New System.Drawing.Point(246, 132)
        TB_vel54.Name = "TB_vel54"
        TB_vel54.Size = New System.Drawing.Size(52, 20)
        TB_vel54.TabIndex = 484
        TB_vel54.Text = "0"
        TB_vel54.TextAlign = HorizontalAlignment.Center
        '
        'TB_vel55
        '
        TB_vel55.BackColor = Color.DodgerBlue
        TB_vel55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        TB_vel55.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_vel55.Location = New System.Drawing.Point(299, 132)
        TB_vel55.Name = "TB_vel55"
        TB_vel55.Size = New System.Drawing.Size(52, 20)
        TB_vel55.TabIndex = 485
        TB_vel55.Text = "75.11"
        TB_vel55.TextAlign = HorizontalAlignment.Center
        '
        'RB_mat_el_anisotrope
        '
        RB_mat_el_anisotrope.AutoSize = True
        RB_mat_el_anisotrope.Checked = True
        RB_mat_el_anisotrope.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RB_mat_el_anisotrope.ForeColor = Color.DodgerBlue
        RB_mat_el_anisotrope.Location = New System.Drawing.Point(9, 56)
        RB_mat_el_anisotrope.Name = "RB_mat_el_anisotrope"
        RB_mat_el_anisotrope.Size = New System.Drawing.Size(90, 20)
        RB_mat_el_anisotrope.TabIndex = 515
        RB_mat_el_anisotrope.TabStop = True
        RB_mat_el_anisotrope.Text = "Anisotrope"
        RB_mat_el_anisotrope.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Label52.BackColor = Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Label52.Dock = DockStyle.Top
        Label52.FlatStyle = FlatStyle.Flat
        Label52.Font = New System.Drawing.Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label52.ForeColor = Color.GhostWhite
        Label52.Location = New System.Drawing.Point(0, 0)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(420, 19)
        Label52.TabIndex = 42
        Label52.Text = "Elastic Properties"
        Label52.TextAlign = ContentAlignment.MiddleCenter
        '
        'RB_mat_el_isotrope
        '
        RB_mat_el_isotrope.AutoSize = True
        RB_mat_el_isotrope.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RB_mat_el_isotrope.ForeColor = Color.DodgerBlue
        RB_mat_el_isotrope.Location = New System.Drawing.Point(9, 30)
        RB_mat_el_isotrope.Name = "RB_mat_el_isotrope"
        RB_mat_el_isotrope.Size = New System.Drawing.Size(74, 20)
        RB_mat_el_isotrope.TabIndex = 516
        RB_mat_el_isotrope.Text = "Isotrope"
        RB_mat_el_isotrope.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Label70.BackColor = Color.Transparent
        Label70.Font = New System.Drawing.Font("Candara", 9.75!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
        Label70.ForeColor = Color.GhostWhite
        Label70.Location = New System.Drawing.Point(8, 41)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(417, 49)
        Label70.TabIndex = 500
        Label70.Text = "Choose a phase to modify it, then save your modifications with the ""Apply..."" bu" &
    "tton. When the phasis is done, its name turns to green in the below list."
        Label70.TextAlign = ContentAlignment.MiddleLeft
        '
        'TreeView_phase_list
        '
        TreeView_phase_list.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TreeView_phase_list.BorderStyle = BorderStyle.None
        TreeView_phase_list.Font = New System.Drawing.Font("Candara", 11.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        TreeView_phase_list.ForeColor = Color.DodgerBlue
        TreeView_phase_list.LineColor = Color.DimGray
        TreeView_phase_list.Location = New System.Drawing.Point(6, 201)
        TreeView_phase_list.Margin = New Padding(0)
        TreeView_phase_list.Name = "TreeView_phase_list"
        TreeView_phase_list.Size = New System.Drawing.Size(419, 109)
        TreeView_phase_list.TabIndex = 499
        '
        'btn_apply_phase
        '
        btn_apply_phase.BackColor = Color.DodgerBlue
        btn_apply_phase.FlatStyle = FlatStyle.Flat
        btn_apply_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_apply_phase.ForeColor = Color.GhostWhite
        btn_apply_phase.Location = New System.Drawing.Point(5, 148)
        btn_apply_phase.Name = "btn_apply_phase"
        btn_apply_phase.Size = New System.Drawing.Size(420, 27)
        btn_apply_phase.TabIndex = 507
        btn_apply_phase.Text = "Apply parametres to current material"
        btn_apply_phase.UseMnemonic = False
        btn_apply_phase.UseVisualStyleBackColor = False
        '
        'NUD_phase_material
        '
        NUD_phase_material.BackColor = Color.DodgerBlue
        NUD_phase_material.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_phase_material.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_phase_material.Location = New System.Drawing.Point(151, 93)
        NUD_phase_material.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_phase_material.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_phase_material.Name = "NUD_phase_material"
        NUD_phase_material.Size = New System.Drawing.Size(82, 20)
        NUD_phase_material.TabIndex = 242
        NUD_phase_material.TextAlign = HorizontalAlignment.Center
        NUD_phase_material.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label54
        '
        Label54.AutoSize = True
        Label54.BackColor = Color.Transparent
        
    End Sub

End Class

Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Jalrotec))
        Me.RB_sci_E.AutoSize = True
        Me.RB_sci_E.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_sci_E.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_sci_E.Location = New System.Drawing.Point(5, 4)
        Me.RB_sci_E.Name = "RB_sci_E"
        Me.RB_sci_E.Size = New System.Drawing.Size(46, 19)
        Me.RB_sci_E.TabIndex = 148
        Me.RB_sci_E.Text = "EXP"
        Me.RB_sci_E.UseVisualStyleBackColor = True
        '
        'RB_sci_X10
        '
        Me.RB_sci_X10.AutoSize = True
        Me.RB_sci_X10.Checked = True
        Me.RB_sci_X10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_sci_X10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_sci_X10.Location = New System.Drawing.Point(57, 4)
        Me.RB_sci_X10.Name = "RB_sci_X10"
        Me.RB_sci_X10.Size = New System.Drawing.Size(57, 19)
        Me.RB_sci_X10.TabIndex = 148
        Me.RB_sci_X10.TabStop = True
        Me.RB_sci_X10.Text = "x10^k"
        Me.RB_sci_X10.UseVisualStyleBackColor = True
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        Me.Label150.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label150.Location = New System.Drawing.Point(19, 23)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(48, 15)
        Me.Label150.TabIndex = 465
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.Transparent
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Location = New System.Drawing.Point(6, 252)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(295, 65)
        Me.Panel37.TabIndex = 466
        '
        'Panel71
        '
        Me.Panel71.Location = New System.Drawing.Point(23, 6)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(235, 29)
        Me.Panel71.TabIndex = 148
        '
        'RB_classic_legende
        '
        Me.RB_classic_legende.AutoSize = True
        Me.RB_classic_legende.Checked = True
        Me.RB_classic_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_classic_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_classic_legende.Location = New System.Drawing.Point(53, 5)
        Me.RB_classic_legende.Name = "RB_classic_legende"
        Me.RB_classic_legende.Size = New System.Drawing.Size(60, 19)
        Me.RB_classic_legende.TabIndex = 146
        Me.RB_classic_legende.TabStop = True
        Me.RB_classic_legende.Text = "Classic"
        Me.RB_classic_legende.UseVisualStyleBackColor = True
        '
        'RB_grid_legende
        '
        Me.RB_grid_legende.AutoSize = True
        Me.RB_grid_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_grid_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_grid_legende.Location = New System.Drawing.Point(116, 5)
        Me.RB_grid_legende.Name = "RB_grid_legende"
        Me.RB_grid_legende.Size = New System.Drawing.Size(48, 19)
        Me.RB_grid_legende.TabIndex = 147
        Me.RB_grid_legende.Text = "Grid"
        Me.RB_grid_legende.UseVisualStyleBackColor = True
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        Me.Label149.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label149.Location = New System.Drawing.Point(8, 7)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(39, 15)
        Me.Label149.TabIndex = 261
        '
        'RB_no_legende
        '
        Me.RB_no_legende.AutoSize = True
        Me.RB_no_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_no_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_no_legende.Location = New System.Drawing.Point(171, 5)
        Me.RB_no_legende.Name = "RB_no_legende"
        Me.RB_no_legende.Size = New System.Drawing.Size(55, 19)
        Me.RB_no_legende.TabIndex = 463
        Me.RB_no_legende.Text = "None"
        Me.RB_no_legende.UseVisualStyleBackColor = True
        '
        'Label386
        '
        Me.Label386.AutoSize = True
        Me.Label386.BackColor = System.Drawing.Color.Transparent
        Me.Label386.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label386.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label386.Location = New System.Drawing.Point(131, 40)
        Me.Label386.Name = "Label386"
        Me.Label386.Size = New System.Drawing.Size(70, 15)
        Me.Label386.TabIndex = 263
        '
        'TB_Grid_Step
        '
        Me.TB_Grid_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Grid_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Grid_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Grid_Step.Location = New System.Drawing.Point(201, 38)
        Me.TB_Grid_Step.Name = "TB_Grid_Step"
        Me.TB_Grid_Step.Size = New System.Drawing.Size(63, 20)
        Me.TB_Grid_Step.TabIndex = 462
        Me.TB_Grid_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label360
        '
        Me.Label360.AutoSize = True
        Me.Label360.BackColor = System.Drawing.Color.Transparent
        Me.Label360.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label360.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label360.Location = New System.Drawing.Point(19, 40)
        Me.Label360.Name = "Label360"
        Me.Label360.Size = New System.Drawing.Size(58, 15)
        Me.Label360.TabIndex = 260
        '
        'NUD_legende_scale_font
        '
        Me.NUD_legende_scale_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_scale_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_scale_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_scale_font.Location = New System.Drawing.Point(78, 37)
        Me.NUD_legende_scale_font.Maximum = New Decimal(New Integer() {96, 0, 0, 0})
        Me.NUD_legende_scale_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_scale_font.Name = "NUD_legende_scale_font"
        Me.NUD_legende_scale_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_scale_font.TabIndex = 131
        Me.NUD_legende_scale_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_scale_font.Value = New Decimal(New Integer() {36, 0, 0, 0})
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.Color.Transparent
        Me.Label148.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label148.Location = New System.Drawing.Point(19, 243)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(78, 15)
        Me.Label148.TabIndex = 467
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.Color.Transparent
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Location = New System.Drawing.Point(6, 328)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(295, 116)
        Me.Panel36.TabIndex = 468
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.Color.Transparent
        Me.Label147.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.Honeydew
        Me.Label147.Location = New System.Drawing.Point(26, 51)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(224, 15)
        Me.Label147.TabIndex = 464
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        Me.Label146.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label146.Location = New System.Drawing.Point(22, 30)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(149, 15)
        Me.Label146.TabIndex = 464
        '
        'NUD_min_reso_map
        '
        Me.NUD_min_reso_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_min_reso_map.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_min_reso_map.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_min_reso_map.Increment = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NUD_min_reso_map.Location = New System.Drawing.Point(177, 29)
        Me.NUD_min_reso_map.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_min_reso_map.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_min_reso_map.Name = "NUD_min_reso_map"
        Me.NUD_min_reso_map.Size = New System.Drawing.Size(84, 20)
        Me.NUD_min_reso_map.TabIndex = 463
        Me.NUD_min_reso_map.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_min_reso_map.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'CB_map_shadow
        '
        Me.CB_map_shadow.AutoSize = True
        Me.CB_map_shadow.BackColor = System.Drawing.Color.Transparent
        Me.CB_map_shadow.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_shadow.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_shadow.Location = New System.Drawing.Point(131, 7)
        Me.CB_map_shadow.Name = "CB_map_shadow"
        Me.CB_map_shadow.Size = New System.Drawing.Size(97, 19)
        Me.CB_map_shadow.TabIndex = 473
        Me.CB_map_shadow.Text = "Map Shadow"
        Me.CB_map_shadow.UseVisualStyleBackColor = False
        Me.CB_map_shadow.Visible = False
        '
        'CB_Map_Only
        '
        Me.CB_Map_Only.AutoSize = True
        Me.CB_Map_Only.BackColor = System.Drawing.Color.Transparent
        Me.CB_Map_Only.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Only.Location = New System.Drawing.Point(31, 7)
        Me.CB_Map_Only.Name = "CB_Map_Only"
        Me.CB_Map_Only.Size = New System.Drawing.Size(78, 19)
        Me.CB_Map_Only.TabIndex = 474
        Me.CB_Map_Only.Text = "Map Only"
        Me.CB_Map_Only.UseVisualStyleBackColor = False
        '
        'CB_name_date
        '
        Me.CB_name_date.AutoSize = True
        Me.CB_name_date.BackColor = System.Drawing.Color.Transparent
        Me.CB_name_date.Checked = True
        Me.CB_name_date.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_name_date.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_name_date.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_name_date.Location = New System.Drawing.Point(31, 72)
        Me.CB_name_date.Name = "CB_name_date"
        Me.CB_name_date.Size = New System.Drawing.Size(153, 19)
        Me.CB_name_date.TabIndex = 474
        Me.CB_name_date.Text = "Add my name and date"
        Me.CB_name_date.UseVisualStyleBackColor = False
        '
        'CB_dark_background
        '
        Me.CB_dark_background.AutoSize = True
        Me.CB_dark_background.BackColor = System.Drawing.Color.Transparent
        Me.CB_dark_background.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_dark_background.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_dark_background.Location = New System.Drawing.Point(31, 93)
        Me.CB_dark_background.Name = "CB_dark_background"
        Me.CB_dark_background.Size = New System.Drawing.Size(233, 19)
        Me.CB_dark_background.TabIndex = 475
        Me.CB_dark_background.Text = "Export for Dark Background (for png)"
        Me.CB_dark_background.UseVisualStyleBackColor = False
        '
        'CB_logo
        '
        Me.CB_logo.AutoSize = True
        Me.CB_logo.BackColor = System.Drawing.Color.Transparent
        Me.CB_logo.Checked = True
        Me.CB_logo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_logo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_logo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_logo.Location = New System.Drawing.Point(190, 72)
        Me.CB_logo.Name = "CB_logo"
        Me.CB_logo.Size = New System.Drawing.Size(53, 19)
        Me.CB_logo.TabIndex = 476
        Me.CB_logo.Text = "Logo"
        Me.CB_logo.UseVisualStyleBackColor = False
        Me.CB_logo.Visible = False
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label145.Location = New System.Drawing.Point(20, 319)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(31, 15)
        Me.Label145.TabIndex = 469
        '
        'PB_map_preview
        '
        Me.PB_map_preview.BackColor = System.Drawing.Color.Transparent
        Me.PB_map_preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_map_preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_map_preview.Location = New System.Drawing.Point(6, 455)
        Me.PB_map_preview.Name = "PB_map_preview"
        Me.PB_map_preview.Size = New System.Drawing.Size(295, 342)
        Me.PB_map_preview.TabIndex = 470
        Me.PB_map_preview.TabStop = False
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.Color.Transparent
        Me.Label144.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label144.Location = New System.Drawing.Point(20, 446)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(93, 15)
        Me.Label144.TabIndex = 471
        '
        'Btn_Option_Refresh
        '
        Me.Btn_Option_Refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Option_Refresh.FlatAppearance.BorderSize = 0
        Me.Btn_Option_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Option_Refresh.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Option_Refresh.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Option_Refresh.Location = New System.Drawing.Point(6, 803)
        Me.Btn_Option_Refresh.Name = "Btn_Option_Refresh"
        Me.Btn_Option_Refresh.Size = New System.Drawing.Size(146, 24)
        Me.Btn_Option_Refresh.TabIndex = 471
        Me.Btn_Option_Refresh.Text = "Refresh Plot"
        Me.Btn_Option_Refresh.UseVisualStyleBackColor = False
        '
        'btn_save_ebsd_options
        '
        Me.btn_save_ebsd_options.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save_ebsd_options.Enabled = False
        Me.btn_save_ebsd_options.FlatAppearance.BorderSize = 0
        Me.btn_save_ebsd_options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_ebsd_options.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_ebsd_options.Location = New System.Drawing.Point(158, 803)
        Me.btn_save_ebsd_options.Name = "btn_save_ebsd_options"
        Me.btn_save_ebsd_options.Size = New System.Drawing.Size(143, 24)
        Me.btn_save_ebsd_options.TabIndex = 472
        Me.btn_save_ebsd_options.Text = "Save my settings"
        Me.btn_save_ebsd_options.UseVisualStyleBackColor = False
        Me.btn_save_ebsd_options.Visible = False
        '
        'Label143
        '
        Me.Label143.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label143.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label143.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label143.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label143.Location = New System.Drawing.Point(0, 0)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(306, 19)
        Me.Label143.TabIndex = 42
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.Transparent
        Me.Btn_instantplots.BackgroundImage = CType(resources.GetObject("Btn_instantplots.BackgroundImage"), System.Drawing.Image)
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.Location = New System.Drawing.Point(26, 28)
        Me.Btn_instantplots.Name = "Btn_instantplots"
        Me.Btn_instantplots.Size = New System.Drawing.Size(60, 60)
        Me.Btn_instantplots.TabIndex = 442
        Me.Btn_instantplots.UseVisualStyleBackColor = False
        '
        'btn_distrib
        '
        Me.btn_distrib.BackColor = System.Drawing.Color.Transparent
        Me.btn_distrib.BackgroundImage = CType(resources.GetObject("btn_distrib.BackgroundImage"), System.Drawing.Image)
        Me.btn_distrib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_distrib.FlatAppearance.BorderSize = 0
        Me.btn_distrib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_distrib.Location = New System.Drawing.Point(117, 28)
        Me.btn_distrib.Name = "btn_distrib"
        Me.btn_distrib.Size = New System.Drawing.Size(60, 60)
        Me.btn_distrib.TabIndex = 441
        Me.btn_distrib.UseVisualStyleBackColor = False
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label165.Location = New System.Drawing.Point(109, 91)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(77, 15)
        Me.Label165.TabIndex = 444
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label164.Location = New System.Drawing.Point(18, 91)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(76, 15)
        Me.Label164.TabIndex = 443
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EXport_Several_Maps_Values
        '
        Me.btn_EXport_Several_Maps_Values.BackColor = System.Drawing.Color.Transparent
        Me.btn_EXport_Several_Maps_Values.BackgroundImage = CType(resources.GetObject("btn_EXport_Several_Maps_Values.BackgroundImage"), System.Drawing.Image)
        Me.btn_EXport_Several_Maps_Values.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_EXport_Several_Maps_Values.FlatAppearance.BorderSize = 0
        Me.btn_EXport_Several_Maps_Values.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EXport_Several_Maps_Values.Location = New System.Drawing.Point(214, 28)
        Me.btn_EXport_Several_Maps_Values.Name = "btn_EXport_Several_Maps_Values"
        Me.btn_EXport_Several_Maps_Values.Size = New System.Drawing.Size(60, 60)
        Me.btn_EXport_Several_Maps_Values.TabIndex = 445
        Me.btn_EXport_Several_Maps_Values.UseVisualStyleBackColor = False
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label178.Location = New System.Drawing.Point(196, 91)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(96, 15)
        Me.Label178.TabIndex = 446
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_PCA
        '
        Me.btn_PCA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_PCA.BackColor = System.Drawing.Color.Transparent
        Me.btn_PCA.BackgroundImage = My.Resources.Resources.stats_bars2_bleu
        Me.btn_PCA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_PCA.FlatAppearance.BorderSize = 0
        Me.btn_PCA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PCA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PCA.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_PCA.Location = New System.Drawing.Point(26, 132)
        Me.btn_PCA.Name = "btn_PCA"
        Me.btn_PCA.Size = New System.Drawing.Size(60, 60)
        Me.btn_PCA.TabIndex = 460
        Me.btn_PCA.UseVisualStyleBackColor = False
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label142.Location = New System.Drawing.Point(23, 195)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(67, 15)
        Me.Label142.TabIndex = 461
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RBtnLine
        '
        Me.RBtnLine.AutoSize = True
        Me.RBtnLine.Checked = True
        Me.RBtnLine.Enabled = False
        Me.RBtnLine.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnLine.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtnLine.Location = New System.Drawing.Point(8, 65)
        Me.RBtnLine.Name = "RBtnLine"
        Me.RBtnLine.Size = New System.Drawing.Size(48, 19)
        Me.RBtnLine.TabIndex = 398
        Me.RBtnLine.TabStop = True
        Me.RBtnLine.Text = "Line"
        Me.RBtnLine.UseVisualStyleBackColor = True
        '
        'RB_Area
        '
        Me.RB_Area.AutoSize = True
        Me.RB_Area.Enabled = False
        Me.RB_Area.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Area.Location = New System.Drawing.Point(124, 65)
        Me.RB_Area.Name = "RB_Area"
        Me.RB_Area.Size = New System.Drawing.Size(81, 19)
        Me.RB_Area.TabIndex = 398
        Me.RB_Area.Text = "Rectangle"
        Me.RB_Area.UseVisualStyleBackColor = True
        '
        'RBtnCircle
        '
        Me.RBtnCircle.AutoSize = True
        Me.RBtnCircle.Enabled = False
        Me.RBtnCircle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnCircle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtnCircle.Location = New System.Drawing.Point(62, 65)
        Me.RBtnCircle.Name = "RBtnCircle"
        Me.RBtnCircle.Size = New System.Drawing.Size(56, 19)
        Me.RBtnCircle.TabIndex = 399
        Me.RBtnCircle.Text = "Circle"
        Me.RBtnCircle.UseVisualStyleBackColor = True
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
        Me.Label141.Size = New System.Drawing.Size(306, 19)
        Me.Label141.TabIndex = 42
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_free_shape
        '
        Me.Panel_free_shape.Enabled = False
        Me.Panel_free_shape.Location = New System.Drawing.Point(3, 428)
        Me.Panel_free_shape.Name = "Panel_free_shape"
        Me.Panel_free_shape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel_free_shape.Size = New System.Drawing.Size(300, 95)
        Me.Panel_free_shape.TabIndex = 412
        Me.Panel_free_shape.Visible = False
        '
        'btn_distrib2
        '
        Me.btn_distrib2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_distrib2.BackgroundImage = CType(resources.GetObject("btn_distrib2.BackgroundImage"), System.Drawing.Image)
        Me.btn_distrib2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_distrib2.FlatAppearance.BorderSize = 0
        Me.btn_distrib2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_distrib2.Location = New System.Drawing.Point(164, 205)
        Me.btn_distrib2.Name = "btn_distrib2"
        Me.btn_distrib2.Size = New System.Drawing.Size(60, 60)
        Me.btn_distrib2.TabIndex = 125
        Me.btn_distrib2.UseVisualStyleBackColor = False
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label230.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label230.Location = New System.Drawing.Point(156, 268)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(77, 15)
        Me.Label230.TabIndex = 126
        Me.Label230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.Color.Transparent
        Me.Label140.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label140.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label140.Location = New System.Drawing.Point(9, 268)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(71, 15)
        Me.Label140.TabIndex = 88
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label139.Location = New System.Drawing.Point(91, 269)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(53, 15)
        Me.Label139.TabIndex = 233
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label327
        '
        Me.Label327.BackColor = System.Drawing.Color.Transparent
        Me.Label327.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label327.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label327.Location = New System.Drawing.Point(34, 31)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(229, 37)
        Me.Label327.TabIndex = 406
        Me.Label327.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_free_shape_interieure
        '
        Me.CB_free_shape_interieure.AutoSize = True
        Me.CB_free_shape_interieure.BackColor = System.Drawing.Color.Transparent
        Me.CB_free_shape_interieure.Checked = True
        Me.CB_free_shape_interieure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_free_shape_interieure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_free_shape_interieure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_free_shape_interieure.Location = New System.Drawing.Point(10, 9)
        Me.CB_free_shape_interieure.Name = "CB_free_shape_interieure"
        Me.CB_free_shape_interieure.Size = New System.Drawing.Size(134, 19)
        Me.CB_free_shape_interieure.TabIndex = 407
        Me.CB_free_shape_interieure.Text = "Take Interior Points"
        Me.CB_free_shape_interieure.UseVisualStyleBackColor = False
        '
        'RB_free_shape
        '
        Me.RB_free_shape.AutoSize = True
        Me.RB_free_shape.Enabled = False
        Me.RB_free_shape.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_free_shape.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_free_shape.Location = New System.Drawing.Point(207, 65)
        Me.RB_free_shape.Name = "RB_free_shape"
        Me.RB_free_shape.Size = New System.Drawing.Size(87, 19)
        Me.RB_free_shape.TabIndex = 413
        Me.RB_free_shape.Text = "Free Shape"
        Me.RB_free_shape.UseVisualStyleBackColor = True
        '
        'Panel_Line
        '
        Me.Panel_Line.Enabled = False
        Me.Panel_Line.Location = New System.Drawing.Point(3, 92)
        Me.Panel_Line.Name = "Panel_Line"
        Me.Panel_Line.Size = New System.Drawing.Size(300, 95)
        Me.Panel_Line.TabIndex = 414
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label317.Location = New System.Drawing.Point(131, 63)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(20, 15)
        Me.Label317.TabIndex = 402
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label318.Location = New System.Drawing.Point(132, 35)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(19, 15)
        Me.Label318.TabIndex = 403
        '
        'NUD_trim_X2_CC
        '
        Me.NUD_trim_X2_CC.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_X2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X2_CC.Location = New System.Drawing.Point(37, 60)
        Me.NUD_trim_X2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X2_CC.Name = "NUD_trim_X2_CC"
        Me.NUD_trim_X2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X2_CC.TabIndex = 407
        Me.NUD_trim_X2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label319.Location = New System.Drawing.Point(14, 62)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(20, 15)
        Me.Label319.TabIndex = 404
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label320.Location = New System.Drawing.Point(15, 35)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(19, 15)
        Me.Label320.TabIndex = 405
        '
        'NUD_trim_Y1_CC
        '
        Me.NUD_trim_Y1_CC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_trim_Y1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y1_CC.Location = New System.Drawing.Point(154, 33)
        Me.NUD_trim_Y1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y1_CC.Name = "NUD_trim_Y1_CC"
        Me.NUD_trim_Y1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y1_CC.TabIndex = 406
        Me.NUD_trim_Y1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label138.Location = New System.Drawing.Point(240, 63)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(49, 15)
        Me.Label138.TabIndex = 401
        '
        'NUD_trim_Y2_CC
        '
        Me.NUD_trim_Y2_CC.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_Y2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y2_CC.Location = New System.Drawing.Point(154, 61)
        Me.NUD_trim_Y2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y2_CC.Name = "NUD_trim_Y2_CC"
        Me.NUD_trim_Y2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y2_CC.TabIndex = 408
        Me.NUD_trim_Y2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label137.Location = New System.Drawing.Point(240, 36)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(49, 15)
        Me.Label137.TabIndex = 401
        '
        'NUD_trim_X1_CC
        '
        Me.NUD_trim_X1_CC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_trim_X1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X1_CC.Location = New System.Drawing.Point(37, 33)
        Me.NUD_trim_X1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X1_CC.Name = "NUD_trim_X1_CC"
        Me.NUD_trim_X1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X1_CC.TabIndex = 401
        Me.NUD_trim_X1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label136.Location = New System.Drawing.Point(10, 9)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(44, 15)
        Me.Label136.TabIndex = 409
        '
        'Panel_Circle
        '
        Me.Panel_Circle.Enabled = False
        Me.Panel_Circle.Location = New System.Drawing.Point(3, 226)
        Me.Panel_Circle.Name = "Panel_Circle"
        Me.Panel_Circle.Size = New System.Drawing.Size(300, 95)
        Me.Panel_Circle.TabIndex = 415
        Me.Panel_Circle.Visible = False
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label135.Location = New System.Drawing.Point(132, 35)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(20, 15)
        Me.Label135.TabIndex = 296
        '
        'NUD_Circle_Radius
        '
        Me.NUD_Circle_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Circle_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Circle_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Circle_Radius.Location = New System.Drawing.Point(155, 61)
        Me.NUD_Circle_Radius.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Circle_Radius.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Circle_Radius.Name = "NUD_Circle_Radius"
        Me.NUD_Circle_Radius.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Circle_Radius.TabIndex = 300
        Me.NUD_Circle_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Circle_Radius.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label134.Location = New System.Drawing.Point(106, 62)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(43, 15)
        Me.Label134.TabIndex = 297
        '
        'NUD_Circle_YC
        '
        Me.NUD_Circle_YC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_Circle_YC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Circle_YC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Circle_YC.Location = New System.Drawing.Point(154, 33)
        Me.NUD_Circle_YC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Circle_YC.Name = "NUD_Circle_YC"
        Me.NUD_Circle_YC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Circle_YC.TabIndex = 299
        Me.NUD_Circle_YC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label133.Location = New System.Drawing.Point(15, 35)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(20, 15)
        Me.Label133.TabIndex = 298
        '
        'CB_Circle_interieure
        '
        Me.CB_Circle_interieure.AutoSize = True
        Me.CB_Circle_interieure.BackColor = System.Drawing.Color.Transparent
        Me.CB_Circle_interieure.Checked = True
        Me.CB_Circle_interieure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Circle_interieure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Circle_interieure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Circle_interieure.Location = New System.Drawing.Point(10, 9)
        Me.CB_Circle_interieure.Name = "CB_Circle_interieure"
        Me.CB_Circle_interieure.Size = New System.Drawing.Size(134, 19)
        Me.CB_Circle_interieure.TabIndex = 400
        Me.CB_Circle_interieure.Text = "Take Interior Points"
        Me.CB_Circle_interieure.UseVisualStyleBackColor = False
        '
        'NUD_Circle_XC
        '
        Me.NUD_Circle_XC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_Circle_XC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Circle_XC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Circle_XC.Location = New System.Drawing.Point(37, 33)
        Me.NUD_Circle_XC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Circle_XC.Name = "NUD_Circle_XC"
        Me.NUD_Circle_XC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Circle_XC.TabIndex = 295
        Me.NUD_Circle_XC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label132.Location = New System.Drawing.Point(240, 63)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(49, 15)
        Me.Label132.TabIndex = 403
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label131.Location = New System.Drawing.Point(240, 36)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(49, 15)
        Me.Label131.TabIndex = 402
        '
        'Panel_Area
        '
        Me.Panel_Area.Enabled = False
        Me.Panel_Area.Location = New System.Drawing.Point(3, 324)
        Me.Panel_Area.Name = "Panel_Area"
        Me.Panel_Area.Size = New System.Drawing.Size(300, 95)
        Me.Panel_Area.TabIndex = 416
        Me.Panel_Area.Visible = False
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label130.Location = New System.Drawing.Point(131, 63)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(20, 15)
        Me.Label130.TabIndex = 288
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label129.Location = New System.Drawing.Point(132, 35)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(19, 15)
        Me.Label129.TabIndex = 289
        '
        'NUD_AREA_X2
        '
        Me.NUD_AREA_X2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AREA_X2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_X2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_X2.Location = New System.Drawing.Point(37, 60)
        Me.NUD_AREA_X2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_X2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_AREA_X2.Name = "NUD_AREA_X2"
        Me.NUD_AREA_X2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_X2.TabIndex = 294
        Me.NUD_AREA_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AREA_X2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label128.Location = New System.Drawing.Point(14, 62)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(20, 15)
        Me.Label128.TabIndex = 290
        '
        'NUD_AREA_Y1
        '
        Me.NUD_AREA_Y1.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_AREA_Y1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_Y1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_Y1.Location = New System.Drawing.Point(154, 33)
        Me.NUD_AREA_Y1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_Y1.Name = "NUD_AREA_Y1"
        Me.NUD_AREA_Y1.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_Y1.TabIndex = 292
        Me.NUD_AREA_Y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label127.Location = New System.Drawing.Point(15, 35)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(19, 15)
        Me.Label127.TabIndex = 291
        '
        'NUD_AREA_Y2
        '
        Me.NUD_AREA_Y2.BackColor = System.Drawing.Color.Yellow
        Me.NUD_AREA_Y2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_Y2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_Y2.Location = New System.Drawing.Point(154, 61)
        Me.NUD_AREA_Y2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_Y2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_AREA_Y2.Name = "NUD_AREA_Y2"
        Me.NUD_AREA_Y2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_Y2.TabIndex = 295
        Me.NUD_AREA_Y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AREA_Y2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_trimedarea
        '
        Me.lbl_trimedarea.AutoSize = True
        Me.lbl_trimedarea.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_trimedarea.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_trimedarea.Location = New System.Drawing.Point(154, 10)
        Me.lbl_trimedarea.Name = "lbl_trimedarea"
        Me.lbl_trimedarea.Size = New System.Drawing.Size(138, 15)
        Me.lbl_trimedarea.TabIndex = 293
        '
        'NUD_AREA_X1
        '
        Me.NUD_AREA_X1.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_AREA_X1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_X1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_X1.Location = New System.Drawing.Point(37, 33)
        Me.NUD_AREA_X1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_X1.Name = "NUD_AREA_X1"
        Me.NUD_AREA_X1.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_X1.TabIndex = 287
        Me.NUD_AREA_X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Area_interieure
        '
        Me.CB_Area_interieure.AutoSize = True
        Me.CB_Area_interieure.BackColor = System.Drawing.Color.Transparent
        Me.CB_Area_interieure.Checked = True
        Me.CB_Area_interieure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Area_interieure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Area_interieure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Area_interieure.Location = New System.Drawing.Point(10, 9)
        Me.CB_Area_interieure.Name = "CB_Area_interieure"
        Me.CB_Area_interieure.Size = New System.Drawing.Size(134, 19)
        Me.CB_Area_interieure.TabIndex = 401
        Me.CB_Area_interieure.Text = "Take Interior Points"
        Me.CB_Area_interieure.UseVisualStyleBackColor = False
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label126.Location = New System.Drawing.Point(240, 63)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(49, 15)
        Me.Label126.TabIndex = 403
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label125.Location = New System.Drawing.Point(240, 36)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(49, 15)
        Me.Label125.TabIndex = 402
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label124.Location = New System.Drawing.Point(11, 44)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(288, 21)
        Me.Label124.TabIndex = 417
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_multiplot
        '
        Me.CB_multiplot.AutoSize = True
        Me.CB_multiplot.BackColor = System.Drawing.Color.Transparent
        Me.CB_multiplot.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_multiplot.ForeColor = System.Drawing.Color.OrangeRed
        Me.CB_multiplot.Location = New System.Drawing.Point(8, 24)
        Me.CB_multiplot.Name = "CB_multiplot"
        Me.CB_multiplot.Size = New System.Drawing.Size(145, 19)
        Me.CB_multiplot.TabIndex = 418
        Me.CB_multiplot.Text = "Status: DEACTIVATED"
        Me.CB_multiplot.UseVisualStyleBackColor = False
        '
        'btn_multigrph
        '
        Me.btn_multigrph.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_multigrph.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_multigrph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_multigrph.Enabled = False
        Me.btn_multigrph.FlatAppearance.BorderSize = 0
        Me.btn_multigrph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_multigrph.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_multigrph.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_multigrph.Location = New System.Drawing.Point(3, 191)
        Me.btn_multigrph.Name = "btn_multigrph"
        Me.btn_multigrph.Size = New System.Drawing.Size(300, 30)
        Me.btn_multigrph.TabIndex = 419
        Me.btn_multigrph.Text = "Update and Draw Profiles"
        Me.btn_multigrph.UseVisualStyleBackColor = False
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label123.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label123.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label123.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label123.Location = New System.Drawing.Point(0, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(306, 19)
        Me.Label123.TabIndex = 42
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Map_Max_Each_Profile
        '
        Me.Btn_Map_Max_Each_Profile.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Map_Max_Each_Profile.BackgroundImage = CType(resources.GetObject("Btn_Map_Max_Each_Profile.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Map_Max_Each_Profile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Map_Max_Each_Profile.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Map_Max_Each_Profile.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Map_Max_Each_Profile.FlatAppearance.BorderSize = 0
        Me.Btn_Map_Max_Each_Profile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Map_Max_Each_Profile.Location = New System.Drawing.Point(282, 19)
        Me.Btn_Map_Max_Each_Profile.Name = "Btn_Map_Max_Each_Profile"
        Me.Btn_Map_Max_Each_Profile.Size = New System.Drawing.Size(24, 154)
        Me.Btn_Map_Max_Each_Profile.TabIndex = 122
        Me.Btn_Map_Max_Each_Profile.UseVisualStyleBackColor = False
        '
        'btn_Max_Each_profile_colorbar
        '
        Me.btn_Max_Each_profile_colorbar.Location = New System.Drawing.Point(101, 75)
        Me.btn_Max_Each_profile_colorbar.Name = "btn_Max_Each_profile_colorbar"
        Me.btn_Max_Each_profile_colorbar.Size = New System.Drawing.Size(175, 19)
        Me.btn_Max_Each_profile_colorbar.TabIndex = 442
        Me.btn_Max_Each_profile_colorbar.UseVisualStyleBackColor = True
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label122.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label122.Location = New System.Drawing.Point(143, 104)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(54, 15)
        Me.Label122.TabIndex = 445
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label121.Location = New System.Drawing.Point(7, 77)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(88, 15)
        Me.Label121.TabIndex = 435
        '
        'NuD_Smooth_Each_profile
        '
        Me.NuD_Smooth_Each_profile.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Smooth_Each_profile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Smooth_Each_profile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Smooth_Each_profile.Location = New System.Drawing.Point(203, 103)
        Me.NuD_Smooth_Each_profile.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Smooth_Each_profile.Name = "NuD_Smooth_Each_profile"
        Me.NuD_Smooth_Each_profile.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Smooth_Each_profile.TabIndex = 444
        Me.NuD_Smooth_Each_profile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_custom_scale_max_peak
        '
        Me.CB_custom_scale_max_peak.AutoSize = True
        Me.CB_custom_scale_max_peak.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_scale_max_peak.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_scale_max_peak.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_scale_max_peak.Location = New System.Drawing.Point(11, 103)
        Me.CB_custom_scale_max_peak.Name = "CB_custom_scale_max_peak"
        Me.CB_custom_scale_max_peak.Size = New System.Drawing.Size(100, 19)
        Me.CB_custom_scale_max_peak.TabIndex = 453
        Me.CB_custom_scale_max_peak.Text = "Custom Scale"
        Me.CB_custom_scale_max_peak.UseVisualStyleBackColor = False
        '
        'Panel_custom_scale_max_peak
        '
        Me.Panel_custom_scale_max_peak.Enabled = False
        Me.Panel_custom_scale_max_peak.Location = New System.Drawing.Point(6, 132)
        Me.Panel_custom_scale_max_peak.Name = "Panel_custom_scale_max_peak"
        Me.Panel_custom_scale_max_peak.Size = New System.Drawing.Size(256, 33)
        Me.Panel_custom_scale_max_peak.TabIndex = 454
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label120.Location = New System.Drawing.Point(126, 7)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(31, 15)
        Me.Label120.TabIndex = 448
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label119.Location = New System.Drawing.Point(7, 7)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(31, 15)
        Me.Label119.TabIndex = 446
        '
        'TB_custom_scale_max_peak_max
        '
        Me.TB_custom_scale_max_peak_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_custom_scale_max_peak_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_custom_scale_max_peak_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_custom_scale_max_peak_max.Location = New System.Drawing.Point(160, 5)
        Me.TB_custom_scale_max_peak_max.Name = "TB_custom_scale_max_peak_max"
        Me.TB_custom_scale_max_peak_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_custom_scale_max_peak_max.TabIndex = 450
        Me.TB_custom_scale_max_peak_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_custom_scale_max_peak_min
        '
        Me.TB_custom_scale_max_peak_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_custom_scale_max_peak_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
    End Sub

End Class

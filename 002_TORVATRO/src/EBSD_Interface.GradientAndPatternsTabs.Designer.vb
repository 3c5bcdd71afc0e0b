Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart17()
        Me.RB_Gradient_default_thick.Location = New System.Drawing.Point(8, 5)
        Me.RB_Gradient_default_thick.Name = "RB_Gradient_default_thick"
        Me.RB_Gradient_default_thick.Size = New System.Drawing.Size(65, 19)
        Me.RB_Gradient_default_thick.TabIndex = 162
        Me.RB_Gradient_default_thick.TabStop = True
        Me.RB_Gradient_default_thick.Text = "Default"
        Me.RB_Gradient_default_thick.UseVisualStyleBackColor = True
        Me.Label304.AutoSize = True
        Me.Label304.BackColor = System.Drawing.Color.Transparent
        Me.Label304.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label304.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label304.Location = New System.Drawing.Point(0, 13)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(49, 15)
        Me.Label304.TabIndex = 269
        Me.Label304.Text = "Length:"
        Me.Panel85.Controls.Add(Me.RB_Gradient_custom_lenght)
        Me.Panel85.Controls.Add(Me.RB_Gradient_default_lenght)
        Me.Panel85.Location = New System.Drawing.Point(46, 9)
        Me.Panel85.Name = "Panel85"
        Me.Panel85.Size = New System.Drawing.Size(144, 25)
        Me.Panel85.TabIndex = 272
        Me.RB_Gradient_custom_lenght.AutoSize = True
        Me.RB_Gradient_custom_lenght.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Gradient_custom_lenght.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Gradient_custom_lenght.Location = New System.Drawing.Point(74, 3)
        Me.RB_Gradient_custom_lenght.Name = "RB_Gradient_custom_lenght"
        Me.RB_Gradient_custom_lenght.Size = New System.Drawing.Size(70, 19)
        Me.RB_Gradient_custom_lenght.TabIndex = 165
        Me.RB_Gradient_custom_lenght.Text = "Custom:"
        Me.RB_Gradient_custom_lenght.UseVisualStyleBackColor = True
        Me.RB_Gradient_default_lenght.AutoSize = True
        Me.RB_Gradient_default_lenght.Checked = True
        Me.RB_Gradient_default_lenght.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Gradient_default_lenght.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Gradient_default_lenght.Location = New System.Drawing.Point(8, 2)
        Me.RB_Gradient_default_lenght.Name = "RB_Gradient_default_lenght"
        Me.RB_Gradient_default_lenght.Size = New System.Drawing.Size(65, 19)
        Me.RB_Gradient_default_lenght.TabIndex = 164
        Me.RB_Gradient_default_lenght.TabStop = True
        Me.RB_Gradient_default_lenght.Text = "Default"
        Me.RB_Gradient_default_lenght.UseVisualStyleBackColor = True
        Me.Combo_Gradient_color.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_Gradient_color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_Gradient_color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_Gradient_color.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Combo_Gradient_color.FormattingEnabled = True
        Me.Combo_Gradient_color.Items.AddRange(New Object() {"Green", "Blue", "Red", "Custom Color...", "Use Colorbar", "I. P. F."})
        Me.Combo_Gradient_color.Location = New System.Drawing.Point(88, 67)
        Me.Combo_Gradient_color.Name = "Combo_Gradient_color"
        Me.Combo_Gradient_color.Size = New System.Drawing.Size(154, 21)
        Me.Combo_Gradient_color.TabIndex = 271
        Me.Label253.AutoSize = True
        Me.Label253.BackColor = System.Drawing.Color.Transparent
        Me.Label253.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label253.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label253.Location = New System.Drawing.Point(7, 38)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(42, 15)
        Me.Label253.TabIndex = 267
        Me.Label253.Text = "Thick.:"
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(45, 69)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(39, 15)
        Me.Label53.TabIndex = 270
        Me.Label53.Text = "Color:"
        Me.CB_operators_logscale.AutoSize = True
        Me.CB_operators_logscale.BackColor = System.Drawing.Color.Transparent
        Me.CB_operators_logscale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_operators_logscale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_operators_logscale.Location = New System.Drawing.Point(120, 28)
        Me.CB_operators_logscale.Name = "CB_operators_logscale"
        Me.CB_operators_logscale.Size = New System.Drawing.Size(76, 19)
        Me.CB_operators_logscale.TabIndex = 152
        Me.CB_operators_logscale.Text = "Log scale"
        Me.CB_operators_logscale.UseVisualStyleBackColor = False
        Me.CB_operators_logscale.Visible = False
        Me.btn_operator_colorbar.Location = New System.Drawing.Point(71, 83)
        Me.btn_operator_colorbar.Name = "btn_operator_colorbar"
        Me.btn_operator_colorbar.Size = New System.Drawing.Size(170, 19)
        Me.btn_operator_colorbar.TabIndex = 149
        Me.btn_operator_colorbar.UseVisualStyleBackColor = True
        Me.Label210.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Label210.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label210.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label210.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label210.Location = New System.Drawing.Point(0, 0)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(279, 19)
        Me.Label210.TabIndex = 42
        Me.Label210.Text = "Plotting Options"
        Me.Label217.AutoSize = True
        Me.Label217.BackColor = System.Drawing.Color.Transparent
        Me.Label217.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label217.Location = New System.Drawing.Point(11, 84)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(54, 15)
        Me.Label217.TabIndex = 82
        Me.Label217.Text = "Colorbar"
        Me.CB_operators_custom_scale.AutoSize = True
        Me.CB_operators_custom_scale.BackColor = System.Drawing.Color.Transparent
        Me.CB_operators_custom_scale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_operators_custom_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_operators_custom_scale.Location = New System.Drawing.Point(14, 28)
        Me.CB_operators_custom_scale.Name = "CB_operators_custom_scale"
        Me.CB_operators_custom_scale.Size = New System.Drawing.Size(100, 19)
        Me.CB_operators_custom_scale.TabIndex = 123
        Me.CB_operators_custom_scale.Text = "Custom Scale"
        Me.CB_operators_custom_scale.UseVisualStyleBackColor = False
        Me.Panel54.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel54.Controls.Add(Me.Label202)
        Me.Panel54.Controls.Add(Me.CB_operators_absolute)
        Me.Panel54.Controls.Add(Me.Label206)
        Me.Panel54.Controls.Add(Me.Label204)
        Me.Panel54.Controls.Add(Me.Panel59)
        Me.Panel54.Location = New System.Drawing.Point(3, 452)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(279, 169)
        Me.Panel54.TabIndex = 383
        Me.Panel54.Visible = False
        Me.Label202.BackColor = System.Drawing.Color.Transparent
        Me.Label202.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label202.Location = New System.Drawing.Point(18, 105)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(233, 54)
        Me.Label202.TabIndex = 409
        Me.Label202.Text = "You  can modify the frame of derivation by changing the map reference system in the ""My Data"" tab"
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_operators_absolute.AutoSize = True
        Me.CB_operators_absolute.BackColor = System.Drawing.Color.Transparent
        Me.CB_operators_absolute.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_operators_absolute.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_operators_absolute.Location = New System.Drawing.Point(11, 31)
        Me.CB_operators_absolute.Name = "CB_operators_absolute"
        Me.CB_operators_absolute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_operators_absolute.Size = New System.Drawing.Size(108, 19)
        Me.CB_operators_absolute.TabIndex = 124
        Me.CB_operators_absolute.Text = "Absolute Value"
        Me.CB_operators_absolute.UseVisualStyleBackColor = False
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.Color.Transparent
        Me.Label206.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label206.Location = New System.Drawing.Point(14, 57)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(105, 15)
        Me.Label206.TabIndex = 461
        Me.Label206.Text = "Derivation scheme"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label204.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Label204.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label204.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label204.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label204.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label204.Location = New System.Drawing.Point(0, 0)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(279, 19)
        Me.Label204.TabIndex = 42
        Me.Label204.Text = "Derivation Parameters"
        Me.Panel59.BackColor = System.Drawing.Color.Transparent
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel59.Controls.Add(Me.RB_operators_backward)
        Me.Panel59.Controls.Add(Me.RB_operators_forward)
        Me.Panel59.Controls.Add(Me.RB_operators_centered)
        Me.Panel59.Location = New System.Drawing.Point(9, 67)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(254, 32)
        Me.Panel59.TabIndex = 464
        Me.RB_operators_backward.AutoSize = True
        Me.RB_operators_backward.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_operators_backward.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_operators_backward.Location = New System.Drawing.Point(84, 6)
        Me.RB_operators_backward.Name = "RB_operators_backward"
        Me.RB_operators_backward.Size = New System.Drawing.Size(79, 19)
        Me.RB_operators_backward.TabIndex = 460
        Me.RB_operators_backward.Text = "Backward"
        Me.RB_operators_backward.UseVisualStyleBackColor = True
        Me.RB_operators_forward.AutoSize = True
        Me.RB_operators_forward.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_operators_forward.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_operators_forward.Location = New System.Drawing.Point(7, 6)
        Me.RB_operators_forward.Name = "RB_operators_forward"
        Me.RB_operators_forward.Size = New System.Drawing.Size(71, 19)
        Me.RB_operators_forward.TabIndex = 459
        Me.RB_operators_forward.Text = "Forward"
        Me.RB_operators_forward.UseVisualStyleBackColor = True
        Me.RB_operators_centered.AutoSize = True
        Me.RB_operators_centered.Checked = True
        Me.RB_operators_centered.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_operators_centered.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_operators_centered.Location = New System.Drawing.Point(169, 6)
        Me.RB_operators_centered.Name = "RB_operators_centered"
        Me.RB_operators_centered.Size = New System.Drawing.Size(77, 19)
        Me.RB_operators_centered.TabIndex = 460
        Me.RB_operators_centered.TabStop = True
        Me.RB_operators_centered.Text = "Centered"
        Me.RB_operators_centered.UseVisualStyleBackColor = True
        Me.Patterns.AutoScroll = True
        Me.Patterns.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Patterns.Controls.Add(Me.Panel64)
        Me.Patterns.Controls.Add(Me.Panel40)
        Me.Patterns.Controls.Add(Me.Panel14)
        Me.Patterns.Controls.Add(Me.Panel41)
        Me.Patterns.Location = New System.Drawing.Point(4, 22)
        Me.Patterns.Margin = New System.Windows.Forms.Padding(0)
        Me.Patterns.Name = "Patterns"
        Me.Patterns.Size = New System.Drawing.Size(304, 866)
        Me.Patterns.TabIndex = 16
        Me.Patterns.Text = "Patterns"
        Me.Panel64.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel64.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel64.Controls.Add(Me.Label280)
        Me.Panel64.Controls.Add(Me.TreeView_pat_info)
        Me.Panel64.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel64.Location = New System.Drawing.Point(3, 259)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(279, 164)
        Me.Panel64.TabIndex = 413
        Me.Label280.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Label280.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label280.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label280.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label280.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label280.Location = New System.Drawing.Point(0, 0)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(279, 19)
        Me.Label280.TabIndex = 42
        Me.Label280.Text = "Pattern Information"
        Me.TreeView_pat_info.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.TreeView_pat_info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_pat_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_pat_info.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_pat_info.LineColor = System.Drawing.Color.Honeydew
        Me.TreeView_pat_info.Location = New System.Drawing.Point(4, 25)
        Me.TreeView_pat_info.Name = "TreeView_pat_info"
        Me.TreeView_pat_info.Size = New System.Drawing.Size(272, 136)
        Me.TreeView_pat_info.TabIndex = 400
        Me.Panel40.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel40.Controls.Add(Me.Label152)
        Me.Panel40.Controls.Add(Me.Label158)
        Me.Panel40.Controls.Add(Me.btn_load_kiku)
        Me.Panel40.Controls.Add(Me.btn_show_patterns)
        Me.Panel40.Controls.Add(Me.Label153)
        Me.Panel40.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel40.Location = New System.Drawing.Point(3, 3)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(279, 118)
        Me.Panel40.TabIndex = 17
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label152.Location = New System.Drawing.Point(29, 90)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(96, 15)
        Me.Label152.TabIndex = 1
        Me.Label152.Text = "Import Patterns"
        Me.Label158.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Label158.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label158.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label158.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label158.Location = New System.Drawing.Point(0, 0)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(279, 19)
        Me.Label158.TabIndex = 8
        Me.Label158.Text = "Files"
        Me.btn_load_kiku.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.btn_load_kiku.BackgroundImage = My.Resources.folder_open_bleu
        Me.btn_load_kiku.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_load_kiku.FlatAppearance.BorderSize = 0
        Me.btn_load_kiku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_kiku.Location = New System.Drawing.Point(47, 26)
        Me.btn_load_kiku.Name = "btn_load_kiku"
        Me.btn_load_kiku.Size = New System.Drawing.Size(60, 60)
        Me.btn_load_kiku.TabIndex = 1
        Me.btn_load_kiku.UseVisualStyleBackColor = False
        Me.btn_show_patterns.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.btn_show_patterns.BackgroundImage = My.Resources.Kikuchi_50
        Me.btn_show_patterns.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_show_patterns.FlatAppearance.BorderSize = 0
        Me.btn_show_patterns.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_show_patterns.Location = New System.Drawing.Point(156, 26)
        Me.btn_show_patterns.Name = "btn_show_patterns"
        Me.btn_show_patterns.Size = New System.Drawing.Size(60, 60)
        Me.btn_show_patterns.TabIndex = 1
        Me.btn_show_patterns.UseVisualStyleBackColor = False
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label153.Location = New System.Drawing.Point(142, 90)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(88, 15)
        Me.Label153.TabIndex = 1
        Me.Label153.Text = "Show Patterns"
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel14.Controls.Add(Me.NUD_pat_Smoothlevel)
        Me.Panel14.Controls.Add(Me.btn_colorbar_pat)
        Me.Panel14.Controls.Add(Me.Label279)
        Me.Panel14.Controls.Add(Me.btn_pat_boundcolor)
        Me.Panel14.Controls.Add(Me.CB_pat_add_boundaries)
        Me.Panel14.Controls.Add(Me.Label281)
        Me.Panel14.Controls.Add(Me.btn_pat_reset_minmax)
        Me.Panel14.Controls.Add(Me.TB_pat_min_PQ)
        Me.Panel14.Controls.Add(Me.TB_pat_max_PQ)
        Me.Panel14.Controls.Add(Me.TB_pat_min_PCY)
        Me.Panel14.Controls.Add(Me.TB_pat_max_PCY)
        Me.Panel14.Controls.Add(Me.TB_pat_min_PCX)
        Me.Panel14.Controls.Add(Me.TB_pat_max_PCX)
        Me.Panel14.Controls.Add(Me.TB_pat_min_DD)
        Me.Panel14.Controls.Add(Me.TB_pat_max_DD)
        Me.Panel14.Controls.Add(Me.TB_pat_min_BeamY)
        Me.Panel14.Controls.Add(Me.TB_pat_max_BeamY)
        Me.Panel14.Controls.Add(Me.TB_pat_min_BeamX)
        Me.Panel14.Controls.Add(Me.TB_pat_max_BeamX)
        Me.Panel14.Controls.Add(Me.TB_pat_min_Bands)
        Me.Panel14.Controls.Add(Me.TB_pat_max_Bands)
        Me.Panel14.Controls.Add(Me.TB_pat_min_MAD)
        Me.Panel14.Controls.Add(Me.TB_pat_max_MAD)
        Me.Panel14.Controls.Add(Me.TB_pat_min_BS)
        Me.Panel14.Controls.Add(Me.TB_pat_max_BS)
        Me.Panel14.Controls.Add(Me.TB_pat_min_BC)
        Me.Panel14.Controls.Add(Me.TB_pat_max_BC)
        Me.Panel14.Controls.Add(Me.Label278)
        Me.Panel14.Controls.Add(Me.Label277)
        Me.Panel14.Controls.Add(Me.CB_pat_MAD)
        Me.Panel14.Controls.Add(Me.CB_pat_BS)
        Me.Panel14.Controls.Add(Me.CB_pat_BC)
        Me.Panel14.Controls.Add(Me.CB_pat_PQ)
        Me.Panel14.Controls.Add(Me.CB_pat_PCY)
        Me.Panel14.Controls.Add(Me.CB_pat_PCX)
        Me.Panel14.Controls.Add(Me.CB_pat_DD)
        Me.Panel14.Controls.Add(Me.CB_pat_BeamY)
        Me.Panel14.Controls.Add(Me.CB_pat_BeamX)
        Me.Panel14.Controls.Add(Me.CB_pat_Bands)
        Me.Panel14.Controls.Add(Me.btn_pat_maps)
        Me.Panel14.Controls.Add(Me.Label276)
        Me.Panel14.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel14.Location = New System.Drawing.Point(3, 429)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(279, 359)
        Me.Panel14.TabIndex = 19
        Me.NUD_pat_Smoothlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pat_Smoothlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pat_Smoothlevel.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.NUD_pat_Smoothlevel.Location = New System.Drawing.Point(114, 326)
        Me.NUD_pat_Smoothlevel.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_pat_Smoothlevel.Name = "NUD_pat_Smoothlevel"
        Me.NUD_pat_Smoothlevel.Size = New System.Drawing.Size(131, 20)
        Me.NUD_pat_Smoothlevel.TabIndex = 515
        Me.NUD_pat_Smoothlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btn_colorbar_pat.Location = New System.Drawing.Point(69, 301)
        Me.btn_colorbar_pat.Name = "btn_colorbar_pat"
        Me.btn_colorbar_pat.Size = New System.Drawing.Size(177, 19)
        Me.btn_colorbar_pat.TabIndex = 514
        Me.btn_colorbar_pat.UseVisualStyleBackColor = True
        Me.Label279.AutoSize = True
        Me.Label279.BackColor = System.Drawing.Color.Transparent
        Me.Label279.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label279.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label279.Location = New System.Drawing.Point(12, 303)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(54, 15)
        Me.Label279.TabIndex = 513
        Me.Label279.Text = "Colorbar"
        Me.btn_pat_boundcolor.BackColor = System.Drawing.Color.Black
        Me.btn_pat_boundcolor.Location = New System.Drawing.Point(171, 355)
        Me.btn_pat_boundcolor.Name = "btn_pat_boundcolor"
        Me.btn_pat_boundcolor.Size = New System.Drawing.Size(36, 16)
        Me.btn_pat_boundcolor.TabIndex = 512
        Me.btn_pat_boundcolor.UseVisualStyleBackColor = False
        Me.btn_pat_boundcolor.Visible = False
        Me.CB_pat_add_boundaries.AutoSize = True
        Me.CB_pat_add_boundaries.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_add_boundaries.Checked = True
        Me.CB_pat_add_boundaries.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_pat_add_boundaries.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_add_boundaries.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_add_boundaries.Location = New System.Drawing.Point(15, 353)
        Me.CB_pat_add_boundaries.Name = "CB_pat_add_boundaries"
        Me.CB_pat_add_boundaries.Size = New System.Drawing.Size(158, 19)
        Me.CB_pat_add_boundaries.TabIndex = 510
        Me.CB_pat_add_boundaries.Text = "Add Grain Boundaries in"
        Me.CB_pat_add_boundaries.UseVisualStyleBackColor = False
        Me.CB_pat_add_boundaries.Visible = False
        Me.Label281.AutoSize = True
        Me.Label281.BackColor = System.Drawing.Color.Transparent
        Me.Label281.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label281.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label281.Location = New System.Drawing.Point(12, 328)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(100, 15)
        Me.Label281.TabIndex = 509
        Me.Label281.Text = "Smoothing level:"
        Me.btn_pat_reset_minmax.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_pat_reset_minmax.FlatAppearance.BorderSize = 0
        Me.btn_pat_reset_minmax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pat_reset_minmax.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_pat_reset_minmax.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_pat_reset_minmax.Location = New System.Drawing.Point(99, 272)
        Me.btn_pat_reset_minmax.Name = "btn_pat_reset_minmax"
        Me.btn_pat_reset_minmax.Size = New System.Drawing.Size(146, 21)
        Me.btn_pat_reset_minmax.TabIndex = 508
        Me.btn_pat_reset_minmax.Text = "Reset Min/Max"
        Me.btn_pat_reset_minmax.UseVisualStyleBackColor = False
        Me.TB_pat_min_PQ.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_PQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_PQ.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_PQ.Location = New System.Drawing.Point(99, 246)
        Me.TB_pat_min_PQ.Name = "TB_pat_min_PQ"
        Me.TB_pat_min_PQ.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_PQ.TabIndex = 480
        Me.TB_pat_min_PQ.Text = "0"
        Me.TB_pat_min_PQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_PQ.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_PQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_PQ.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_PQ.Location = New System.Drawing.Point(175, 246)
        Me.TB_pat_max_PQ.Name = "TB_pat_max_PQ"
        Me.TB_pat_max_PQ.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_PQ.TabIndex = 481
        Me.TB_pat_max_PQ.Text = "0"
        Me.TB_pat_max_PQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_PCY.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_PCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_PCY.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_PCY.Location = New System.Drawing.Point(99, 223)
        Me.TB_pat_min_PCY.Name = "TB_pat_min_PCY"
        Me.TB_pat_min_PCY.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_PCY.TabIndex = 478
        Me.TB_pat_min_PCY.Text = "0"
        Me.TB_pat_min_PCY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_PCY.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_PCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_PCY.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_PCY.Location = New System.Drawing.Point(175, 223)
        Me.TB_pat_max_PCY.Name = "TB_pat_max_PCY"
        Me.TB_pat_max_PCY.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_PCY.TabIndex = 479
        Me.TB_pat_max_PCY.Text = "0"
        Me.TB_pat_max_PCY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_PCX.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_PCX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_PCX.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_PCX.Location = New System.Drawing.Point(99, 200)
        Me.TB_pat_min_PCX.Name = "TB_pat_min_PCX"
        Me.TB_pat_min_PCX.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_PCX.TabIndex = 476
        Me.TB_pat_min_PCX.Text = "0"
        Me.TB_pat_min_PCX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_PCX.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_PCX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_PCX.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_PCX.Location = New System.Drawing.Point(175, 200)
        Me.TB_pat_max_PCX.Name = "TB_pat_max_PCX"
        Me.TB_pat_max_PCX.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_PCX.TabIndex = 477
        Me.TB_pat_max_PCX.Text = "0"
        Me.TB_pat_max_PCX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_DD.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_DD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_DD.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_DD.Location = New System.Drawing.Point(99, 177)
        Me.TB_pat_min_DD.Name = "TB_pat_min_DD"
        Me.TB_pat_min_DD.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_DD.TabIndex = 474
        Me.TB_pat_min_DD.Text = "0"
        Me.TB_pat_min_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_DD.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_DD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_DD.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_DD.Location = New System.Drawing.Point(175, 177)
        Me.TB_pat_max_DD.Name = "TB_pat_max_DD"
        Me.TB_pat_max_DD.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_DD.TabIndex = 475
        Me.TB_pat_max_DD.Text = "0"
        Me.TB_pat_max_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_BeamY.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_BeamY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_BeamY.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_BeamY.Location = New System.Drawing.Point(99, 155)
        Me.TB_pat_min_BeamY.Name = "TB_pat_min_BeamY"
        Me.TB_pat_min_BeamY.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_BeamY.TabIndex = 472
        Me.TB_pat_min_BeamY.Text = "0"
        Me.TB_pat_min_BeamY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_BeamY.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_BeamY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_BeamY.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_BeamY.Location = New System.Drawing.Point(175, 155)
        Me.TB_pat_max_BeamY.Name = "TB_pat_max_BeamY"
        Me.TB_pat_max_BeamY.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_BeamY.TabIndex = 473
        Me.TB_pat_max_BeamY.Text = "0"
        Me.TB_pat_max_BeamY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_BeamX.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_BeamX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_BeamX.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_BeamX.Location = New System.Drawing.Point(99, 132)
        Me.TB_pat_min_BeamX.Name = "TB_pat_min_BeamX"
        Me.TB_pat_min_BeamX.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_BeamX.TabIndex = 470
        Me.TB_pat_min_BeamX.Text = "0"
        Me.TB_pat_min_BeamX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_BeamX.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_BeamX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_BeamX.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_BeamX.Location = New System.Drawing.Point(175, 132)
        Me.TB_pat_max_BeamX.Name = "TB_pat_max_BeamX"
        Me.TB_pat_max_BeamX.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_BeamX.TabIndex = 471
        Me.TB_pat_max_BeamX.Text = "0"
        Me.TB_pat_max_BeamX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_Bands.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_Bands.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_Bands.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_Bands.Location = New System.Drawing.Point(99, 109)
        Me.TB_pat_min_Bands.Name = "TB_pat_min_Bands"
        Me.TB_pat_min_Bands.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_Bands.TabIndex = 468
        Me.TB_pat_min_Bands.Text = "0"
        Me.TB_pat_min_Bands.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_Bands.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_Bands.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_Bands.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_Bands.Location = New System.Drawing.Point(175, 109)
        Me.TB_pat_max_Bands.Name = "TB_pat_max_Bands"
        Me.TB_pat_max_Bands.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_Bands.TabIndex = 469
        Me.TB_pat_max_Bands.Text = "0"
        Me.TB_pat_max_Bands.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_MAD.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_MAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_MAD.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_MAD.Location = New System.Drawing.Point(99, 86)
        Me.TB_pat_min_MAD.Name = "TB_pat_min_MAD"
        Me.TB_pat_min_MAD.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_MAD.TabIndex = 466
        Me.TB_pat_min_MAD.Text = "0"
        Me.TB_pat_min_MAD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_MAD.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_MAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_MAD.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_MAD.Location = New System.Drawing.Point(175, 86)
        Me.TB_pat_max_MAD.Name = "TB_pat_max_MAD"
        Me.TB_pat_max_MAD.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_MAD.TabIndex = 467
        Me.TB_pat_max_MAD.Text = "0"
        Me.TB_pat_max_MAD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_BS.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_BS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_BS.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_BS.Location = New System.Drawing.Point(99, 63)
        Me.TB_pat_min_BS.Name = "TB_pat_min_BS"
        Me.TB_pat_min_BS.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_BS.TabIndex = 464
        Me.TB_pat_min_BS.Text = "0"
        Me.TB_pat_min_BS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_BS.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_BS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_BS.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_BS.Location = New System.Drawing.Point(175, 63)
        Me.TB_pat_max_BS.Name = "TB_pat_max_BS"
        Me.TB_pat_max_BS.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_BS.TabIndex = 465
        Me.TB_pat_max_BS.Text = "0"
        Me.TB_pat_max_BS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_min_BC.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_min_BC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_min_BC.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_min_BC.Location = New System.Drawing.Point(99, 40)
        Me.TB_pat_min_BC.Name = "TB_pat_min_BC"
        Me.TB_pat_min_BC.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_min_BC.TabIndex = 462
        Me.TB_pat_min_BC.Text = "0"
        Me.TB_pat_min_BC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_pat_max_BC.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pat_max_BC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pat_max_BC.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.TB_pat_max_BC.Location = New System.Drawing.Point(175, 40)
        Me.TB_pat_max_BC.Name = "TB_pat_max_BC"
        Me.TB_pat_max_BC.Size = New System.Drawing.Size(70, 20)
        Me.TB_pat_max_BC.TabIndex = 463
        Me.TB_pat_max_BC.Text = "0"
        Me.TB_pat_max_BC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label278.AutoSize = True
        Me.Label278.BackColor = System.Drawing.Color.Transparent
        Me.Label278.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label278.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label278.Location = New System.Drawing.Point(195, 23)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(31, 15)
        Me.Label278.TabIndex = 461
        Me.Label278.Text = "Max"
        Me.Label277.AutoSize = True
        Me.Label277.BackColor = System.Drawing.Color.Transparent
        Me.Label277.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label277.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label277.Location = New System.Drawing.Point(120, 23)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(28, 15)
        Me.Label277.TabIndex = 461
        Me.Label277.Text = "Min"
        Me.CB_pat_MAD.AutoSize = True
        Me.CB_pat_MAD.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_MAD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_MAD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_MAD.Location = New System.Drawing.Point(32, 87)
        Me.CB_pat_MAD.Name = "CB_pat_MAD"
        Me.CB_pat_MAD.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_MAD.Size = New System.Drawing.Size(59, 19)
        Me.CB_pat_MAD.TabIndex = 460
        Me.CB_pat_MAD.Text = "M A D"
        Me.CB_pat_MAD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_MAD.UseVisualStyleBackColor = False
        Me.CB_pat_BS.AutoSize = True
        Me.CB_pat_BS.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_BS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_BS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_BS.Location = New System.Drawing.Point(3, 64)
        Me.CB_pat_BS.Name = "CB_pat_BS"
        Me.CB_pat_BS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_BS.Size = New System.Drawing.Size(88, 19)
        Me.CB_pat_BS.TabIndex = 459
        Me.CB_pat_BS.Text = "Band Slope"
        Me.CB_pat_BS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_BS.UseVisualStyleBackColor = False
        Me.CB_pat_BC.AutoSize = True
        Me.CB_pat_BC.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_BC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_BC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_BC.Location = New System.Drawing.Point(8, 41)
        Me.CB_pat_BC.Name = "CB_pat_BC"
        Me.CB_pat_BC.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_BC.Size = New System.Drawing.Size(83, 19)
        Me.CB_pat_BC.TabIndex = 458
        Me.CB_pat_BC.Text = "Band Cont"
        Me.CB_pat_BC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_BC.UseVisualStyleBackColor = False
        Me.CB_pat_PQ.AutoSize = True
        Me.CB_pat_PQ.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_PQ.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_PQ.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_PQ.Location = New System.Drawing.Point(19, 247)
        Me.CB_pat_PQ.Name = "CB_pat_PQ"
        Me.CB_pat_PQ.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_PQ.Size = New System.Drawing.Size(72, 19)
        Me.CB_pat_PQ.TabIndex = 457
        Me.CB_pat_PQ.Text = "Pat Qual"
        Me.CB_pat_PQ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_PQ.UseVisualStyleBackColor = False
        Me.CB_pat_PCY.AutoSize = True
        Me.CB_pat_PCY.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_PCY.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_PCY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_PCY.Location = New System.Drawing.Point(41, 224)
        Me.CB_pat_PCY.Name = "CB_pat_PCY"
        Me.CB_pat_PCY.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_PCY.Size = New System.Drawing.Size(50, 19)
        Me.CB_pat_PCY.TabIndex = 456
        Me.CB_pat_PCY.Text = "PC Y"
        Me.CB_pat_PCY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_PCY.UseVisualStyleBackColor = False
        Me.CB_pat_PCX.AutoSize = True
        Me.CB_pat_PCX.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_PCX.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_PCX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_PCX.Location = New System.Drawing.Point(41, 201)
        Me.CB_pat_PCX.Name = "CB_pat_PCX"
        Me.CB_pat_PCX.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_PCX.Size = New System.Drawing.Size(50, 19)
        Me.CB_pat_PCX.TabIndex = 455
        Me.CB_pat_PCX.Text = "PC X"
        Me.CB_pat_PCX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_PCX.UseVisualStyleBackColor = False
        Me.CB_pat_DD.AutoSize = True
        Me.CB_pat_DD.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_DD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_DD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_DD.Location = New System.Drawing.Point(21, 178)
        Me.CB_pat_DD.Name = "CB_pat_DD"
        Me.CB_pat_DD.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_DD.Size = New System.Drawing.Size(70, 19)
        Me.CB_pat_DD.TabIndex = 454
        Me.CB_pat_DD.Text = "Det Dist"
        Me.CB_pat_DD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_DD.UseVisualStyleBackColor = False
        Me.CB_pat_BeamY.AutoSize = True
        Me.CB_pat_BeamY.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_BeamY.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_BeamY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_BeamY.Location = New System.Drawing.Point(23, 156)
        Me.CB_pat_BeamY.Name = "CB_pat_BeamY"
        Me.CB_pat_BeamY.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_BeamY.Size = New System.Drawing.Size(68, 19)
        Me.CB_pat_BeamY.TabIndex = 453
        Me.CB_pat_BeamY.Text = "Beam Y"
        Me.CB_pat_BeamY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_BeamY.UseVisualStyleBackColor = False
        Me.CB_pat_BeamX.AutoSize = True
        Me.CB_pat_BeamX.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_BeamX.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_BeamX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_BeamX.Location = New System.Drawing.Point(23, 133)
        Me.CB_pat_BeamX.Name = "CB_pat_BeamX"
        Me.CB_pat_BeamX.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_BeamX.Size = New System.Drawing.Size(68, 19)
        Me.CB_pat_BeamX.TabIndex = 452
        Me.CB_pat_BeamX.Text = "Beam X"
        Me.CB_pat_BeamX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_BeamX.UseVisualStyleBackColor = False
        Me.CB_pat_Bands.AutoSize = True
        Me.CB_pat_Bands.BackColor = System.Drawing.Color.Transparent
        Me.CB_pat_Bands.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_pat_Bands.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_pat_Bands.Location = New System.Drawing.Point(32, 110)
        Me.CB_pat_Bands.Name = "CB_pat_Bands"
        Me.CB_pat_Bands.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_pat_Bands.Size = New System.Drawing.Size(59, 19)
        Me.CB_pat_Bands.TabIndex = 451
        Me.CB_pat_Bands.Text = "Bands"
        Me.CB_pat_Bands.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_pat_Bands.UseVisualStyleBackColor = False
        Me.Label276.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Label276.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label276.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label276.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label276.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label276.Location = New System.Drawing.Point(0, 0)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(279, 19)
        Me.Label276.TabIndex = 8
        Me.Label276.Text = "Patterns and Geometry Information"
        Me.Panel41.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel41.Controls.Add(Me.Label159)
        Me.Panel41.Controls.Add(Me.btn_cross_corr)
        Me.Panel41.Controls.Add(Me.btn_pattern_correction)
        Me.Panel41.Controls.Add(Me.Label155)
        Me.Panel41.Controls.Add(Me.Label157)
        Me.Panel41.Controls.Add(Me.Label156)
        Me.Panel41.Controls.Add(Me.btn_indexation)
        Me.Panel41.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel41.Location = New System.Drawing.Point(3, 125)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(279, 128)
        Me.Panel41.TabIndex = 18
        Me.Label159.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Label159.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label159.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label159.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label159.Location = New System.Drawing.Point(0, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(279, 19)
        Me.Label159.TabIndex = 8
        Me.Label159.Text = "Analyses"
        Me.btn_cross_corr.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.btn_cross_corr.BackgroundImage = My.Resources.Kikuchi_CC_homo
        Me.btn_cross_corr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_cross_corr.FlatAppearance.BorderSize = 0
        Me.btn_cross_corr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cross_corr.Location = New System.Drawing.Point(197, 25)
        Me.btn_cross_corr.Name = "btn_cross_corr"
        Me.btn_cross_corr.Size = New System.Drawing.Size(60, 60)
        Me.btn_cross_corr.TabIndex = 1
        Me.btn_cross_corr.UseVisualStyleBackColor = False
        Me.btn_pattern_correction.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.btn_pattern_correction.BackgroundImage = My.Resources.Kikuchi_50_ROIs
        Me.btn_pattern_correction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_pattern_correction.FlatAppearance.BorderSize = 0
        Me.btn_pattern_correction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pattern_correction.Location = New System.Drawing.Point(23, 25)
        Me.btn_pattern_correction.Name = "btn_pattern_correction"
        Me.btn_pattern_correction.Size = New System.Drawing.Size(60, 60)
        Me.btn_pattern_correction.TabIndex = 1
        Me.btn_pattern_correction.UseVisualStyleBackColor = False
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label155.Location = New System.Drawing.Point(107, 89)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(67, 15)
        Me.Label155.TabIndex = 1
        Me.Label155.Text = "Indexation"
        Me.Label157.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label157.Location = New System.Drawing.Point(7, 89)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(93, 34)
        Me.Label157.TabIndex = 1
        Me.Label157.Text = "Virtual Contrast Imaging"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label156.Location = New System.Drawing.Point(199, 89)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(56, 30)
        Me.Label156.TabIndex = 1
        Me.Label156.Text = "HR-EBSD" & vbCrLf & "HR-TKD"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_indexation.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.btn_indexation.BackgroundImage = My.Resources.Kikuchi_50_Index
        Me.btn_indexation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_indexation.FlatAppearance.BorderSize = 0
        Me.btn_indexation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_indexation.Location = New System.Drawing.Point(110, 25)
        Me.btn_indexation.Name = "btn_indexation"
        Me.btn_indexation.Size = New System.Drawing.Size(60, 60)
        Me.btn_indexation.TabIndex = 1
        Me.btn_indexation.UseVisualStyleBackColor = False
        Me.Statistics.AutoScroll = True
        Me.Statistics.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.Statistics.Controls.Add(Me.Panel61)
        Me.Statistics.Controls.Add(Me.Panel42)
        Me.Statistics.Controls.Add(Me.Panel57)
        Me.Statistics.Location = New System.Drawing.Point(4, 22)
        Me.Statistics.Margin = New System.Windows.Forms.Padding(0)
        Me.Statistics.Name = "Statistics"
        Me.Statistics.Size = New System.Drawing.Size(304, 866)
        Me.Statistics.TabIndex = 17
        Me.Statistics.Text = "Statistics"
        Me.Panel61.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel61.Controls.Add(Me.Button10)
        Me.Panel61.Controls.Add(Me.btn_Internal_length)
        Me.Panel61.Controls.Add(Me.Label273)
        Me.Panel61.Controls.Add(Me.btn_mcf2)
        Me.Panel61.Controls.Add(Me.Label275)
        Me.Panel61.Controls.Add(Me.Label245)
        Me.Panel61.Controls.Add(Me.btn_ref_bfg09)
        Me.Panel61.Controls.Add(Me.Label180)
        Me.Panel61.Controls.Add(Me.btn_PCA)
        Me.Panel61.Location = New System.Drawing.Point(3, 132)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(279, 123)
        Me.Panel61.TabIndex = 509
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(48, 56, 64)
        Me.Button10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(48, 56, 64)
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(4, 25)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(27, 23)
        Me.Button10.TabIndex = 464
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        Me.btn_Internal_length.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.btn_Internal_length.BackgroundImage = My.Resources.FFT_bleu_petit
    End Sub

End Class

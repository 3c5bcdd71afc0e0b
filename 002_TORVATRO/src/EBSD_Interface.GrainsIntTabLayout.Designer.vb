Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.btn_shape_factor.Size = New System.Drawing.Size(24, 306)
        Me.btn_shape_factor.TabIndex = 138
        Me.btn_shape_factor.UseVisualStyleBackColor = False
        Me.Label_EBSD_shapefactor.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_shapefactor.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_shapefactor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_shapefactor.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_shapefactor.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_shapefactor.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_shapefactor.Name = "Label_EBSD_shapefactor"
        Me.Label_EBSD_shapefactor.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_shapefactor.TabIndex = 42
        Me.Label_EBSD_shapefactor.Text = "Grain Aspect Ratios / Inclinations"
        '
        'Panel_EBSD_GR_map
        '
        Me.Panel_EBSD_GR_map.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_GR_map.Controls.Add(Me.Label216)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.Panel_custom_scale_GRmap)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.CB_PERGRAIN_Morisita)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.CB_PERGRAIN_VARsurMOY)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.CB_Custom_Scale_GRmap)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.btn_GRmap)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.btn_colorbar_GRmap)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.Label221)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.TB_GR_map_name)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.Label220)
        Me.Panel_EBSD_GR_map.Controls.Add(Me.lbl_EBSD_GR_map)
        Me.Panel_EBSD_GR_map.Location = New System.Drawing.Point(3, 691)
        Me.Panel_EBSD_GR_map.Name = "Panel_EBSD_GR_map"
        Me.Panel_EBSD_GR_map.Size = New System.Drawing.Size(279, 169)
        Me.Panel_EBSD_GR_map.TabIndex = 413
        '
        'Label216
        '
        Me.Label216.BackColor = System.Drawing.Color.Transparent
        Me.Label216.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label216.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label216.Location = New System.Drawing.Point(6, 128)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(235, 41)
        Me.Label216.TabIndex = 462
        Me.Label216.Text = "The ""average per grain"" will be calculated on the values of the current displayed" &
    " map"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_custom_scale_GRmap
        '
        Me.Panel_custom_scale_GRmap.BackColor = System.Drawing.Color.Transparent
        Me.Panel_custom_scale_GRmap.Controls.Add(Me.TB_min_GRmap)
        Me.Panel_custom_scale_GRmap.Controls.Add(Me.TB_max_GRmap)
        Me.Panel_custom_scale_GRmap.Controls.Add(Me.Label222)
        Me.Panel_custom_scale_GRmap.Controls.Add(Me.Label223)
        Me.Panel_custom_scale_GRmap.Enabled = False
        Me.Panel_custom_scale_GRmap.Location = New System.Drawing.Point(4, 95)
        Me.Panel_custom_scale_GRmap.Name = "Panel_custom_scale_GRmap"
        Me.Panel_custom_scale_GRmap.Size = New System.Drawing.Size(240, 31)
        Me.Panel_custom_scale_GRmap.TabIndex = 451
        '
        'TB_min_GRmap
        '
        Me.TB_min_GRmap.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_min_GRmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_min_GRmap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_min_GRmap.Location = New System.Drawing.Point(29, 7)
        Me.TB_min_GRmap.Name = "TB_min_GRmap"
        Me.TB_min_GRmap.Size = New System.Drawing.Size(88, 20)
        Me.TB_min_GRmap.TabIndex = 446
        Me.TB_min_GRmap.Text = "-1.5e-4"
        Me.TB_min_GRmap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_max_GRmap
        '
        Me.TB_max_GRmap.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_max_GRmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_max_GRmap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_max_GRmap.Location = New System.Drawing.Point(150, 6)
        Me.TB_max_GRmap.Name = "TB_max_GRmap"
        Me.TB_max_GRmap.Size = New System.Drawing.Size(88, 20)
        Me.TB_max_GRmap.TabIndex = 447
        Me.TB_max_GRmap.Text = "2.55e16"
        Me.TB_max_GRmap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label222.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label222.Location = New System.Drawing.Point(119, 9)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(31, 15)
        Me.Label222.TabIndex = 443
        Me.Label222.Text = "Max"
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label223.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label223.Location = New System.Drawing.Point(1, 9)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(31, 15)
        Me.Label223.TabIndex = 442
        Me.Label223.Text = "Min "
        '
        'CB_PERGRAIN_Morisita
        '
        Me.CB_PERGRAIN_Morisita.AutoSize = True
        Me.CB_PERGRAIN_Morisita.BackColor = System.Drawing.Color.Transparent
        Me.CB_PERGRAIN_Morisita.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_PERGRAIN_Morisita.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_PERGRAIN_Morisita.Location = New System.Drawing.Point(15, 160)
        Me.CB_PERGRAIN_Morisita.Name = "CB_PERGRAIN_Morisita"
        Me.CB_PERGRAIN_Morisita.Size = New System.Drawing.Size(193, 19)
        Me.CB_PERGRAIN_Morisita.TabIndex = 450
        Me.CB_PERGRAIN_Morisita.Text = "Plot also Morisita Index (1962)"
        Me.CB_PERGRAIN_Morisita.UseVisualStyleBackColor = False
        Me.CB_PERGRAIN_Morisita.Visible = False
        '
        'CB_PERGRAIN_VARsurMOY
        '
        Me.CB_PERGRAIN_VARsurMOY.AutoSize = True
        Me.CB_PERGRAIN_VARsurMOY.BackColor = System.Drawing.Color.Transparent
        Me.CB_PERGRAIN_VARsurMOY.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_PERGRAIN_VARsurMOY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_PERGRAIN_VARsurMOY.Location = New System.Drawing.Point(15, 135)
        Me.CB_PERGRAIN_VARsurMOY.Name = "CB_PERGRAIN_VARsurMOY"
        Me.CB_PERGRAIN_VARsurMOY.Size = New System.Drawing.Size(199, 19)
        Me.CB_PERGRAIN_VARsurMOY.TabIndex = 450
        Me.CB_PERGRAIN_VARsurMOY.Text = "plot also Variance over Average"
        Me.CB_PERGRAIN_VARsurMOY.UseVisualStyleBackColor = False
        Me.CB_PERGRAIN_VARsurMOY.Visible = False
        '
        'CB_Custom_Scale_GRmap
        '
        Me.CB_Custom_Scale_GRmap.AutoSize = True
        Me.CB_Custom_Scale_GRmap.BackColor = System.Drawing.Color.Transparent
        Me.CB_Custom_Scale_GRmap.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Custom_Scale_GRmap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Custom_Scale_GRmap.Location = New System.Drawing.Point(12, 77)
        Me.CB_Custom_Scale_GRmap.Name = "CB_Custom_Scale_GRmap"
        Me.CB_Custom_Scale_GRmap.Size = New System.Drawing.Size(121, 19)
        Me.CB_Custom_Scale_GRmap.TabIndex = 450
        Me.CB_Custom_Scale_GRmap.Text = "Use custom scale"
        Me.CB_Custom_Scale_GRmap.UseVisualStyleBackColor = False
        '
        'btn_GRmap
        '
        Me.btn_GRmap.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_GRmap.BackgroundImage = CType(resources.GetObject("btn_GRmap.BackgroundImage"), System.Drawing.Image)
        Me.btn_GRmap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_GRmap.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_GRmap.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_GRmap.FlatAppearance.BorderSize = 0
        Me.btn_GRmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_GRmap.Location = New System.Drawing.Point(255, 19)
        Me.btn_GRmap.Name = "btn_GRmap"
        Me.btn_GRmap.Size = New System.Drawing.Size(24, 150)
        Me.btn_GRmap.TabIndex = 449
        Me.btn_GRmap.UseVisualStyleBackColor = False
        '
        'btn_colorbar_GRmap
        '
        Me.btn_colorbar_GRmap.Location = New System.Drawing.Point(68, 52)
        Me.btn_colorbar_GRmap.Name = "btn_colorbar_GRmap"
        Me.btn_colorbar_GRmap.Size = New System.Drawing.Size(173, 19)
        Me.btn_colorbar_GRmap.TabIndex = 158
        Me.btn_colorbar_GRmap.UseVisualStyleBackColor = True
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.BackColor = System.Drawing.Color.Transparent
        Me.Label221.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label221.Location = New System.Drawing.Point(9, 54)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(54, 15)
        Me.Label221.TabIndex = 157
        Me.Label221.Text = "Colorbar"
        '
        'TB_GR_map_name
        '
        Me.TB_GR_map_name.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_GR_map_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_GR_map_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_GR_map_name.Location = New System.Drawing.Point(88, 26)
        Me.TB_GR_map_name.Name = "TB_GR_map_name"
        Me.TB_GR_map_name.Size = New System.Drawing.Size(153, 20)
        Me.TB_GR_map_name.TabIndex = 448
        Me.TB_GR_map_name.Text = "My_Custom_Map"
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label220.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label220.Location = New System.Drawing.Point(12, 28)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(70, 15)
        Me.Label220.TabIndex = 447
        Me.Label220.Text = "Map Name:"
        '
        'lbl_EBSD_GR_map
        '
        Me.lbl_EBSD_GR_map.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_EBSD_GR_map.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_EBSD_GR_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_EBSD_GR_map.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EBSD_GR_map.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_EBSD_GR_map.Location = New System.Drawing.Point(0, 0)
        Me.lbl_EBSD_GR_map.Name = "lbl_EBSD_GR_map"
        Me.lbl_EBSD_GR_map.Size = New System.Drawing.Size(279, 19)
        Me.lbl_EBSD_GR_map.TabIndex = 42
        Me.lbl_EBSD_GR_map.Text = "Average Per Grain"
        '
        'Panel_EBSD_grains_plot_options
        '
        Me.Panel_EBSD_grains_plot_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.btn_redraw_grainmaps)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.Label_EBSD_grains_plot_options)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.CB_show_phase_grainsize)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.NUD_phase_color_grainsize)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.CB_GB_GRAINSIZE)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.Label27)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.Label28)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.btn_tallaza_color_GRAINSIZE)
        Me.Panel_EBSD_grains_plot_options.Controls.Add(Me.btn_phase_color_grainsize)
        Me.Panel_EBSD_grains_plot_options.Location = New System.Drawing.Point(3, 866)
        Me.Panel_EBSD_grains_plot_options.Name = "Panel_EBSD_grains_plot_options"
        Me.Panel_EBSD_grains_plot_options.Size = New System.Drawing.Size(279, 59)
        Me.Panel_EBSD_grains_plot_options.TabIndex = 410
        '
        'Label_EBSD_grains_plot_options
        '
        Me.Label_EBSD_grains_plot_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_grains_plot_options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_grains_plot_options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_grains_plot_options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_grains_plot_options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_grains_plot_options.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_grains_plot_options.Name = "Label_EBSD_grains_plot_options"
        Me.Label_EBSD_grains_plot_options.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_grains_plot_options.TabIndex = 42
        Me.Label_EBSD_grains_plot_options.Text = "Plotting Options"
        '
        'CB_show_phase_grainsize
        '
        Me.CB_show_phase_grainsize.AutoSize = True
        Me.CB_show_phase_grainsize.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_phase_grainsize.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_phase_grainsize.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_phase_grainsize.Location = New System.Drawing.Point(14, 29)
        Me.CB_show_phase_grainsize.Name = "CB_show_phase_grainsize"
        Me.CB_show_phase_grainsize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_show_phase_grainsize.Size = New System.Drawing.Size(92, 19)
        Me.CB_show_phase_grainsize.TabIndex = 132
        Me.CB_show_phase_grainsize.Text = "Show Phase"
        Me.CB_show_phase_grainsize.UseVisualStyleBackColor = False
        '
        'NUD_phase_color_grainsize
        '
        Me.NUD_phase_color_grainsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_color_grainsize.Enabled = False
        Me.NUD_phase_color_grainsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_color_grainsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_color_grainsize.Location = New System.Drawing.Point(109, 28)
        Me.NUD_phase_color_grainsize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_color_grainsize.Name = "NUD_phase_color_grainsize"
        Me.NUD_phase_color_grainsize.Size = New System.Drawing.Size(40, 20)
        Me.NUD_phase_color_grainsize.TabIndex = 133
        Me.NUD_phase_color_grainsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_color_grainsize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_GB_GRAINSIZE
        '
        Me.CB_GB_GRAINSIZE.AutoSize = True
        Me.CB_GB_GRAINSIZE.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_GRAINSIZE.Checked = True
        Me.CB_GB_GRAINSIZE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_GRAINSIZE.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_GRAINSIZE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_GRAINSIZE.Location = New System.Drawing.Point(14, 54)
        Me.CB_GB_GRAINSIZE.Name = "CB_GB_GRAINSIZE"
        Me.CB_GB_GRAINSIZE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GB_GRAINSIZE.Size = New System.Drawing.Size(113, 19)
        Me.CB_GB_GRAINSIZE.TabIndex = 123
        Me.CB_GB_GRAINSIZE.Text = "Add Boundaries"
        Me.CB_GB_GRAINSIZE.UseVisualStyleBackColor = False
        Me.CB_GB_GRAINSIZE.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(127, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 15)
        Me.Label27.TabIndex = 134
        Me.Label27.Text = "in"
        Me.Label27.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(152, 31)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 15)
        Me.Label28.TabIndex = 134
        Me.Label28.Text = "in"
        '
        'btn_tallaza_color_GRAINSIZE
        '
        Me.btn_tallaza_color_GRAINSIZE.BackColor = System.Drawing.Color.Black
        Me.btn_tallaza_color_GRAINSIZE.Location = New System.Drawing.Point(147, 55)
        Me.btn_tallaza_color_GRAINSIZE.Name = "btn_tallaza_color_GRAINSIZE"
        Me.btn_tallaza_color_GRAINSIZE.Size = New System.Drawing.Size(36, 16)
        Me.btn_tallaza_color_GRAINSIZE.TabIndex = 136
        Me.btn_tallaza_color_GRAINSIZE.UseVisualStyleBackColor = False
        Me.btn_tallaza_color_GRAINSIZE.Visible = False
        '
        'btn_phase_color_grainsize
        '
        Me.btn_phase_color_grainsize.BackColor = System.Drawing.Color.Red
        Me.btn_phase_color_grainsize.Location = New System.Drawing.Point(170, 31)
        Me.btn_phase_color_grainsize.Name = "btn_phase_color_grainsize"
        Me.btn_phase_color_grainsize.Size = New System.Drawing.Size(36, 16)
        Me.btn_phase_color_grainsize.TabIndex = 136
        Me.btn_phase_color_grainsize.UseVisualStyleBackColor = False
        '
        'Grains_Int
        '
        Me.Grains_Int.AutoScroll = True
        Me.Grains_Int.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Grains_Int.Controls.Add(Me.FlowLayoutPanel7)
        Me.Grains_Int.Location = New System.Drawing.Point(4, 22)
        Me.Grains_Int.Margin = New System.Windows.Forms.Padding(0)
        Me.Grains_Int.Name = "Grains_Int"
        Me.Grains_Int.Size = New System.Drawing.Size(304, 866)
        Me.Grains_Int.TabIndex = 10
        Me.Grains_Int.Text = "Grains Int."
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel_EBSD_Internal)
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel_KAM)
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel_GRinT_Plot_options)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(285, 806)
        Me.FlowLayoutPanel7.TabIndex = 384
        '
        'Panel_EBSD_Internal
        '
        Me.Panel_EBSD_Internal.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_Internal.Controls.Add(Me.Label38)
        Me.Panel_EBSD_Internal.Controls.Add(Me.Label36)
        Me.Panel_EBSD_Internal.Controls.Add(Me.Panel47)
        Me.Panel_EBSD_Internal.Controls.Add(Me.Panel46)
        Me.Panel_EBSD_Internal.Controls.Add(Me.btn_Internal)
        Me.Panel_EBSD_Internal.Controls.Add(Me.lbl_EBSD_internal)
        Me.Panel_EBSD_Internal.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_EBSD_Internal.Location = New System.Drawing.Point(3, 3)
        Me.Panel_EBSD_Internal.Name = "Panel_EBSD_Internal"
        Me.Panel_EBSD_Internal.Size = New System.Drawing.Size(279, 420)
        Me.Panel_EBSD_Internal.TabIndex = 381
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label38.Location = New System.Drawing.Point(13, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(137, 15)
        Me.Label38.TabIndex = 474
        Me.Label38.Text = "Orientation References"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(13, 234)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 15)
        Me.Label36.TabIndex = 471
        Me.Label36.Text = "Axis Options"
        '
        'Panel47
        '
        Me.Panel47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel47.Controls.Add(Me.lbl_phasename_axe_IPF)
        Me.Panel47.Controls.Add(Me.CB_proj_deso_axes)
        Me.Panel47.Controls.Add(Me.Panel_proj_deso_axes)
        Me.Panel47.Controls.Add(Me.NUD_y_deso_axes_IPF)
        Me.Panel47.Controls.Add(Me.Button19)
        Me.Panel47.Controls.Add(Me.NUD_ph_deso_axes_IPF)
        Me.Panel47.Controls.Add(Me.Label95)
        Me.Panel47.Controls.Add(Me.Label99)
        Me.Panel47.Controls.Add(Me.CB_all_phase_internal_axes_deso)
        Me.Panel47.Controls.Add(Me.CB_plot_disor_axes_IPF)
        Me.Panel47.Controls.Add(Me.CB_BQP_2)
        Me.Panel47.Controls.Add(Me.NUD_x_deso_axes_IPF)
        Me.Panel47.Controls.Add(Me.CB_BQP)
        Me.Panel47.Controls.Add(Me.NUD_z_deso_axes_IPF)
        Me.Panel47.Location = New System.Drawing.Point(3, 243)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(246, 172)
        Me.Panel47.TabIndex = 472
        '
        'lbl_phasename_axe_IPF
        '
        Me.lbl_phasename_axe_IPF.AutoSize = True
        Me.lbl_phasename_axe_IPF.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename_axe_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename_axe_IPF.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_phasename_axe_IPF.Location = New System.Drawing.Point(107, 43)
        Me.lbl_phasename_axe_IPF.Name = "lbl_phasename_axe_IPF"
        Me.lbl_phasename_axe_IPF.Size = New System.Drawing.Size(82, 15)
        Me.lbl_phasename_axe_IPF.TabIndex = 479
        Me.lbl_phasename_axe_IPF.Text = "Phase Name 1"
        Me.lbl_phasename_axe_IPF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_proj_deso_axes
        '
        Me.CB_proj_deso_axes.AutoSize = True
        Me.CB_proj_deso_axes.BackColor = System.Drawing.Color.Transparent
        Me.CB_proj_deso_axes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_proj_deso_axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_proj_deso_axes.Location = New System.Drawing.Point(7, 59)
        Me.CB_proj_deso_axes.Name = "CB_proj_deso_axes"
        Me.CB_proj_deso_axes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_proj_deso_axes.Size = New System.Drawing.Size(172, 19)
        Me.CB_proj_deso_axes.TabIndex = 167
        Me.CB_proj_deso_axes.Text = "Projection on current Map"
        Me.CB_proj_deso_axes.UseVisualStyleBackColor = False
        '
        'Panel_proj_deso_axes
        '
        Me.Panel_proj_deso_axes.BackColor = System.Drawing.Color.Transparent
        Me.Panel_proj_deso_axes.Controls.Add(Me.Panel50)
        Me.Panel_proj_deso_axes.Controls.Add(Me.Panel65)
        Me.Panel_proj_deso_axes.Controls.Add(Me.Label111)
        Me.Panel_proj_deso_axes.Controls.Add(Me.combo_arrows_axes_color)
        Me.Panel_proj_deso_axes.Controls.Add(Me.Label261)
        Me.Panel_proj_deso_axes.Controls.Add(Me.Label262)
        Me.Panel_proj_deso_axes.Controls.Add(Me.Label265)
        Me.Panel_proj_deso_axes.Controls.Add(Me.NUD_arrows_axes_thick)
        Me.Panel_proj_deso_axes.Controls.Add(Me.NUD_arrows_axes_size)
        Me.Panel_proj_deso_axes.Controls.Add(Me.NUD_arrows_axes_lenght)
        Me.Panel_proj_deso_axes.Enabled = False
        Me.Panel_proj_deso_axes.Location = New System.Drawing.Point(-2, 74)
        Me.Panel_proj_deso_axes.Name = "Panel_proj_deso_axes"
        Me.Panel_proj_deso_axes.Size = New System.Drawing.Size(246, 90)
        Me.Panel_proj_deso_axes.TabIndex = 168
        '
        'Panel50
        '
        Me.Panel50.Controls.Add(Me.RB_axis_thick_custom)
        Me.Panel50.Controls.Add(Me.RB_axis_thick_defaut)
        Me.Panel50.Location = New System.Drawing.Point(52, 34)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(144, 29)
        Me.Panel50.TabIndex = 267
        '
        'RB_axis_thick_custom
        '
        Me.RB_axis_thick_custom.AutoSize = True
        Me.RB_axis_thick_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_axis_thick_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_axis_thick_custom.Location = New System.Drawing.Point(74, 5)
        Me.RB_axis_thick_custom.Name = "RB_axis_thick_custom"
        Me.RB_axis_thick_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_axis_thick_custom.TabIndex = 163
        Me.RB_axis_thick_custom.Text = "Custom:"
        Me.RB_axis_thick_custom.UseVisualStyleBackColor = True
        '
        'RB_axis_thick_defaut
        '
        Me.RB_axis_thick_defaut.AutoSize = True
        Me.RB_axis_thick_defaut.Checked = True
        Me.RB_axis_thick_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_axis_thick_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_axis_thick_defaut.Location = New System.Drawing.Point(8, 5)
        Me.RB_axis_thick_defaut.Name = "RB_axis_thick_defaut"
        Me.RB_axis_thick_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_axis_thick_defaut.TabIndex = 162
        Me.RB_axis_thick_defaut.TabStop = True
        Me.RB_axis_thick_defaut.Text = "Default"
        Me.RB_axis_thick_defaut.UseVisualStyleBackColor = True
        '
        'Panel65
        '
        Me.Panel65.Controls.Add(Me.RB_axis_lenght_custom)
        Me.Panel65.Controls.Add(Me.RB_axis_lenght_defaut)
        Me.Panel65.Location = New System.Drawing.Point(52, 8)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(140, 25)
        Me.Panel65.TabIndex = 266
        '
        'RB_axis_lenght_custom
        '
        Me.RB_axis_lenght_custom.AutoSize = True
        Me.RB_axis_lenght_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_axis_lenght_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_axis_lenght_custom.Location = New System.Drawing.Point(74, 2)
        Me.RB_axis_lenght_custom.Name = "RB_axis_lenght_custom"
        Me.RB_axis_lenght_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_axis_lenght_custom.TabIndex = 165
        Me.RB_axis_lenght_custom.Text = "Custom:"
        Me.RB_axis_lenght_custom.UseVisualStyleBackColor = True
        '
        'RB_axis_lenght_defaut
        '
        Me.RB_axis_lenght_defaut.AutoSize = True
        Me.RB_axis_lenght_defaut.Checked = True
        Me.RB_axis_lenght_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_axis_lenght_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_axis_lenght_defaut.Location = New System.Drawing.Point(8, 2)
        Me.RB_axis_lenght_defaut.Name = "RB_axis_lenght_defaut"
        Me.RB_axis_lenght_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_axis_lenght_defaut.TabIndex = 164
        Me.RB_axis_lenght_defaut.TabStop = True
        Me.RB_axis_lenght_defaut.Text = "Default"
        Me.RB_axis_lenght_defaut.UseVisualStyleBackColor = True
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label111.Location = New System.Drawing.Point(50, 94)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(99, 15)
        Me.Label111.TabIndex = 265
        Me.Label111.Text = "Arrows Cap Size:"
        Me.Label111.Visible = False
        '
        'combo_arrows_axes_color
        '
        Me.combo_arrows_axes_color.BackColor = System.Drawing.Color.DodgerBlue
        Me.combo_arrows_axes_color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.combo_arrows_axes_color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_arrows_axes_color.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.combo_arrows_axes_color.FormattingEnabled = True
        Me.combo_arrows_axes_color.Items.AddRange(New Object() {"I. P. F.", "Custom Color..."})
        Me.combo_arrows_axes_color.Location = New System.Drawing.Point(98, 68)
        Me.combo_arrows_axes_color.Name = "combo_arrows_axes_color"
        Me.combo_arrows_axes_color.Size = New System.Drawing.Size(144, 21)
        Me.combo_arrows_axes_color.TabIndex = 260
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.BackColor = System.Drawing.Color.Transparent
        Me.Label261.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label261.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label261.Location = New System.Drawing.Point(55, 71)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(39, 15)
        Me.Label261.TabIndex = 259
        Me.Label261.Text = "Color:"
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.BackColor = System.Drawing.Color.Transparent
        Me.Label262.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label262.Location = New System.Drawing.Point(12, 41)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(42, 15)
        Me.Label262.TabIndex = 159
        Me.Label262.Text = "Thick.:"
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.BackColor = System.Drawing.Color.Transparent
        Me.Label265.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label265.Location = New System.Drawing.Point(5, 12)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(49, 15)
        Me.Label265.TabIndex = 159
        Me.Label265.Text = "Length:"
        '
        'NUD_arrows_axes_thick
        '
        Me.NUD_arrows_axes_thick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_arrows_axes_thick.Enabled = False
        Me.NUD_arrows_axes_thick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_arrows_axes_thick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_arrows_axes_thick.Location = New System.Drawing.Point(199, 38)
        Me.NUD_arrows_axes_thick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_arrows_axes_thick.Name = "NUD_arrows_axes_thick"
        Me.NUD_arrows_axes_thick.Size = New System.Drawing.Size(43, 20)
        Me.NUD_arrows_axes_thick.TabIndex = 158
        Me.NUD_arrows_axes_thick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_arrows_axes_thick.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_arrows_axes_size
        '
        Me.NUD_arrows_axes_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_arrows_axes_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_arrows_axes_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_arrows_axes_size.Location = New System.Drawing.Point(9, 88)
        Me.NUD_arrows_axes_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_arrows_axes_size.Name = "NUD_arrows_axes_size"
        Me.NUD_arrows_axes_size.Size = New System.Drawing.Size(43, 20)
        Me.NUD_arrows_axes_size.TabIndex = 158
        Me.NUD_arrows_axes_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_arrows_axes_size.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_arrows_axes_size.Visible = False
        '
        'NUD_arrows_axes_lenght
        '
        Me.NUD_arrows_axes_lenght.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_arrows_axes_lenght.Enabled = False
        Me.NUD_arrows_axes_lenght.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_arrows_axes_lenght.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_arrows_axes_lenght.Location = New System.Drawing.Point(199, 12)
        Me.NUD_arrows_axes_lenght.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_arrows_axes_lenght.Name = "NUD_arrows_axes_lenght"
        Me.NUD_arrows_axes_lenght.Size = New System.Drawing.Size(43, 20)
        Me.NUD_arrows_axes_lenght.TabIndex = 156
        Me.NUD_arrows_axes_lenght.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_arrows_axes_lenght.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_y_deso_axes_IPF
        '
        Me.NUD_y_deso_axes_IPF.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_y_deso_axes_IPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_y_deso_axes_IPF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_y_deso_axes_IPF.Location = New System.Drawing.Point(126, 200)
        Me.NUD_y_deso_axes_IPF.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_y_deso_axes_IPF.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_y_deso_axes_IPF.Name = "NUD_y_deso_axes_IPF"
        Me.NUD_y_deso_axes_IPF.Size = New System.Drawing.Size(47, 20)
        Me.NUD_y_deso_axes_IPF.TabIndex = 151
        Me.NUD_y_deso_axes_IPF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_y_deso_axes_IPF.Visible = False
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(3, 211)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(210, 23)
        Me.Button19.TabIndex = 147
        Me.Button19.Text = "Plot disorientation axes as arrows"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'NUD_ph_deso_axes_IPF
        '
        Me.NUD_ph_deso_axes_IPF.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ph_deso_axes_IPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ph_deso_axes_IPF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ph_deso_axes_IPF.Location = New System.Drawing.Point(56, 33)
        Me.NUD_ph_deso_axes_IPF.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ph_deso_axes_IPF.Name = "NUD_ph_deso_axes_IPF"
        Me.NUD_ph_deso_axes_IPF.Size = New System.Drawing.Size(47, 20)
        Me.NUD_ph_deso_axes_IPF.TabIndex = 148
        Me.NUD_ph_deso_axes_IPF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ph_deso_axes_IPF.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label95.Location = New System.Drawing.Point(11, 34)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(42, 15)
        Me.Label95.TabIndex = 150
        Me.Label95.Text = "Phase:"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label99.Location = New System.Drawing.Point(5, 201)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(61, 15)
        Me.Label99.TabIndex = 149
        Me.Label99.Text = "Proj. Axis:"
        Me.Label99.Visible = False
        '
        'CB_all_phase_internal_axes_deso
        '
        Me.CB_all_phase_internal_axes_deso.AutoSize = True
        Me.CB_all_phase_internal_axes_deso.BackColor = System.Drawing.Color.Transparent
        Me.CB_all_phase_internal_axes_deso.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_all_phase_internal_axes_deso.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_all_phase_internal_axes_deso.Location = New System.Drawing.Point(109, 26)
        Me.CB_all_phase_internal_axes_deso.Name = "CB_all_phase_internal_axes_deso"
        Me.CB_all_phase_internal_axes_deso.Size = New System.Drawing.Size(80, 19)
        Me.CB_all_phase_internal_axes_deso.TabIndex = 163
        Me.CB_all_phase_internal_axes_deso.Text = "All Phases"
        Me.CB_all_phase_internal_axes_deso.UseVisualStyleBackColor = False
        '
        'CB_plot_disor_axes_IPF
        '
        Me.CB_plot_disor_axes_IPF.AutoSize = True
        Me.CB_plot_disor_axes_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_plot_disor_axes_IPF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_plot_disor_axes_IPF.Location = New System.Drawing.Point(7, 9)
        Me.CB_plot_disor_axes_IPF.Name = "CB_plot_disor_axes_IPF"
        Me.CB_plot_disor_axes_IPF.Size = New System.Drawing.Size(190, 19)
        Me.CB_plot_disor_axes_IPF.TabIndex = 154
        Me.CB_plot_disor_axes_IPF.Text = "Plot disorientation axes as IPF"
        Me.CB_plot_disor_axes_IPF.UseVisualStyleBackColor = True
        '
        'CB_BQP_2
        '
        Me.CB_BQP_2.AutoSize = True
        Me.CB_BQP_2.BackColor = System.Drawing.Color.Transparent
        Me.CB_BQP_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BQP_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BQP_2.Location = New System.Drawing.Point(7, 186)
        Me.CB_BQP_2.Name = "CB_BQP_2"
        Me.CB_BQP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_BQP_2.Size = New System.Drawing.Size(99, 19)
        Me.CB_BQP_2.TabIndex = 160
        Me.CB_BQP_2.Text = "From B.Q.P II"
        Me.CB_BQP_2.UseVisualStyleBackColor = False
        Me.CB_BQP_2.Visible = False
        '
        'NUD_x_deso_axes_IPF
        '
        Me.NUD_x_deso_axes_IPF.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_x_deso_axes_IPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_x_deso_axes_IPF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_x_deso_axes_IPF.Location = New System.Drawing.Point(72, 200)
        Me.NUD_x_deso_axes_IPF.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_x_deso_axes_IPF.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_x_deso_axes_IPF.Name = "NUD_x_deso_axes_IPF"
        Me.NUD_x_deso_axes_IPF.Size = New System.Drawing.Size(47, 20)
        Me.NUD_x_deso_axes_IPF.TabIndex = 152
        Me.NUD_x_deso_axes_IPF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_x_deso_axes_IPF.Visible = False
        '
        'CB_BQP
        '
        Me.CB_BQP.AutoSize = True
        Me.CB_BQP.BackColor = System.Drawing.Color.Transparent
        Me.CB_BQP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BQP.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BQP.Location = New System.Drawing.Point(115, 175)
        Me.CB_BQP.Name = "CB_BQP"
        Me.CB_BQP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_BQP.Size = New System.Drawing.Size(95, 19)
        Me.CB_BQP.TabIndex = 159
        Me.CB_BQP.Text = "From B.Q.P I"
        Me.CB_BQP.UseVisualStyleBackColor = False
        Me.CB_BQP.Visible = False
        '
        'NUD_z_deso_axes_IPF
        '
        Me.NUD_z_deso_axes_IPF.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_z_deso_axes_IPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_z_deso_axes_IPF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_z_deso_axes_IPF.Location = New System.Drawing.Point(178, 200)
        Me.NUD_z_deso_axes_IPF.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_z_deso_axes_IPF.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_z_deso_axes_IPF.Name = "NUD_z_deso_axes_IPF"
        Me.NUD_z_deso_axes_IPF.Size = New System.Drawing.Size(47, 20)
        Me.NUD_z_deso_axes_IPF.TabIndex = 153
        Me.NUD_z_deso_axes_IPF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_z_deso_axes_IPF.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_z_deso_axes_IPF.Visible = False
        '
        'Panel46
        '
        Me.Panel46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel46.Controls.Add(Me.NUD_MinAngle_Int)
        Me.Panel46.Controls.Add(Me.Label82)
        Me.Panel46.Controls.Add(Me.NUD_MaxAngle_Int)
        Me.Panel46.Controls.Add(Me.CB_Grav)
        Me.Panel46.Controls.Add(Me.CB_Reference_Grain_Int)
        Me.Panel46.Controls.Add(Me.Label11)
        Me.Panel46.Controls.Add(Me.CB_Average)
        Me.Panel46.Controls.Add(Me.Button3)
        Me.Panel46.Controls.Add(Me.TB_cust_f0)
        Me.Panel46.Controls.Add(Me.lbl_f1ff2)
        Me.Panel46.Controls.Add(Me.TB_cust_f2)
        Me.Panel46.Controls.Add(Me.TB_cust_f1)
        Me.Panel46.Controls.Add(Me.CB_custom)
        Me.Panel46.Controls.Add(Me.CB_GOSoverD)
        Me.Panel46.Location = New System.Drawing.Point(3, 31)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(246, 200)
        Me.Panel46.TabIndex = 470
        '
        'NUD_MinAngle_Int
        '
        Me.NUD_MinAngle_Int.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinAngle_Int.DecimalPlaces = 2
        Me.NUD_MinAngle_Int.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinAngle_Int.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinAngle_Int.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_MinAngle_Int.Location = New System.Drawing.Point(106, 34)
        Me.NUD_MinAngle_Int.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MinAngle_Int.Name = "NUD_MinAngle_Int"
        Me.NUD_MinAngle_Int.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MinAngle_Int.TabIndex = 145
        Me.NUD_MinAngle_Int.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label82.Location = New System.Drawing.Point(4, 13)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(193, 15)
        Me.Label82.TabIndex = 86
        Me.Label82.Text = "Min / Max Disorientation Angle (°)"
        '
        'NUD_MaxAngle_Int
        '
        Me.NUD_MaxAngle_Int.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxAngle_Int.DecimalPlaces = 2
        Me.NUD_MaxAngle_Int.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxAngle_Int.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxAngle_Int.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_MaxAngle_Int.Location = New System.Drawing.Point(170, 34)
        Me.NUD_MaxAngle_Int.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxAngle_Int.Name = "NUD_MaxAngle_Int"
        Me.NUD_MaxAngle_Int.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MaxAngle_Int.TabIndex = 146
        Me.NUD_MaxAngle_Int.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxAngle_Int.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'CB_Grav
        '
        Me.CB_Grav.AutoSize = True
        Me.CB_Grav.BackColor = System.Drawing.Color.Transparent
        Me.CB_Grav.Checked = True
        Me.CB_Grav.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Grav.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Grav.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Grav.Location = New System.Drawing.Point(6, 58)
        Me.CB_Grav.Name = "CB_Grav"
        Me.CB_Grav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Grav.Size = New System.Drawing.Size(220, 19)
        Me.CB_Grav.TabIndex = 125
        Me.CB_Grav.Text = "Grain Ref. Orientation Dev. (GROD)"
        Me.CB_Grav.UseVisualStyleBackColor = False
        '
        'CB_Reference_Grain_Int
        '
        Me.CB_Reference_Grain_Int.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Reference_Grain_Int.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Reference_Grain_Int.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Reference_Grain_Int.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Reference_Grain_Int.FormattingEnabled = True
        Me.CB_Reference_Grain_Int.Items.AddRange(New Object() {"Gravity Center (1)", "Best Quality Pattern (2)", "Minimum Disorientation (3)", "(2) and (3)"})
        Me.CB_Reference_Grain_Int.Location = New System.Drawing.Point(74, 79)
        Me.CB_Reference_Grain_Int.Name = "CB_Reference_Grain_Int"
        Me.CB_Reference_Grain_Int.Size = New System.Drawing.Size(156, 21)
        Me.CB_Reference_Grain_Int.TabIndex = 161
        Me.CB_Reference_Grain_Int.Tag = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(3, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 15)
        Me.Label11.TabIndex = 162
        Me.Label11.Text = "Reference:"
        '
        'CB_Average
        '
        Me.CB_Average.AutoSize = True
        Me.CB_Average.BackColor = System.Drawing.Color.Transparent
        Me.CB_Average.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Average.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Average.Location = New System.Drawing.Point(6, 109)
        Me.CB_Average.Name = "CB_Average"
        Me.CB_Average.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Average.Size = New System.Drawing.Size(141, 19)
        Me.CB_Average.TabIndex = 127
        Me.CB_Average.Text = "From Average (GOS)"
        Me.CB_Average.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(172, 116)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(51, 42)
        Me.Button3.TabIndex = 158
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TB_cust_f0
        '
        Me.TB_cust_f0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_cust_f0.Enabled = False
        Me.TB_cust_f0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_cust_f0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_cust_f0.Location = New System.Drawing.Point(126, 172)
        Me.TB_cust_f0.Name = "TB_cust_f0"
        Me.TB_cust_f0.Size = New System.Drawing.Size(50, 20)
        Me.TB_cust_f0.TabIndex = 79
        Me.TB_cust_f0.Text = "0.00"
        Me.TB_cust_f0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_f1ff2
        '
        Me.lbl_f1ff2.AutoSize = True
        Me.lbl_f1ff2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_f1ff2.Enabled = False
        Me.lbl_f1ff2.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_f1ff2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_f1ff2.Location = New System.Drawing.Point(11, 172)
        Me.lbl_f1ff2.Name = "lbl_f1ff2"
        Me.lbl_f1ff2.Size = New System.Drawing.Size(54, 16)
        Me.lbl_f1ff2.TabIndex = 108
        Me.lbl_f1ff2.Text = "j1, f, j2"
        '
        'TB_cust_f2
        '
        Me.TB_cust_f2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_cust_f2.Enabled = False
        Me.TB_cust_f2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_cust_f2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_cust_f2.Location = New System.Drawing.Point(180, 172)
        Me.TB_cust_f2.Name = "TB_cust_f2"
        Me.TB_cust_f2.Size = New System.Drawing.Size(50, 20)
        Me.TB_cust_f2.TabIndex = 79
        Me.TB_cust_f2.Text = "0.00"
        Me.TB_cust_f2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_cust_f1
        '
        Me.TB_cust_f1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_cust_f1.Enabled = False
        Me.TB_cust_f1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_cust_f1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_cust_f1.Location = New System.Drawing.Point(70, 172)
        Me.TB_cust_f1.Name = "TB_cust_f1"
        Me.TB_cust_f1.Size = New System.Drawing.Size(50, 20)
        Me.TB_cust_f1.TabIndex = 78
        Me.TB_cust_f1.Text = "0.00"
        Me.TB_cust_f1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_custom
        '
        Me.CB_custom.AutoSize = True
        Me.CB_custom.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom.Location = New System.Drawing.Point(6, 149)
        Me.CB_custom.Name = "CB_custom"
        Me.CB_custom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_custom.Size = New System.Drawing.Size(172, 19)
        Me.CB_custom.TabIndex = 124
        Me.CB_custom.Text = "From Custom Orientations"
        Me.CB_custom.UseVisualStyleBackColor = False
        '
        'CB_GOSoverD
        '
        Me.CB_GOSoverD.AutoSize = True
        Me.CB_GOSoverD.BackColor = System.Drawing.Color.Transparent
        Me.CB_GOSoverD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GOSoverD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GOSoverD.Location = New System.Drawing.Point(6, 129)
        Me.CB_GOSoverD.Name = "CB_GOSoverD"
        Me.CB_GOSoverD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GOSoverD.Size = New System.Drawing.Size(66, 19)
        Me.CB_GOSoverD.TabIndex = 127
        Me.CB_GOSoverD.Text = "GOS / d"
        Me.CB_GOSoverD.UseVisualStyleBackColor = False
        '
        'lbl_EBSD_internal
        '
        Me.lbl_EBSD_internal.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_EBSD_internal.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_EBSD_internal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_EBSD_internal.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EBSD_internal.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_EBSD_internal.Location = New System.Drawing.Point(0, 0)
        Me.lbl_EBSD_internal.Name = "lbl_EBSD_internal"
        Me.lbl_EBSD_internal.Size = New System.Drawing.Size(279, 19)
        Me.lbl_EBSD_internal.TabIndex = 42
        Me.lbl_EBSD_internal.Text = "Internal Disorientation"
        '
        'Panel_KAM
        '
        Me.Panel_KAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_KAM.Controls.Add(Me.NUD_KAM_min_deso)
        Me.Panel_KAM.Controls.Add(Me.Label252)
        Me.Panel_KAM.Controls.Add(Me.NUD_KAM_max_deso)
        Me.Panel_KAM.Controls.Add(Me.btn_KAM)
        Me.Panel_KAM.Controls.Add(Me.lbl_KAM)
        Me.Panel_KAM.Controls.Add(Me.NUD_KAM_size)
        Me.Panel_KAM.Controls.Add(Me.Label263)
        Me.Panel_KAM.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_KAM.Location = New System.Drawing.Point(3, 429)
        Me.Panel_KAM.Name = "Panel_KAM"
        Me.Panel_KAM.Size = New System.Drawing.Size(279, 85)
        Me.Panel_KAM.TabIndex = 384
        '
        'NUD_KAM_min_deso
        '
        Me.NUD_KAM_min_deso.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_KAM_min_deso.DecimalPlaces = 2
        Me.NUD_KAM_min_deso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_KAM_min_deso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_KAM_min_deso.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_KAM_min_deso.Location = New System.Drawing.Point(124, 56)
        Me.NUD_KAM_min_deso.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_KAM_min_deso.Name = "NUD_KAM_min_deso"
        Me.NUD_KAM_min_deso.Size = New System.Drawing.Size(60, 20)
        Me.NUD_KAM_min_deso.TabIndex = 483
        Me.NUD_KAM_min_deso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.BackColor = System.Drawing.Color.Transparent
        Me.Label252.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label252.Location = New System.Drawing.Point(12, 57)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(111, 15)
        Me.Label252.TabIndex = 482
        Me.Label252.Text = "Colorbar Min/Max :"
        '
        'NUD_KAM_max_deso
        '
        Me.NUD_KAM_max_deso.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_KAM_max_deso.DecimalPlaces = 2
        Me.NUD_KAM_max_deso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_KAM_max_deso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_KAM_max_deso.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_KAM_max_deso.Location = New System.Drawing.Point(188, 56)
        Me.NUD_KAM_max_deso.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_KAM_max_deso.Name = "NUD_KAM_max_deso"
        Me.NUD_KAM_max_deso.Size = New System.Drawing.Size(60, 20)
        Me.NUD_KAM_max_deso.TabIndex = 484
        Me.NUD_KAM_max_deso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_KAM_max_deso.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btn_KAM
        '
        Me.btn_KAM.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_KAM.BackgroundImage = My.Resources.Resources.play3_ghost
    End Sub
End Class

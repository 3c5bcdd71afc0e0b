Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Euler_Sections))
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(128, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 15)
        Me.Label29.TabIndex = 130
        Me.Label29.Text = "Color by:"
        Me.Tab_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Options.Controls.Add(Me.Panel_Stability)
        Me.Tab_Options.Controls.Add(Me.Panel_gradient)
        Me.Tab_Options.Controls.Add(Me.Panel_Select_ORLI)
        Me.Tab_Options.Controls.Add(Me.Panel_ODF_Misc)
        Me.Tab_Options.Controls.Add(Me.Panel_ODF_Component)
        Me.Tab_Options.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Options.Name = "Tab_Options"
        Me.Tab_Options.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Options.Size = New System.Drawing.Size(317, 817)
        Me.Tab_Options.TabIndex = 1
        Me.Tab_Options.Text = "Other Plotting Options"
        '
        'Panel_Stability
        '
        Me.Panel_Stability.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Stability.Controls.Add(Me.CB_velocity_field)
        Me.Panel_Stability.Controls.Add(Me.RB_stab_rate_of_change)
        Me.Panel_Stability.Controls.Add(Me.RB_stab_stability_param)
        Me.Panel_Stability.Controls.Add(Me.btn_draw_stability)
        Me.Panel_Stability.Controls.Add(Me.Label37)
        Me.Panel_Stability.Location = New System.Drawing.Point(6, 567)
        Me.Panel_Stability.Name = "Panel_Stability"
        Me.Panel_Stability.Size = New System.Drawing.Size(308, 104)
        Me.Panel_Stability.TabIndex = 521
        '
        'CB_velocity_field
        '
        Me.CB_velocity_field.AutoSize = True
        Me.CB_velocity_field.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_velocity_field.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_velocity_field.Location = New System.Drawing.Point(15, 77)
        Me.CB_velocity_field.Name = "CB_velocity_field"
        Me.CB_velocity_field.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_velocity_field.Size = New System.Drawing.Size(121, 19)
        Me.CB_velocity_field.TabIndex = 547
        Me.CB_velocity_field.Text = "Plot Velocity Field"
        Me.CB_velocity_field.UseVisualStyleBackColor = True
        '
        'RB_stab_rate_of_change
        '
        Me.RB_stab_rate_of_change.AutoSize = True
        Me.RB_stab_rate_of_change.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_stab_rate_of_change.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_stab_rate_of_change.Location = New System.Drawing.Point(15, 52)
        Me.RB_stab_rate_of_change.Name = "RB_stab_rate_of_change"
        Me.RB_stab_rate_of_change.Size = New System.Drawing.Size(134, 19)
        Me.RB_stab_rate_of_change.TabIndex = 531
        Me.RB_stab_rate_of_change.Text = "Plot Rate of Change"
        Me.RB_stab_rate_of_change.UseVisualStyleBackColor = True
        '
        'RB_stab_stability_param
        '
        Me.RB_stab_stability_param.AutoSize = True
        Me.RB_stab_stability_param.Checked = True
        Me.RB_stab_stability_param.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_stab_stability_param.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_stab_stability_param.Location = New System.Drawing.Point(15, 27)
        Me.RB_stab_stability_param.Name = "RB_stab_stability_param"
        Me.RB_stab_stability_param.Size = New System.Drawing.Size(157, 19)
        Me.RB_stab_stability_param.TabIndex = 532
        Me.RB_stab_stability_param.TabStop = True
        Me.RB_stab_stability_param.Text = "Plot Stability Parameter"
        Me.RB_stab_stability_param.UseVisualStyleBackColor = True
        '
        'btn_draw_stability
        '
        Me.btn_draw_stability.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_draw_stability.BackgroundImage = CType(resources.GetObject("btn_draw_stability.BackgroundImage"), System.Drawing.Image)
        Me.btn_draw_stability.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_draw_stability.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_draw_stability.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_draw_stability.FlatAppearance.BorderSize = 0
        Me.btn_draw_stability.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_draw_stability.Location = New System.Drawing.Point(284, 19)
        Me.btn_draw_stability.Name = "btn_draw_stability"
        Me.btn_draw_stability.Size = New System.Drawing.Size(24, 85)
        Me.btn_draw_stability.TabIndex = 530
        Me.ToolTip1.SetToolTip(Me.btn_draw_stability, "Calculate")
        Me.btn_draw_stability.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(308, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Stability (Jordan only)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_gradient
        '
        Me.Panel_gradient.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_gradient.Controls.Add(Me.CB_show_gradient)
        Me.Panel_gradient.Controls.Add(Me.btn_colorbar_gradient)
        Me.Panel_gradient.Controls.Add(Me.Label35)
        Me.Panel_gradient.Controls.Add(Me.Label258)
        Me.Panel_gradient.Controls.Add(Me.ComboBox_grad_Colorby)
        Me.Panel_gradient.Controls.Add(Me.NUD_grad_arrows_size)
        Me.Panel_gradient.Controls.Add(Me.Label259)
        Me.Panel_gradient.Controls.Add(Me.Label136)
        Me.Panel_gradient.Controls.Add(Me.Label33)
        Me.Panel_gradient.Controls.Add(Me.Label16)
        Me.Panel_gradient.Controls.Add(Me.NUD_grad_thickness)
        Me.Panel_gradient.Controls.Add(Me.NUD_grad_seuil)
        Me.Panel_gradient.Controls.Add(Me.NUD_grad_arrows_length)
        Me.Panel_gradient.Controls.Add(Me.btn_plot_gradient)
        Me.Panel_gradient.Controls.Add(Me.Label31)
        Me.Panel_gradient.Location = New System.Drawing.Point(6, 212)
        Me.Panel_gradient.Name = "Panel_gradient"
        Me.Panel_gradient.Size = New System.Drawing.Size(308, 217)
        Me.Panel_gradient.TabIndex = 520
        '
        'CB_show_gradient
        '
        Me.CB_show_gradient.AutoSize = True
        Me.CB_show_gradient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_gradient.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_gradient.Location = New System.Drawing.Point(15, 28)
        Me.CB_show_gradient.Name = "CB_show_gradient"
        Me.CB_show_gradient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_show_gradient.Size = New System.Drawing.Size(97, 19)
        Me.CB_show_gradient.TabIndex = 546
        Me.CB_show_gradient.Text = "Plot Gradient"
        Me.CB_show_gradient.UseVisualStyleBackColor = True
        '
        'btn_colorbar_gradient
        '
        Me.btn_colorbar_gradient.Location = New System.Drawing.Point(88, 186)
        Me.btn_colorbar_gradient.Name = "btn_colorbar_gradient"
        Me.btn_colorbar_gradient.Size = New System.Drawing.Size(175, 19)
        Me.btn_colorbar_gradient.TabIndex = 545
        Me.btn_colorbar_gradient.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(29, 187)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 15)
        Me.Label35.TabIndex = 544
        Me.Label35.Text = "Colorbar:"
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.BackColor = System.Drawing.Color.Transparent
        Me.Label258.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label258.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label258.Location = New System.Drawing.Point(31, 161)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(55, 15)
        Me.Label258.TabIndex = 543
        Me.Label258.Text = "Color by:"
        '
        'ComboBox_grad_Colorby
        '
        Me.ComboBox_grad_Colorby.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox_grad_Colorby.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_grad_Colorby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_grad_Colorby.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox_grad_Colorby.FormattingEnabled = True
        Me.ComboBox_grad_Colorby.Items.AddRange(New Object() {"Intensity"})
        Me.ComboBox_grad_Colorby.Location = New System.Drawing.Point(88, 159)
        Me.ComboBox_grad_Colorby.Name = "ComboBox_grad_Colorby"
        Me.ComboBox_grad_Colorby.Size = New System.Drawing.Size(175, 21)
        Me.ComboBox_grad_Colorby.TabIndex = 537
        '
        'NUD_grad_arrows_size
        '
        Me.NUD_grad_arrows_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_grad_arrows_size.DecimalPlaces = 1
        Me.NUD_grad_arrows_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_grad_arrows_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_grad_arrows_size.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_grad_arrows_size.Location = New System.Drawing.Point(167, 131)
        Me.NUD_grad_arrows_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_grad_arrows_size.Name = "NUD_grad_arrows_size"
        Me.NUD_grad_arrows_size.Size = New System.Drawing.Size(55, 20)
        Me.NUD_grad_arrows_size.TabIndex = 531
        Me.NUD_grad_arrows_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_grad_arrows_size.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.BackColor = System.Drawing.Color.Transparent
        Me.Label259.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label259.Location = New System.Drawing.Point(58, 108)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(104, 15)
        Me.Label259.TabIndex = 534
        Me.Label259.Text = "Arrow Thickness.:"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label136.Location = New System.Drawing.Point(63, 134)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(99, 15)
        Me.Label136.TabIndex = 535
        Me.Label136.Text = "Arrows Cap Size:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(50, 55)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 15)
        Me.Label33.TabIndex = 536
        Me.Label33.Text = "Plotting Range (%):"
        Me.Label33.UseWaitCursor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(37, 81)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 15)
        Me.Label16.TabIndex = 536
        Me.Label16.Text = "Arrow Length Factor:"
        Me.Label16.UseWaitCursor = True
        '
        'NUD_grad_thickness
        '
        Me.NUD_grad_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_grad_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_grad_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_grad_thickness.Location = New System.Drawing.Point(167, 105)
        Me.NUD_grad_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_grad_thickness.Name = "NUD_grad_thickness"
        Me.NUD_grad_thickness.Size = New System.Drawing.Size(55, 20)
        Me.NUD_grad_thickness.TabIndex = 532
        Me.NUD_grad_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_grad_thickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_grad_seuil
        '
        Me.NUD_grad_seuil.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_grad_seuil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_grad_seuil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_grad_seuil.Location = New System.Drawing.Point(167, 52)
        Me.NUD_grad_seuil.Name = "NUD_grad_seuil"
        Me.NUD_grad_seuil.Size = New System.Drawing.Size(55, 20)
        Me.NUD_grad_seuil.TabIndex = 533
        Me.NUD_grad_seuil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_grad_seuil.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_grad_arrows_length
        '
        Me.NUD_grad_arrows_length.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_grad_arrows_length.DecimalPlaces = 1
        Me.NUD_grad_arrows_length.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_grad_arrows_length.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_grad_arrows_length.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_grad_arrows_length.Location = New System.Drawing.Point(167, 78)
        Me.NUD_grad_arrows_length.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_grad_arrows_length.Name = "NUD_grad_arrows_length"
        Me.NUD_grad_arrows_length.Size = New System.Drawing.Size(55, 20)
        Me.NUD_grad_arrows_length.TabIndex = 533
        Me.NUD_grad_arrows_length.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_grad_arrows_length.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'btn_plot_gradient
        '
        Me.btn_plot_gradient.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_plot_gradient.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_plot_gradient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_plot_gradient.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_plot_gradient.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_plot_gradient.FlatAppearance.BorderSize = 0
        Me.btn_plot_gradient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plot_gradient.Location = New System.Drawing.Point(284, 19)
        Me.btn_plot_gradient.Name = "btn_plot_gradient"
        Me.btn_plot_gradient.Size = New System.Drawing.Size(24, 198)
        Me.btn_plot_gradient.TabIndex = 530
        Me.ToolTip1.SetToolTip(Me.btn_plot_gradient, "Calculate")
        Me.btn_plot_gradient.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label31.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(308, 19)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "Gradient Plot Options"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Select_ORLI
        '
        Me.Panel_Select_ORLI.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_keep_scale)
        Me.Panel_Select_ORLI.Controls.Add(Me.btn_makemovie)
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_make_movie)
        Me.Panel_Select_ORLI.Controls.Add(Me.btn_plot_list)
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_add_images_in_h5)
        Me.Panel_Select_ORLI.Controls.Add(Me.NUD_Orientation_Set_Frames_per_sec)
        Me.Panel_Select_ORLI.Controls.Add(Me.Label15)
        Me.Panel_Select_ORLI.Controls.Add(Me.Label49)
        Me.Panel_Select_ORLI.Controls.Add(Me.NUD_Select_Orientation_Set)
        Me.Panel_Select_ORLI.Controls.Add(Me.Label53)
        Me.Panel_Select_ORLI.Location = New System.Drawing.Point(6, 435)
        Me.Panel_Select_ORLI.Name = "Panel_Select_ORLI"
        Me.Panel_Select_ORLI.Size = New System.Drawing.Size(308, 123)
        Me.Panel_Select_ORLI.TabIndex = 519
        '
        'CB_keep_scale
        '
        Me.CB_keep_scale.AutoSize = True
        Me.CB_keep_scale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_keep_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_keep_scale.Location = New System.Drawing.Point(4, 79)
        Me.CB_keep_scale.Name = "CB_keep_scale"
        Me.CB_keep_scale.Size = New System.Drawing.Size(90, 19)
        Me.CB_keep_scale.TabIndex = 531
        Me.CB_keep_scale.Text = "Fixed Scale"
        Me.CB_keep_scale.UseVisualStyleBackColor = True
        '
        'btn_makemovie
        '
        Me.btn_makemovie.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_makemovie.BackgroundImage = CType(resources.GetObject("btn_makemovie.BackgroundImage"), System.Drawing.Image)
        Me.btn_makemovie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_makemovie.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_makemovie.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_makemovie.FlatAppearance.BorderSize = 0
        Me.btn_makemovie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_makemovie.Location = New System.Drawing.Point(284, 19)
        Me.btn_makemovie.Name = "btn_makemovie"
        Me.btn_makemovie.Size = New System.Drawing.Size(24, 104)
        Me.btn_makemovie.TabIndex = 530
        Me.ToolTip1.SetToolTip(Me.btn_makemovie, "Calculate")
        Me.btn_makemovie.UseVisualStyleBackColor = False
        '
        'CB_make_movie
        '
        Me.CB_make_movie.AutoSize = True
        Me.CB_make_movie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_make_movie.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_make_movie.Location = New System.Drawing.Point(156, 56)
        Me.CB_make_movie.Name = "CB_make_movie"
        Me.CB_make_movie.Size = New System.Drawing.Size(93, 19)
        Me.CB_make_movie.TabIndex = 529
        Me.CB_make_movie.Text = "Make Movie"
        Me.CB_make_movie.UseVisualStyleBackColor = True
        '
        'btn_plot_list
        '
        Me.btn_plot_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_plot_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plot_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_plot_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_plot_list.Location = New System.Drawing.Point(155, 28)
        Me.btn_plot_list.Name = "btn_plot_list"
        Me.btn_plot_list.Size = New System.Drawing.Size(97, 23)
        Me.btn_plot_list.TabIndex = 528
        Me.btn_plot_list.Text = "Preview List"
        Me.btn_plot_list.UseVisualStyleBackColor = False
        '
        'CB_add_images_in_h5
        '
        Me.CB_add_images_in_h5.AutoSize = True
        Me.CB_add_images_in_h5.Checked = True
        Me.CB_add_images_in_h5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_images_in_h5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_images_in_h5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_images_in_h5.Location = New System.Drawing.Point(4, 100)
        Me.CB_add_images_in_h5.Name = "CB_add_images_in_h5"
        Me.CB_add_images_in_h5.Size = New System.Drawing.Size(283, 19)
        Me.CB_add_images_in_h5.TabIndex = 525
        Me.CB_add_images_in_h5.Text = "Add Images in h5 to be opened in Movie Maker"
        Me.CB_add_images_in_h5.UseVisualStyleBackColor = True
        '
        'NUD_Orientation_Set_Frames_per_sec
        '
        Me.NUD_Orientation_Set_Frames_per_sec.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Orientation_Set_Frames_per_sec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Orientation_Set_Frames_per_sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Orientation_Set_Frames_per_sec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Orientation_Set_Frames_per_sec.Location = New System.Drawing.Point(87, 53)
        Me.NUD_Orientation_Set_Frames_per_sec.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Orientation_Set_Frames_per_sec.Name = "NUD_Orientation_Set_Frames_per_sec"
        Me.NUD_Orientation_Set_Frames_per_sec.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Orientation_Set_Frames_per_sec.TabIndex = 524
        Me.NUD_Orientation_Set_Frames_per_sec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Orientation_Set_Frames_per_sec, "Set the number of frames per second when making the movie")
        Me.NUD_Orientation_Set_Frames_per_sec.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(17, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 15)
        Me.Label15.TabIndex = 523
        Me.Label15.Text = "Frames / s:"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label49.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(0, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(308, 19)
        Me.Label49.TabIndex = 42
        Me.Label49.Text = "Movie / Select Orientation List"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Select_Orientation_Set
        '
        Me.NUD_Select_Orientation_Set.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Select_Orientation_Set.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Select_Orientation_Set.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Select_Orientation_Set.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Select_Orientation_Set.Location = New System.Drawing.Point(87, 28)
        Me.NUD_Select_Orientation_Set.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Select_Orientation_Set.Name = "NUD_Select_Orientation_Set"
        Me.NUD_Select_Orientation_Set.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Select_Orientation_Set.TabIndex = 138
        Me.NUD_Select_Orientation_Set.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Select_Orientation_Set, "Selected Orientation List in the current Set")
        Me.NUD_Select_Orientation_Set.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(8, 29)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(76, 15)
        Me.Label53.TabIndex = 134
        Me.Label53.Text = "Selected list:"
        '
        'Panel_ODF_Misc
        '
        Me.Panel_ODF_Misc.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_ODF_Misc.Controls.Add(Me.CB_Top_Bottom)
        Me.Panel_ODF_Misc.Controls.Add(Me.CB_Cylindrical_Sections)
        Me.Panel_ODF_Misc.Controls.Add(Me.CB_Fond_Domain)
        Me.Panel_ODF_Misc.Controls.Add(Me.btn_redraw_3)
        Me.Panel_ODF_Misc.Controls.Add(Me.Label30)
        Me.Panel_ODF_Misc.Controls.Add(Me.NUD_Font_Size)
        Me.Panel_ODF_Misc.Controls.Add(Me.Label56)
        Me.Panel_ODF_Misc.Location = New System.Drawing.Point(5, 8)
        Me.Panel_ODF_Misc.Name = "Panel_ODF_Misc"
        Me.Panel_ODF_Misc.Size = New System.Drawing.Size(308, 85)
        Me.Panel_ODF_Misc.TabIndex = 518
        '
        'CB_Top_Bottom
        '
        Me.CB_Top_Bottom.AutoSize = True
        Me.CB_Top_Bottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Top_Bottom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Top_Bottom.Location = New System.Drawing.Point(14, 55)
        Me.CB_Top_Bottom.Name = "CB_Top_Bottom"
        Me.CB_Top_Bottom.Size = New System.Drawing.Size(102, 19)
        Me.CB_Top_Bottom.TabIndex = 351
        Me.CB_Top_Bottom.Text = "Top to Bottom"
        Me.CB_Top_Bottom.UseVisualStyleBackColor = True
        '
        'CB_Cylindrical_Sections
        '
        Me.CB_Cylindrical_Sections.AutoSize = True
        Me.CB_Cylindrical_Sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Cylindrical_Sections.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Cylindrical_Sections.Location = New System.Drawing.Point(142, 54)
        Me.CB_Cylindrical_Sections.Name = "CB_Cylindrical_Sections"
        Me.CB_Cylindrical_Sections.Size = New System.Drawing.Size(132, 19)
        Me.CB_Cylindrical_Sections.TabIndex = 331
        Me.CB_Cylindrical_Sections.Text = "Cylindrical Sections"
        Me.CB_Cylindrical_Sections.UseVisualStyleBackColor = True
        '
        'CB_Fond_Domain
        '
        Me.CB_Fond_Domain.AutoSize = True
        Me.CB_Fond_Domain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Fond_Domain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Fond_Domain.Location = New System.Drawing.Point(142, 29)
        Me.CB_Fond_Domain.Name = "CB_Fond_Domain"
        Me.CB_Fond_Domain.Size = New System.Drawing.Size(104, 19)
        Me.CB_Fond_Domain.TabIndex = 329
        Me.CB_Fond_Domain.Text = "Fond. Domain"
        Me.CB_Fond_Domain.UseVisualStyleBackColor = True
        '
        'btn_redraw_3
        '
        Me.btn_redraw_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_3.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_3.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_3.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_3.FlatAppearance.BorderSize = 0
        Me.btn_redraw_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_3.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_3.Name = "btn_redraw_3"
        Me.btn_redraw_3.Size = New System.Drawing.Size(24, 66)
        Me.btn_redraw_3.TabIndex = 350
        Me.ToolTip1.SetToolTip(Me.btn_redraw_3, "redraw the ODF sections")
        Me.btn_redraw_3.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label30.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(308, 19)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Miscellaneous"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Font_Size
        '
        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(83, 29)
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Font_Size.TabIndex = 328
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(13, 30)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 15)
        Me.Label56.TabIndex = 327
        Me.Label56.Text = "Font Size :"
        '
        'Panel_ODF_Component
        '
        Me.Panel_ODF_Component.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_ODF_Component.Controls.Add(Me.CB_ShowCompo)
        Me.Panel_ODF_Component.Controls.Add(Me.btn_redraw_6)
        Me.Panel_ODF_Component.Controls.Add(Me.CB_ShowCompo_Only)
        Me.Panel_ODF_Component.Controls.Add(Me.Label2)
        Me.Panel_ODF_Component.Controls.Add(Me.RB_Points)
        Me.Panel_ODF_Component.Controls.Add(Me.RB_symbol)
        Me.Panel_ODF_Component.Controls.Add(Me.RB_letter)
        Me.Panel_ODF_Component.Controls.Add(Me.NUD_compsize)
        Me.Panel_ODF_Component.Controls.Add(Me.Label1)
        Me.Panel_ODF_Component.Location = New System.Drawing.Point(5, 98)
        Me.Panel_ODF_Component.Name = "Panel_ODF_Component"
        Me.Panel_ODF_Component.Size = New System.Drawing.Size(308, 107)
        Me.Panel_ODF_Component.TabIndex = 400
        '
        'CB_ShowCompo
        '
        Me.CB_ShowCompo.AutoSize = True
        Me.CB_ShowCompo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo.Location = New System.Drawing.Point(16, 28)
        Me.CB_ShowCompo.Name = "CB_ShowCompo"
        Me.CB_ShowCompo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo.Size = New System.Drawing.Size(120, 19)
        Me.CB_ShowCompo.TabIndex = 141
        Me.CB_ShowCompo.Text = "Plot Components"
        Me.CB_ShowCompo.UseVisualStyleBackColor = True
        '
        'btn_redraw_6
        '
        Me.btn_redraw_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_6.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_6.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_6.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_6.FlatAppearance.BorderSize = 0
        Me.btn_redraw_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_6.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_6.Name = "btn_redraw_6"
        Me.btn_redraw_6.Size = New System.Drawing.Size(24, 88)
        Me.btn_redraw_6.TabIndex = 350
        Me.ToolTip1.SetToolTip(Me.btn_redraw_6, "Redraw the ODF sections")
        Me.btn_redraw_6.UseVisualStyleBackColor = False
        '
        'CB_ShowCompo_Only
        '
        Me.CB_ShowCompo_Only.AutoSize = True
        Me.CB_ShowCompo_Only.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo_Only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo_Only.Location = New System.Drawing.Point(16, 53)
        Me.CB_ShowCompo_Only.Name = "CB_ShowCompo_Only"
        Me.CB_ShowCompo_Only.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo_Only.Size = New System.Drawing.Size(123, 19)
        Me.CB_ShowCompo_Only.TabIndex = 140
        Me.CB_ShowCompo_Only.Text = "Components Only"
        Me.CB_ShowCompo_Only.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(308, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Components Plotting Options"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_Points
        '
        Me.RB_Points.AutoSize = True
        Me.RB_Points.Checked = True
        Me.RB_Points.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Points.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Points.Location = New System.Drawing.Point(196, 28)
        Me.RB_Points.Name = "RB_Points"
        Me.RB_Points.Size = New System.Drawing.Size(59, 19)
        Me.RB_Points.TabIndex = 139
        Me.RB_Points.TabStop = True
        Me.RB_Points.Text = "Points"
        Me.RB_Points.UseVisualStyleBackColor = True
        '
        'RB_symbol
        '
        Me.RB_symbol.AutoSize = True
        Me.RB_symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_symbol.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_symbol.Location = New System.Drawing.Point(196, 78)
        Me.RB_symbol.Name = "RB_symbol"
        Me.RB_symbol.Size = New System.Drawing.Size(72, 19)
        Me.RB_symbol.TabIndex = 57
        Me.RB_symbol.Text = "Symbols"
        Me.RB_symbol.UseVisualStyleBackColor = True
        '
        'RB_letter
        '
        Me.RB_letter.AutoSize = True
        Me.RB_letter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_letter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_letter.Location = New System.Drawing.Point(196, 53)
        Me.RB_letter.Name = "RB_letter"
        Me.RB_letter.Size = New System.Drawing.Size(65, 19)
        Me.RB_letter.TabIndex = 58
        Me.RB_letter.Text = "Names"
        Me.RB_letter.UseVisualStyleBackColor = True
        '
        'NUD_compsize
        '
        Me.NUD_compsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_compsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_compsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_compsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_compsize.Location = New System.Drawing.Point(122, 79)
        Me.NUD_compsize.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_compsize.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_compsize.Name = "NUD_compsize"
        Me.NUD_compsize.Size = New System.Drawing.Size(42, 20)
        Me.NUD_compsize.TabIndex = 131
        Me.NUD_compsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_compsize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(11, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 15)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Components Size:"
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.Controls.Add(Me.Panel15)
        Me.Panel11.Controls.Add(Me.ToolStrip2)
        Me.Panel11.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel11.Location = New System.Drawing.Point(339, 9)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(925, 785)
        Me.Panel11.TabIndex = 403
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel15.Location = New System.Drawing.Point(-2, 772)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(41, 22)
        Me.Panel15.TabIndex = 398
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtn_EXE, Me.ToolStripBtn_Redraw, Me.ToolStripSeparator1, Me.ToolStripButton_ODF_Zoom_Plus, Me.ToolStripButton_ODF_Zoom_moins, Me.ToolStripButton_ODF_Zoom_Resize, Me.ToolStripBtn_RefSys, Me.ToolStrip_MinMax, Me.ToolStripBtn_colorbar, Me.ToolStripBtn_axes, Me.ToolStripBtn_Grid, Me.ToolStripSeparator2, Me.ToolStrip_Compo, Me.ToolStripSeparator3, Me.ToolStripBtn_Dview, Me.ToolStripBtn_Boule, Me.ToolStrip_InstantPlot, Me.ToolStripSeparator4, Me.ToolStripBtn_help})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip2.Size = New System.Drawing.Size(35, 785)
        Me.ToolStrip2.TabIndex = 399
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripBtn_EXE
        '
        Me.ToolStripBtn_EXE.AutoSize = False
        Me.ToolStripBtn_EXE.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_EXE.BackgroundImage = My.Resources.Resources.power_bleu
        Me.ToolStripBtn_EXE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_EXE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_EXE.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_EXE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_EXE.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripBtn_EXE.Name = "ToolStripBtn_EXE"
        Me.ToolStripBtn_EXE.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_EXE.Text = "ToolStripButtonexe"
        Me.ToolStripBtn_EXE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtn_EXE.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtn_EXE.ToolTipText = "Calculate"
        '
        'ToolStripBtn_Redraw
        '
        Me.ToolStripBtn_Redraw.AutoSize = False
        Me.ToolStripBtn_Redraw.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Redraw.BackgroundImage = My.Resources.Resources.redo_bleu
        Me.ToolStripBtn_Redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Redraw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Redraw.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_Redraw.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Redraw.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Redraw.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Redraw.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Redraw.Name = "ToolStripBtn_Redraw"
        Me.ToolStripBtn_Redraw.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Redraw.Text = ChrW(&HF07C)
        Me.ToolStripBtn_Redraw.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtn_Redraw.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtn_Redraw.ToolTipText = "Redraw"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripButton_ODF_Zoom_Plus
        '
        Me.ToolStripButton_ODF_Zoom_Plus.AutoSize = False
        Me.ToolStripButton_ODF_Zoom_Plus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_ODF_Zoom_Plus.BackgroundImage = My.Resources.Resources.zoom_in
        Me.ToolStripButton_ODF_Zoom_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_ODF_Zoom_Plus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_ODF_Zoom_Plus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_ODF_Zoom_Plus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ODF_Zoom_Plus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripButton_ODF_Zoom_Plus.Name = "ToolStripButton_ODF_Zoom_Plus"
        Me.ToolStripButton_ODF_Zoom_Plus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_ODF_Zoom_Plus.Text = "+"
        Me.ToolStripButton_ODF_Zoom_Plus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_ODF_Zoom_Plus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_ODF_Zoom_Plus.ToolTipText = "Zoom In"
        '
        'ToolStripButton_ODF_Zoom_moins
        '
        Me.ToolStripButton_ODF_Zoom_moins.AutoSize = False
        Me.ToolStripButton_ODF_Zoom_moins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_ODF_Zoom_moins.BackgroundImage = My.Resources.Resources.zoom_out
        Me.ToolStripButton_ODF_Zoom_moins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_ODF_Zoom_moins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_ODF_Zoom_moins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_ODF_Zoom_moins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_ODF_Zoom_moins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_ODF_Zoom_moins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ODF_Zoom_moins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_ODF_Zoom_moins.Name = "ToolStripButton_ODF_Zoom_moins"
        Me.ToolStripButton_ODF_Zoom_moins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_ODF_Zoom_moins.Text = ChrW(&HF07C)
        Me.ToolStripButton_ODF_Zoom_moins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_ODF_Zoom_moins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_ODF_Zoom_moins.ToolTipText = "Zoom Out"
        '
        'ToolStripButton_ODF_Zoom_Resize
        '
        Me.ToolStripButton_ODF_Zoom_Resize.AutoSize = False
        Me.ToolStripButton_ODF_Zoom_Resize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_ODF_Zoom_Resize.BackgroundImage = My.Resources.Resources.enlarge
        Me.ToolStripButton_ODF_Zoom_Resize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_ODF_Zoom_Resize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_ODF_Zoom_Resize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_ODF_Zoom_Resize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_ODF_Zoom_Resize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_ODF_Zoom_Resize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ODF_Zoom_Resize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_ODF_Zoom_Resize.Name = "ToolStripButton_ODF_Zoom_Resize"
        Me.ToolStripButton_ODF_Zoom_Resize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton_ODF_Zoom_Resize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_ODF_Zoom_Resize.Text = ChrW(&HF060)
        Me.ToolStripButton_ODF_Zoom_Resize.ToolTipText = "Resize"
        '
        'ToolStripBtn_RefSys
        '
        Me.ToolStripBtn_RefSys.AutoSize = False
        Me.ToolStripBtn_RefSys.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_RefSys.BackgroundImage = My.Resources.Resources.refsys_bleu
        Me.ToolStripBtn_RefSys.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_RefSys.Checked = True
        Me.ToolStripBtn_RefSys.CheckOnClick = True
        Me.ToolStripBtn_RefSys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_RefSys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtn_RefSys.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_RefSys.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_RefSys.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_RefSys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_RefSys.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_RefSys.Name = "ToolStripBtn_RefSys"
        Me.ToolStripBtn_RefSys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtn_RefSys.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_RefSys.Text = ChrW(&HF060)
        Me.ToolStripBtn_RefSys.ToolTipText = "Show/Hide Ref. Sys."
        '
        'ToolStrip_MinMax
        '
        Me.ToolStrip_MinMax.AutoSize = False
        Me.ToolStrip_MinMax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_MinMax.BackgroundImage = My.Resources.Resources.info_gb
        Me.ToolStrip_MinMax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_MinMax.Checked = True
        Me.ToolStrip_MinMax.CheckOnClick = True
        Me.ToolStrip_MinMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStrip_MinMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_MinMax.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_MinMax.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_MinMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_MinMax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_MinMax.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStrip_MinMax.Name = "ToolStrip_MinMax"
        Me.ToolStrip_MinMax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_MinMax.Text = ChrW(&HF04E)
        Me.ToolStrip_MinMax.ToolTipText = "Show/Hide Info"
        '
        'ToolStripBtn_colorbar
        '
        Me.ToolStripBtn_colorbar.AutoSize = False
        Me.ToolStripBtn_colorbar.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_colorbar.BackgroundImage = My.Resources.Resources.colobar2
        Me.ToolStripBtn_colorbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtn_colorbar.Checked = True
        Me.ToolStripBtn_colorbar.CheckOnClick = True
        Me.ToolStripBtn_colorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_colorbar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_colorbar.Font = New System.Drawing.Font("Wingdings 2", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_colorbar.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_colorbar.Image = CType(resources.GetObject("ToolStripBtn_colorbar.Image"), System.Drawing.Image)
        Me.ToolStripBtn_colorbar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_colorbar.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_colorbar.Name = "ToolStripBtn_colorbar"
        Me.ToolStripBtn_colorbar.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_colorbar.Text = ChrW(&HF050)
        Me.ToolStripBtn_colorbar.ToolTipText = "Show/Hide Colorbar"
        '
        'ToolStripBtn_axes
        '
        Me.ToolStripBtn_axes.AutoSize = False
        Me.ToolStripBtn_axes.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_axes.BackgroundImage = My.Resources.Resources.axis_bleu
        Me.ToolStripBtn_axes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_axes.Checked = True
        Me.ToolStripBtn_axes.CheckOnClick = True
        Me.ToolStripBtn_axes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_axes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_axes.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_axes.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_axes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_axes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_axes.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_axes.Name = "ToolStripBtn_axes"
        Me.ToolStripBtn_axes.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_axes.ToolTipText = "Show/Hide Axes"
        '
        'ToolStripBtn_Grid
        '
        Me.ToolStripBtn_Grid.AutoSize = False
        Me.ToolStripBtn_Grid.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Grid.BackgroundImage = My.Resources.Resources.world
        Me.ToolStripBtn_Grid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Grid.Checked = True
        Me.ToolStripBtn_Grid.CheckOnClick = True
        Me.ToolStripBtn_Grid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_Grid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBtn_Grid.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Grid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Grid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Grid.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Grid.Name = "ToolStripBtn_Grid"
        Me.ToolStripBtn_Grid.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Grid.ToolTipText = "Show/Hide Grid"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStrip_Compo
        '
        Me.ToolStrip_Compo.AutoSize = False
        Me.ToolStrip_Compo.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_Compo.BackgroundImage = My.Resources.Resources.spinner7_bleu
        Me.ToolStrip_Compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_Compo.CheckOnClick = True
        Me.ToolStrip_Compo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_Compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_Compo.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_Compo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_Compo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Compo.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStrip_Compo.Name = "ToolStrip_Compo"
        Me.ToolStrip_Compo.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_Compo.Text = ChrW(&HF031)
        Me.ToolStrip_Compo.ToolTipText = "Show/Hide Components"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtn_Dview
        '
        Me.ToolStripBtn_Dview.AutoSize = False
        Me.ToolStripBtn_Dview.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Dview.BackgroundImage = My.Resources.Resources.codepen
        Me.ToolStripBtn_Dview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Dview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Dview.Image = CType(resources.GetObject("ToolStripBtn_Dview.Image"), System.Drawing.Image)
        Me.ToolStripBtn_Dview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Dview.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStripBtn_Dview.Name = "ToolStripBtn_Dview"
        Me.ToolStripBtn_Dview.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Dview.ToolTipText = "Cell in 3D view"
        '
        'ToolStripBtn_Boule
        '
        Me.ToolStripBtn_Boule.AutoSize = False
        Me.ToolStripBtn_Boule.BackColor = System.Drawing.Color.Transparent
    End Sub

End Class

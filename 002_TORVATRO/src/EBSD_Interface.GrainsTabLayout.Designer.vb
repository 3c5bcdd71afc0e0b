Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Me.Chart_intercepts_X.Titles.Add(Title1)
        Me.TreeView_intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_intercepts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_intercepts.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_intercepts.ForeColor = System.Drawing.Color.GreenYellow
        Me.TreeView_intercepts.Location = New System.Drawing.Point(10, 57)
        Me.TreeView_intercepts.Name = "TreeView_intercepts"
        Me.TreeView_intercepts.Size = New System.Drawing.Size(236, 154)
        Me.TreeView_intercepts.TabIndex = 452
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label205.Location = New System.Drawing.Point(94, 629)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(107, 15)
        Me.Label205.TabIndex = 451
        Me.Label205.Text = "Write output Files"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_export_line_intercepts
        '
        Me.btn_export_line_intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_export_line_intercepts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_export_line_intercepts.FlatAppearance.BorderSize = 0
        Me.btn_export_line_intercepts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export_line_intercepts.Location = New System.Drawing.Point(202, 617)
        Me.btn_export_line_intercepts.Name = "btn_export_line_intercepts"
        Me.btn_export_line_intercepts.Size = New System.Drawing.Size(44, 42)
        Me.btn_export_line_intercepts.TabIndex = 450
        Me.btn_export_line_intercepts.UseVisualStyleBackColor = False
        '
        'btn_intercetps
        '
        Me.btn_intercetps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_intercetps.BackgroundImage = CType(resources.GetObject("btn_intercetps.BackgroundImage"), System.Drawing.Image)
        Me.btn_intercetps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_intercetps.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_intercetps.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_intercetps.FlatAppearance.BorderSize = 0
        Me.btn_intercetps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_intercetps.Location = New System.Drawing.Point(255, 19)
        Me.btn_intercetps.Name = "btn_intercetps"
        Me.btn_intercetps.Size = New System.Drawing.Size(24, 647)
        Me.btn_intercetps.TabIndex = 138
        Me.btn_intercetps.UseVisualStyleBackColor = False
        '
        'lbl_line_intercepts
        '
        Me.lbl_line_intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_line_intercepts.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_line_intercepts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_line_intercepts.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_line_intercepts.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_line_intercepts.Location = New System.Drawing.Point(0, 0)
        Me.lbl_line_intercepts.Name = "lbl_line_intercepts"
        Me.lbl_line_intercepts.Size = New System.Drawing.Size(279, 19)
        Me.lbl_line_intercepts.TabIndex = 42
        Me.lbl_line_intercepts.Text = "Line Intercepts"
        '
        'Panel_EBSD_Intercepts
        '
        Me.Panel_EBSD_Intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_Intercepts.Controls.Add(Me.Chart_interecpt)
        Me.Panel_EBSD_Intercepts.Controls.Add(Me.btn_intercept_shape)
        Me.Panel_EBSD_Intercepts.Controls.Add(Me.Label15)
        Me.Panel_EBSD_Intercepts.Controls.Add(Me.Label_EBSD_Intercepts)
        Me.Panel_EBSD_Intercepts.Controls.Add(Me.NUD_intercept_angle_step)
        Me.Panel_EBSD_Intercepts.Location = New System.Drawing.Point(3, 675)
        Me.Panel_EBSD_Intercepts.Name = "Panel_EBSD_Intercepts"
        Me.Panel_EBSD_Intercepts.Size = New System.Drawing.Size(279, 149)
        Me.Panel_EBSD_Intercepts.TabIndex = 411
        '
        'Chart_interecpt
        '
        Me.Chart_interecpt.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Chart_interecpt.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.IsLabelAutoFit = False
        ChartArea1.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorGrid.LineWidth = 0
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorTickMark.Size = 0.0!
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineWidth = 0
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.Size = 0.0!
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.BorderWidth = 0
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 94.0!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 5.0!
        Me.Chart_interecpt.ChartAreas.Add(ChartArea1)
        Me.Chart_interecpt.Location = New System.Drawing.Point(13, 57)
        Me.Chart_interecpt.Name = "Chart_interecpt"
        Me.Chart_interecpt.Size = New System.Drawing.Size(236, 82)
        Me.Chart_interecpt.TabIndex = 417
        Me.Chart_interecpt.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Me.Chart_interecpt.Titles.Add(Title2)
        '
        'btn_intercept_shape
        '
        Me.btn_intercept_shape.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_intercept_shape.BackgroundImage = CType(resources.GetObject("btn_intercept_shape.BackgroundImage"), System.Drawing.Image)
        Me.btn_intercept_shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_intercept_shape.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_intercept_shape.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_intercept_shape.FlatAppearance.BorderSize = 0
        Me.btn_intercept_shape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_intercept_shape.Location = New System.Drawing.Point(255, 19)
        Me.btn_intercept_shape.Name = "btn_intercept_shape"
        Me.btn_intercept_shape.Size = New System.Drawing.Size(24, 130)
        Me.btn_intercept_shape.TabIndex = 138
        Me.btn_intercept_shape.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(17, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 15)
        Me.Label15.TabIndex = 137
        Me.Label15.Text = "Lines Angle Step:"
        '
        'Label_EBSD_Intercepts
        '
        Me.Label_EBSD_Intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_Intercepts.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_Intercepts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_Intercepts.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_Intercepts.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_Intercepts.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_Intercepts.Name = "Label_EBSD_Intercepts"
        Me.Label_EBSD_Intercepts.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_Intercepts.TabIndex = 42
        Me.Label_EBSD_Intercepts.Text = "Grain Inclinations by intercepts"
        '
        'NUD_intercept_angle_step
        '
        Me.NUD_intercept_angle_step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intercept_angle_step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intercept_angle_step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intercept_angle_step.Location = New System.Drawing.Point(126, 31)
        Me.NUD_intercept_angle_step.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_intercept_angle_step.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_intercept_angle_step.Name = "NUD_intercept_angle_step"
        Me.NUD_intercept_angle_step.Size = New System.Drawing.Size(54, 20)
        Me.NUD_intercept_angle_step.TabIndex = 133
        Me.NUD_intercept_angle_step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_intercept_angle_step.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Grains
        '
        Me.Grains.AutoScroll = True
        Me.Grains.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Grains.Controls.Add(Me.FlowLayoutPanel1)
        Me.Grains.Location = New System.Drawing.Point(4, 22)
        Me.Grains.Margin = New System.Windows.Forms.Padding(0)
        Me.Grains.Name = "Grains"
        Me.Grains.Size = New System.Drawing.Size(304, 866)
        Me.Grains.TabIndex = 9
        Me.Grains.Text = "Grains"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_EBSD_Grains_Detection)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_EBSD_shapefactor)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_EBSD_GR_map)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_EBSD_grains_plot_options)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(285, 866)
        Me.FlowLayoutPanel1.TabIndex = 412
        '
        'Panel_EBSD_Grains_Detection
        '
        Me.Panel_EBSD_Grains_Detection.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.TW_Grains_Resutls)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.lbl_phase_grains)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.btn_colorbar_grainmap)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label25)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.NUD_phase_grains)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label255)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.NUD_custom_scale_grain_size_min)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label105)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label17)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.btn_writeout_grainfile)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.CB_nophases)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label57)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label26)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.NUD_minAngleGrain)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.NUD_Exclude)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.CB_custom_scale_GRAINS)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Button6)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.NUD_custom_scale_grain_size_max)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.btn_gr_detect)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label74)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label_EBSD_Grains_Detection)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.lbl_gr_done)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.ComboBoxnbnbg)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label78)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.CBFisrtNeig)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.Label76)
        Me.Panel_EBSD_Grains_Detection.Controls.Add(Me.CB_Grain_from_BC)
        Me.Panel_EBSD_Grains_Detection.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_EBSD_Grains_Detection.Location = New System.Drawing.Point(3, 3)
        Me.Panel_EBSD_Grains_Detection.Name = "Panel_EBSD_Grains_Detection"
        Me.Panel_EBSD_Grains_Detection.Size = New System.Drawing.Size(279, 351)
        Me.Panel_EBSD_Grains_Detection.TabIndex = 380
        '
        'TW_Grains_Resutls
        '
        Me.TW_Grains_Resutls.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TW_Grains_Resutls.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TW_Grains_Resutls.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TW_Grains_Resutls.ForeColor = System.Drawing.Color.GreenYellow
        Me.TW_Grains_Resutls.Location = New System.Drawing.Point(7, 227)
        Me.TW_Grains_Resutls.Name = "TW_Grains_Resutls"
        Me.TW_Grains_Resutls.Size = New System.Drawing.Size(236, 58)
        Me.TW_Grains_Resutls.TabIndex = 449
        '
        'lbl_phase_grains
        '
        Me.lbl_phase_grains.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_grains.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_phase_grains.Location = New System.Drawing.Point(167, 120)
        Me.lbl_phase_grains.Name = "lbl_phase_grains"
        Me.lbl_phase_grains.Size = New System.Drawing.Size(85, 18)
        Me.lbl_phase_grains.TabIndex = 448
        Me.lbl_phase_grains.Text = """0"" all phases"
        '
        'btn_colorbar_grainmap
        '
        Me.btn_colorbar_grainmap.Location = New System.Drawing.Point(69, 200)
        Me.btn_colorbar_grainmap.Name = "btn_colorbar_grainmap"
        Me.btn_colorbar_grainmap.Size = New System.Drawing.Size(171, 19)
        Me.btn_colorbar_grainmap.TabIndex = 151
        Me.btn_colorbar_grainmap.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(9, 201)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 15)
        Me.Label25.TabIndex = 150
        Me.Label25.Text = "Colorbar"
        '
        'NUD_phase_grains
        '
        Me.NUD_phase_grains.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_grains.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_grains.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_grains.Location = New System.Drawing.Point(125, 118)
        Me.NUD_phase_grains.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUD_phase_grains.Name = "NUD_phase_grains"
        Me.NUD_phase_grains.Size = New System.Drawing.Size(40, 20)
        Me.NUD_phase_grains.TabIndex = 446
        Me.NUD_phase_grains.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_grains.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.BackColor = System.Drawing.Color.Transparent
        Me.Label255.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label255.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label255.Location = New System.Drawing.Point(4, 120)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(119, 15)
        Me.Label255.TabIndex = 447
        Me.Label255.Text = "Outpout map phase:"
        '
        'NUD_custom_scale_grain_size_min
        '
        Me.NUD_custom_scale_grain_size_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_custom_scale_grain_size_min.DecimalPlaces = 3
        Me.NUD_custom_scale_grain_size_min.Enabled = False
        Me.NUD_custom_scale_grain_size_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_custom_scale_grain_size_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_custom_scale_grain_size_min.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_custom_scale_grain_size_min.Location = New System.Drawing.Point(35, 171)
        Me.NUD_custom_scale_grain_size_min.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NUD_custom_scale_grain_size_min.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.NUD_custom_scale_grain_size_min.Name = "NUD_custom_scale_grain_size_min"
        Me.NUD_custom_scale_grain_size_min.Size = New System.Drawing.Size(85, 20)
        Me.NUD_custom_scale_grain_size_min.TabIndex = 146
        Me.NUD_custom_scale_grain_size_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label105.Location = New System.Drawing.Point(68, 308)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(107, 15)
        Me.Label105.TabIndex = 136
        Me.Label105.Text = "Write output Files"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(3, 174)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 15)
        Me.Label17.TabIndex = 147
        Me.Label17.Text = "Min:"
        '
        'btn_writeout_grainfile
        '
        Me.btn_writeout_grainfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_writeout_grainfile.BackgroundImage = My.Resources.Resources.file_text2_bleu
        Me.btn_writeout_grainfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_writeout_grainfile.FlatAppearance.BorderSize = 0
        Me.btn_writeout_grainfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_writeout_grainfile.Location = New System.Drawing.Point(176, 296)
        Me.btn_writeout_grainfile.Name = "btn_writeout_grainfile"
        Me.btn_writeout_grainfile.Size = New System.Drawing.Size(44, 42)
        Me.btn_writeout_grainfile.TabIndex = 135
        Me.btn_writeout_grainfile.UseVisualStyleBackColor = False
        '
        'CB_nophases
        '
        Me.CB_nophases.AutoSize = True
        Me.CB_nophases.BackColor = System.Drawing.Color.Transparent
        Me.CB_nophases.Enabled = False
        Me.CB_nophases.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_nophases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_nophases.Location = New System.Drawing.Point(13, 455)
        Me.CB_nophases.Name = "CB_nophases"
        Me.CB_nophases.Size = New System.Drawing.Size(117, 19)
        Me.CB_nophases.TabIndex = 121
        Me.CB_nophases.Text = "Phases (Morgan) "
        Me.CB_nophases.UseVisualStyleBackColor = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(169, 91)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(49, 15)
        Me.Label57.TabIndex = 132
        Me.Label57.Text = "pixel(s)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(122, 174)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 15)
        Me.Label26.TabIndex = 148
        Me.Label26.Text = "Max:"
        '
        'NUD_minAngleGrain
        '
        Me.NUD_minAngleGrain.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minAngleGrain.DecimalPlaces = 1
        Me.NUD_minAngleGrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minAngleGrain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minAngleGrain.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minAngleGrain.Location = New System.Drawing.Point(173, 29)
        Me.NUD_minAngleGrain.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_minAngleGrain.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_minAngleGrain.Name = "NUD_minAngleGrain"
        Me.NUD_minAngleGrain.Size = New System.Drawing.Size(65, 20)
        Me.NUD_minAngleGrain.TabIndex = 133
        Me.NUD_minAngleGrain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_minAngleGrain.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_Exclude
        '
        Me.NUD_Exclude.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Exclude.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Exclude.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Exclude.Location = New System.Drawing.Point(113, 88)
        Me.NUD_Exclude.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Exclude.Name = "NUD_Exclude"
        Me.NUD_Exclude.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Exclude.TabIndex = 133
        Me.NUD_Exclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Exclude.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_custom_scale_GRAINS
        '
        Me.CB_custom_scale_GRAINS.AutoSize = True
        Me.CB_custom_scale_GRAINS.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_scale_GRAINS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_scale_GRAINS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_scale_GRAINS.Location = New System.Drawing.Point(10, 147)
        Me.CB_custom_scale_GRAINS.Name = "CB_custom_scale_GRAINS"
        Me.CB_custom_scale_GRAINS.Size = New System.Drawing.Size(185, 19)
        Me.CB_custom_scale_GRAINS.TabIndex = 123
        Me.CB_custom_scale_GRAINS.Text = "Custom Scale Grain Size Map"
        Me.CB_custom_scale_GRAINS.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(155, 428)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 134
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'NUD_custom_scale_grain_size_max
        '
        Me.NUD_custom_scale_grain_size_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_custom_scale_grain_size_max.DecimalPlaces = 3
        Me.NUD_custom_scale_grain_size_max.Enabled = False
        Me.NUD_custom_scale_grain_size_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_custom_scale_grain_size_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_custom_scale_grain_size_max.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_custom_scale_grain_size_max.Location = New System.Drawing.Point(156, 171)
        Me.NUD_custom_scale_grain_size_max.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NUD_custom_scale_grain_size_max.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.NUD_custom_scale_grain_size_max.Name = "NUD_custom_scale_grain_size_max"
        Me.NUD_custom_scale_grain_size_max.Size = New System.Drawing.Size(85, 20)
        Me.NUD_custom_scale_grain_size_max.TabIndex = 146
        Me.NUD_custom_scale_grain_size_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_custom_scale_grain_size_max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'btn_gr_detect
        '
        Me.btn_gr_detect.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_gr_detect.BackgroundImage = CType(resources.GetObject("btn_gr_detect.BackgroundImage"), System.Drawing.Image)
        Me.btn_gr_detect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_gr_detect.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_gr_detect.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_gr_detect.FlatAppearance.BorderSize = 0
        Me.btn_gr_detect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_gr_detect.Location = New System.Drawing.Point(255, 19)
        Me.btn_gr_detect.Name = "btn_gr_detect"
        Me.btn_gr_detect.Size = New System.Drawing.Size(24, 332)
        Me.btn_gr_detect.TabIndex = 122
        Me.btn_gr_detect.UseVisualStyleBackColor = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label74.Location = New System.Drawing.Point(10, 91)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(97, 15)
        Me.Label74.TabIndex = 132
        Me.Label74.Text = "Exclude Grain of"
        '
        'Label_EBSD_Grains_Detection
        '
        Me.Label_EBSD_Grains_Detection.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_Grains_Detection.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_Grains_Detection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_Grains_Detection.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_Grains_Detection.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_Grains_Detection.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_Grains_Detection.Name = "Label_EBSD_Grains_Detection"
        Me.Label_EBSD_Grains_Detection.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_Grains_Detection.TabIndex = 42
        Me.Label_EBSD_Grains_Detection.Text = "Grains Detection"
        '
        'lbl_gr_done
        '
        Me.lbl_gr_done.AutoSize = True
        Me.lbl_gr_done.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_gr_done.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_gr_done.Location = New System.Drawing.Point(162, 450)
        Me.lbl_gr_done.Name = "lbl_gr_done"
        Me.lbl_gr_done.Size = New System.Drawing.Size(61, 26)
        Me.lbl_gr_done.TabIndex = 123
        Me.lbl_gr_done.Text = "Done"
        '
        'ComboBoxnbnbg
        '
        Me.ComboBoxnbnbg.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxnbnbg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxnbnbg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxnbnbg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxnbnbg.FormattingEnabled = True
        Me.ComboBoxnbnbg.Items.AddRange(New Object() {"4", "8"})
        Me.ComboBoxnbnbg.Location = New System.Drawing.Point(158, 58)
        Me.ComboBoxnbnbg.Name = "ComboBoxnbnbg"
        Me.ComboBoxnbnbg.Size = New System.Drawing.Size(46, 21)
        Me.ComboBoxnbnbg.TabIndex = 118
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label78.Location = New System.Drawing.Point(210, 61)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(21, 15)
        Me.Label78.TabIndex = 117
        Me.Label78.Text = "px"
        '
        'CBFisrtNeig
        '
        Me.CBFisrtNeig.AutoSize = True
        Me.CBFisrtNeig.BackColor = System.Drawing.Color.Transparent
        Me.CBFisrtNeig.Checked = True
        Me.CBFisrtNeig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBFisrtNeig.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBFisrtNeig.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CBFisrtNeig.Location = New System.Drawing.Point(10, 59)
        Me.CBFisrtNeig.Name = "CBFisrtNeig"
        Me.CBFisrtNeig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFisrtNeig.Size = New System.Drawing.Size(144, 19)
        Me.CBFisrtNeig.TabIndex = 119
        Me.CBFisrtNeig.Text = "Neighbors Detection:"
        Me.CBFisrtNeig.UseVisualStyleBackColor = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label76.Location = New System.Drawing.Point(9, 31)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(161, 15)
        Me.Label76.TabIndex = 116
        Me.Label76.Text = "Grain Tolerance Angle (°) >="
        '
        'CB_Grain_from_BC
        '
        Me.CB_Grain_from_BC.AutoSize = True
        Me.CB_Grain_from_BC.BackColor = System.Drawing.Color.Transparent
        Me.CB_Grain_from_BC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Grain_from_BC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Grain_from_BC.Location = New System.Drawing.Point(13, 430)
        Me.CB_Grain_from_BC.Name = "CB_Grain_from_BC"
        Me.CB_Grain_from_BC.Size = New System.Drawing.Size(136, 19)
        Me.CB_Grain_from_BC.TabIndex = 121
        Me.CB_Grain_from_BC.Text = "From Band Contrast"
        Me.CB_Grain_from_BC.UseVisualStyleBackColor = False
        Me.CB_Grain_from_BC.Visible = False
        '
        'Panel_EBSD_shapefactor
        '
        Me.Panel_EBSD_shapefactor.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.CB_Ellipse)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.CB_custom_aspect_ratio)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.Label236)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.Panel_ellipse_options)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.NUD_Asp_ratio_max_absolu)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.Panel_custom_scale_aspect_ratio)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.btn_colorbar_aspect_ratio)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.Label179)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.btn_shape_factor)
        Me.Panel_EBSD_shapefactor.Controls.Add(Me.Label_EBSD_shapefactor)
        Me.Panel_EBSD_shapefactor.Location = New System.Drawing.Point(3, 360)
        Me.Panel_EBSD_shapefactor.Name = "Panel_EBSD_shapefactor"
        Me.Panel_EBSD_shapefactor.Size = New System.Drawing.Size(279, 325)
        Me.Panel_EBSD_shapefactor.TabIndex = 412
        '
        'CB_Ellipse
        '
        Me.CB_Ellipse.AutoSize = True
        Me.CB_Ellipse.BackColor = System.Drawing.Color.Transparent
        Me.CB_Ellipse.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ellipse.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ellipse.Location = New System.Drawing.Point(9, 166)
        Me.CB_Ellipse.Name = "CB_Ellipse"
        Me.CB_Ellipse.Size = New System.Drawing.Size(156, 19)
        Me.CB_Ellipse.TabIndex = 163
        Me.CB_Ellipse.Text = "Create Eq Ellipses Layer"
        Me.CB_Ellipse.UseVisualStyleBackColor = False
        '
        'CB_custom_aspect_ratio
        '
        Me.CB_custom_aspect_ratio.AutoSize = True
        Me.CB_custom_aspect_ratio.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_aspect_ratio.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_aspect_ratio.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_aspect_ratio.Location = New System.Drawing.Point(9, 77)
        Me.CB_custom_aspect_ratio.Name = "CB_custom_aspect_ratio"
        Me.CB_custom_aspect_ratio.Size = New System.Drawing.Size(100, 19)
        Me.CB_custom_aspect_ratio.TabIndex = 152
        Me.CB_custom_aspect_ratio.Text = "Custom Scale"
        Me.CB_custom_aspect_ratio.UseVisualStyleBackColor = False
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label236.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label236.Location = New System.Drawing.Point(9, 55)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(142, 15)
        Me.Label236.TabIndex = 162
        Me.Label236.Text = "Cutt off the asp. ratio to:"
        '
        'Panel_ellipse_options
        '
        Me.Panel_ellipse_options.BackColor = System.Drawing.Color.Transparent
        Me.Panel_ellipse_options.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ellipse_options.Controls.Add(Me.nud_ellipse_borderthickness)
        Me.Panel_ellipse_options.Controls.Add(Me.btn_ellipse_bordercolor)
        Me.Panel_ellipse_options.Controls.Add(Me.nud_ellipse_transparency)
        Me.Panel_ellipse_options.Controls.Add(Me.CB_ellipse_customthickness)
        Me.Panel_ellipse_options.Controls.Add(Me.Label293)
        Me.Panel_ellipse_options.Controls.Add(Me.Label296)
        Me.Panel_ellipse_options.Controls.Add(Me.Panel77)
        Me.Panel_ellipse_options.Controls.Add(Me.Label297)
        Me.Panel_ellipse_options.Location = New System.Drawing.Point(2, 176)
        Me.Panel_ellipse_options.Name = "Panel_ellipse_options"
        Me.Panel_ellipse_options.Size = New System.Drawing.Size(250, 145)
        Me.Panel_ellipse_options.TabIndex = 526
        Me.Panel_ellipse_options.Visible = False
        '
        'nud_ellipse_borderthickness
        '
        Me.nud_ellipse_borderthickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_ellipse_borderthickness.Enabled = False
        Me.nud_ellipse_borderthickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_ellipse_borderthickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_ellipse_borderthickness.Location = New System.Drawing.Point(149, 34)
        Me.nud_ellipse_borderthickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ellipse_borderthickness.Name = "nud_ellipse_borderthickness"
        Me.nud_ellipse_borderthickness.Size = New System.Drawing.Size(48, 20)
        Me.nud_ellipse_borderthickness.TabIndex = 526
        Me.nud_ellipse_borderthickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_ellipse_borderthickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btn_ellipse_bordercolor
        '
        Me.btn_ellipse_bordercolor.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_ellipse_bordercolor.Location = New System.Drawing.Point(148, 10)
        Me.btn_ellipse_bordercolor.Name = "btn_ellipse_bordercolor"
        Me.btn_ellipse_bordercolor.Size = New System.Drawing.Size(50, 20)
        Me.btn_ellipse_bordercolor.TabIndex = 521
        Me.btn_ellipse_bordercolor.UseVisualStyleBackColor = False
        '
        'nud_ellipse_transparency
        '
        Me.nud_ellipse_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_ellipse_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_ellipse_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_ellipse_transparency.Location = New System.Drawing.Point(149, 59)
        Me.nud_ellipse_transparency.Name = "nud_ellipse_transparency"
        Me.nud_ellipse_transparency.Size = New System.Drawing.Size(48, 20)
        Me.nud_ellipse_transparency.TabIndex = 523
        Me.nud_ellipse_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_ellipse_transparency.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'CB_ellipse_customthickness
        '
        Me.CB_ellipse_customthickness.AutoSize = True
        Me.CB_ellipse_customthickness.BackColor = System.Drawing.Color.Transparent
        Me.CB_ellipse_customthickness.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ellipse_customthickness.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ellipse_customthickness.Location = New System.Drawing.Point(21, 35)
        Me.CB_ellipse_customthickness.Name = "CB_ellipse_customthickness"
        Me.CB_ellipse_customthickness.Size = New System.Drawing.Size(127, 19)
        Me.CB_ellipse_customthickness.TabIndex = 527
        Me.CB_ellipse_customthickness.Text = "Custom Thickness:"
        Me.CB_ellipse_customthickness.UseVisualStyleBackColor = False
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.BackColor = System.Drawing.Color.Transparent
        Me.Label293.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label293.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label293.Location = New System.Drawing.Point(4, 81)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(85, 15)
        Me.Label293.TabIndex = 528
        Me.Label293.Text = "Interior Color:"
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.BackColor = System.Drawing.Color.Transparent
        Me.Label296.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label296.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label296.Location = New System.Drawing.Point(64, 13)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(81, 15)
        Me.Label296.TabIndex = 527
        Me.Label296.Text = "Border Color:"
        '
        'Panel77
        '
        Me.Panel77.Controls.Add(Me.RB_ellipse_intcolor_samecolor)
        Me.Panel77.Controls.Add(Me.RB_ellipse_intcolor_IPFcolor)
        Me.Panel77.Controls.Add(Me.RB_ellipse_intcolor_none)
        Me.Panel77.Controls.Add(Me.RB_ellipse_intcolor_phasecolor)
        Me.Panel77.Controls.Add(Me.btn_ellipse_intcolor_samecolor)
        Me.Panel77.Location = New System.Drawing.Point(6, 97)
        Me.Panel77.Name = "Panel77"
        Me.Panel77.Size = New System.Drawing.Size(240, 46)
        Me.Panel77.TabIndex = 517
        '
        'RB_ellipse_intcolor_samecolor
        '
        Me.RB_ellipse_intcolor_samecolor.AutoSize = True
        Me.RB_ellipse_intcolor_samecolor.Checked = True
        Me.RB_ellipse_intcolor_samecolor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ellipse_intcolor_samecolor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ellipse_intcolor_samecolor.Location = New System.Drawing.Point(100, 21)
        Me.RB_ellipse_intcolor_samecolor.Name = "RB_ellipse_intcolor_samecolor"
        Me.RB_ellipse_intcolor_samecolor.Size = New System.Drawing.Size(87, 19)
        Me.RB_ellipse_intcolor_samecolor.TabIndex = 163
        Me.RB_ellipse_intcolor_samecolor.TabStop = True
        Me.RB_ellipse_intcolor_samecolor.Text = "Same color"
        Me.RB_ellipse_intcolor_samecolor.UseVisualStyleBackColor = True
        '
        'RB_ellipse_intcolor_IPFcolor
        '
        Me.RB_ellipse_intcolor_IPFcolor.AutoSize = True
        Me.RB_ellipse_intcolor_IPFcolor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ellipse_intcolor_IPFcolor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ellipse_intcolor_IPFcolor.Location = New System.Drawing.Point(6, 21)
        Me.RB_ellipse_intcolor_IPFcolor.Name = "RB_ellipse_intcolor_IPFcolor"
        Me.RB_ellipse_intcolor_IPFcolor.Size = New System.Drawing.Size(73, 19)
        Me.RB_ellipse_intcolor_IPFcolor.TabIndex = 163
        Me.RB_ellipse_intcolor_IPFcolor.Text = "IPF color"
        Me.RB_ellipse_intcolor_IPFcolor.UseVisualStyleBackColor = True
        '
        'RB_ellipse_intcolor_none
        '
        Me.RB_ellipse_intcolor_none.AutoSize = True
        Me.RB_ellipse_intcolor_none.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ellipse_intcolor_none.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ellipse_intcolor_none.Location = New System.Drawing.Point(6, 3)
        Me.RB_ellipse_intcolor_none.Name = "RB_ellipse_intcolor_none"
        Me.RB_ellipse_intcolor_none.Size = New System.Drawing.Size(55, 19)
        Me.RB_ellipse_intcolor_none.TabIndex = 162
        Me.RB_ellipse_intcolor_none.Text = "None"
        Me.RB_ellipse_intcolor_none.UseVisualStyleBackColor = True
        '
        'RB_ellipse_intcolor_phasecolor
        '
        Me.RB_ellipse_intcolor_phasecolor.AutoSize = True
        Me.RB_ellipse_intcolor_phasecolor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ellipse_intcolor_phasecolor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ellipse_intcolor_phasecolor.Location = New System.Drawing.Point(100, 3)
        Me.RB_ellipse_intcolor_phasecolor.Name = "RB_ellipse_intcolor_phasecolor"
        Me.RB_ellipse_intcolor_phasecolor.Size = New System.Drawing.Size(89, 19)
        Me.RB_ellipse_intcolor_phasecolor.TabIndex = 162
        Me.RB_ellipse_intcolor_phasecolor.Text = "Phase Color"
        Me.RB_ellipse_intcolor_phasecolor.UseVisualStyleBackColor = True
        '
        'btn_ellipse_intcolor_samecolor
        '
        Me.btn_ellipse_intcolor_samecolor.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_ellipse_intcolor_samecolor.Location = New System.Drawing.Point(187, 21)
        Me.btn_ellipse_intcolor_samecolor.Name = "btn_ellipse_intcolor_samecolor"
        Me.btn_ellipse_intcolor_samecolor.Size = New System.Drawing.Size(48, 20)
        Me.btn_ellipse_intcolor_samecolor.TabIndex = 141
        Me.btn_ellipse_intcolor_samecolor.UseVisualStyleBackColor = False
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.BackColor = System.Drawing.Color.Transparent
        Me.Label297.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label297.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label297.Location = New System.Drawing.Point(42, 61)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(103, 15)
        Me.Label297.TabIndex = 524
        Me.Label297.Text = "Transparency (%):"
        '
        'NUD_Asp_ratio_max_absolu
        '
        Me.NUD_Asp_ratio_max_absolu.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Asp_ratio_max_absolu.DecimalPlaces = 1
        Me.NUD_Asp_ratio_max_absolu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Asp_ratio_max_absolu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Asp_ratio_max_absolu.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Asp_ratio_max_absolu.Location = New System.Drawing.Point(154, 54)
        Me.NUD_Asp_ratio_max_absolu.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NUD_Asp_ratio_max_absolu.Name = "NUD_Asp_ratio_max_absolu"
        Me.NUD_Asp_ratio_max_absolu.Size = New System.Drawing.Size(86, 20)
        Me.NUD_Asp_ratio_max_absolu.TabIndex = 161
        Me.NUD_Asp_ratio_max_absolu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Asp_ratio_max_absolu.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Panel_custom_scale_aspect_ratio
        '
        Me.Panel_custom_scale_aspect_ratio.BackColor = System.Drawing.Color.Transparent
        Me.Panel_custom_scale_aspect_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.Label184)
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.Label175)
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.NUD_aspect_angle_min)
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.NUD_aspect_ratio_min)
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.Label182)
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.Label183)
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.NUD_aspect_angle_max)
        Me.Panel_custom_scale_aspect_ratio.Controls.Add(Me.NUD_aspect_ratio_max)
        Me.Panel_custom_scale_aspect_ratio.Enabled = False
        Me.Panel_custom_scale_aspect_ratio.Location = New System.Drawing.Point(3, 87)
        Me.Panel_custom_scale_aspect_ratio.Name = "Panel_custom_scale_aspect_ratio"
        Me.Panel_custom_scale_aspect_ratio.Size = New System.Drawing.Size(249, 74)
        Me.Panel_custom_scale_aspect_ratio.TabIndex = 160
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label184.Location = New System.Drawing.Point(30, 52)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(39, 15)
        Me.Label184.TabIndex = 159
        Me.Label184.Text = "Angle"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label175.Location = New System.Drawing.Point(7, 26)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(62, 15)
        Me.Label175.TabIndex = 159
        Me.Label175.Text = "Asp. Ratio"
        '
        'NUD_aspect_angle_min
        '
        Me.NUD_aspect_angle_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aspect_angle_min.DecimalPlaces = 1
        Me.NUD_aspect_angle_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aspect_angle_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aspect_angle_min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_aspect_angle_min.Location = New System.Drawing.Point(74, 49)
        Me.NUD_aspect_angle_min.Maximum = New Decimal(New Integer() {1799, 0, 0, 65536})
        Me.NUD_aspect_angle_min.Name = "NUD_aspect_angle_min"
        Me.NUD_aspect_angle_min.Size = New System.Drawing.Size(80, 20)
        Me.NUD_aspect_angle_min.TabIndex = 153
        Me.NUD_aspect_angle_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_aspect_ratio_min
        '
        Me.NUD_aspect_ratio_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aspect_ratio_min.DecimalPlaces = 1
        Me.NUD_aspect_ratio_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aspect_ratio_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aspect_ratio_min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_aspect_ratio_min.Location = New System.Drawing.Point(74, 23)
        Me.NUD_aspect_ratio_min.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NUD_aspect_ratio_min.Name = "NUD_aspect_ratio_min"
        Me.NUD_aspect_ratio_min.Size = New System.Drawing.Size(80, 20)
        Me.NUD_aspect_ratio_min.TabIndex = 153
        Me.NUD_aspect_ratio_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label182.Location = New System.Drawing.Point(79, 6)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(60, 15)
        Me.Label182.TabIndex = 155
        Me.Label182.Text = "Minimum"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label183.Location = New System.Drawing.Point(163, 6)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(63, 15)
        Me.Label183.TabIndex = 156
        Me.Label183.Text = "Maximum"
        '
        'NUD_aspect_angle_max
        '
        Me.NUD_aspect_angle_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aspect_angle_max.DecimalPlaces = 1
        Me.NUD_aspect_angle_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aspect_angle_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aspect_angle_max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_aspect_angle_max.Location = New System.Drawing.Point(160, 49)
        Me.NUD_aspect_angle_max.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_aspect_angle_max.Name = "NUD_aspect_angle_max"
        Me.NUD_aspect_angle_max.Size = New System.Drawing.Size(80, 20)
        Me.NUD_aspect_angle_max.TabIndex = 154
        Me.NUD_aspect_angle_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_aspect_angle_max.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'NUD_aspect_ratio_max
        '
        Me.NUD_aspect_ratio_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aspect_ratio_max.DecimalPlaces = 1
        Me.NUD_aspect_ratio_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aspect_ratio_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aspect_ratio_max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_aspect_ratio_max.Location = New System.Drawing.Point(160, 23)
        Me.NUD_aspect_ratio_max.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NUD_aspect_ratio_max.Name = "NUD_aspect_ratio_max"
        Me.NUD_aspect_ratio_max.Size = New System.Drawing.Size(80, 20)
        Me.NUD_aspect_ratio_max.TabIndex = 154
        Me.NUD_aspect_ratio_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_aspect_ratio_max.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btn_colorbar_aspect_ratio
        '
        Me.btn_colorbar_aspect_ratio.Location = New System.Drawing.Point(68, 27)
        Me.btn_colorbar_aspect_ratio.Name = "btn_colorbar_aspect_ratio"
        Me.btn_colorbar_aspect_ratio.Size = New System.Drawing.Size(173, 19)
        Me.btn_colorbar_aspect_ratio.TabIndex = 158
        Me.btn_colorbar_aspect_ratio.UseVisualStyleBackColor = True
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.Color.Transparent
        Me.Label179.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label179.Location = New System.Drawing.Point(9, 29)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(54, 15)
        Me.Label179.TabIndex = 157
        Me.Label179.Text = "Colorbar"
        '
        'btn_shape_factor
        '
        Me.btn_shape_factor.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_shape_factor.BackgroundImage = CType(resources.GetObject("btn_shape_factor.BackgroundImage"), System.Drawing.Image)
        Me.btn_shape_factor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_shape_factor.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_shape_factor.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_shape_factor.FlatAppearance.BorderSize = 0
        Me.btn_shape_factor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_shape_factor.Location = New System.Drawing.Point(255, 19)
        Me.btn_shape_factor.Name = "btn_shape_factor"
    End Sub

End Class

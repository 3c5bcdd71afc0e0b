Partial Class Raman_Form
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Form))
        Me.ToolStripMeasure.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripMeasure.Text = ChrW(&HF031)
        Me.ToolStripMeasure.ToolTipText = "Measure Length"
        Me.ToolStrip_btnshowmax.AutoSize = False
        Me.ToolStrip_btnshowmax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_btnshowmax.BackgroundImage = CType(resources.GetObject("ToolStrip_btnshowmax.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip_btnshowmax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_btnshowmax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_btnshowmax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_btnshowmax.Name = "ToolStrip_btnshowmax"
        Me.ToolStrip_btnshowmax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_btnshowmax.Text = "ToolStripButton1"
        Me.ToolStrip_btnshowmax.ToolTipText = "Show Max / Min of the map"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripButton_3D_EBSDmap
        '
        Me.ToolStripButton_3D_EBSDmap.AutoSize = False
        Me.ToolStripButton_3D_EBSDmap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_3D_EBSDmap.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton_3D_EBSDmap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ToolStripButton_3D_EBSDmap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_3D_EBSDmap.Name = "ToolStripButton_3D_EBSDmap"
        Me.ToolStripButton_3D_EBSDmap.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripButton_3D_EBSDmap.Text = "3D"
        '
        'ToolStripBtnShowHidecolorbar
        '
        Me.ToolStripBtnShowHidecolorbar.AutoSize = False
        Me.ToolStripBtnShowHidecolorbar.BackgroundImage = My.Resources.Resources.colobar2
        Me.ToolStripBtnShowHidecolorbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtnShowHidecolorbar.Checked = True
        Me.ToolStripBtnShowHidecolorbar.CheckOnClick = True
        Me.ToolStripBtnShowHidecolorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtnShowHidecolorbar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnShowHidecolorbar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnShowHidecolorbar.Name = "ToolStripBtnShowHidecolorbar"
        Me.ToolStripBtnShowHidecolorbar.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripBtnShowHidecolorbar.Text = " "
        Me.ToolStripBtnShowHidecolorbar.ToolTipText = "Show/Hide Legend"
        '
        'Panel_des_maps
        '
        Me.Panel_des_maps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_des_maps.Controls.Add(Me.btn_load_maps)
        Me.Panel_des_maps.Controls.Add(Me.btn_save_maps)
        Me.Panel_des_maps.Controls.Add(Me.ListView1)
        Me.Panel_des_maps.Controls.Add(Me.lbl_mymaps)
        Me.Panel_des_maps.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_des_maps.Location = New System.Drawing.Point(1339, 0)
        Me.Panel_des_maps.Name = "Panel_des_maps"
        Me.Panel_des_maps.Size = New System.Drawing.Size(223, 879)
        Me.Panel_des_maps.TabIndex = 138
        '
        'btn_load_maps
        '
        Me.btn_load_maps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_load_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_load_maps.FlatAppearance.BorderSize = 0
        Me.btn_load_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_maps.Location = New System.Drawing.Point(112, 4)
        Me.btn_load_maps.Name = "btn_load_maps"
        Me.btn_load_maps.Size = New System.Drawing.Size(106, 30)
        Me.btn_load_maps.TabIndex = 416
        Me.btn_load_maps.Text = "Load Maps"
        Me.btn_load_maps.UseVisualStyleBackColor = False
        Me.btn_load_maps.Visible = False
        '
        'btn_save_maps
        '
        Me.btn_save_maps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_save_maps.FlatAppearance.BorderSize = 0
        Me.btn_save_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_save_maps.Location = New System.Drawing.Point(4, 4)
        Me.btn_save_maps.Name = "btn_save_maps"
        Me.btn_save_maps.Size = New System.Drawing.Size(106, 30)
        Me.btn_save_maps.TabIndex = 415
        Me.btn_save_maps.Text = "Save Maps"
        Me.btn_save_maps.UseVisualStyleBackColor = False
        Me.btn_save_maps.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.AutoArrange = False
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(11, 68)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(203, 669)
        Me.ListView1.TabIndex = 129
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.SmallIcon
        '
        'lbl_mymaps
        '
        Me.lbl_mymaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_mymaps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_mymaps.Font = New System.Drawing.Font("Segoe UI", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mymaps.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_mymaps.Location = New System.Drawing.Point(19, 36)
        Me.lbl_mymaps.Name = "lbl_mymaps"
        Me.lbl_mymaps.Size = New System.Drawing.Size(196, 29)
        Me.lbl_mymaps.TabIndex = 128
        Me.lbl_mymaps.Text = "My Maps"
        Me.lbl_mymaps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_RAMAN
        '
        Me.StatusStrip_RAMAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.StatusStrip_RAMAN.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_RAMAN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Position, Me.ToolStripStatusLabel_Pixel, Me.ToolStripStatusLabel_currentmapvalue})
        Me.StatusStrip_RAMAN.Location = New System.Drawing.Point(0, 879)
        Me.StatusStrip_RAMAN.Name = "StatusStrip_RAMAN"
        Me.StatusStrip_RAMAN.Size = New System.Drawing.Size(1562, 22)
        Me.StatusStrip_RAMAN.TabIndex = 446
        Me.StatusStrip_RAMAN.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Position
        '
        Me.ToolStripStatusLabel_Position.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripStatusLabel_Position.Name = "ToolStripStatusLabel_Position"
        Me.ToolStripStatusLabel_Position.Size = New System.Drawing.Size(14, 17)
        Me.ToolStripStatusLabel_Position.Text = "-"
        '
        'ToolStripStatusLabel_Pixel
        '
        Me.ToolStripStatusLabel_Pixel.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripStatusLabel_Pixel.Name = "ToolStripStatusLabel_Pixel"
        Me.ToolStripStatusLabel_Pixel.Size = New System.Drawing.Size(14, 17)
        Me.ToolStripStatusLabel_Pixel.Text = "-"
        '
        'ToolStripStatusLabel_currentmapvalue
        '
        Me.ToolStripStatusLabel_currentmapvalue.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ToolStripStatusLabel_currentmapvalue.Name = "ToolStripStatusLabel_currentmapvalue"
        Me.ToolStripStatusLabel_currentmapvalue.Size = New System.Drawing.Size(14, 17)
        Me.ToolStripStatusLabel_currentmapvalue.Text = "-"
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_title.Location = New System.Drawing.Point(470, 5)
        Me.lbl_title.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title.Size = New System.Drawing.Size(105, 26)
        Me.lbl_title.TabIndex = 447
        Me.lbl_title.Text = "Label Title"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer4.Location = New System.Drawing.Point(467, 36)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.PB_legende)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel43)
        Me.SplitContainer4.Panel1.Controls.Add(Me.TrackBar_superimposed)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.Chart1)
        Me.SplitContainer4.Size = New System.Drawing.Size(866, 836)
        Me.SplitContainer4.SplitterDistance = 592
        Me.SplitContainer4.TabIndex = 448
        '
        'PB_legende
        '
        Me.PB_legende.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_legende.BackColor = System.Drawing.Color.Transparent
        Me.PB_legende.Location = New System.Drawing.Point(41, 478)
        Me.PB_legende.Name = "PB_legende"
        Me.PB_legende.Size = New System.Drawing.Size(823, 109)
        Me.PB_legende.TabIndex = 444
        Me.PB_legende.TabStop = False
        '
        'NUD_pixel_size
        '
        Me.NUD_pixel_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pixel_size.DecimalPlaces = 3
        Me.NUD_pixel_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_pixel_size.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_pixel_size.Location = New System.Drawing.Point(128, 61)
        Me.NUD_pixel_size.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_pixel_size.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NUD_pixel_size.Name = "NUD_pixel_size"
        Me.NUD_pixel_size.Size = New System.Drawing.Size(125, 20)
        Me.NUD_pixel_size.TabIndex = 427
        Me.NUD_pixel_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pixel_size, "Enter the pixel size.")
        Me.NUD_pixel_size.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NuD_Scale
        '
        Me.NuD_Scale.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Scale.Enabled = False
        Me.NuD_Scale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Scale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Scale.Location = New System.Drawing.Point(128, 32)
        Me.NuD_Scale.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Scale.Name = "NuD_Scale"
        Me.NuD_Scale.Size = New System.Drawing.Size(125, 20)
        Me.NuD_Scale.TabIndex = 424
        Me.NuD_Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NuD_Scale, "Enter a magnification factor")
        Me.NuD_Scale.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ComBox_Spike_Methods
        '
        Me.ComBox_Spike_Methods.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComBox_Spike_Methods.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComBox_Spike_Methods.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComBox_Spike_Methods.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComBox_Spike_Methods.FormattingEnabled = True
        Me.ComBox_Spike_Methods.Items.AddRange(New Object() {"None", "First_Derive", "Med_Filter", "Z_score", "Wavelets", "Lag_Wavelets", "K_means"})
        Me.ComBox_Spike_Methods.Location = New System.Drawing.Point(12, 12)
        Me.ComBox_Spike_Methods.Name = "ComBox_Spike_Methods"
        Me.ComBox_Spike_Methods.Size = New System.Drawing.Size(105, 21)
        Me.ComBox_Spike_Methods.TabIndex = 457
        Me.ToolTip_Raman.SetToolTip(Me.ComBox_Spike_Methods, "Select a Map in the list")
        '
        'NUD_Spike_Thereshold
        '
        Me.NUD_Spike_Thereshold.AutoSize = True
        Me.NUD_Spike_Thereshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Spike_Thereshold.DecimalPlaces = 2
        Me.NUD_Spike_Thereshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Spike_Thereshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Spike_Thereshold.Location = New System.Drawing.Point(184, 13)
        Me.NUD_Spike_Thereshold.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Spike_Thereshold.Name = "NUD_Spike_Thereshold"
        Me.NUD_Spike_Thereshold.Size = New System.Drawing.Size(69, 20)
        Me.NUD_Spike_Thereshold.TabIndex = 456
        Me.NUD_Spike_Thereshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Spike_Thereshold, "Thereshold value for the spike correction.")
        Me.NUD_Spike_Thereshold.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'RdB_AntiSpike_Filtre
        '
        Me.RdB_AntiSpike_Filtre.AutoSize = True
        Me.RdB_AntiSpike_Filtre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_AntiSpike_Filtre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_AntiSpike_Filtre.Location = New System.Drawing.Point(99, 7)
        Me.RdB_AntiSpike_Filtre.Name = "RdB_AntiSpike_Filtre"
        Me.RdB_AntiSpike_Filtre.Size = New System.Drawing.Size(54, 19)
        Me.RdB_AntiSpike_Filtre.TabIndex = 444
        Me.RdB_AntiSpike_Filtre.Text = "Filter"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_AntiSpike_Filtre, "Spike correction based on a median filter and a thereshold.")
        Me.RdB_AntiSpike_Filtre.UseVisualStyleBackColor = True
        Me.RdB_AntiSpike_Filtre.Visible = False
        '
        'RdB_AntiSpike_None
        '
        Me.RdB_AntiSpike_None.AutoSize = True
        Me.RdB_AntiSpike_None.Checked = True
        Me.RdB_AntiSpike_None.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_AntiSpike_None.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_AntiSpike_None.Location = New System.Drawing.Point(13, 8)
        Me.RdB_AntiSpike_None.Name = "RdB_AntiSpike_None"
        Me.RdB_AntiSpike_None.Size = New System.Drawing.Size(55, 19)
        Me.RdB_AntiSpike_None.TabIndex = 445
        Me.RdB_AntiSpike_None.TabStop = True
        Me.RdB_AntiSpike_None.Text = "None"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_AntiSpike_None, "No spike correction will be applied")
        Me.RdB_AntiSpike_None.UseVisualStyleBackColor = True
        Me.RdB_AntiSpike_None.Visible = False
        '
        'RdB_Norm_Max_Max
        '
        Me.RdB_Norm_Max_Max.AutoSize = True
        Me.RdB_Norm_Max_Max.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Norm_Max_Max.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Norm_Max_Max.Location = New System.Drawing.Point(99, 33)
        Me.RdB_Norm_Max_Max.Name = "RdB_Norm_Max_Max"
        Me.RdB_Norm_Max_Max.Size = New System.Drawing.Size(81, 19)
        Me.RdB_Norm_Max_Max.TabIndex = 453
        Me.RdB_Norm_Max_Max.Text = "Maximum"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Norm_Max_Max, "The maximum value of the profile will be used for the normalization." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The maximum value will be set to 10 000 for" &
        " each profile.")
        Me.RdB_Norm_Max_Max.UseVisualStyleBackColor = True
        '
        'RdB_Norm_Integral
        '
        Me.RdB_Norm_Integral.AutoSize = True
        Me.RdB_Norm_Integral.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Norm_Integral.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Norm_Integral.Location = New System.Drawing.Point(197, 9)
        Me.RdB_Norm_Integral.Name = "RdB_Norm_Integral"
        Me.RdB_Norm_Integral.Size = New System.Drawing.Size(50, 19)
        Me.RdB_Norm_Integral.TabIndex = 452
        Me.RdB_Norm_Integral.Text = "Sum"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Norm_Integral, "The integral of the profile will be used for the normalization." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The integral value will be set to 10 000 fo" &
        "r each profile.")
        Me.RdB_Norm_Integral.UseVisualStyleBackColor = True
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.AutoSize = True
        Me.NumericUpDown2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown2.DecimalPlaces = 2
        Me.NumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown2.Location = New System.Drawing.Point(84, 61)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown2.TabIndex = 451
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NumericUpDown2, "Enter the value wich will be substracted from the profile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value s the minimum of all the" &
        " profiles")
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Visible = False
        '
        'RdB_Norm_Variance
        '
        Me.RdB_Norm_Variance.AutoSize = True
        Me.RdB_Norm_Variance.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Norm_Variance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Norm_Variance.Location = New System.Drawing.Point(99, 9)
        Me.RdB_Norm_Variance.Name = "RdB_Norm_Variance"
        Me.RdB_Norm_Variance.Size = New System.Drawing.Size(74, 19)
        Me.RdB_Norm_Variance.TabIndex = 450
        Me.RdB_Norm_Variance.Text = "Std. Dev."
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Norm_Variance, "Each profile will be convert in a ""standard normal distribution""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Negatives values are present.")
        Me.RdB_Norm_Variance.UseVisualStyleBackColor = True
        '
        'RdB_Norm_Maxi
        '
        Me.RdB_Norm_Maxi.AutoSize = True
        Me.RdB_Norm_Maxi.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Norm_Maxi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Norm_Maxi.Location = New System.Drawing.Point(12, 33)
        Me.RdB_Norm_Maxi.Name = "RdB_Norm_Maxi"
        Me.RdB_Norm_Maxi.Size = New System.Drawing.Size(81, 19)
        Me.RdB_Norm_Maxi.TabIndex = 444
        Me.RdB_Norm_Maxi.Text = "Max. Prof."
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Norm_Maxi, "The maximum value of the each profile will be used for the normalization." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The maximum value will be set to " &
        "10 000 for each profile.")
        Me.RdB_Norm_Maxi.UseVisualStyleBackColor = True
        '
        'RdB_Norm_None
        '
        Me.RdB_Norm_None.AutoSize = True
        Me.RdB_Norm_None.Checked = True
        Me.RdB_Norm_None.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Norm_None.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Norm_None.Location = New System.Drawing.Point(12, 9)
        Me.RdB_Norm_None.Name = "RdB_Norm_None"
        Me.RdB_Norm_None.Size = New System.Drawing.Size(55, 19)
        Me.RdB_Norm_None.TabIndex = 445
        Me.RdB_Norm_None.TabStop = True
        Me.RdB_Norm_None.Text = "None"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Norm_None, "No normalization will be applied")
        Me.RdB_Norm_None.UseVisualStyleBackColor = True
        '
        'NUD_Smooth_Median_Filt
        '
        Me.NUD_Smooth_Median_Filt.AutoSize = True
        Me.NUD_Smooth_Median_Filt.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Smooth_Median_Filt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Smooth_Median_Filt.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Smooth_Median_Filt.Location = New System.Drawing.Point(100, 35)
        Me.NUD_Smooth_Median_Filt.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Smooth_Median_Filt.Name = "NUD_Smooth_Median_Filt"
        Me.NUD_Smooth_Median_Filt.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Smooth_Median_Filt.TabIndex = 453
        Me.NUD_Smooth_Median_Filt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Smooth_Median_Filt, "Enter the size of the median filter")
        Me.NUD_Smooth_Median_Filt.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'RdB_Smooth_Mediane
        '
        Me.RdB_Smooth_Mediane.AutoSize = True
        Me.RdB_Smooth_Mediane.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Smooth_Mediane.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Smooth_Mediane.Location = New System.Drawing.Point(13, 34)
        Me.RdB_Smooth_Mediane.Name = "RdB_Smooth_Mediane"
        Me.RdB_Smooth_Mediane.Size = New System.Drawing.Size(87, 19)
        Me.RdB_Smooth_Mediane.TabIndex = 452
        Me.RdB_Smooth_Mediane.Text = "Median filt."
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Smooth_Mediane, "Appy a  median filter")
        Me.RdB_Smooth_Mediane.UseVisualStyleBackColor = True
        '
        'NUD_Smooth_Sav_Gol_Size
        '
        Me.NUD_Smooth_Sav_Gol_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Smooth_Sav_Gol_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Smooth_Sav_Gol_Size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Smooth_Sav_Gol_Size.Location = New System.Drawing.Point(197, 115)
        Me.NUD_Smooth_Sav_Gol_Size.MaximumSize = New System.Drawing.Size(90, 0)
        Me.NUD_Smooth_Sav_Gol_Size.Name = "NUD_Smooth_Sav_Gol_Size"
        Me.NUD_Smooth_Sav_Gol_Size.Size = New System.Drawing.Size(59, 20)
        Me.NUD_Smooth_Sav_Gol_Size.TabIndex = 447
        Me.NUD_Smooth_Sav_Gol_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Smooth_Sav_Gol_Size, "Size of the filter: number of points taken for local fitting")
        Me.NUD_Smooth_Sav_Gol_Size.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'NUD_Smooth_Sav_Gol_Deg
        '
        Me.NUD_Smooth_Sav_Gol_Deg.AutoSize = True
        Me.NUD_Smooth_Sav_Gol_Deg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Smooth_Sav_Gol_Deg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Smooth_Sav_Gol_Deg.Location = New System.Drawing.Point(100, 115)
        Me.NUD_Smooth_Sav_Gol_Deg.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Smooth_Sav_Gol_Deg.Name = "NUD_Smooth_Sav_Gol_Deg"
        Me.NUD_Smooth_Sav_Gol_Deg.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Smooth_Sav_Gol_Deg.TabIndex = 446
        Me.NUD_Smooth_Sav_Gol_Deg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Smooth_Sav_Gol_Deg, "Degree of the local polynomial")
        Me.NUD_Smooth_Sav_Gol_Deg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RdB_Smooth_Sav_Gol
        '
        Me.RdB_Smooth_Sav_Gol.AutoSize = True
        Me.RdB_Smooth_Sav_Gol.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Smooth_Sav_Gol.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Smooth_Sav_Gol.Location = New System.Drawing.Point(13, 92)
        Me.RdB_Smooth_Sav_Gol.Name = "RdB_Smooth_Sav_Gol"
        Me.RdB_Smooth_Sav_Gol.Size = New System.Drawing.Size(124, 19)
        Me.RdB_Smooth_Sav_Gol.TabIndex = 444
        Me.RdB_Smooth_Sav_Gol.Text = "Savitzky-Golay filt."
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Smooth_Sav_Gol, "Apply a Savitzky-Golay filter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It is a local polynomial fit." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Degree" &
        " is the degree of the polynomial" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Size is the number of points involved in local fitting.")
        Me.RdB_Smooth_Sav_Gol.UseVisualStyleBackColor = True
        '
        'RdB_Smooth_None
        '
        Me.RdB_Smooth_None.AutoSize = True
        Me.RdB_Smooth_None.Checked = True
        Me.RdB_Smooth_None.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Smooth_None.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Smooth_None.Location = New System.Drawing.Point(13, 8)
        Me.RdB_Smooth_None.Name = "RdB_Smooth_None"
        Me.RdB_Smooth_None.Size = New System.Drawing.Size(55, 19)
        Me.RdB_Smooth_None.TabIndex = 445
        Me.RdB_Smooth_None.TabStop = True
        Me.RdB_Smooth_None.Text = "None"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Smooth_None, "No smoothing will be applied")
        Me.RdB_Smooth_None.UseVisualStyleBackColor = True
        '
        'RdB_Bkg_Lieber_Mahadevan
        '
        Me.RdB_Bkg_Lieber_Mahadevan.AutoSize = True
        Me.RdB_Bkg_Lieber_Mahadevan.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Bkg_Lieber_Mahadevan.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Bkg_Lieber_Mahadevan.Location = New System.Drawing.Point(13, 84)
        Me.RdB_Bkg_Lieber_Mahadevan.Name = "RdB_Bkg_Lieber_Mahadevan"
        Me.RdB_Bkg_Lieber_Mahadevan.Size = New System.Drawing.Size(132, 19)
        Me.RdB_Bkg_Lieber_Mahadevan.TabIndex = 454
        Me.RdB_Bkg_Lieber_Mahadevan.Text = "Lieber - Mahadevan"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Bkg_Lieber_Mahadevan, "Th base line is fitted using a polynomial of a given degree." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Iterating the procedure is supposed to improve t" &
        "he base line." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This procedure may take time.")
        Me.RdB_Bkg_Lieber_Mahadevan.UseVisualStyleBackColor = True
        '
        'NUD_BgK_Piedestal
        '
        Me.NUD_BgK_Piedestal.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BgK_Piedestal.DecimalPlaces = 2
        Me.NUD_BgK_Piedestal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BgK_Piedestal.Location = New System.Drawing.Point(99, 57)
        Me.NUD_BgK_Piedestal.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_BgK_Piedestal.Name = "NUD_BgK_Piedestal"
        Me.NUD_BgK_Piedestal.Size = New System.Drawing.Size(70, 20)
        Me.NUD_BgK_Piedestal.TabIndex = 451
        Me.NUD_BgK_Piedestal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_BgK_Piedestal, "Enter the value wich will be substracted from the profile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value s the minimum of all the" &
        " profiles")
        Me.NUD_BgK_Piedestal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RdB_BkG_Piedestal
        '
        Me.RdB_BkG_Piedestal.AutoSize = True
        Me.RdB_BkG_Piedestal.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_BkG_Piedestal.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_BkG_Piedestal.Location = New System.Drawing.Point(13, 59)
        Me.RdB_BkG_Piedestal.Name = "RdB_BkG_Piedestal"
        Me.RdB_BkG_Piedestal.Size = New System.Drawing.Size(80, 19)
        Me.RdB_BkG_Piedestal.TabIndex = 450
        Me.RdB_BkG_Piedestal.Text = "Threshold"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_BkG_Piedestal, "Substract a given value from the profile")
        Me.RdB_BkG_Piedestal.UseVisualStyleBackColor = True
        '
        'RdB_Bkg_Roll_Ball
        '
        Me.RdB_Bkg_Roll_Ball.AutoSize = True
        Me.RdB_Bkg_Roll_Ball.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Bkg_Roll_Ball.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Bkg_Roll_Ball.Location = New System.Drawing.Point(13, 127)
        Me.RdB_Bkg_Roll_Ball.Name = "RdB_Bkg_Roll_Ball"
        Me.RdB_Bkg_Roll_Ball.Size = New System.Drawing.Size(97, 19)
        Me.RdB_Bkg_Roll_Ball.TabIndex = 444
        Me.RdB_Bkg_Roll_Ball.Text = "Rolling Circle"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Bkg_Roll_Ball, "Apply a Rolling Circle Filter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The size is the circle diameter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "As pre" &
        "treatment a binning is applied.")
        Me.RdB_Bkg_Roll_Ball.UseVisualStyleBackColor = True
        '
        'RdB_Bkg_None
        '
        Me.RdB_Bkg_None.AutoSize = True
        Me.RdB_Bkg_None.Checked = True
        Me.RdB_Bkg_None.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Bkg_None.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Bkg_None.Location = New System.Drawing.Point(13, 9)
        Me.RdB_Bkg_None.Name = "RdB_Bkg_None"
        Me.RdB_Bkg_None.Size = New System.Drawing.Size(55, 19)
        Me.RdB_Bkg_None.TabIndex = 445
        Me.RdB_Bkg_None.TabStop = True
        Me.RdB_Bkg_None.Text = "None"
        Me.ToolTip_Raman.SetToolTip(Me.RdB_Bkg_None, "No background correction will be applied")
        Me.RdB_Bkg_None.UseVisualStyleBackColor = True
        '
        'Btn_Prof_Plot_Treat
        '
        Me.Btn_Prof_Plot_Treat.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Prof_Plot_Treat.BackgroundImage = CType(resources.GetObject("Btn_Prof_Plot_Treat.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Prof_Plot_Treat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Prof_Plot_Treat.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Prof_Plot_Treat.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Prof_Plot_Treat.FlatAppearance.BorderSize = 0
        Me.Btn_Prof_Plot_Treat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Prof_Plot_Treat.Location = New System.Drawing.Point(282, 19)
        Me.Btn_Prof_Plot_Treat.Name = "Btn_Prof_Plot_Treat"
        Me.Btn_Prof_Plot_Treat.Size = New System.Drawing.Size(24, 484)
        Me.Btn_Prof_Plot_Treat.TabIndex = 122
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Prof_Plot_Treat, "Redraw the actual profile")
        Me.Btn_Prof_Plot_Treat.UseVisualStyleBackColor = False
        '
        'ChkB_Show_Line
        '
        Me.ChkB_Show_Line.AutoSize = True
        Me.ChkB_Show_Line.Checked = True
        Me.ChkB_Show_Line.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkB_Show_Line.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Show_Line.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Show_Line.Location = New System.Drawing.Point(194, 79)
        Me.ChkB_Show_Line.Name = "ChkB_Show_Line"
        Me.ChkB_Show_Line.Size = New System.Drawing.Size(83, 19)
        Me.ChkB_Show_Line.TabIndex = 457
        Me.ChkB_Show_Line.Text = "Show Line"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_Show_Line, "Display the line centered on the peak")
        Me.ChkB_Show_Line.UseVisualStyleBackColor = True
        '
        'ChkB_Show_interval
        '
        Me.ChkB_Show_interval.AutoSize = True
        Me.ChkB_Show_interval.Checked = True
        Me.ChkB_Show_interval.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkB_Show_interval.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Show_interval.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Show_interval.Location = New System.Drawing.Point(194, 54)
        Me.ChkB_Show_interval.Name = "ChkB_Show_interval"
        Me.ChkB_Show_interval.Size = New System.Drawing.Size(87, 19)
        Me.ChkB_Show_interval.TabIndex = 456
        Me.ChkB_Show_interval.Text = "Shw Width"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_Show_interval, "Display the peak location and spread.")
        Me.ChkB_Show_interval.UseVisualStyleBackColor = True
        '
        'ChkB_Show_Fit
        '
        Me.ChkB_Show_Fit.AutoSize = True
        Me.ChkB_Show_Fit.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Show_Fit.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Show_Fit.Location = New System.Drawing.Point(6, 79)
        Me.ChkB_Show_Fit.Name = "ChkB_Show_Fit"
        Me.ChkB_Show_Fit.Size = New System.Drawing.Size(81, 19)
        Me.ChkB_Show_Fit.TabIndex = 455
        Me.ChkB_Show_Fit.Text = "Display Fit"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_Show_Fit, "Display the fit (not yet available).")
        Me.ChkB_Show_Fit.UseVisualStyleBackColor = True
        '
        'NUD_Curve_Thickness
        '
        Me.NUD_Curve_Thickness.AutoSize = True
        Me.NUD_Curve_Thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Curve_Thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Curve_Thickness.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_Curve_Thickness.Location = New System.Drawing.Point(216, 28)
        Me.NUD_Curve_Thickness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Curve_Thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Curve_Thickness.Name = "NUD_Curve_Thickness"
        Me.NUD_Curve_Thickness.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Curve_Thickness.TabIndex = 454
        Me.NUD_Curve_Thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Curve_Thickness, "Set the thickness of the curve")
        Me.NUD_Curve_Thickness.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Btn_Deriv_Neg_Color
        '
        Me.Btn_Deriv_Neg_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Deriv_Neg_Color.AutoSize = True
        Me.Btn_Deriv_Neg_Color.Location = New System.Drawing.Point(221, 68)
        Me.Btn_Deriv_Neg_Color.Name = "Btn_Deriv_Neg_Color"
        Me.Btn_Deriv_Neg_Color.Size = New System.Drawing.Size(40, 15)
        Me.Btn_Deriv_Neg_Color.TabIndex = 451
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Deriv_Neg_Color, "Set the color of the negative derivatives of the profile")
        Me.Btn_Deriv_Neg_Color.UseVisualStyleBackColor = True
        '
        'NUD_Deriv_Sav_Gol_Size
        '
        Me.NUD_Deriv_Sav_Gol_Size.AutoSize = True
        Me.NUD_Deriv_Sav_Gol_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Deriv_Sav_Gol_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Deriv_Sav_Gol_Size.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_Deriv_Sav_Gol_Size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Size.Location = New System.Drawing.Point(191, 11)
        Me.NUD_Deriv_Sav_Gol_Size.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Size.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Size.Name = "NUD_Deriv_Sav_Gol_Size"
        Me.NUD_Deriv_Sav_Gol_Size.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Deriv_Sav_Gol_Size.TabIndex = 443
        Me.NUD_Deriv_Sav_Gol_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Deriv_Sav_Gol_Size, "Set the number of points used in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the local polynomial fit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for " &
        "derivatevs calculation")
        Me.NUD_Deriv_Sav_Gol_Size.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'NUD_Deriv_Sav_Gol_Deg
        '
        Me.NUD_Deriv_Sav_Gol_Deg.AutoSize = True
        Me.NUD_Deriv_Sav_Gol_Deg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Deriv_Sav_Gol_Deg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Deriv_Sav_Gol_Deg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_Deriv_Sav_Gol_Deg.Location = New System.Drawing.Point(62, 11)
        Me.NUD_Deriv_Sav_Gol_Deg.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Deg.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Deg.Name = "NUD_Deriv_Sav_Gol_Deg"
        Me.NUD_Deriv_Sav_Gol_Deg.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Deriv_Sav_Gol_Deg.TabIndex = 425
        Me.NUD_Deriv_Sav_Gol_Deg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Deriv_Sav_Gol_Deg, "Set the degree of the polynonia " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "used for derivatevs calculation")
        Me.NUD_Deriv_Sav_Gol_Deg.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Btn_Deriv_Pos_Color
        '
        Me.Btn_Deriv_Pos_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Deriv_Pos_Color.AutoSize = True
        Me.Btn_Deriv_Pos_Color.Location = New System.Drawing.Point(221, 43)
        Me.Btn_Deriv_Pos_Color.Name = "Btn_Deriv_Pos_Color"
        Me.Btn_Deriv_Pos_Color.Size = New System.Drawing.Size(40, 15)
        Me.Btn_Deriv_Pos_Color.TabIndex = 449
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Deriv_Pos_Color, "Set the color of the poistive derivatives of the profile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Btn_Deriv_Pos_Color.UseVisualStyleBackColor = True
        '
        'ChkB_Plot_Deriv_Secd
        '
        Me.ChkB_Plot_Deriv_Secd.AutoSize = True
        Me.ChkB_Plot_Deriv_Secd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Plot_Deriv_Secd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Plot_Deriv_Secd.Location = New System.Drawing.Point(16, 66)
        Me.ChkB_Plot_Deriv_Secd.Name = "ChkB_Plot_Deriv_Secd"
        Me.ChkB_Plot_Deriv_Secd.Size = New System.Drawing.Size(115, 19)
        Me.ChkB_Plot_Deriv_Secd.TabIndex = 448
        Me.ChkB_Plot_Deriv_Secd.Text = "Secd. Derivative"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_Plot_Deriv_Secd, "Display the second derivative of the curve")
        Me.ChkB_Plot_Deriv_Secd.UseVisualStyleBackColor = True
        '
        'ChkB_Plot_Deriv_First
        '
        Me.ChkB_Plot_Deriv_First.AutoSize = True
        Me.ChkB_Plot_Deriv_First.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Plot_Deriv_First.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Plot_Deriv_First.Location = New System.Drawing.Point(16, 41)
        Me.ChkB_Plot_Deriv_First.Name = "ChkB_Plot_Deriv_First"
        Me.ChkB_Plot_Deriv_First.Size = New System.Drawing.Size(109, 19)
        Me.ChkB_Plot_Deriv_First.TabIndex = 447
        Me.ChkB_Plot_Deriv_First.Text = "First Derivative"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_Plot_Deriv_First, "Display the first derivative of the curve")
        Me.ChkB_Plot_Deriv_First.UseVisualStyleBackColor = True
        '
        'NuD_Masq_Draw_Sup
        '
        Me.NuD_Masq_Draw_Sup.AutoSize = True
        Me.NuD_Masq_Draw_Sup.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Masq_Draw_Sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Masq_Draw_Sup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Masq_Draw_Sup.Location = New System.Drawing.Point(184, 14)
        Me.NuD_Masq_Draw_Sup.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NuD_Masq_Draw_Sup.Name = "NuD_Masq_Draw_Sup"
        Me.NuD_Masq_Draw_Sup.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Masq_Draw_Sup.TabIndex = 443
        Me.NuD_Masq_Draw_Sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NuD_Masq_Draw_Sup, "Set the upper limit for the display and the peak search")
        '
        'NuD_Masq_Draw_Inf
        '
        Me.NuD_Masq_Draw_Inf.AutoSize = True
        Me.NuD_Masq_Draw_Inf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Masq_Draw_Inf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Masq_Draw_Inf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Masq_Draw_Inf.Location = New System.Drawing.Point(81, 14)
        Me.NuD_Masq_Draw_Inf.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NuD_Masq_Draw_Inf.Name = "NuD_Masq_Draw_Inf"
        Me.NuD_Masq_Draw_Inf.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Masq_Draw_Inf.TabIndex = 425
        Me.NuD_Masq_Draw_Inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NuD_Masq_Draw_Inf, "Set the lower limit for the display and the peak search")
        '
        'ChkB_Set_Max_Y
        '
        Me.ChkB_Set_Max_Y.AutoSize = True
        Me.ChkB_Set_Max_Y.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Set_Max_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Set_Max_Y.Location = New System.Drawing.Point(6, 54)
        Me.ChkB_Set_Max_Y.Name = "ChkB_Set_Max_Y"
        Me.ChkB_Set_Max_Y.Size = New System.Drawing.Size(96, 19)
        Me.ChkB_Set_Max_Y.TabIndex = 443
        Me.ChkB_Set_Max_Y.Text = "Fixed Y scale"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_Set_Max_Y, "The intensity scale is fixed for all profiles")
        Me.ChkB_Set_Max_Y.UseVisualStyleBackColor = True
        '
        'Btn_Prof_Plot_Option
        '
        Me.Btn_Prof_Plot_Option.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Prof_Plot_Option.BackgroundImage = CType(resources.GetObject("Btn_Prof_Plot_Option.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Prof_Plot_Option.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Prof_Plot_Option.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Prof_Plot_Option.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Prof_Plot_Option.FlatAppearance.BorderSize = 0
        Me.Btn_Prof_Plot_Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Prof_Plot_Option.Location = New System.Drawing.Point(282, 19)
        Me.Btn_Prof_Plot_Option.Name = "Btn_Prof_Plot_Option"
        Me.Btn_Prof_Plot_Option.Size = New System.Drawing.Size(24, 266)
        Me.Btn_Prof_Plot_Option.TabIndex = 122
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Prof_Plot_Option, "Redraw the actual profile")
        Me.Btn_Prof_Plot_Option.UseVisualStyleBackColor = False
        '
        'ChkB_X_Inverse
        '
        Me.ChkB_X_Inverse.AutoSize = True
        Me.ChkB_X_Inverse.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_X_Inverse.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_X_Inverse.Location = New System.Drawing.Point(104, 80)
        Me.ChkB_X_Inverse.Name = "ChkB_X_Inverse"
        Me.ChkB_X_Inverse.Size = New System.Drawing.Size(77, 19)
        Me.ChkB_X_Inverse.TabIndex = 441
        Me.ChkB_X_Inverse.Text = "Resiudals"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_X_Inverse, "display the residuals (not yet available).")
        Me.ChkB_X_Inverse.UseVisualStyleBackColor = True
        '
        'ChkB_Show_Sum
        '
        Me.ChkB_Show_Sum.AutoSize = True
        Me.ChkB_Show_Sum.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Show_Sum.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Show_Sum.Location = New System.Drawing.Point(104, 54)
        Me.ChkB_Show_Sum.Name = "ChkB_Show_Sum"
        Me.ChkB_Show_Sum.Size = New System.Drawing.Size(85, 19)
        Me.ChkB_Show_Sum.TabIndex = 442
        Me.ChkB_Show_Sum.Text = "Show Sum"
        Me.ToolTip_Raman.SetToolTip(Me.ChkB_Show_Sum, "Display the sum of all profiles")
        Me.ChkB_Show_Sum.UseVisualStyleBackColor = True
        '
        'Btn_Curve_Color
        '
        Me.Btn_Curve_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Curve_Color.AutoSize = True
        Me.Btn_Curve_Color.Location = New System.Drawing.Point(91, 29)
        Me.Btn_Curve_Color.Name = "Btn_Curve_Color"
        Me.Btn_Curve_Color.Size = New System.Drawing.Size(40, 15)
        Me.Btn_Curve_Color.TabIndex = 438
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Curve_Color, "Set the color of the Curve")
        Me.Btn_Curve_Color.UseVisualStyleBackColor = True
        '
        'ChB_Find_Peak_Deriv_2
        '
        Me.ChB_Find_Peak_Deriv_2.AutoSize = True
        Me.ChB_Find_Peak_Deriv_2.BackColor = System.Drawing.Color.Transparent
        Me.ChB_Find_Peak_Deriv_2.Checked = True
        Me.ChB_Find_Peak_Deriv_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChB_Find_Peak_Deriv_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChB_Find_Peak_Deriv_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChB_Find_Peak_Deriv_2.Location = New System.Drawing.Point(181, 52)
        Me.ChB_Find_Peak_Deriv_2.Name = "ChB_Find_Peak_Deriv_2"
        Me.ChB_Find_Peak_Deriv_2.Size = New System.Drawing.Size(125, 19)
        Me.ChB_Find_Peak_Deriv_2.TabIndex = 462
        Me.ChB_Find_Peak_Deriv_2.Text = "Second derivative"
        Me.ToolTip_Raman.SetToolTip(Me.ChB_Find_Peak_Deriv_2, "Use the second derivative for finding the peaks.")
        Me.ChB_Find_Peak_Deriv_2.UseVisualStyleBackColor = False
        '
        'ChB_Find_Peak_Deriv_1
        '
        Me.ChB_Find_Peak_Deriv_1.AutoSize = True
        Me.ChB_Find_Peak_Deriv_1.BackColor = System.Drawing.Color.Transparent
        Me.ChB_Find_Peak_Deriv_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChB_Find_Peak_Deriv_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChB_Find_Peak_Deriv_1.Location = New System.Drawing.Point(67, 52)
        Me.ChB_Find_Peak_Deriv_1.Name = "ChB_Find_Peak_Deriv_1"
        Me.ChB_Find_Peak_Deriv_1.Size = New System.Drawing.Size(108, 19)
        Me.ChB_Find_Peak_Deriv_1.TabIndex = 461
        Me.ChB_Find_Peak_Deriv_1.Text = "First derivative"
        Me.ToolTip_Raman.SetToolTip(Me.ChB_Find_Peak_Deriv_1, "Use the first derivative for finding the peaks.")
        Me.ChB_Find_Peak_Deriv_1.UseVisualStyleBackColor = False
        '
        'Btn_Map_Peak
        '
        Me.Btn_Map_Peak.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Map_Peak.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Map_Peak.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Map_Peak.FlatAppearance.BorderSize = 0
        Me.Btn_Map_Peak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Map_Peak.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Map_Peak.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Map_Peak.Location = New System.Drawing.Point(155, 81)
        Me.Btn_Map_Peak.Name = "Btn_Map_Peak"
        Me.Btn_Map_Peak.Size = New System.Drawing.Size(148, 30)
        Me.Btn_Map_Peak.TabIndex = 460
        Me.Btn_Map_Peak.Text = "Draw Maps"
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Map_Peak, "Build the map(s)")
        Me.Btn_Map_Peak.UseVisualStyleBackColor = False
        '
        'NUD_pic_sta_15
        '
        Me.NUD_pic_sta_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_15.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_15.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_15.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_15.Name = "NUD_pic_sta_15"
        Me.NUD_pic_sta_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_15.TabIndex = 311
        Me.NUD_pic_sta_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_15, "Lower limit of the peak.")
        Me.NUD_pic_sta_15.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'NUD_pic_end_15
        '
        Me.NUD_pic_end_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_15.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_15.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_15.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_15.Name = "NUD_pic_end_15"
        Me.NUD_pic_end_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_15.TabIndex = 311
        Me.NUD_pic_end_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_15, "Upper limit of the peak.")
        Me.NUD_pic_end_15.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_intens_15
        '
        Me.NUD_intens_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_15.DecimalPlaces = 2
        Me.NUD_intens_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_15.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_15.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_15.Name = "NUD_intens_15"
        Me.NUD_intens_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_15.TabIndex = 311
        Me.NUD_intens_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_15, "Intensity of the peak.")
        '
        'NUD_FWHM_15
        '
        Me.NUD_FWHM_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_15.DecimalPlaces = 2
        Me.NUD_FWHM_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_15.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_15.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_15.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_15.Name = "NUD_FWHM_15"
        Me.NUD_FWHM_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_15.TabIndex = 311
        Me.NUD_FWHM_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_15, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_15.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_14
        '
        Me.NUD_pic_sta_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_14.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_14.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_14.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_14.Name = "NUD_pic_sta_14"
        Me.NUD_pic_sta_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_14.TabIndex = 311
        Me.NUD_pic_sta_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_14, "Lower limit of the peak.")
        Me.NUD_pic_sta_14.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'NUD_pic_end_14
        '
        Me.NUD_pic_end_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_14.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_14.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_14.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_14.Name = "NUD_pic_end_14"
        Me.NUD_pic_end_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_14.TabIndex = 311
        Me.NUD_pic_end_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_14, "Upper limit of the peak.")
        Me.NUD_pic_end_14.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_intens_14
        '
        Me.NUD_intens_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_14.DecimalPlaces = 2
        Me.NUD_intens_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_14.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_14.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_14.Name = "NUD_intens_14"
        Me.NUD_intens_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_14.TabIndex = 311
        Me.NUD_intens_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_14, "Intensity of the peak.")
        '
        'NUD_FWHM_14
        '
        Me.NUD_FWHM_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_14.DecimalPlaces = 2
        Me.NUD_FWHM_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_14.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_14.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_14.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_14.Name = "NUD_FWHM_14"
        Me.NUD_FWHM_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_14.TabIndex = 311
        Me.NUD_FWHM_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_14, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_14.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_12
        '
        Me.NUD_pic_sta_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_12.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_12.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_12.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
    End Sub

End Class

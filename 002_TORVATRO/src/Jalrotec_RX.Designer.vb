Partial Class Jalrotec
    Inherits Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Jalrotec))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        CType(Me.NUD_pic_end_11, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_11, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_13, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_13, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_13, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_13, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_12, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_12, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_12, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_12, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_14, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_14, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_14, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_14, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_15, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_15, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_15, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_15, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Masq_Draw_Inf, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Masq_Draw_Sup, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Deriv_Sav_Gol_Deg, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Deriv_Sav_Gol_Size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Curve_Thickness, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BkG_Roll_Ball_Bin, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BkG_Roll_Ball_Size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BgK_Piedestal, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BgK_Local_Min, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BkG_Lieb_Maha_Deg, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BkG_Lieb_Maha_Iter, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Smooth_Sav_Gol_Deg, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Smooth_Sav_Gol_Size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Smooth_Median_Filt, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Spike_Thereshold, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Scale, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pixel_size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_image_video, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(822, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 783)
        Me.Panel4.TabIndex = 393
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 783)
        Me.Panel5.TabIndex = 394
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 782)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(821, 1)
        Me.Panel3.TabIndex = 395
        '
        'Panel_USER_custom
        '
        Me.Panel_USER_custom.BackgroundImage = My.Resources.Resources.JALROTEC_blanc
        Me.Panel_USER_custom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel_USER_custom.Location = New System.Drawing.Point(26, 12)
        Me.Panel_USER_custom.Name = "Panel_USER_custom"
        Me.Panel_USER_custom.Size = New System.Drawing.Size(253, 68)
        Me.Panel_USER_custom.TabIndex = 404
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(172, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 19)
        Me.Label2.TabIndex = 402
        Me.Label2.Text = "Custom Analysis Module"
        '
        'btn_start_analysis
        '
        Me.btn_start_analysis.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_start_analysis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_start_analysis.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_start_analysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_start_analysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_start_analysis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_start_analysis.Location = New System.Drawing.Point(608, 48)
        Me.btn_start_analysis.Name = "btn_start_analysis"
        Me.btn_start_analysis.Size = New System.Drawing.Size(208, 36)
        Me.btn_start_analysis.TabIndex = 480
        Me.btn_start_analysis.Text = "Start the Analysis"
        Me.btn_start_analysis.UseVisualStyleBackColor = False
        '
        'btn_save_profile
        '
        Me.btn_save_profile.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save_profile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_save_profile.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_save_profile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_profile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_profile.ForeColor = System.Drawing.Color.White
        Me.btn_save_profile.Location = New System.Drawing.Point(383, 48)
        Me.btn_save_profile.Name = "btn_save_profile"
        Me.btn_save_profile.Size = New System.Drawing.Size(126, 36)
        Me.btn_save_profile.TabIndex = 479
        Me.btn_save_profile.Text = "Save Profile"
        Me.btn_save_profile.UseVisualStyleBackColor = False
        '
        'OpenFileDialog_jalrotec
        '
        Me.OpenFileDialog_jalrotec.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog_param
        '
        Me.OpenFileDialog_param.FileName = "OpenFileDialog1"
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BackgroundImage = CType(resources.GetObject("Button13.BackgroundImage"), System.Drawing.Image)
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Location = New System.Drawing.Point(7, 139)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(20, 20)
        Me.Button13.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button13, resources.GetString("Button13.ToolTip"))
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.BackgroundImage = CType(resources.GetObject("Button14.BackgroundImage"), System.Drawing.Image)
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button14.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Location = New System.Drawing.Point(7, 111)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(20, 20)
        Me.Button14.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button14, resources.GetString("Button14.ToolTip"))
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        Me.Button15.BackgroundImage = CType(resources.GetObject("Button15.BackgroundImage"), System.Drawing.Image)
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Location = New System.Drawing.Point(7, 83)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(20, 20)
        Me.Button15.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button15, resources.GetString("Button15.ToolTip"))
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Transparent
        Me.Button16.BackgroundImage = CType(resources.GetObject("Button16.BackgroundImage"), System.Drawing.Image)
        Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Location = New System.Drawing.Point(7, 55)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(20, 20)
        Me.Button16.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button16, resources.GetString("Button16.ToolTip"))
        Me.Button16.UseVisualStyleBackColor = False
        '
        'btn_ref_bf12
        '
        Me.btn_ref_bf12.BackColor = System.Drawing.Color.Transparent
        Me.btn_ref_bf12.BackgroundImage = CType(resources.GetObject("btn_ref_bf12.BackgroundImage"), System.Drawing.Image)
        Me.btn_ref_bf12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ref_bf12.FlatAppearance.BorderSize = 0
        Me.btn_ref_bf12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bf12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bf12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ref_bf12.Location = New System.Drawing.Point(7, 27)
        Me.btn_ref_bf12.Name = "btn_ref_bf12"
        Me.btn_ref_bf12.Size = New System.Drawing.Size(20, 20)
        Me.btn_ref_bf12.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.btn_ref_bf12, resources.GetString("btn_ref_bf12.ToolTip"))
        Me.btn_ref_bf12.UseVisualStyleBackColor = False
        '
        'RB_random
        '
        Me.RB_random.AutoSize = True
        Me.RB_random.Checked = True
        Me.RB_random.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_random.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_random.Location = New System.Drawing.Point(34, 27)
        Me.RB_random.Name = "RB_random"
        Me.RB_random.Size = New System.Drawing.Size(286, 19)
        Me.RB_random.TabIndex = 477
        Me.RB_random.TabStop = True
        Me.RB_random.Text = "Random Distribution -  Number of Orientations:"
        Me.ToolTip1.SetToolTip(Me.RB_random, resources.GetString("RB_random.ToolTip"))
        Me.RB_random.UseVisualStyleBackColor = True
        '
        'NUD_random
        '
        Me.NUD_random.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_random.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_random.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_random.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_random.Location = New System.Drawing.Point(326, 26)
        Me.NUD_random.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NUD_random.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_random.Name = "NUD_random"
        Me.NUD_random.Size = New System.Drawing.Size(73, 20)
        Me.NUD_random.TabIndex = 478
        Me.NUD_random.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_random, resources.GetString("NUD_random.ToolTip"))
        Me.NUD_random.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'RB_nbor
        '
        Me.RB_nbor.AutoSize = True
        Me.RB_nbor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_nbor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_nbor.Location = New System.Drawing.Point(34, 55)
        Me.RB_nbor.Name = "RB_nbor"
        Me.RB_nbor.Size = New System.Drawing.Size(193, 19)
        Me.RB_nbor.TabIndex = 465
        Me.RB_nbor.Text = "Fixed Number of Orientations:"
        Me.ToolTip1.SetToolTip(Me.RB_nbor, resources.GetString("RB_nbor.ToolTip"))
        Me.RB_nbor.UseVisualStyleBackColor = True
        '
        'NUD_NbOr
        '
        Me.NUD_NbOr.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_NbOr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_NbOr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_NbOr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_NbOr.Location = New System.Drawing.Point(233, 54)
        Me.NUD_NbOr.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NUD_NbOr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NbOr.Name = "NUD_NbOr"
        Me.NUD_NbOr.Size = New System.Drawing.Size(75, 20)
        Me.NUD_NbOr.TabIndex = 461
        Me.NUD_NbOr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_NbOr, resources.GetString("NUD_NbOr.ToolTip"))
        Me.NUD_NbOr.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'RB_Regul
        '
        Me.RB_Regul.AutoSize = True
        Me.RB_Regul.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Regul.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Regul.Location = New System.Drawing.Point(34, 83)
        Me.RB_Regul.Name = "RB_Regul"
        Me.RB_Regul.Size = New System.Drawing.Size(227, 19)
        Me.RB_Regul.TabIndex = 468
        Me.RB_Regul.Text = "Regular Grid - Angular Resolution (°):"
        Me.ToolTip1.SetToolTip(Me.RB_Regul, resources.GetString("RB_Regul.ToolTip"))
        Me.RB_Regul.UseVisualStyleBackColor = True
        '
        'NUD_PC_nbor
        '
        Me.NUD_PC_nbor.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PC_nbor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PC_nbor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PC_nbor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PC_nbor.Location = New System.Drawing.Point(346, 138)
        Me.NUD_PC_nbor.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NUD_PC_nbor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PC_nbor.Name = "NUD_PC_nbor"
        Me.NUD_PC_nbor.Size = New System.Drawing.Size(92, 20)
        Me.NUD_PC_nbor.TabIndex = 476
        Me.NUD_PC_nbor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_PC_nbor, resources.GetString("NUD_PC_nbor.ToolTip"))
        Me.NUD_PC_nbor.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'NUD_Regul
        '
        Me.NUD_Regul.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Regul.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Regul.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Regul.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Regul.Location = New System.Drawing.Point(267, 82)
        Me.NUD_Regul.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Regul.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Regul.Name = "NUD_Regul"
        Me.NUD_Regul.Size = New System.Drawing.Size(41, 20)
        Me.NUD_Regul.TabIndex = 469
        Me.NUD_Regul.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Regul, resources.GetString("NUD_Regul.ToolTip"))
        Me.NUD_Regul.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'RB_AngRes
        '
        Me.RB_AngRes.AutoSize = True
        Me.RB_AngRes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_AngRes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_AngRes.Location = New System.Drawing.Point(34, 111)
        Me.RB_AngRes.Name = "RB_AngRes"
        Me.RB_AngRes.Size = New System.Drawing.Size(307, 19)
        Me.RB_AngRes.TabIndex = 466
        Me.RB_AngRes.Text = "Random Distribution - Min. Disorientation Angle (°):"
        Me.ToolTip1.SetToolTip(Me.RB_AngRes, resources.GetString("RB_AngRes.ToolTip"))
        Me.RB_AngRes.UseVisualStyleBackColor = True
        '
        'NUD_AngRes
        '
        Me.NUD_AngRes.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AngRes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_AngRes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AngRes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AngRes.Location = New System.Drawing.Point(346, 110)
        Me.NUD_AngRes.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AngRes.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_AngRes.Name = "NUD_AngRes"
        Me.NUD_AngRes.Size = New System.Drawing.Size(41, 20)
        Me.NUD_AngRes.TabIndex = 467
        Me.NUD_AngRes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_AngRes, resources.GetString("NUD_AngRes.ToolTip"))
        Me.NUD_AngRes.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'RB_PoidsCst
        '
        Me.RB_PoidsCst.AutoSize = True
        Me.RB_PoidsCst.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_PoidsCst.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_PoidsCst.Location = New System.Drawing.Point(34, 139)
        Me.RB_PoidsCst.Name = "RB_PoidsCst"
        Me.RB_PoidsCst.Size = New System.Drawing.Size(251, 19)
        Me.RB_PoidsCst.TabIndex = 470
        Me.RB_PoidsCst.Text = "Constant Weight - Angular Resolution (°):"
        Me.ToolTip1.SetToolTip(Me.RB_PoidsCst, resources.GetString("RB_PoidsCst.ToolTip"))
        Me.RB_PoidsCst.UseVisualStyleBackColor = True
        '
        'NUD_PoidsCst
        '
        Me.NUD_PoidsCst.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PoidsCst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PoidsCst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PoidsCst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PoidsCst.Location = New System.Drawing.Point(291, 138)
        Me.NUD_PoidsCst.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUD_PoidsCst.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_PoidsCst.Name = "NUD_PoidsCst"
        Me.NUD_PoidsCst.Size = New System.Drawing.Size(49, 20)
        Me.NUD_PoidsCst.TabIndex = 471
        Me.NUD_PoidsCst.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_PoidsCst, resources.GetString("NUD_PoidsCst.ToolTip"))
        Me.NUD_PoidsCst.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btn_redraw_EULER
        '
        Me.btn_redraw_EULER.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_EULER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_EULER.Enabled = False
        Me.btn_redraw_EULER.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_redraw_EULER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_EULER.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw_EULER.ForeColor = System.Drawing.Color.White
        Me.btn_redraw_EULER.Location = New System.Drawing.Point(515, 48)
        Me.btn_redraw_EULER.Name = "btn_redraw_EULER"
        Me.btn_redraw_EULER.Size = New System.Drawing.Size(87, 36)
        Me.btn_redraw_EULER.TabIndex = 480
        Me.btn_redraw_EULER.Text = "Redraw"
        Me.btn_redraw_EULER.UseVisualStyleBackColor = False
        '
        'Tab_Home
        '
        Me.Tab_Home.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Home.Controls.Add(Me.Panel20)
        Me.Tab_Home.Controls.Add(Me.Panel17)
        Me.Tab_Home.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Home.Name = "Tab_Home"
        Me.Tab_Home.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Home.Size = New System.Drawing.Size(672, 665)
        Me.Tab_Home.TabIndex = 0
        Me.Tab_Home.Text = "Home"
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.TB_output_files_prefix)
        Me.Panel20.Controls.Add(Me.Label3)
        Me.Panel20.Controls.Add(Me.Panel_structure)
        Me.Panel20.Controls.Add(Me.Label95)
        Me.Panel20.Controls.Add(Me.DataGridView1)
        Me.Panel20.Controls.Add(Me.btn_load_data_file)
        Me.Panel20.Controls.Add(Me.btn_load_defuck_file)
        Me.Panel20.Controls.Add(Me.lbl_PF)
        Me.Panel20.Controls.Add(Me.btn_load_corr_file)
        Me.Panel20.Controls.Add(Me.lbl_CR)
        Me.Panel20.Controls.Add(Me.lbl_DF)
        Me.Panel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel20.Location = New System.Drawing.Point(4, 159)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(664, 500)
        Me.Panel20.TabIndex = 523
        '
        'TB_output_files_prefix
        '
        Me.TB_output_files_prefix.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_output_files_prefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_output_files_prefix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_output_files_prefix.Location = New System.Drawing.Point(145, 149)
        Me.TB_output_files_prefix.Name = "TB_output_files_prefix"
        Me.TB_output_files_prefix.Size = New System.Drawing.Size(453, 20)
        Me.TB_output_files_prefix.TabIndex = 492
        Me.TB_output_files_prefix.Text = " "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(28, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 15)
        Me.Label3.TabIndex = 491
        Me.Label3.Text = "Output Files Prefix:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_structure
        '
        Me.Panel_structure.Controls.Add(Me.Label93)
        Me.Panel_structure.Controls.Add(Me.Btn_phase_adv)
        Me.Panel_structure.Controls.Add(Me.TB_b)
        Me.Panel_structure.Controls.Add(Me.TB_a)
        Me.Panel_structure.Controls.Add(Me.Label_gamma)
        Me.Panel_structure.Controls.Add(Me.TB_c)
        Me.Panel_structure.Controls.Add(Me.Label_beta)
        Me.Panel_structure.Controls.Add(Me.TB_al)
        Me.Panel_structure.Controls.Add(Me.Label_alpha)
        Me.Panel_structure.Controls.Add(Me.TB_be)
        Me.Panel_structure.Controls.Add(Me.Label_c)
        Me.Panel_structure.Controls.Add(Me.TB_ga)
        Me.Panel_structure.Controls.Add(Me.Label_b)
        Me.Panel_structure.Controls.Add(Me.Label_a)
        Me.Panel_structure.Location = New System.Drawing.Point(9, 175)
        Me.Panel_structure.Name = "Panel_structure"
        Me.Panel_structure.Size = New System.Drawing.Size(621, 52)
        Me.Panel_structure.TabIndex = 488
        '
        'Label93
        '
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label93.Location = New System.Drawing.Point(17, 7)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(83, 34)
        Me.Label93.TabIndex = 560
        Me.Label93.Text = "Phase Structure:"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_phase_adv
        '
        Me.Btn_phase_adv.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_phase_adv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_phase_adv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_phase_adv.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_phase_adv.Location = New System.Drawing.Point(418, 4)
        Me.Btn_phase_adv.Name = "Btn_phase_adv"
        Me.Btn_phase_adv.Size = New System.Drawing.Size(95, 42)
        Me.Btn_phase_adv.TabIndex = 559
        Me.Btn_phase_adv.Text = "Edit Phase"
        Me.Btn_phase_adv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_phase_adv.UseVisualStyleBackColor = False
        '
        'TB_b
        '
        Me.TB_b.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_b.Enabled = False
        Me.TB_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_b.Location = New System.Drawing.Point(225, 4)
        Me.TB_b.MaxLength = 140
        Me.TB_b.Name = "TB_b"
        Me.TB_b.Size = New System.Drawing.Size(75, 20)
        Me.TB_b.TabIndex = 336
        Me.TB_b.Text = "10.356"
        Me.TB_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_a
        '
        Me.TB_a.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_a.Enabled = False
        Me.TB_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_a.Location = New System.Drawing.Point(123, 4)
        Me.TB_a.MaxLength = 140
        Me.TB_a.Name = "TB_a"
        Me.TB_a.Size = New System.Drawing.Size(75, 20)
        Me.TB_a.TabIndex = 336
        Me.TB_a.Text = "10.356"
        Me.TB_a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_gamma
        '
        Me.Label_gamma.AutoSize = True
        Me.Label_gamma.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label_gamma.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_gamma.Location = New System.Drawing.Point(308, 29)
        Me.Label_gamma.Name = "Label_gamma"
        Me.Label_gamma.Size = New System.Drawing.Size(15, 16)
        Me.Label_gamma.TabIndex = 337
        Me.Label_gamma.Text = "g:"
        '
        'TB_c
        '
        Me.TB_c.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_c.Enabled = False
        Me.TB_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_c.Location = New System.Drawing.Point(325, 4)
        Me.TB_c.MaxLength = 140
        Me.TB_c.Name = "TB_c"
        Me.TB_c.Size = New System.Drawing.Size(75, 20)
        Me.TB_c.TabIndex = 336
        Me.TB_c.Text = "10.356"
        Me.TB_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_beta
        '
        Me.Label_beta.AutoSize = True
        Me.Label_beta.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label_beta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_beta.Location = New System.Drawing.Point(206, 29)
        Me.Label_beta.Name = "Label_beta"
        Me.Label_beta.Size = New System.Drawing.Size(17, 16)
        Me.Label_beta.TabIndex = 337
        Me.Label_beta.Text = "b:"
        '
        'TB_al
        '
        Me.TB_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_al.Enabled = False
        Me.TB_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_al.Location = New System.Drawing.Point(123, 27)
        Me.TB_al.MaxLength = 140
        Me.TB_al.Name = "TB_al"
        Me.TB_al.Size = New System.Drawing.Size(75, 20)
        Me.TB_al.TabIndex = 336
        Me.TB_al.Text = "10.356"
        Me.TB_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_alpha
        '
        Me.Label_alpha.AutoSize = True
        Me.Label_alpha.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label_alpha.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_alpha.Location = New System.Drawing.Point(101, 29)
        Me.Label_alpha.Name = "Label_alpha"
        Me.Label_alpha.Size = New System.Drawing.Size(18, 16)
        Me.Label_alpha.TabIndex = 337
        Me.Label_alpha.Text = "a:"
        '
        'TB_be
        '
        Me.TB_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_be.Enabled = False
        Me.TB_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_be.Location = New System.Drawing.Point(225, 27)
        Me.TB_be.MaxLength = 140
        Me.TB_be.Name = "TB_be"
        Me.TB_be.Size = New System.Drawing.Size(75, 20)
        Me.TB_be.TabIndex = 336
        Me.TB_be.Text = "10.356"
        Me.TB_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_c
        '
        Me.Label_c.AutoSize = True
        Me.Label_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_c.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_c.Location = New System.Drawing.Point(307, 7)
        Me.Label_c.Name = "Label_c"
        Me.Label_c.Size = New System.Drawing.Size(16, 15)
        Me.Label_c.TabIndex = 337
        Me.Label_c.Text = "c:"
        '
        'TB_ga
        '
        Me.TB_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ga.Enabled = False
        Me.TB_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ga.Location = New System.Drawing.Point(325, 27)
        Me.TB_ga.MaxLength = 140
        Me.TB_ga.Name = "TB_ga"
        Me.TB_ga.Size = New System.Drawing.Size(75, 20)
        Me.TB_ga.TabIndex = 336
        Me.TB_ga.Text = "10.356"
        Me.TB_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_b
        '
        Me.Label_b.AutoSize = True
        Me.Label_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_b.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_b.Location = New System.Drawing.Point(206, 7)
        Me.Label_b.Name = "Label_b"
        Me.Label_b.Size = New System.Drawing.Size(17, 15)
        Me.Label_b.TabIndex = 337
        Me.Label_b.Text = "b:"
        '
        'Label_a
        '
        Me.Label_a.AutoSize = True
        Me.Label_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_a.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_a.Location = New System.Drawing.Point(103, 7)
        Me.Label_a.Name = "Label_a"
        Me.Label_a.Size = New System.Drawing.Size(17, 15)
        Me.Label_a.TabIndex = 337
        Me.Label_a.Text = "a:"
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label95.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label95.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label95.Location = New System.Drawing.Point(0, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(662, 39)
        Me.Label95.TabIndex = 42
        Me.Label95.Text = "Load Data"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Column6, Me.Column12, Me.Column9, Me.Column10})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.DodgerBlue
        Me.DataGridView1.Location = New System.Drawing.Point(6, 234)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(647, 258)
        Me.DataGridView1.TabIndex = 487
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "h"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 37
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "k"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 37
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "l"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 33
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Step"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 53
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "2q (°)"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 56
        '
        'Column6
        '
        Me.Column6.HeaderText = "q (°)"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 50
        '
        'Column12
        '
        Me.Column12.HeaderText = "Defocussing"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 90
        '
        'Column9
        '
        Me.Column9.HeaderText = "Bgd 2T inf (°)"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 93
        '
        'Column10
        '
        Me.Column10.HeaderText = "Bgd 2T sup (°)"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 99
        '
        'btn_load_data_file
        '
        Me.btn_load_data_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_data_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_data_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_data_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_data_file.Location = New System.Drawing.Point(10, 46)
        Me.btn_load_data_file.Name = "btn_load_data_file"
        Me.btn_load_data_file.Size = New System.Drawing.Size(125, 29)
        Me.btn_load_data_file.TabIndex = 484
        Me.btn_load_data_file.Text = "Load Data"
        Me.btn_load_data_file.UseVisualStyleBackColor = False
        '
        'btn_load_defuck_file
        '
        Me.btn_load_defuck_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_defuck_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_defuck_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_defuck_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_defuck_file.Location = New System.Drawing.Point(10, 115)
        Me.btn_load_defuck_file.Name = "btn_load_defuck_file"
        Me.btn_load_defuck_file.Size = New System.Drawing.Size(125, 30)
        Me.btn_load_defuck_file.TabIndex = 485
        Me.btn_load_defuck_file.Text = "Load Defocussing"
        Me.btn_load_defuck_file.UseVisualStyleBackColor = False
        '
        'lbl_PF
        '
        Me.lbl_PF.AutoSize = True
        Me.lbl_PF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_PF.Location = New System.Drawing.Point(146, 53)
        Me.lbl_PF.Name = "lbl_PF"
        Me.lbl_PF.Size = New System.Drawing.Size(87, 15)
        Me.lbl_PF.TabIndex = 482
        Me.lbl_PF.Text = "Load Data File"
        '
        'btn_load_corr_file
        '
        Me.btn_load_corr_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_corr_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_corr_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_corr_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_corr_file.Location = New System.Drawing.Point(10, 81)
        Me.btn_load_corr_file.Name = "btn_load_corr_file"
        Me.btn_load_corr_file.Size = New System.Drawing.Size(125, 28)
        Me.btn_load_corr_file.TabIndex = 486
        Me.btn_load_corr_file.Text = "Load Correction"
        Me.btn_load_corr_file.UseVisualStyleBackColor = False
        '
        'lbl_CR
        '
        Me.lbl_CR.AutoSize = True
        Me.lbl_CR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CR.Location = New System.Drawing.Point(146, 88)
        Me.lbl_CR.Name = "lbl_CR"
        Me.lbl_CR.Size = New System.Drawing.Size(117, 15)
        Me.lbl_CR.TabIndex = 481
        Me.lbl_CR.Text = "Load Correction File"
        '
        'lbl_DF
        '
        Me.lbl_DF.AutoSize = True
        Me.lbl_DF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_DF.Location = New System.Drawing.Point(146, 123)
        Me.lbl_DF.Name = "lbl_DF"
        Me.lbl_DF.Size = New System.Drawing.Size(106, 15)
        Me.lbl_DF.TabIndex = 483
        Me.lbl_DF.Text = "Load Defocussing"
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.Transparent
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label19)
        Me.Panel17.Controls.Add(Me.CB_ODF_discr_file)
        Me.Panel17.Controls.Add(Me.btn_load_param_file)
        Me.Panel17.Controls.Add(Me.lbl_param_file)
        Me.Panel17.Controls.Add(Me.Label79)
        Me.Panel17.Controls.Add(Me.Label92)
        Me.Panel17.Controls.Add(Me.CB_TXT_file)
        Me.Panel17.Controls.Add(Me.CB_PDF_file)
        Me.Panel17.Controls.Add(Me.CB_lankford)
        Me.Panel17.Controls.Add(Me.CB_Images_file)
        Me.Panel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel17.Location = New System.Drawing.Point(4, 6)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(664, 303)
        Me.Panel17.TabIndex = 523
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(13, 119)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 15)
        Me.Label19.TabIndex = 490
        Me.Label19.Text = "Export:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_ODF_discr_file
        '
        Me.CB_ODF_discr_file.AutoSize = True
        Me.CB_ODF_discr_file.BackColor = System.Drawing.Color.Transparent
        Me.CB_ODF_discr_file.Checked = True
        Me.CB_ODF_discr_file.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ODF_discr_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ODF_discr_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ODF_discr_file.Location = New System.Drawing.Point(309, 118)
        Me.CB_ODF_discr_file.Name = "CB_ODF_discr_file"
        Me.CB_ODF_discr_file.Size = New System.Drawing.Size(143, 19)
        Me.CB_ODF_discr_file.TabIndex = 489
        Me.CB_ODF_discr_file.Text = "Discretised ODF (csv)"
        Me.CB_ODF_discr_file.UseVisualStyleBackColor = False
        '
        'btn_load_param_file
        '
        Me.btn_load_param_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_param_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_param_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_param_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_param_file.Location = New System.Drawing.Point(10, 79)
        Me.btn_load_param_file.Name = "btn_load_param_file"
        Me.btn_load_param_file.Size = New System.Drawing.Size(125, 29)
        Me.btn_load_param_file.TabIndex = 488
        Me.btn_load_param_file.Text = "Load User Profile"
        Me.btn_load_param_file.UseVisualStyleBackColor = False
        '
        'lbl_param_file
        '
        Me.lbl_param_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_param_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_param_file.Location = New System.Drawing.Point(146, 77)
        Me.lbl_param_file.Name = "lbl_param_file"
        Me.lbl_param_file.Size = New System.Drawing.Size(484, 32)
        Me.lbl_param_file.TabIndex = 487
        Me.lbl_param_file.Text = "Load Data File"
        Me.lbl_param_file.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label79.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label79.Location = New System.Drawing.Point(0, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(662, 39)
        Me.Label79.TabIndex = 42
        Me.Label79.Text = "General Parametres"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label92.Location = New System.Drawing.Point(14, 49)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(204, 19)
        Me.Label92.TabIndex = 470
        Me.Label92.Text = "Chose your Parameter Profiles"
        '
        'CB_TXT_file
        '
        Me.CB_TXT_file.AutoSize = True
        Me.CB_TXT_file.Checked = True
        Me.CB_TXT_file.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TXT_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TXT_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TXT_file.Location = New System.Drawing.Point(174, 118)
        Me.CB_TXT_file.Name = "CB_TXT_file"
        Me.CB_TXT_file.Size = New System.Drawing.Size(129, 19)
        Me.CB_TXT_file.TabIndex = 473
        Me.CB_TXT_file.Text = "Results in CSV File"
        Me.CB_TXT_file.UseVisualStyleBackColor = True
        '
        'CB_PDF_file
        '
        Me.CB_PDF_file.AutoSize = True
        Me.CB_PDF_file.Checked = True
        Me.CB_PDF_file.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_PDF_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_PDF_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_PDF_file.Location = New System.Drawing.Point(65, 118)
        Me.CB_PDF_file.Name = "CB_PDF_file"
        Me.CB_PDF_file.Size = New System.Drawing.Size(103, 19)
        Me.CB_PDF_file.TabIndex = 473
        Me.CB_PDF_file.Text = "Report in PDF"
        Me.CB_PDF_file.UseVisualStyleBackColor = True
        '
        'CB_lankford
        '
        Me.CB_lankford.AutoSize = True
        Me.CB_lankford.Checked = True
        Me.CB_lankford.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_lankford.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_lankford.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_lankford.Location = New System.Drawing.Point(456, 118)
        Me.CB_lankford.Name = "CB_lankford"
        Me.CB_lankford.Size = New System.Drawing.Size(136, 19)
        Me.CB_lankford.TabIndex = 473
        Me.CB_lankford.Text = "Lankford Simulation"
        Me.CB_lankford.UseVisualStyleBackColor = True
        '
        'CB_Images_file
        '
        Me.CB_Images_file.AutoSize = True
        Me.CB_Images_file.Checked = True
        Me.CB_Images_file.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Images_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Images_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Images_file.Location = New System.Drawing.Point(528, 42)
        Me.CB_Images_file.Name = "CB_Images_file"
        Me.CB_Images_file.Size = New System.Drawing.Size(102, 19)
        Me.CB_Images_file.TabIndex = 473
        Me.CB_Images_file.Text = " Images (png)"
        Me.CB_Images_file.UseVisualStyleBackColor = True
        Me.CB_Images_file.Visible = False
        '
        'Tab_calculation
        '
        Me.Tab_calculation.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_calculation.Controls.Add(Me.FlowLayoutPanel1)
        Me.Tab_calculation.Controls.Add(Me.Panel14)
        Me.Tab_calculation.Location = New System.Drawing.Point(4, 22)
        Me.Tab_calculation.Name = "Tab_calculation"
        Me.Tab_calculation.Size = New System.Drawing.Size(672, 665)
        Me.Tab_calculation.TabIndex = 7
        Me.Tab_calculation.Text = "Calculation"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox3)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox4)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(5, 239)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(662, 427)
        Me.FlowLayoutPanel1.TabIndex = 523
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(314, 209)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(323, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(314, 209)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(3, 218)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(314, 209)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(323, 218)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(314, 209)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label18)
        Me.Panel14.Controls.Add(Me.RBtn_show_PF_REC)
        Me.Panel14.Controls.Add(Me.RBtn_show_PF_COR)
        Me.Panel14.Controls.Add(Me.btn_show_PF_REC)
        Me.Panel14.Controls.Add(Me.btn_show_PF_COR)
        Me.Panel14.Controls.Add(Me.btn_show_PF_RAW)
        Me.Panel14.Controls.Add(Me.RBtn_show_PF_RAW)
        Me.Panel14.Controls.Add(Me.Label94)
        Me.Panel14.Controls.Add(Me.Panel48)
        Me.Panel14.Controls.Add(Me.Panel50)
        Me.Panel14.Location = New System.Drawing.Point(4, 6)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(663, 227)
        Me.Panel14.TabIndex = 522
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(406, 178)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(132, 15)
        Me.Label18.TabIndex = 492
        Me.Label18.Text = "Pole figures displayed :"
        '
        'RBtn_show_PF_REC
        '
        Me.RBtn_show_PF_REC.AutoSize = True
        Me.RBtn_show_PF_REC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_show_PF_REC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_show_PF_REC.Location = New System.Drawing.Point(533, 196)
        Me.RBtn_show_PF_REC.Name = "RBtn_show_PF_REC"
        Me.RBtn_show_PF_REC.Size = New System.Drawing.Size(107, 19)
        Me.RBtn_show_PF_REC.TabIndex = 491
        Me.RBtn_show_PF_REC.Text = "Calculated P.F."
        Me.RBtn_show_PF_REC.UseVisualStyleBackColor = True
        '
        'RBtn_show_PF_COR
        '
        Me.RBtn_show_PF_COR.AutoSize = True
    End Sub

End Class

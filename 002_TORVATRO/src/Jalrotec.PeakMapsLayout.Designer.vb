Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Jalrotec))
        '
        'TB_custom_scale_max_peak_min
        '
        Me.TB_custom_scale_max_peak_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_custom_scale_max_peak_min.Location = New System.Drawing.Point(38, 5)
        Me.TB_custom_scale_max_peak_min.Name = "TB_custom_scale_max_peak_min"
        Me.TB_custom_scale_max_peak_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_custom_scale_max_peak_min.TabIndex = 449
        Me.TB_custom_scale_max_peak_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_map1
        '
        Me.Combo_map1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_map1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_map1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_map1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_map1.FormattingEnabled = True
        Me.Combo_map1.Items.AddRange(New Object() {"4", "8"})
        Me.Combo_map1.Location = New System.Drawing.Point(7, 44)
        Me.Combo_map1.Name = "Combo_map1"
        Me.Combo_map1.Size = New System.Drawing.Size(105, 21)
        Me.Combo_map1.TabIndex = 455
        '
        'Combo_Operators
        '
        Me.Combo_Operators.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_Operators.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_Operators.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_Operators.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_Operators.FormattingEnabled = True
        Me.Combo_Operators.Items.AddRange(New Object() {"+", "-", "x", "/"})
        Me.Combo_Operators.Location = New System.Drawing.Point(121, 44)
        Me.Combo_Operators.Name = "Combo_Operators"
        Me.Combo_Operators.Size = New System.Drawing.Size(42, 21)
        Me.Combo_Operators.TabIndex = 456
        '
        'Combo_map2
        '
        Me.Combo_map2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_map2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_map2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_map2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_map2.FormattingEnabled = True
        Me.Combo_map2.Items.AddRange(New Object() {"4", "8"})
        Me.Combo_map2.Location = New System.Drawing.Point(172, 44)
        Me.Combo_map2.Name = "Combo_map2"
        Me.Combo_map2.Size = New System.Drawing.Size(105, 21)
        Me.Combo_map2.TabIndex = 457
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label118.Location = New System.Drawing.Point(38, 26)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(42, 15)
        Me.Label118.TabIndex = 458
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label117.Location = New System.Drawing.Point(203, 26)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(43, 15)
        Me.Label117.TabIndex = 458
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label116.Location = New System.Drawing.Point(112, 26)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(61, 15)
        Me.Label116.TabIndex = 459
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label115.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label115.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label115.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label115.Location = New System.Drawing.Point(0, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(306, 19)
        Me.Label115.TabIndex = 42
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_mixing_map
        '
        Me.btn_mixing_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_mixing_map.BackgroundImage = CType(resources.GetObject("btn_mixing_map.BackgroundImage"), System.Drawing.Image)
        Me.btn_mixing_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_mixing_map.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_mixing_map.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_mixing_map.FlatAppearance.BorderSize = 0
        Me.btn_mixing_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_mixing_map.Location = New System.Drawing.Point(282, 19)
        Me.btn_mixing_map.Name = "btn_mixing_map"
        Me.btn_mixing_map.Size = New System.Drawing.Size(24, 128)
        Me.btn_mixing_map.TabIndex = 122
        Me.btn_mixing_map.UseVisualStyleBackColor = False
        '
        'CB_mixing_map1
        '
        Me.CB_mixing_map1.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_mixing_map1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_mixing_map1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_mixing_map1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_mixing_map1.FormattingEnabled = True
        Me.CB_mixing_map1.Items.AddRange(New Object() {"4", "8"})
        Me.CB_mixing_map1.Location = New System.Drawing.Point(74, 34)
        Me.CB_mixing_map1.Name = "CB_mixing_map1"
        Me.CB_mixing_map1.Size = New System.Drawing.Size(188, 21)
        Me.CB_mixing_map1.TabIndex = 455
        '
        'CB_mixing_map2
        '
        Me.CB_mixing_map2.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_mixing_map2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_mixing_map2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_mixing_map2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_mixing_map2.FormattingEnabled = True
        Me.CB_mixing_map2.Items.AddRange(New Object() {"4", "8"})
        Me.CB_mixing_map2.Location = New System.Drawing.Point(74, 69)
        Me.CB_mixing_map2.Name = "CB_mixing_map2"
        Me.CB_mixing_map2.Size = New System.Drawing.Size(188, 21)
        Me.CB_mixing_map2.TabIndex = 457
        '
        'CB_mixing_map3
        '
        Me.CB_mixing_map3.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_mixing_map3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_mixing_map3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_mixing_map3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_mixing_map3.FormattingEnabled = True
        Me.CB_mixing_map3.Items.AddRange(New Object() {"4", "8"})
        Me.CB_mixing_map3.Location = New System.Drawing.Point(74, 104)
        Me.CB_mixing_map3.Name = "CB_mixing_map3"
        Me.CB_mixing_map3.Size = New System.Drawing.Size(188, 21)
        Me.CB_mixing_map3.TabIndex = 457
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label114.Location = New System.Drawing.Point(26, 37)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(42, 15)
        Me.Label114.TabIndex = 458
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label113.Location = New System.Drawing.Point(25, 72)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(43, 15)
        Me.Label113.TabIndex = 458
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label112.Location = New System.Drawing.Point(25, 107)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(43, 15)
        Me.Label112.TabIndex = 458
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label111.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label111.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label111.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label111.Location = New System.Drawing.Point(0, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(306, 19)
        Me.Label111.TabIndex = 42
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Map_Max_Single_Peak
        '
        Me.Btn_Map_Max_Single_Peak.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Map_Max_Single_Peak.BackgroundImage = CType(resources.GetObject("Btn_Map_Max_Single_Peak.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Map_Max_Single_Peak.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Map_Max_Single_Peak.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Map_Max_Single_Peak.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Map_Max_Single_Peak.FlatAppearance.BorderSize = 0
        Me.Btn_Map_Max_Single_Peak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Map_Max_Single_Peak.Location = New System.Drawing.Point(282, 19)
        Me.Btn_Map_Max_Single_Peak.Name = "Btn_Map_Max_Single_Peak"
        Me.Btn_Map_Max_Single_Peak.Size = New System.Drawing.Size(24, 196)
        Me.Btn_Map_Max_Single_Peak.TabIndex = 122
        Me.Btn_Map_Max_Single_Peak.UseVisualStyleBackColor = False
        '
        'btn_Max_Single_Peak_colorbar
        '
        Me.btn_Max_Single_Peak_colorbar.Location = New System.Drawing.Point(120, 109)
        Me.btn_Max_Single_Peak_colorbar.Name = "btn_Max_Single_Peak_colorbar"
        Me.btn_Max_Single_Peak_colorbar.Size = New System.Drawing.Size(156, 19)
        Me.btn_Max_Single_Peak_colorbar.TabIndex = 442
        Me.btn_Max_Single_Peak_colorbar.UseVisualStyleBackColor = True
        '
        'RB_Single_Peak_Integral
        '
        Me.RB_Single_Peak_Integral.AutoSize = True
        Me.RB_Single_Peak_Integral.Checked = True
        Me.RB_Single_Peak_Integral.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Single_Peak_Integral.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Single_Peak_Integral.Location = New System.Drawing.Point(8, 27)
        Me.RB_Single_Peak_Integral.Name = "RB_Single_Peak_Integral"
        Me.RB_Single_Peak_Integral.Size = New System.Drawing.Size(143, 19)
        Me.RB_Single_Peak_Integral.TabIndex = 443
        Me.RB_Single_Peak_Integral.TabStop = True
        Me.RB_Single_Peak_Integral.Text = "Integral of the Range"
        Me.RB_Single_Peak_Integral.UseVisualStyleBackColor = True
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label110.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label110.Location = New System.Drawing.Point(143, 135)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(54, 15)
        Me.Label110.TabIndex = 445
        '
        'RB_Single_Peak_Max
        '
        Me.RB_Single_Peak_Max.AutoSize = True
        Me.RB_Single_Peak_Max.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Single_Peak_Max.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Single_Peak_Max.Location = New System.Drawing.Point(8, 50)
        Me.RB_Single_Peak_Max.Name = "RB_Single_Peak_Max"
        Me.RB_Single_Peak_Max.Size = New System.Drawing.Size(122, 19)
        Me.RB_Single_Peak_Max.TabIndex = 443
        Me.RB_Single_Peak_Max.Text = "Max in the Range"
        Me.RB_Single_Peak_Max.UseVisualStyleBackColor = True
        '
        'Lbl_clr_pal_btmp
        '
        Me.Lbl_clr_pal_btmp.AutoSize = True
        Me.Lbl_clr_pal_btmp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_clr_pal_btmp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_clr_pal_btmp.Location = New System.Drawing.Point(45, 134)
        Me.Lbl_clr_pal_btmp.Name = "Lbl_clr_pal_btmp"
        Me.Lbl_clr_pal_btmp.Size = New System.Drawing.Size(88, 15)
        Me.Lbl_clr_pal_btmp.TabIndex = 435
        Me.Lbl_clr_pal_btmp.Visible = False
        '
        'NuD_Smooth
        '
        Me.NuD_Smooth.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Smooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Smooth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Smooth.Location = New System.Drawing.Point(203, 134)
        Me.NuD_Smooth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Smooth.Name = "NuD_Smooth"
        Me.NuD_Smooth.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Smooth.TabIndex = 444
        Me.NuD_Smooth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Smooth.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'CB_custom_scale_peak_range
        '
        Me.CB_custom_scale_peak_range.AutoSize = True
        Me.CB_custom_scale_peak_range.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_scale_peak_range.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_scale_peak_range.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_scale_peak_range.Location = New System.Drawing.Point(8, 154)
        Me.CB_custom_scale_peak_range.Name = "CB_custom_scale_peak_range"
        Me.CB_custom_scale_peak_range.Size = New System.Drawing.Size(100, 19)
        Me.CB_custom_scale_peak_range.TabIndex = 451
        Me.CB_custom_scale_peak_range.Text = "Custom Scale"
        Me.CB_custom_scale_peak_range.UseVisualStyleBackColor = False
        '
        'Panel_custom_scale_peak_range
        '
        Me.Panel_custom_scale_peak_range.Enabled = False
        Me.Panel_custom_scale_peak_range.Location = New System.Drawing.Point(8, 175)
        Me.Panel_custom_scale_peak_range.Name = "Panel_custom_scale_peak_range"
        Me.Panel_custom_scale_peak_range.Size = New System.Drawing.Size(269, 34)
        Me.Panel_custom_scale_peak_range.TabIndex = 452
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label287.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label287.Location = New System.Drawing.Point(126, 9)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(31, 15)
        Me.Label287.TabIndex = 448
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label288.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label288.Location = New System.Drawing.Point(7, 9)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(31, 15)
        Me.Label288.TabIndex = 446
        '
        'TB_custom_scale_peak_range_max
        '
        Me.TB_custom_scale_peak_range_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_custom_scale_peak_range_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_custom_scale_peak_range_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_custom_scale_peak_range_max.Location = New System.Drawing.Point(160, 7)
        Me.TB_custom_scale_peak_range_max.Name = "TB_custom_scale_peak_range_max"
        Me.TB_custom_scale_peak_range_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_custom_scale_peak_range_max.TabIndex = 450
        Me.TB_custom_scale_peak_range_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_custom_scale_peak_range_min
        '
        Me.TB_custom_scale_peak_range_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_custom_scale_peak_range_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_custom_scale_peak_range_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_custom_scale_peak_range_min.Location = New System.Drawing.Point(38, 7)
        Me.TB_custom_scale_peak_range_min.Name = "TB_custom_scale_peak_range_min"
        Me.TB_custom_scale_peak_range_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_custom_scale_peak_range_min.TabIndex = 449
        Me.TB_custom_scale_peak_range_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Use_Color_Bar
        '
        Me.CB_Use_Color_Bar.AutoSize = True
        Me.CB_Use_Color_Bar.BackColor = System.Drawing.Color.Transparent
        Me.CB_Use_Color_Bar.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Use_Color_Bar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Use_Color_Bar.Location = New System.Drawing.Point(8, 110)
        Me.CB_Use_Color_Bar.Name = "CB_Use_Color_Bar"
        Me.CB_Use_Color_Bar.Size = New System.Drawing.Size(107, 19)
        Me.CB_Use_Color_Bar.TabIndex = 453
        Me.CB_Use_Color_Bar.Text = "Map Color Bar:"
        Me.CB_Use_Color_Bar.UseVisualStyleBackColor = False
        '
        'Nud_Peak_Ref
        '
        Me.Nud_Peak_Ref.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Peak_Ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nud_Peak_Ref.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Nud_Peak_Ref.Location = New System.Drawing.Point(154, 74)
        Me.Nud_Peak_Ref.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.Nud_Peak_Ref.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Peak_Ref.Name = "Nud_Peak_Ref"
        Me.Nud_Peak_Ref.Size = New System.Drawing.Size(59, 20)
        Me.Nud_Peak_Ref.TabIndex = 457
        Me.Nud_Peak_Ref.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Peak_Ref.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_ref_Peak
        '
        Me.CB_ref_Peak.AutoSize = True
        Me.CB_ref_Peak.BackColor = System.Drawing.Color.Transparent
        Me.CB_ref_Peak.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ref_Peak.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ref_Peak.Location = New System.Drawing.Point(8, 75)
        Me.CB_ref_Peak.Name = "CB_ref_Peak"
        Me.CB_ref_Peak.Size = New System.Drawing.Size(140, 19)
        Me.CB_ref_Peak.TabIndex = 458
        Me.CB_ref_Peak.Text = "Use Reference Peak:"
        Me.CB_ref_Peak.UseVisualStyleBackColor = False
        '
        'RB_Map_Spikes
        '
        Me.RB_Map_Spikes.AutoSize = True
        Me.RB_Map_Spikes.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Map_Spikes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Map_Spikes.Location = New System.Drawing.Point(153, 50)
        Me.RB_Map_Spikes.Name = "RB_Map_Spikes"
        Me.RB_Map_Spikes.Size = New System.Drawing.Size(60, 19)
        Me.RB_Map_Spikes.TabIndex = 459
        Me.RB_Map_Spikes.Text = "Spikes"
        Me.RB_Map_Spikes.UseVisualStyleBackColor = True
        Me.RB_Map_Spikes.Visible = False
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label109.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label109.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label109.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label109.Location = New System.Drawing.Point(0, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(306, 19)
        Me.Label109.TabIndex = 42
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Find_Peaks
        '
        Me.Btn_Find_Peaks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Find_Peaks.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Find_Peaks.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Find_Peaks.FlatAppearance.BorderSize = 0
        Me.Btn_Find_Peaks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Find_Peaks.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Find_Peaks.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Find_Peaks.Location = New System.Drawing.Point(3, 81)
        Me.Btn_Find_Peaks.Name = "Btn_Find_Peaks"
        Me.Btn_Find_Peaks.Size = New System.Drawing.Size(148, 30)
        Me.Btn_Find_Peaks.TabIndex = 455
        Me.Btn_Find_Peaks.Text = "Find Peaks"
        Me.Btn_Find_Peaks.UseVisualStyleBackColor = False
        '
        'NUD_nb_peak_to_find
        '
        Me.NUD_nb_peak_to_find.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nb_peak_to_find.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_nb_peak_to_find.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_nb_peak_to_find.Location = New System.Drawing.Point(106, 26)
        Me.NUD_nb_peak_to_find.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NUD_nb_peak_to_find.Name = "NUD_nb_peak_to_find"
        Me.NUD_nb_peak_to_find.Size = New System.Drawing.Size(59, 20)
        Me.NUD_nb_peak_to_find.TabIndex = 456
        Me.NUD_nb_peak_to_find.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nb_peak_to_find.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label108.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label108.Location = New System.Drawing.Point(7, 28)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(99, 15)
        Me.Label108.TabIndex = 457
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label107.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label107.Location = New System.Drawing.Point(178, 28)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(42, 15)
        Me.Label107.TabIndex = 459
        '
        'NUD_Find_Peak_Width
        '
        Me.NUD_Find_Peak_Width.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Find_Peak_Width.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Find_Peak_Width.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_Find_Peak_Width.Location = New System.Drawing.Point(224, 26)
        Me.NUD_Find_Peak_Width.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Find_Peak_Width.Name = "NUD_Find_Peak_Width"
        Me.NUD_Find_Peak_Width.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Find_Peak_Width.TabIndex = 458
        Me.NUD_Find_Peak_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Find_Peak_Width.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Panel78
        '
        Me.Panel78.Location = New System.Drawing.Point(5, 117)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(297, 497)
        Me.Panel78.TabIndex = 424
        '
        'Panel77
        '
        Me.Panel77.Location = New System.Drawing.Point(4, 7)
        Me.Panel77.Name = "Panel77"
        Me.Panel77.Size = New System.Drawing.Size(288, 25)
        Me.Panel77.TabIndex = 379
        '
        'lbl_2q_0
        '
        Me.lbl_2q_0.AutoSize = True
        Me.lbl_2q_0.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_2q_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2q_0.Location = New System.Drawing.Point(57, 4)
        Me.lbl_2q_0.Name = "lbl_2q_0"
        Me.lbl_2q_0.Size = New System.Drawing.Size(91, 15)
        Me.lbl_2q_0.TabIndex = 316
        '
        'Lbl_PROF_Intens
        '
        Me.Lbl_PROF_Intens.AutoSize = True
        Me.Lbl_PROF_Intens.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Intens.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_PROF_Intens.Location = New System.Drawing.Point(164, 4)
        Me.Lbl_PROF_Intens.Name = "Lbl_PROF_Intens"
        Me.Lbl_PROF_Intens.Size = New System.Drawing.Size(56, 15)
        Me.Lbl_PROF_Intens.TabIndex = 317
        '
        'Lbl_PROF_FWHM
        '
        Me.Lbl_PROF_FWHM.AutoSize = True
        Me.Lbl_PROF_FWHM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_FWHM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_PROF_FWHM.Location = New System.Drawing.Point(231, 5)
        Me.Lbl_PROF_FWHM.Name = "Lbl_PROF_FWHM"
        Me.Lbl_PROF_FWHM.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_PROF_FWHM.TabIndex = 322
        '
        'Pan_1
        '
        Me.Pan_1.Location = New System.Drawing.Point(4, 61)
        Me.Pan_1.Name = "Pan_1"
        Me.Pan_1.Size = New System.Drawing.Size(293, 27)
        Me.Pan_1.TabIndex = 410
        '
        'NUD_FWHM_1
        '
        Me.NUD_FWHM_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_1.DecimalPlaces = 2
        Me.NUD_FWHM_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_1.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_1.Name = "NUD_FWHM_1"
        Me.NUD_FWHM_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_1.TabIndex = 311
        Me.NUD_FWHM_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_1.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_1
        '
        Me.NUD_intens_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_1.DecimalPlaces = 2
        Me.NUD_intens_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_1.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_1.Name = "NUD_intens_1"
        Me.NUD_intens_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_1.TabIndex = 311
        Me.NUD_intens_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_1
        '
        Me.NUD_pic_end_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_1.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_1.Name = "NUD_pic_end_1"
        Me.NUD_pic_end_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_1.TabIndex = 311
        Me.NUD_pic_end_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_1.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'NUD_pic_sta_1
        '
        Me.NUD_pic_sta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_1.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_1.Name = "NUD_pic_sta_1"
        Me.NUD_pic_sta_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_1.TabIndex = 311
        Me.NUD_pic_sta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_1.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'btn_prof_2
        '
        Me.btn_prof_2.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_2.FlatAppearance.BorderSize = 0
        Me.btn_prof_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_2.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_2.Name = "btn_prof_2"
        Me.btn_prof_2.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_2.TabIndex = 320
        Me.btn_prof_2.UseVisualStyleBackColor = False
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label106.Location = New System.Drawing.Point(3, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(22, 15)
        Me.Label106.TabIndex = 313
        '
        'Pan_2
        '
        Me.Pan_2.Location = New System.Drawing.Point(4, 90)
        Me.Pan_2.Name = "Pan_2"
        Me.Pan_2.Size = New System.Drawing.Size(293, 27)
        Me.Pan_2.TabIndex = 411
        '
        'NUD_FWHM_2
        '
        Me.NUD_FWHM_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_2.DecimalPlaces = 2
        Me.NUD_FWHM_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_2.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_2.Name = "NUD_FWHM_2"
        Me.NUD_FWHM_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_2.TabIndex = 311
        Me.NUD_FWHM_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_2.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_2
        '
        Me.NUD_intens_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_2.DecimalPlaces = 2
        Me.NUD_intens_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_2.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_2.Name = "NUD_intens_2"
        Me.NUD_intens_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_2.TabIndex = 311
        Me.NUD_intens_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_2
        '
        Me.NUD_pic_end_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_2.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_2.Name = "NUD_pic_end_2"
        Me.NUD_pic_end_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_2.TabIndex = 311
        Me.NUD_pic_end_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_2.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NUD_pic_sta_2
        '
        Me.NUD_pic_sta_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_2.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_2.Name = "NUD_pic_sta_2"
        Me.NUD_pic_sta_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_2.TabIndex = 311
        Me.NUD_pic_sta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_2.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'btn_prof_3
        '
        Me.btn_prof_3.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_3.FlatAppearance.BorderSize = 0
        Me.btn_prof_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_3.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_3.Name = "btn_prof_3"
        Me.btn_prof_3.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_3.TabIndex = 344
        Me.btn_prof_3.UseVisualStyleBackColor = False
        '
        'Label105
        '
        Me.Label105.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label105.Location = New System.Drawing.Point(3, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(22, 15)
        Me.Label105.TabIndex = 319
        '
        'Pan_3
        '
        Me.Pan_3.Location = New System.Drawing.Point(4, 119)
        Me.Pan_3.Name = "Pan_3"
        Me.Pan_3.Size = New System.Drawing.Size(291, 27)
        Me.Pan_3.TabIndex = 412
        '
        'NUD_FWHM_3
        '
        Me.NUD_FWHM_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_3.DecimalPlaces = 2
        Me.NUD_FWHM_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_3.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_3.Name = "NUD_FWHM_3"
        Me.NUD_FWHM_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_3.TabIndex = 311
        Me.NUD_FWHM_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_3.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_3
        '
        Me.NUD_intens_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_3.DecimalPlaces = 2
        Me.NUD_intens_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_3.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_3.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_3.Name = "NUD_intens_3"
        Me.NUD_intens_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_3.TabIndex = 311
        Me.NUD_intens_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_3
        '
        Me.NUD_pic_end_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_3.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_3.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_3.Name = "NUD_pic_end_3"
        Me.NUD_pic_end_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_3.TabIndex = 311
        Me.NUD_pic_end_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_3.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_pic_sta_3
        '
        Me.NUD_pic_sta_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_3.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_3.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_3.Name = "NUD_pic_sta_3"
        Me.NUD_pic_sta_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_3.TabIndex = 311
        Me.NUD_pic_sta_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_3.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'btn_prof_4
        '
        Me.btn_prof_4.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_4.FlatAppearance.BorderSize = 0
        Me.btn_prof_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_4.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_4.Name = "btn_prof_4"
        Me.btn_prof_4.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_4.TabIndex = 345
        Me.btn_prof_4.UseVisualStyleBackColor = False
        '
        'Label104
        '
        Me.Label104.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label104.Location = New System.Drawing.Point(3, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(22, 15)
        Me.Label104.TabIndex = 331
        '
        'Pan_4
        '
        Me.Pan_4.Location = New System.Drawing.Point(4, 148)
        Me.Pan_4.Name = "Pan_4"
        Me.Pan_4.Size = New System.Drawing.Size(291, 27)
        Me.Pan_4.TabIndex = 413
        '
        'NUD_FWHM_4
        '
        Me.NUD_FWHM_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_4.DecimalPlaces = 2
        Me.NUD_FWHM_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_4.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_4.Name = "NUD_FWHM_4"
        Me.NUD_FWHM_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_4.TabIndex = 311
        Me.NUD_FWHM_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_4.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_4
        '
        Me.NUD_intens_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_4.DecimalPlaces = 2
        Me.NUD_intens_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_4.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_4.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_4.Name = "NUD_intens_4"
        Me.NUD_intens_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_4.TabIndex = 311
        Me.NUD_intens_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_4
        '
        Me.NUD_pic_end_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_4.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_4.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_4.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_4.Name = "NUD_pic_end_4"
        Me.NUD_pic_end_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_4.TabIndex = 311
        Me.NUD_pic_end_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_4.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'NUD_pic_sta_4
        '
        Me.NUD_pic_sta_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_4.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_4.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_4.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_4.Name = "NUD_pic_sta_4"
        Me.NUD_pic_sta_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_4.TabIndex = 311
        Me.NUD_pic_sta_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_4.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'btn_prof_5
        '
        Me.btn_prof_5.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_5.FlatAppearance.BorderSize = 0
        Me.btn_prof_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_5.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_5.Name = "btn_prof_5"
        Me.btn_prof_5.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_5.TabIndex = 349
        Me.btn_prof_5.UseVisualStyleBackColor = False
        '
        'Label103
        '
        Me.Label103.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label103.Location = New System.Drawing.Point(3, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(22, 15)
        Me.Label103.TabIndex = 337
        '
        'Pan_0
        '
        Me.Pan_0.Location = New System.Drawing.Point(4, 32)
        Me.Pan_0.Name = "Pan_0"
        Me.Pan_0.Size = New System.Drawing.Size(293, 27)
        Me.Pan_0.TabIndex = 410
        '
        'NUD_FWHM_0
        '
        Me.NUD_FWHM_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_0.DecimalPlaces = 2
        Me.NUD_FWHM_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_0.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_0.Name = "NUD_FWHM_0"
        Me.NUD_FWHM_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_0.TabIndex = 311
        Me.NUD_FWHM_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_0.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_0
        '
        Me.NUD_intens_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_0.DecimalPlaces = 2
        Me.NUD_intens_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_0.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_0.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_0.Name = "NUD_intens_0"
        Me.NUD_intens_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_0.TabIndex = 311
        Me.NUD_intens_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_0
        '
        Me.NUD_pic_end_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_0.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_0.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_0.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_0.Name = "NUD_pic_end_0"
        Me.NUD_pic_end_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_0.TabIndex = 311
        Me.NUD_pic_end_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_0.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_pic_sta_0
        '
        Me.NUD_pic_sta_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_0.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_0.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_0.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_0.Name = "NUD_pic_sta_0"
        Me.NUD_pic_sta_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_0.TabIndex = 311
        Me.NUD_pic_sta_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btn_prof_1
        '
        Me.btn_prof_1.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_prof_1.FlatAppearance.BorderSize = 0
        Me.btn_prof_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_1.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_1.Name = "btn_prof_1"
        Me.btn_prof_1.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_1.TabIndex = 317
        Me.btn_prof_1.UseVisualStyleBackColor = False
        '
        'lbl_0
        '
        Me.lbl_0.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_0.Location = New System.Drawing.Point(3, 0)
        Me.lbl_0.Name = "lbl_0"
        Me.lbl_0.Size = New System.Drawing.Size(22, 15)
        Me.lbl_0.TabIndex = 314
        '
        'Pan_5
        '
        Me.Pan_5.Location = New System.Drawing.Point(4, 177)
        Me.Pan_5.Name = "Pan_5"
        Me.Pan_5.Size = New System.Drawing.Size(293, 27)
        Me.Pan_5.TabIndex = 414
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox5.Location = New System.Drawing.Point(3, 29)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(25, 53)
        Me.PictureBox5.TabIndex = 394
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'NUD_FWHM_5
        '
        Me.NUD_FWHM_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_5.DecimalPlaces = 2
        Me.NUD_FWHM_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_5.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_5.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_5.Name = "NUD_FWHM_5"
        Me.NUD_FWHM_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_5.TabIndex = 311
        Me.NUD_FWHM_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_5.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_5
        '
        Me.NUD_intens_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_5.DecimalPlaces = 2
        Me.NUD_intens_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_5.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_5.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_5.Name = "NUD_intens_5"
        Me.NUD_intens_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_5.TabIndex = 311
        Me.NUD_intens_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_5
        '
        Me.NUD_pic_end_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_5.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_5.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_5.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_5.Name = "NUD_pic_end_5"
        Me.NUD_pic_end_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_5.TabIndex = 311
        Me.NUD_pic_end_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_5.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'NUD_pic_sta_5
        '
        Me.NUD_pic_sta_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_5.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_5.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_5.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_5.Name = "NUD_pic_sta_5"
        Me.NUD_pic_sta_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_5.TabIndex = 311
        Me.NUD_pic_sta_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_5.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'btn_prof_6
        '
        Me.btn_prof_6.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_6.FlatAppearance.BorderSize = 0
        Me.btn_prof_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_6.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_6.Name = "btn_prof_6"
        Me.btn_prof_6.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_6.TabIndex = 342
        Me.btn_prof_6.UseVisualStyleBackColor = False
        '
        'Label102
        '
        Me.Label102.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label102.Location = New System.Drawing.Point(3, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(22, 15)
        Me.Label102.TabIndex = 338
        '
        'Pan_6
        '
        Me.Pan_6.Location = New System.Drawing.Point(4, 206)
        Me.Pan_6.Name = "Pan_6"
        Me.Pan_6.Size = New System.Drawing.Size(293, 27)
        Me.Pan_6.TabIndex = 410
        '
        'NUD_FWHM_6
        '
        Me.NUD_FWHM_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_6.DecimalPlaces = 2
        Me.NUD_FWHM_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_6.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_6.Name = "NUD_FWHM_6"
        Me.NUD_FWHM_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_6.TabIndex = 311
        Me.NUD_FWHM_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_6.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_6
        '
        Me.NUD_intens_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_6.DecimalPlaces = 2
        Me.NUD_intens_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_6.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_6.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_6.Name = "NUD_intens_6"
        Me.NUD_intens_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_6.TabIndex = 311
        Me.NUD_intens_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_6
        '
        Me.NUD_pic_end_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_6.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_6.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_6.Name = "NUD_pic_end_6"
        Me.NUD_pic_end_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_6.TabIndex = 311
        Me.NUD_pic_end_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_6.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'NUD_pic_sta_6
        '
        Me.NUD_pic_sta_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_6.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_6.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_6.Name = "NUD_pic_sta_6"
        Me.NUD_pic_sta_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_6.TabIndex = 311
        Me.NUD_pic_sta_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_6.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'btn_prof_7
        '
        Me.btn_prof_7.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_7.FlatAppearance.BorderSize = 0
        Me.btn_prof_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_7.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_7.Name = "btn_prof_7"
        Me.btn_prof_7.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_7.TabIndex = 341
        Me.btn_prof_7.UseVisualStyleBackColor = False
    End Sub

End Class

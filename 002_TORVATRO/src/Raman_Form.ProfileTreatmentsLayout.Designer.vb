Partial Class Raman_Form
    Inherits System.Windows.Forms.Form

    'NOTE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Form))
        Me.ToolTip_Raman.SetToolTip(Me.NUD_nb_peak_to_find, "Enter the number of peaks")
        Me.NUD_nb_peak_to_find.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Find_Peaks, "Launch the peak search routine, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the result depends on " &
        "the actual displayed profile.")
        Me.Btn_Find_Peaks.UseVisualStyleBackColor = False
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
        Me.ToolTip_Raman.SetToolTip(Me.RB_Map_Spikes, "Build the map to visualize the detected spikes")
        Me.RB_Map_Spikes.UseVisualStyleBackColor = True
        Me.RB_Map_Spikes.Visible = False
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
        Me.ToolTip_Raman.SetToolTip(Me.CB_ref_Peak, "Use the coolorbar for displaying the map." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Overwrite the colors set in the 'Find Peak' panel.")
        Me.CB_ref_Peak.UseVisualStyleBackColor = False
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
        Me.ToolTip_Raman.SetToolTip(Me.Nud_Peak_Ref, "Enter the number of peaks")
        Me.Nud_Peak_Ref.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.CB_Use_Color_Bar, "Use the coolorbar for displaying the map." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Overwrite the colors set in the 'Find Peak' panel.")
        Me.CB_Use_Color_Bar.UseVisualStyleBackColor = False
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
        Me.TB_custom_scale_peak_range_min.Text = "0"
        Me.TB_custom_scale_peak_range_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.TB_custom_scale_peak_range_min, "Enter the minimal value of the scale")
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
        Me.TB_custom_scale_peak_range_max.Text = "1.5"
        Me.TB_custom_scale_peak_range_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.TB_custom_scale_peak_range_max, "Enter the maximal value of the scale")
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
        Me.ToolTip_Raman.SetToolTip(Me.CB_custom_scale_peak_range, "Apply a custom scale")
        Me.CB_custom_scale_peak_range.UseVisualStyleBackColor = False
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
        Me.ToolTip_Raman.SetToolTip(Me.NuD_Smooth, "Smoothing factor for the map display")
        Me.NuD_Smooth.Value = New Decimal(New Integer() {35, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.RB_Single_Peak_Max, "Build the map using the maximal value in the range")
        Me.RB_Single_Peak_Max.UseVisualStyleBackColor = True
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
        Me.ToolTip_Raman.SetToolTip(Me.RB_Single_Peak_Integral, "Buld the map from the integral value of the range")
        Me.RB_Single_Peak_Integral.UseVisualStyleBackColor = True
        '
        'btn_Max_Single_Peak_colorbar
        '
        Me.btn_Max_Single_Peak_colorbar.Location = New System.Drawing.Point(120, 109)
        Me.btn_Max_Single_Peak_colorbar.Name = "btn_Max_Single_Peak_colorbar"
        Me.btn_Max_Single_Peak_colorbar.Size = New System.Drawing.Size(156, 19)
        Me.btn_Max_Single_Peak_colorbar.TabIndex = 442
        Me.ToolTip_Raman.SetToolTip(Me.btn_Max_Single_Peak_colorbar, "Color bar for the map display")
        Me.btn_Max_Single_Peak_colorbar.UseVisualStyleBackColor = True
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
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Map_Max_Single_Peak, "Build the map(s)")
        Me.Btn_Map_Max_Single_Peak.UseVisualStyleBackColor = False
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
        Me.ToolTip_Raman.SetToolTip(Me.CB_mixing_map2, "Select a Map in the list")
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
        Me.ToolTip_Raman.SetToolTip(Me.CB_mixing_map1, "Select a Map in the list")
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
        Me.ToolTip_Raman.SetToolTip(Me.btn_mixing_map, "Launch the Calculation")
        Me.btn_mixing_map.UseVisualStyleBackColor = False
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
        Me.ToolTip_Raman.SetToolTip(Me.Combo_map2, "Select a Map in the list")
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
        Me.ToolTip_Raman.SetToolTip(Me.Combo_Operators, "Selct an operator in the list")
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
        Me.ToolTip_Raman.SetToolTip(Me.Combo_map1, "Select a Map in the list")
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
        Me.ToolTip_Raman.SetToolTip(Me.Btn_Map_Max_Each_Profile, "Launch the Calculation")
        Me.Btn_Map_Max_Each_Profile.UseVisualStyleBackColor = False
        '
        'Panel_superimposed_image
        '
        Me.Panel_superimposed_image.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_superimposed_image.Controls.Add(Me.CB_add_bkg_image)
        Me.Panel_superimposed_image.Controls.Add(Me.btn_add_carto)
        Me.Panel_superimposed_image.Controls.Add(Me.Label192)
        Me.Panel_superimposed_image.Controls.Add(Me.PB_image_video)
        Me.Panel_superimposed_image.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_superimposed_image.Location = New System.Drawing.Point(3, 475)
        Me.Panel_superimposed_image.Name = "Panel_superimposed_image"
        Me.Panel_superimposed_image.Size = New System.Drawing.Size(306, 213)
        Me.Panel_superimposed_image.TabIndex = 445
        '
        'CB_add_bkg_image
        '
        Me.CB_add_bkg_image.AutoSize = True
        Me.CB_add_bkg_image.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_bkg_image.Enabled = False
        Me.CB_add_bkg_image.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_bkg_image.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_bkg_image.Location = New System.Drawing.Point(5, 191)
        Me.CB_add_bkg_image.Name = "CB_add_bkg_image"
        Me.CB_add_bkg_image.Size = New System.Drawing.Size(168, 19)
        Me.CB_add_bkg_image.TabIndex = 132
        Me.CB_add_bkg_image.Text = "Add image to background"
        Me.CB_add_bkg_image.UseVisualStyleBackColor = False
        '
        'btn_add_carto
        '
        Me.btn_add_carto.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_carto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_add_carto.FlatAppearance.BorderSize = 0
        Me.btn_add_carto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_carto.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_carto.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_carto.Location = New System.Drawing.Point(0, 22)
        Me.btn_add_carto.Name = "btn_add_carto"
        Me.btn_add_carto.Size = New System.Drawing.Size(57, 163)
        Me.btn_add_carto.TabIndex = 432
        Me.btn_add_carto.Text = "Load Image"
        Me.btn_add_carto.UseVisualStyleBackColor = False
        '
        'Label192
        '
        Me.Label192.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label192.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label192.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label192.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label192.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label192.Location = New System.Drawing.Point(0, 0)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(306, 19)
        Me.Label192.TabIndex = 42
        Me.Label192.Text = "Recorded Image"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_image_video
        '
        Me.PB_image_video.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_image_video.Location = New System.Drawing.Point(59, 22)
        Me.PB_image_video.Name = "PB_image_video"
        Me.PB_image_video.Size = New System.Drawing.Size(247, 163)
        Me.PB_image_video.TabIndex = 431
        Me.PB_image_video.TabStop = False
        '
        'btn_Save_Raman
        '
        Me.btn_Save_Raman.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Save_Raman.FlatAppearance.BorderSize = 0
        Me.btn_Save_Raman.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save_Raman.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_Save_Raman.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_Save_Raman.Location = New System.Drawing.Point(3, 693)
        Me.btn_Save_Raman.Name = "btn_Save_Raman"
        Me.btn_Save_Raman.Size = New System.Drawing.Size(305, 47)
        Me.btn_Save_Raman.TabIndex = 430
        Me.btn_Save_Raman.Text = "Save as new *.rama.torvatro"
        Me.btn_Save_Raman.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.TB_Comment_Raman)
        Me.Panel12.Controls.Add(Me.Label61)
        Me.Panel12.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel12.Location = New System.Drawing.Point(3, 243)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(306, 229)
        Me.Panel12.TabIndex = 429
        '
        'TB_Comment_Raman
        '
        Me.TB_Comment_Raman.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TB_Comment_Raman.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Comment_Raman.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Comment_Raman.ForeColor = System.Drawing.Color.GreenYellow
        Me.TB_Comment_Raman.Location = New System.Drawing.Point(0, 24)
        Me.TB_Comment_Raman.Multiline = True
        Me.TB_Comment_Raman.Name = "TB_Comment_Raman"
        Me.TB_Comment_Raman.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TB_Comment_Raman.Size = New System.Drawing.Size(306, 202)
        Me.TB_Comment_Raman.TabIndex = 432
        Me.TB_Comment_Raman.Text = "Comment"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label61.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label61.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label61.Location = New System.Drawing.Point(0, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(306, 19)
        Me.Label61.TabIndex = 42
        Me.Label61.Text = "Comments"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(131, 794)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 428
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.NUD_pixel_size)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Controls.Add(Me.NuD_Scale)
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.Lbl_Scale)
        Me.Panel7.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(3, 141)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(306, 96)
        Me.Panel7.TabIndex = 427
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label24.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(306, 19)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "Map Options and Parametres"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(28, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 15)
        Me.Label25.TabIndex = 426
        Me.Label25.Text = "Pixel Size [µm]:"
        '
        'Lbl_Scale
        '
        Me.Lbl_Scale.AutoSize = True
        Me.Lbl_Scale.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Scale.Location = New System.Drawing.Point(56, 34)
        Me.Lbl_Scale.Name = "Lbl_Scale"
        Me.Lbl_Scale.Size = New System.Drawing.Size(66, 15)
        Me.Lbl_Scale.TabIndex = 426
        Me.Lbl_Scale.Text = "Map Scale:"
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel45.Controls.Add(Me.Label13)
        Me.Panel45.Controls.Add(Me.TreeView_data_info)
        Me.Panel45.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel45.Location = New System.Drawing.Point(3, 3)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(306, 134)
        Me.Panel45.TabIndex = 413
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label13.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(306, 19)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Data Information"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TreeView_data_info
        '
        Me.TreeView_data_info.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_data_info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_data_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_data_info.ForeColor = System.Drawing.Color.Honeydew
        Me.TreeView_data_info.LineColor = System.Drawing.Color.Honeydew
        Me.TreeView_data_info.Location = New System.Drawing.Point(4, 25)
        Me.TreeView_data_info.Name = "TreeView_data_info"
        Me.TreeView_data_info.Size = New System.Drawing.Size(293, 102)
        Me.TreeView_data_info.TabIndex = 400
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Lbl_Anti_Spikes)
        Me.Panel1.Controls.Add(Me.Panel13)
        Me.Panel1.Controls.Add(Me.Lbl_Normalisation)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.Lbl_BkG)
        Me.Panel1.Controls.Add(Me.Panel_BkG)
        Me.Panel1.Controls.Add(Me.Btn_Prof_Plot_Treat)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(306, 503)
        Me.Panel1.TabIndex = 444
        '
        'Lbl_Anti_Spikes
        '
        Me.Lbl_Anti_Spikes.AutoSize = True
        Me.Lbl_Anti_Spikes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Anti_Spikes.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Anti_Spikes.Location = New System.Drawing.Point(16, 95)
        Me.Lbl_Anti_Spikes.Name = "Lbl_Anti_Spikes"
        Me.Lbl_Anti_Spikes.Size = New System.Drawing.Size(99, 15)
        Me.Lbl_Anti_Spikes.TabIndex = 456
        Me.Lbl_Anti_Spikes.Text = "Spike Correction"
        Me.Lbl_Anti_Spikes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label62)
        Me.Panel13.Controls.Add(Me.ComBox_Spike_Methods)
        Me.Panel13.Controls.Add(Me.NUD_Spike_Thereshold)
        Me.Panel13.Controls.Add(Me.RdB_AntiSpike_Filtre)
        Me.Panel13.Controls.Add(Me.RdB_AntiSpike_None)
        Me.Panel13.Location = New System.Drawing.Point(9, 104)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(266, 47)
        Me.Panel13.TabIndex = 455
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(134, 15)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(48, 15)
        Me.Label62.TabIndex = 458
        Me.Label62.Text = "Param.:"
        '
        'Lbl_Normalisation
        '
        Me.Lbl_Normalisation.AutoSize = True
        Me.Lbl_Normalisation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Normalisation.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Normalisation.Location = New System.Drawing.Point(16, 22)
        Me.Lbl_Normalisation.Name = "Lbl_Normalisation"
        Me.Lbl_Normalisation.Size = New System.Drawing.Size(84, 15)
        Me.Lbl_Normalisation.TabIndex = 454
        Me.Lbl_Normalisation.Text = "Normalisation"
        Me.Lbl_Normalisation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.RdB_Norm_Max_Max)
        Me.Panel9.Controls.Add(Me.RdB_Norm_Integral)
        Me.Panel9.Controls.Add(Me.NumericUpDown2)
        Me.Panel9.Controls.Add(Me.RdB_Norm_Variance)
        Me.Panel9.Controls.Add(Me.Label57)
        Me.Panel9.Controls.Add(Me.NumericUpDown5)
        Me.Panel9.Controls.Add(Me.Label58)
        Me.Panel9.Controls.Add(Me.RdB_Norm_Maxi)
        Me.Panel9.Controls.Add(Me.RdB_Norm_None)
        Me.Panel9.Location = New System.Drawing.Point(9, 31)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(266, 61)
        Me.Panel9.TabIndex = 450
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(67, 49)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(52, 15)
        Me.Label57.TabIndex = 448
        Me.Label57.Text = "Binning:"
        Me.Label57.Visible = False
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.AutoSize = True
        Me.NumericUpDown5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown5.Location = New System.Drawing.Point(84, 54)
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown5.TabIndex = 446
        Me.NumericUpDown5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown5.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(134, 43)
        Me.Label58.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 15)
        Me.Label58.TabIndex = 449
        Me.Label58.Text = "Size:"
        Me.Label58.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label38.Location = New System.Drawing.Point(16, 339)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 15)
        Me.Label38.TabIndex = 449
        Me.Label38.Text = "Smoothing"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.NUD_Smooth_Median_Filt)
        Me.Panel11.Controls.Add(Me.RdB_Smooth_Mediane)
        Me.Panel11.Controls.Add(Me.NumericUpDown3)
        Me.Panel11.Controls.Add(Me.RadioButton2)
        Me.Panel11.Controls.Add(Me.NUD_Smooth_Sav_Gol_Size)
        Me.Panel11.Controls.Add(Me.Label36)
        Me.Panel11.Controls.Add(Me.NUD_Smooth_Sav_Gol_Deg)
        Me.Panel11.Controls.Add(Me.Label37)
        Me.Panel11.Controls.Add(Me.RdB_Smooth_Sav_Gol)
        Me.Panel11.Controls.Add(Me.RdB_Smooth_None)
        Me.Panel11.Location = New System.Drawing.Point(9, 348)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(266, 149)
        Me.Panel11.TabIndex = 448
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.AutoSize = True
        Me.NumericUpDown3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown3.DecimalPlaces = 2
        Me.NumericUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown3.Location = New System.Drawing.Point(100, 64)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown3.TabIndex = 451
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Enabled = False
        Me.RadioButton2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton2.Location = New System.Drawing.Point(13, 63)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 19)
        Me.RadioButton2.TabIndex = 450
        Me.RadioButton2.Text = "Threshold"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(46, 118)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 15)
        Me.Label36.TabIndex = 448
        Me.Label36.Text = "Degree:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(158, 118)
        Me.Label37.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 15)
        Me.Label37.TabIndex = 449
        Me.Label37.Text = "Size:"
        '
        'Lbl_BkG
        '
        Me.Lbl_BkG.AutoSize = True
        Me.Lbl_BkG.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_BkG.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_BkG.Location = New System.Drawing.Point(16, 154)
        Me.Lbl_BkG.Name = "Lbl_BkG"
        Me.Lbl_BkG.Size = New System.Drawing.Size(121, 15)
        Me.Lbl_BkG.TabIndex = 447
        Me.Lbl_BkG.Text = "Base Line Correction"
        Me.Lbl_BkG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_BkG
        '
        Me.Panel_BkG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_BkG.Controls.Add(Me.NUD_BkG_Lieb_Maha_Iter)
        Me.Panel_BkG.Controls.Add(Me.Label59)
        Me.Panel_BkG.Controls.Add(Me.NUD_BkG_Lieb_Maha_Deg)
        Me.Panel_BkG.Controls.Add(Me.Label60)
        Me.Panel_BkG.Controls.Add(Me.RdB_Bkg_Lieber_Mahadevan)
        Me.Panel_BkG.Controls.Add(Me.NUD_BgK_Local_Min)
        Me.Panel_BkG.Controls.Add(Me.RdB_BkG_Local_Min)
        Me.Panel_BkG.Controls.Add(Me.NUD_BgK_Piedestal)
        Me.Panel_BkG.Controls.Add(Me.RdB_BkG_Piedestal)
        Me.Panel_BkG.Controls.Add(Me.NUD_BkG_Roll_Ball_Size)
        Me.Panel_BkG.Controls.Add(Me.Label28)
        Me.Panel_BkG.Controls.Add(Me.NUD_BkG_Roll_Ball_Bin)
        Me.Panel_BkG.Controls.Add(Me.Label31)
        Me.Panel_BkG.Controls.Add(Me.RdB_Bkg_Roll_Ball)
        Me.Panel_BkG.Controls.Add(Me.RdB_Bkg_None)
        Me.Panel_BkG.Location = New System.Drawing.Point(9, 162)
        Me.Panel_BkG.Name = "Panel_BkG"
        Me.Panel_BkG.Size = New System.Drawing.Size(266, 174)
        Me.Panel_BkG.TabIndex = 446
        '
        'NUD_BkG_Lieb_Maha_Iter
        '
        Me.NUD_BkG_Lieb_Maha_Iter.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BkG_Lieb_Maha_Iter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BkG_Lieb_Maha_Iter.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_BkG_Lieb_Maha_Iter.Location = New System.Drawing.Point(201, 104)
        Me.NUD_BkG_Lieb_Maha_Iter.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_BkG_Lieb_Maha_Iter.MaximumSize = New System.Drawing.Size(90, 0)
        Me.NUD_BkG_Lieb_Maha_Iter.Name = "NUD_BkG_Lieb_Maha_Iter"
        Me.NUD_BkG_Lieb_Maha_Iter.Size = New System.Drawing.Size(59, 20)
        Me.NUD_BkG_Lieb_Maha_Iter.TabIndex = 456
        Me.NUD_BkG_Lieb_Maha_Iter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BkG_Lieb_Maha_Iter.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(58, 107)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(35, 15)
        Me.Label59.TabIndex = 457
        Me.Label59.Text = "Deg.:"
        '
        'NUD_BkG_Lieb_Maha_Deg
        '
        Me.NUD_BkG_Lieb_Maha_Deg.AutoSize = True
        Me.NUD_BkG_Lieb_Maha_Deg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BkG_Lieb_Maha_Deg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BkG_Lieb_Maha_Deg.Location = New System.Drawing.Point(99, 104)
        Me.NUD_BkG_Lieb_Maha_Deg.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_BkG_Lieb_Maha_Deg.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_BkG_Lieb_Maha_Deg.Name = "NUD_BkG_Lieb_Maha_Deg"
        Me.NUD_BkG_Lieb_Maha_Deg.Size = New System.Drawing.Size(60, 20)
        Me.NUD_BkG_Lieb_Maha_Deg.TabIndex = 455
        Me.NUD_BkG_Lieb_Maha_Deg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BkG_Lieb_Maha_Deg.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(164, 107)
        Me.Label60.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(34, 15)
        Me.Label60.TabIndex = 458
        Me.Label60.Text = "Iter.:"
        '
        'NUD_BgK_Local_Min
        '
        Me.NUD_BgK_Local_Min.AutoSize = True
        Me.NUD_BgK_Local_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BgK_Local_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BgK_Local_Min.Location = New System.Drawing.Point(99, 31)
        Me.NUD_BgK_Local_Min.Name = "NUD_BgK_Local_Min"
        Me.NUD_BgK_Local_Min.Size = New System.Drawing.Size(70, 20)
        Me.NUD_BgK_Local_Min.TabIndex = 453
        Me.NUD_BgK_Local_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BgK_Local_Min.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'RdB_BkG_Local_Min
        '
        Me.RdB_BkG_Local_Min.AutoSize = True
        Me.RdB_BkG_Local_Min.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_BkG_Local_Min.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_BkG_Local_Min.Location = New System.Drawing.Point(13, 34)
        Me.RdB_BkG_Local_Min.Name = "RdB_BkG_Local_Min"
        Me.RdB_BkG_Local_Min.Size = New System.Drawing.Size(80, 19)
        Me.RdB_BkG_Local_Min.TabIndex = 452
        Me.RdB_BkG_Local_Min.Text = "Local Min."
        Me.RdB_BkG_Local_Min.UseVisualStyleBackColor = True
        '
        'NUD_BkG_Roll_Ball_Size
        '
        Me.NUD_BkG_Roll_Ball_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BkG_Roll_Ball_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BkG_Roll_Ball_Size.Location = New System.Drawing.Point(201, 146)
        Me.NUD_BkG_Roll_Ball_Size.MaximumSize = New System.Drawing.Size(90, 0)
        Me.NUD_BkG_Roll_Ball_Size.Name = "NUD_BkG_Roll_Ball_Size"
        Me.NUD_BkG_Roll_Ball_Size.Size = New System.Drawing.Size(59, 20)
        Me.NUD_BkG_Roll_Ball_Size.TabIndex = 447
        Me.NUD_BkG_Roll_Ball_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BkG_Roll_Ball_Size.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(41, 149)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 15)
        Me.Label28.TabIndex = 448
        Me.Label28.Text = "Binning:"
        '
        'NUD_BkG_Roll_Ball_Bin
        '
        Me.NUD_BkG_Roll_Ball_Bin.AutoSize = True
        Me.NUD_BkG_Roll_Ball_Bin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BkG_Roll_Ball_Bin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BkG_Roll_Ball_Bin.Location = New System.Drawing.Point(99, 146)
        Me.NUD_BkG_Roll_Ball_Bin.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_BkG_Roll_Ball_Bin.Name = "NUD_BkG_Roll_Ball_Bin"
        Me.NUD_BkG_Roll_Ball_Bin.Size = New System.Drawing.Size(60, 20)
        Me.NUD_BkG_Roll_Ball_Bin.TabIndex = 446
        Me.NUD_BkG_Roll_Ball_Bin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BkG_Roll_Ball_Bin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(165, 152)
        Me.Label31.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(33, 15)
        Me.Label31.TabIndex = 449
        Me.Label31.Text = "Size:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(306, 19)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Profile Treatments"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Resultats_Fit
        '
        Me.Lbl_Resultats_Fit.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Resultats_Fit.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Resultats_Fit.Location = New System.Drawing.Point(11, 803)
        Me.Lbl_Resultats_Fit.Name = "Lbl_Resultats_Fit"
        Me.Lbl_Resultats_Fit.Size = New System.Drawing.Size(289, 22)
        Me.Lbl_Resultats_Fit.TabIndex = 456
        Me.Lbl_Resultats_Fit.Text = "totototo"
        Me.Lbl_Resultats_Fit.Visible = False
        '
        'Panel_Export_CLMN
        '
        Me.Panel_Export_CLMN.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Export_CLMN.Controls.Add(Me.ChkB_Show_Line)
        Me.Panel_Export_CLMN.Controls.Add(Me.ChkB_Show_interval)
        Me.Panel_Export_CLMN.Controls.Add(Me.ChkB_Show_Fit)
        Me.Panel_Export_CLMN.Controls.Add(Me.NUD_Curve_Thickness)
        Me.Panel_Export_CLMN.Controls.Add(Me.Label56)
        Me.Panel_Export_CLMN.Controls.Add(Me.Label14)
        Me.Panel_Export_CLMN.Controls.Add(Me.Panel2)
        Me.Panel_Export_CLMN.Controls.Add(Me.Label9)
        Me.Panel_Export_CLMN.Controls.Add(Me.Panel3)
        Me.Panel_Export_CLMN.Controls.Add(Me.ChkB_Set_Max_Y)
        Me.Panel_Export_CLMN.Controls.Add(Me.Btn_Prof_Plot_Option)
        Me.Panel_Export_CLMN.Controls.Add(Me.ChkB_X_Inverse)
        Me.Panel_Export_CLMN.Controls.Add(Me.Lbl_Curve_Color)
        Me.Panel_Export_CLMN.Controls.Add(Me.Label8)
        Me.Panel_Export_CLMN.Controls.Add(Me.ChkB_Show_Sum)
        Me.Panel_Export_CLMN.Controls.Add(Me.Btn_Curve_Color)
        Me.Panel_Export_CLMN.Location = New System.Drawing.Point(3, 512)
        Me.Panel_Export_CLMN.Name = "Panel_Export_CLMN"
        Me.Panel_Export_CLMN.Size = New System.Drawing.Size(306, 285)
        Me.Panel_Export_CLMN.TabIndex = 405
        '
        'Label56
        '
        Me.Label56.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(144, 29)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(66, 15)
        Me.Label56.TabIndex = 453
        Me.Label56.Text = "Line thick.:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label14.Location = New System.Drawing.Point(16, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(162, 15)
        Me.Label14.TabIndex = 452
        Me.Label14.Text = "Derivatives: local Polynomial"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Lbl_Deriv_Neg_Color)
        Me.Panel2.Controls.Add(Me.Btn_Deriv_Neg_Color)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.NUD_Deriv_Sav_Gol_Size)
        Me.Panel2.Controls.Add(Me.Lbl_Deriv_Pos_Color)
        Me.Panel2.Controls.Add(Me.NUD_Deriv_Sav_Gol_Deg)
        Me.Panel2.Controls.Add(Me.Btn_Deriv_Pos_Color)
        Me.Panel2.Controls.Add(Me.ChkB_Plot_Deriv_Secd)
        Me.Panel2.Controls.Add(Me.ChkB_Plot_Deriv_First)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(6, 118)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(272, 97)
        Me.Panel2.TabIndex = 451
        '
        'Lbl_Deriv_Neg_Color
        '
        Me.Lbl_Deriv_Neg_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Deriv_Neg_Color.AutoSize = True
        Me.Lbl_Deriv_Neg_Color.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Deriv_Neg_Color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Deriv_Neg_Color.Location = New System.Drawing.Point(146, 68)
        Me.Lbl_Deriv_Neg_Color.Name = "Lbl_Deriv_Neg_Color"
        Me.Lbl_Deriv_Neg_Color.Size = New System.Drawing.Size(68, 15)
        Me.Lbl_Deriv_Neg_Color.TabIndex = 452
        Me.Lbl_Deriv_Neg_Color.Text = "Neg. Color:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(156, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 15)
        Me.Label5.TabIndex = 440
        Me.Label5.Text = "Size:"
        '
        'Lbl_Deriv_Pos_Color
        '
        Me.Lbl_Deriv_Pos_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Deriv_Pos_Color.AutoSize = True
        Me.Lbl_Deriv_Pos_Color.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Deriv_Pos_Color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Deriv_Pos_Color.Location = New System.Drawing.Point(150, 43)
        Me.Lbl_Deriv_Pos_Color.Name = "Lbl_Deriv_Pos_Color"
        Me.Lbl_Deriv_Pos_Color.Size = New System.Drawing.Size(64, 15)
        Me.Lbl_Deriv_Pos_Color.TabIndex = 450
        Me.Lbl_Deriv_Pos_Color.Text = "Pos. Color:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(7, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 15)
        Me.Label7.TabIndex = 430
        Me.Label7.Text = "Degree:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(16, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 15)
        Me.Label9.TabIndex = 445
        Me.Label9.Text = "Displayed Range"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Lbl_Masq_bdf_Sup)
        Me.Panel3.Controls.Add(Me.NuD_Masq_Draw_Sup)
        Me.Panel3.Controls.Add(Me.NuD_Masq_Draw_Inf)
        Me.Panel3.Controls.Add(Me.Lbl_Masq_bdf_Inf)
        Me.Panel3.Location = New System.Drawing.Point(6, 228)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(272, 49)
        Me.Panel3.TabIndex = 446
        '
        'Lbl_Masq_bdf_Sup
        '
        Me.Lbl_Masq_bdf_Sup.AutoSize = True
        Me.Lbl_Masq_bdf_Sup.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Masq_bdf_Sup.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Masq_bdf_Sup.Location = New System.Drawing.Point(160, 16)
        Me.Lbl_Masq_bdf_Sup.Name = "Lbl_Masq_bdf_Sup"
        Me.Lbl_Masq_bdf_Sup.Size = New System.Drawing.Size(22, 15)
        Me.Lbl_Masq_bdf_Sup.TabIndex = 440
        Me.Lbl_Masq_bdf_Sup.Text = "to:"
        '
        'Lbl_Masq_bdf_Inf
        '
        Me.Lbl_Masq_bdf_Inf.AutoSize = True
        Me.Lbl_Masq_bdf_Inf.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Masq_bdf_Inf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Masq_bdf_Inf.Location = New System.Drawing.Point(7, 16)
        Me.Lbl_Masq_bdf_Inf.Name = "Lbl_Masq_bdf_Inf"
        Me.Lbl_Masq_bdf_Inf.Size = New System.Drawing.Size(71, 15)
        Me.Lbl_Masq_bdf_Inf.TabIndex = 430
        Me.Lbl_Masq_bdf_Inf.Text = "Show from:"
        '
        'Lbl_Curve_Color
        '
        Me.Lbl_Curve_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Curve_Color.AutoSize = True
        Me.Lbl_Curve_Color.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Curve_Color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Curve_Color.Location = New System.Drawing.Point(10, 29)
        Me.Lbl_Curve_Color.Name = "Lbl_Curve_Color"
        Me.Lbl_Curve_Color.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Curve_Color.TabIndex = 439
        Me.Lbl_Curve_Color.Text = "Profile Color:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label8.Location = New System.Drawing.Point(0, 0)
    End Sub

End Class

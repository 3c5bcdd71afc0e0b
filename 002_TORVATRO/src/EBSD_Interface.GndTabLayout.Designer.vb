Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart13()
        Me.btn_KAM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_KAM.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_KAM.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_KAM.FlatAppearance.BorderSize = 0
        Me.btn_KAM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_KAM.Location = New System.Drawing.Point(255, 19)
        Me.btn_KAM.Name = "btn_KAM"
        Me.btn_KAM.Size = New System.Drawing.Size(24, 66)
        Me.btn_KAM.TabIndex = 481
        Me.btn_KAM.UseVisualStyleBackColor = False
        '
        'lbl_KAM
        '
        Me.lbl_KAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_KAM.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_KAM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_KAM.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_KAM.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_KAM.Location = New System.Drawing.Point(0, 0)
        Me.lbl_KAM.Name = "lbl_KAM"
        Me.lbl_KAM.Size = New System.Drawing.Size(279, 19)
        Me.lbl_KAM.TabIndex = 42
        Me.lbl_KAM.Text = "K.A.M."
        '
        'NUD_KAM_size
        '
        Me.NUD_KAM_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_KAM_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_KAM_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_KAM_size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_KAM_size.Location = New System.Drawing.Point(92, 27)
        Me.NUD_KAM_size.Maximum = New Decimal(New Integer() {21, 0, 0, 0})
        Me.NUD_KAM_size.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_KAM_size.Name = "NUD_KAM_size"
        Me.NUD_KAM_size.Size = New System.Drawing.Size(58, 20)
        Me.NUD_KAM_size.TabIndex = 128
        Me.NUD_KAM_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_KAM_size.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.BackColor = System.Drawing.Color.Transparent
        Me.Label263.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label263.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label263.Location = New System.Drawing.Point(12, 28)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(73, 15)
        Me.Label263.TabIndex = 129
        Me.Label263.Text = "Kernel Size:"
        '
        'Panel_GRinT_Plot_options
        '
        Me.Panel_GRinT_Plot_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.btn_redraw_grint)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.NUD_CBSmoothLevel_Gint)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Lbl_GRinT_Plot_options)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.btn_desointcompo_colorbar)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.ComboBoxColoringBGInt)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.btn_desoint_colorbar)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label89)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label117)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.CB_show_phase_grain)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label137)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label90)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label41)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.NUD_show_phase_grain)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.btn_showGB_grainint)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.CB_GB_Int)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label84)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.TBMinPlot)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label83)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.btn_show_phase_grain)
        Me.Panel_GRinT_Plot_options.Controls.Add(Me.Label81)
        Me.Panel_GRinT_Plot_options.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_GRinT_Plot_options.Location = New System.Drawing.Point(3, 520)
        Me.Panel_GRinT_Plot_options.Name = "Panel_GRinT_Plot_options"
        Me.Panel_GRinT_Plot_options.Size = New System.Drawing.Size(279, 202)
        Me.Panel_GRinT_Plot_options.TabIndex = 385
        '
        'NUD_CBSmoothLevel_Gint
        '
        Me.NUD_CBSmoothLevel_Gint.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CBSmoothLevel_Gint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CBSmoothLevel_Gint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CBSmoothLevel_Gint.Location = New System.Drawing.Point(119, 62)
        Me.NUD_CBSmoothLevel_Gint.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_CBSmoothLevel_Gint.Name = "NUD_CBSmoothLevel_Gint"
        Me.NUD_CBSmoothLevel_Gint.Size = New System.Drawing.Size(108, 20)
        Me.NUD_CBSmoothLevel_Gint.TabIndex = 154
        Me.NUD_CBSmoothLevel_Gint.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CBSmoothLevel_Gint.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_GRinT_Plot_options
        '
        Me.Lbl_GRinT_Plot_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_GRinT_Plot_options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_GRinT_Plot_options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_GRinT_Plot_options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_GRinT_Plot_options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_GRinT_Plot_options.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_GRinT_Plot_options.Name = "Lbl_GRinT_Plot_options"
        Me.Lbl_GRinT_Plot_options.Size = New System.Drawing.Size(279, 19)
        Me.Lbl_GRinT_Plot_options.TabIndex = 42
        Me.Lbl_GRinT_Plot_options.Text = "Plotting Options"
        '
        'btn_desointcompo_colorbar
        '
        Me.btn_desointcompo_colorbar.Location = New System.Drawing.Point(60, 172)
        Me.btn_desointcompo_colorbar.Name = "btn_desointcompo_colorbar"
        Me.btn_desointcompo_colorbar.Size = New System.Drawing.Size(177, 19)
        Me.btn_desointcompo_colorbar.TabIndex = 152
        Me.btn_desointcompo_colorbar.UseVisualStyleBackColor = True
        '
        'ComboBoxColoringBGInt
        '
        Me.ComboBoxColoringBGInt.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringBGInt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringBGInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringBGInt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringBGInt.FormattingEnabled = True
        Me.ComboBoxColoringBGInt.Items.AddRange(New Object() {"Band Contrast", "Band Slope", "M. A. D.", "Custom Color..."})
        Me.ComboBoxColoringBGInt.Location = New System.Drawing.Point(119, 89)
        Me.ComboBoxColoringBGInt.Name = "ComboBoxColoringBGInt"
        Me.ComboBoxColoringBGInt.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringBGInt.TabIndex = 116
        '
        'btn_desoint_colorbar
        '
        Me.btn_desoint_colorbar.Location = New System.Drawing.Point(60, 147)
        Me.btn_desoint_colorbar.Name = "btn_desoint_colorbar"
        Me.btn_desoint_colorbar.Size = New System.Drawing.Size(177, 19)
        Me.btn_desoint_colorbar.TabIndex = 153
        Me.btn_desoint_colorbar.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label89.Location = New System.Drawing.Point(18, 34)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(85, 15)
        Me.Label89.TabIndex = 109
        Me.Label89.Text = "Plot only from"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label117.Location = New System.Drawing.Point(7, 173)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(49, 15)
        Me.Label117.TabIndex = 150
        Me.Label117.Text = "Compo."
        '
        'CB_show_phase_grain
        '
        Me.CB_show_phase_grain.AutoSize = True
        Me.CB_show_phase_grain.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_phase_grain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_phase_grain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_phase_grain.Location = New System.Drawing.Point(13, 120)
        Me.CB_show_phase_grain.Name = "CB_show_phase_grain"
        Me.CB_show_phase_grain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_show_phase_grain.Size = New System.Drawing.Size(92, 19)
        Me.CB_show_phase_grain.TabIndex = 139
        Me.CB_show_phase_grain.Text = "Show Phase"
        Me.CB_show_phase_grain.UseVisualStyleBackColor = False
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        Me.Label137.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label137.Location = New System.Drawing.Point(18, 148)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(38, 15)
        Me.Label137.TabIndex = 151
        Me.Label137.Text = "Disor."
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label90.Location = New System.Drawing.Point(148, 35)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(77, 15)
        Me.Label90.TabIndex = 108
        Me.Label90.Text = "% of the max"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(168, 207)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 15)
        Me.Label41.TabIndex = 144
        Me.Label41.Text = "in"
        '
        'NUD_show_phase_grain
        '
        Me.NUD_show_phase_grain.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_show_phase_grain.Enabled = False
        Me.NUD_show_phase_grain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_show_phase_grain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_show_phase_grain.Location = New System.Drawing.Point(105, 119)
        Me.NUD_show_phase_grain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_show_phase_grain.Name = "NUD_show_phase_grain"
        Me.NUD_show_phase_grain.Size = New System.Drawing.Size(40, 20)
        Me.NUD_show_phase_grain.TabIndex = 140
        Me.NUD_show_phase_grain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_show_phase_grain.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_showGB_grainint
        '
        Me.btn_showGB_grainint.BackColor = System.Drawing.Color.Black
        Me.btn_showGB_grainint.Location = New System.Drawing.Point(188, 207)
        Me.btn_showGB_grainint.Name = "btn_showGB_grainint"
        Me.btn_showGB_grainint.Size = New System.Drawing.Size(36, 16)
        Me.btn_showGB_grainint.TabIndex = 145
        Me.btn_showGB_grainint.UseVisualStyleBackColor = False
        '
        'CB_GB_Int
        '
        Me.CB_GB_Int.AutoSize = True
        Me.CB_GB_Int.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_Int.Checked = True
        Me.CB_GB_Int.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_Int.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_Int.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_Int.Location = New System.Drawing.Point(21, 206)
        Me.CB_GB_Int.Name = "CB_GB_Int"
        Me.CB_GB_Int.Size = New System.Drawing.Size(145, 19)
        Me.CB_GB_Int.TabIndex = 120
        Me.CB_GB_Int.Text = "Add Grain Boundaries"
        Me.CB_GB_Int.UseVisualStyleBackColor = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label84.Location = New System.Drawing.Point(14, 65)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(100, 15)
        Me.Label84.TabIndex = 118
        Me.Label84.Text = "Smoothing level:"
        '
        'TBMinPlot
        '
        Me.TBMinPlot.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBMinPlot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBMinPlot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBMinPlot.Location = New System.Drawing.Point(109, 32)
        Me.TBMinPlot.Name = "TBMinPlot"
        Me.TBMinPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TBMinPlot.Size = New System.Drawing.Size(33, 20)
        Me.TBMinPlot.TabIndex = 107
        Me.TBMinPlot.Text = "0"
        Me.TBMinPlot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label83.Location = New System.Drawing.Point(34, 92)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(80, 15)
        Me.Label83.TabIndex = 83
        Me.Label83.Text = "Bgd coloring:"
        '
        'btn_show_phase_grain
        '
        Me.btn_show_phase_grain.BackColor = System.Drawing.Color.Red
        Me.btn_show_phase_grain.Enabled = False
        Me.btn_show_phase_grain.Location = New System.Drawing.Point(180, 122)
        Me.btn_show_phase_grain.Name = "btn_show_phase_grain"
        Me.btn_show_phase_grain.Size = New System.Drawing.Size(36, 16)
        Me.btn_show_phase_grain.TabIndex = 141
        Me.btn_show_phase_grain.UseVisualStyleBackColor = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label81.Location = New System.Drawing.Point(160, 122)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(17, 15)
        Me.Label81.TabIndex = 143
        Me.Label81.Text = "in"
        '
        'GND
        '
        Me.GND.AutoScroll = True
        Me.GND.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.GND.Controls.Add(Me.FlowLayoutPanel2)
        Me.GND.Location = New System.Drawing.Point(4, 22)
        Me.GND.Margin = New System.Windows.Forms.Padding(0)
        Me.GND.Name = "GND"
        Me.GND.Size = New System.Drawing.Size(304, 866)
        Me.GND.TabIndex = 11
        Me.GND.Text = "G.N.D."
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_EBSD_GND_Calparam)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_EBSD_GND_plot_opt)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_EBSD_GND_WBV)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_EBSD_GND_3D)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(285, 805)
        Me.FlowLayoutPanel2.TabIndex = 411
        '
        'Panel_EBSD_GND_Calparam
        '
        Me.Panel_EBSD_GND_Calparam.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.btn_gnd)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.CB_GND_Below)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.label_EBSD_GND_Calparam)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.NUD_Burgers_vector)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.NUD_refstep)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.NUD_MaxAngleGND)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.Label96)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.NUD_MinAngleGND)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.NUD_belowval)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.CB_GND_GND)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.CB_Use_Step)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.Label65)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.CB_Burgers_vector)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.Label107)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.CB_GND_refstep)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.CB_CRYSTAL_GND)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.CB_GND_all_Compo)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.NUD_below)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.Label100)
        Me.Panel_EBSD_GND_Calparam.Controls.Add(Me.NUD_GND_colorbar_factor)
        Me.Panel_EBSD_GND_Calparam.Location = New System.Drawing.Point(3, 3)
        Me.Panel_EBSD_GND_Calparam.Name = "Panel_EBSD_GND_Calparam"
        Me.Panel_EBSD_GND_Calparam.Size = New System.Drawing.Size(279, 243)
        Me.Panel_EBSD_GND_Calparam.TabIndex = 382
        '
        'CB_GND_Below
        '
        Me.CB_GND_Below.AutoSize = True
        Me.CB_GND_Below.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_Below.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_Below.Location = New System.Drawing.Point(14, 148)
        Me.CB_GND_Below.Name = "CB_GND_Below"
        Me.CB_GND_Below.Size = New System.Drawing.Size(61, 19)
        Me.CB_GND_Below.TabIndex = 4
        Me.CB_GND_Below.Text = "Below"
        Me.CB_GND_Below.UseVisualStyleBackColor = True
        '
        'label_EBSD_GND_Calparam
        '
        Me.label_EBSD_GND_Calparam.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_EBSD_GND_Calparam.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_EBSD_GND_Calparam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_EBSD_GND_Calparam.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_EBSD_GND_Calparam.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_EBSD_GND_Calparam.Location = New System.Drawing.Point(0, 0)
        Me.label_EBSD_GND_Calparam.Name = "label_EBSD_GND_Calparam"
        Me.label_EBSD_GND_Calparam.Size = New System.Drawing.Size(279, 19)
        Me.label_EBSD_GND_Calparam.TabIndex = 42
        Me.label_EBSD_GND_Calparam.Text = "Calculation Parameters"
        '
        'NUD_Burgers_vector
        '
        Me.NUD_Burgers_vector.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Burgers_vector.DecimalPlaces = 4
        Me.NUD_Burgers_vector.Enabled = False
        Me.NUD_Burgers_vector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Burgers_vector.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Burgers_vector.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Burgers_vector.Location = New System.Drawing.Point(150, 198)
        Me.NUD_Burgers_vector.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Burgers_vector.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Burgers_vector.Name = "NUD_Burgers_vector"
        Me.NUD_Burgers_vector.Size = New System.Drawing.Size(89, 20)
        Me.NUD_Burgers_vector.TabIndex = 143
        Me.NUD_Burgers_vector.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Burgers_vector.Value = New Decimal(New Integer() {2555, 0, 0, 196608})
        '
        'NUD_refstep
        '
        Me.NUD_refstep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_refstep.DecimalPlaces = 4
        Me.NUD_refstep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_refstep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_refstep.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_refstep.Location = New System.Drawing.Point(158, 119)
        Me.NUD_refstep.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_refstep.Minimum = New Decimal(New Integer() {1, 0, 0, 1179648})
        Me.NUD_refstep.Name = "NUD_refstep"
        Me.NUD_refstep.Size = New System.Drawing.Size(77, 20)
        Me.NUD_refstep.TabIndex = 143
        Me.NUD_refstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_refstep.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'NUD_MaxAngleGND
        '
        Me.NUD_MaxAngleGND.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxAngleGND.DecimalPlaces = 1
        Me.NUD_MaxAngleGND.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxAngleGND.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxAngleGND.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MaxAngleGND.Location = New System.Drawing.Point(178, 27)
        Me.NUD_MaxAngleGND.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxAngleGND.Name = "NUD_MaxAngleGND"
        Me.NUD_MaxAngleGND.Size = New System.Drawing.Size(61, 20)
        Me.NUD_MaxAngleGND.TabIndex = 144
        Me.NUD_MaxAngleGND.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxAngleGND.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label96.Location = New System.Drawing.Point(170, 171)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(61, 15)
        Me.Label96.TabIndex = 140
        Me.Label96.Text = "on ||GND||"
        '
        'NUD_MinAngleGND
        '
        Me.NUD_MinAngleGND.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinAngleGND.DecimalPlaces = 1
        Me.NUD_MinAngleGND.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinAngleGND.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinAngleGND.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MinAngleGND.Location = New System.Drawing.Point(92, 22)
        Me.NUD_MinAngleGND.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MinAngleGND.Name = "NUD_MinAngleGND"
        Me.NUD_MinAngleGND.Size = New System.Drawing.Size(50, 20)
        Me.NUD_MinAngleGND.TabIndex = 143
        Me.NUD_MinAngleGND.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MinAngleGND.Visible = False
        '
        'NUD_belowval
        '
        Me.NUD_belowval.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_belowval.DecimalPlaces = 5
        Me.NUD_belowval.Enabled = False
        Me.NUD_belowval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_belowval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_belowval.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_belowval.Location = New System.Drawing.Point(77, 169)
        Me.NUD_belowval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_belowval.Name = "NUD_belowval"
        Me.NUD_belowval.Size = New System.Drawing.Size(87, 20)
        Me.NUD_belowval.TabIndex = 128
        Me.NUD_belowval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_belowval.Value = New Decimal(New Integer() {1, 0, 0, 262144})
        '
        'CB_GND_GND
        '
        Me.CB_GND_GND.AutoSize = True
        Me.CB_GND_GND.BackColor = System.Drawing.Color.Transparent
        Me.CB_GND_GND.Checked = True
        Me.CB_GND_GND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GND_GND.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_GND.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_GND.Location = New System.Drawing.Point(14, 52)
        Me.CB_GND_GND.Name = "CB_GND_GND"
        Me.CB_GND_GND.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GND_GND.Size = New System.Drawing.Size(118, 19)
        Me.CB_GND_GND.TabIndex = 123
        Me.CB_GND_GND.Text = "Plot G.N.D. norm"
        Me.CB_GND_GND.UseVisualStyleBackColor = False
        '
        'CB_Use_Step
        '
        Me.CB_Use_Step.AutoSize = True
        Me.CB_Use_Step.BackColor = System.Drawing.Color.Transparent
        Me.CB_Use_Step.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Use_Step.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Use_Step.Location = New System.Drawing.Point(14, 221)
        Me.CB_Use_Step.Name = "CB_Use_Step"
        Me.CB_Use_Step.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Use_Step.Size = New System.Drawing.Size(122, 19)
        Me.CB_Use_Step.TabIndex = 123
        Me.CB_Use_Step.Text = "Use Pixel Surface"
        Me.CB_Use_Step.UseVisualStyleBackColor = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(147, 57)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(93, 15)
        Me.Label65.TabIndex = 82
        Me.Label65.Text = "Colorbar factor:"
        Me.Label65.Visible = False
        '
        'CB_Burgers_vector
        '
        Me.CB_Burgers_vector.AutoSize = True
        Me.CB_Burgers_vector.BackColor = System.Drawing.Color.Transparent
        Me.CB_Burgers_vector.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Burgers_vector.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Burgers_vector.Location = New System.Drawing.Point(14, 198)
        Me.CB_Burgers_vector.Name = "CB_Burgers_vector"
        Me.CB_Burgers_vector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Burgers_vector.Size = New System.Drawing.Size(134, 19)
        Me.CB_Burgers_vector.TabIndex = 123
        Me.CB_Burgers_vector.Text = "Use Burgers V. (A°):"
        Me.CB_Burgers_vector.UseVisualStyleBackColor = False
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label107.Location = New System.Drawing.Point(5, 30)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(169, 15)
        Me.Label107.TabIndex = 86
        Me.Label107.Text = " Max Disorientation Angle (°):"
        '
        'CB_GND_refstep
        '
        Me.CB_GND_refstep.AutoSize = True
        Me.CB_GND_refstep.BackColor = System.Drawing.Color.Transparent
        Me.CB_GND_refstep.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_refstep.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_refstep.Location = New System.Drawing.Point(14, 119)
        Me.CB_GND_refstep.Name = "CB_GND_refstep"
        Me.CB_GND_refstep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GND_refstep.Size = New System.Drawing.Size(140, 19)
        Me.CB_GND_refstep.TabIndex = 123
        Me.CB_GND_refstep.Text = "Use Reference Step:"
        Me.CB_GND_refstep.UseVisualStyleBackColor = False
        '
        'CB_CRYSTAL_GND
        '
        Me.CB_CRYSTAL_GND.AutoSize = True
        Me.CB_CRYSTAL_GND.BackColor = System.Drawing.Color.Transparent
        Me.CB_CRYSTAL_GND.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CRYSTAL_GND.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CRYSTAL_GND.Location = New System.Drawing.Point(14, 92)
        Me.CB_CRYSTAL_GND.Name = "CB_CRYSTAL_GND"
        Me.CB_CRYSTAL_GND.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_CRYSTAL_GND.Size = New System.Drawing.Size(184, 19)
        Me.CB_CRYSTAL_GND.TabIndex = 123
        Me.CB_CRYSTAL_GND.Text = "Plot G.N.D. in Crystal Ref Sys."
        Me.CB_CRYSTAL_GND.UseVisualStyleBackColor = False
        '
        'CB_GND_all_Compo
        '
        Me.CB_GND_all_Compo.AutoSize = True
        Me.CB_GND_all_Compo.BackColor = System.Drawing.Color.Transparent
        Me.CB_GND_all_Compo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_all_Compo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_all_Compo.Location = New System.Drawing.Point(14, 72)
        Me.CB_GND_all_Compo.Name = "CB_GND_all_Compo"
        Me.CB_GND_all_Compo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GND_all_Compo.Size = New System.Drawing.Size(186, 19)
        Me.CB_GND_all_Compo.TabIndex = 123
        Me.CB_GND_all_Compo.Text = "Plot Nye Tensor Components"
        Me.CB_GND_all_Compo.UseVisualStyleBackColor = False
        '
        'NUD_below
        '
        Me.NUD_below.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_below.DecimalPlaces = 2
        Me.NUD_below.Enabled = False
        Me.NUD_below.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_below.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_below.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_below.Location = New System.Drawing.Point(77, 146)
        Me.NUD_below.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_below.Name = "NUD_below"
        Me.NUD_below.Size = New System.Drawing.Size(87, 20)
        Me.NUD_below.TabIndex = 128
        Me.NUD_below.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_below.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label100.Location = New System.Drawing.Point(170, 149)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(55, 15)
        Me.Label100.TabIndex = 140
        Me.Label100.Text = "(°) affect"
        '
        'NUD_GND_colorbar_factor
        '
        Me.NUD_GND_colorbar_factor.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GND_colorbar_factor.DecimalPlaces = 2
        Me.NUD_GND_colorbar_factor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GND_colorbar_factor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GND_colorbar_factor.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_GND_colorbar_factor.Location = New System.Drawing.Point(184, 75)
        Me.NUD_GND_colorbar_factor.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_GND_colorbar_factor.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_GND_colorbar_factor.Name = "NUD_GND_colorbar_factor"
        Me.NUD_GND_colorbar_factor.Size = New System.Drawing.Size(56, 20)
        Me.NUD_GND_colorbar_factor.TabIndex = 133
        Me.NUD_GND_colorbar_factor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GND_colorbar_factor.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_GND_colorbar_factor.Visible = False
        '
        'Panel_EBSD_GND_plot_opt
        '
        Me.Panel_EBSD_GND_plot_opt.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.CB_colorbar_phases_GND)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.CB_GND_Log_Scale)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.TB_gnd_nor_min)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.TB_gnd_nor_max)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.TB_gnd_aij_max)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.TB_gnd_aij_min)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.btn_redraw_GND)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.btn_GNDaij_colorbar)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.btn_normGND_colorbar)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.label_EBSD_GND_plot_opt)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label288)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.CB_phase_color)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label106)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.lbl_aij)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.NUD_SmoothLevelGND)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.NUD_phase_color)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label341)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label97)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label108)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label287)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.CB_GB_GND)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.CB_GND_custom_scale)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label325)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.Label101)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.btn_tallaza_color_GND)
        Me.Panel_EBSD_GND_plot_opt.Controls.Add(Me.btn_phase_color)
        Me.Panel_EBSD_GND_plot_opt.Location = New System.Drawing.Point(3, 252)
        Me.Panel_EBSD_GND_plot_opt.Name = "Panel_EBSD_GND_plot_opt"
        Me.Panel_EBSD_GND_plot_opt.Size = New System.Drawing.Size(279, 218)
        Me.Panel_EBSD_GND_plot_opt.TabIndex = 409
        '
        'CB_colorbar_phases_GND
        '
        Me.CB_colorbar_phases_GND.AutoSize = True
        Me.CB_colorbar_phases_GND.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbar_phases_GND.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_colorbar_phases_GND.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorbar_phases_GND.Location = New System.Drawing.Point(6, 169)
        Me.CB_colorbar_phases_GND.Name = "CB_colorbar_phases_GND"
        Me.CB_colorbar_phases_GND.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_colorbar_phases_GND.Size = New System.Drawing.Size(244, 19)
        Me.CB_colorbar_phases_GND.TabIndex = 153
        Me.CB_colorbar_phases_GND.Text = "Use Phasis Colorbars (see ""Phases"" Tab)"
        Me.CB_colorbar_phases_GND.UseVisualStyleBackColor = False
        '
        'CB_GND_Log_Scale
        '
        Me.CB_GND_Log_Scale.AutoSize = True
        Me.CB_GND_Log_Scale.BackColor = System.Drawing.Color.Transparent
        Me.CB_GND_Log_Scale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_Log_Scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_Log_Scale.Location = New System.Drawing.Point(144, 27)
        Me.CB_GND_Log_Scale.Name = "CB_GND_Log_Scale"
        Me.CB_GND_Log_Scale.Size = New System.Drawing.Size(76, 19)
        Me.CB_GND_Log_Scale.TabIndex = 152
        Me.CB_GND_Log_Scale.Text = "Log scale"
        Me.CB_GND_Log_Scale.UseVisualStyleBackColor = False
        '
        'TB_gnd_nor_min
        '
        Me.TB_gnd_nor_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_gnd_nor_min.Enabled = False
        Me.TB_gnd_nor_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_gnd_nor_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_gnd_nor_min.Location = New System.Drawing.Point(57, 63)
        Me.TB_gnd_nor_min.Name = "TB_gnd_nor_min"
        Me.TB_gnd_nor_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_gnd_nor_min.TabIndex = 151
        Me.TB_gnd_nor_min.Text = "2.55e16"
        Me.TB_gnd_nor_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_gnd_nor_max
        '
        Me.TB_gnd_nor_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_gnd_nor_max.Enabled = False
        Me.TB_gnd_nor_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_gnd_nor_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_gnd_nor_max.Location = New System.Drawing.Point(138, 63)
        Me.TB_gnd_nor_max.Name = "TB_gnd_nor_max"
        Me.TB_gnd_nor_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_gnd_nor_max.TabIndex = 151
        Me.TB_gnd_nor_max.Text = "2.55e16"
        Me.TB_gnd_nor_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_gnd_aij_max
        '
        Me.TB_gnd_aij_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_gnd_aij_max.Enabled = False
        Me.TB_gnd_aij_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_gnd_aij_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_gnd_aij_max.Location = New System.Drawing.Point(138, 89)
        Me.TB_gnd_aij_max.Name = "TB_gnd_aij_max"
        Me.TB_gnd_aij_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_gnd_aij_max.TabIndex = 151
        Me.TB_gnd_aij_max.Text = "2.55e16"
        Me.TB_gnd_aij_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_gnd_aij_min
        '
        Me.TB_gnd_aij_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_gnd_aij_min.Enabled = False
        Me.TB_gnd_aij_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_gnd_aij_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_gnd_aij_min.Location = New System.Drawing.Point(57, 89)
        Me.TB_gnd_aij_min.Name = "TB_gnd_aij_min"
        Me.TB_gnd_aij_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_gnd_aij_min.TabIndex = 151
        Me.TB_gnd_aij_min.Text = "2.55e16"
        Me.TB_gnd_aij_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_GNDaij_colorbar
        '
        Me.btn_GNDaij_colorbar.Location = New System.Drawing.Point(85, 144)
        Me.btn_GNDaij_colorbar.Name = "btn_GNDaij_colorbar"
        Me.btn_GNDaij_colorbar.Size = New System.Drawing.Size(153, 19)
        Me.btn_GNDaij_colorbar.TabIndex = 149
        Me.btn_GNDaij_colorbar.UseVisualStyleBackColor = True
        '
        'btn_normGND_colorbar
        '
        Me.btn_normGND_colorbar.Location = New System.Drawing.Point(85, 119)
        Me.btn_normGND_colorbar.Name = "btn_normGND_colorbar"
        Me.btn_normGND_colorbar.Size = New System.Drawing.Size(153, 19)
        Me.btn_normGND_colorbar.TabIndex = 149
        Me.btn_normGND_colorbar.UseVisualStyleBackColor = True
        '
        'label_EBSD_GND_plot_opt
        '
        Me.label_EBSD_GND_plot_opt.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_EBSD_GND_plot_opt.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_EBSD_GND_plot_opt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_EBSD_GND_plot_opt.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_EBSD_GND_plot_opt.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_EBSD_GND_plot_opt.Location = New System.Drawing.Point(0, 0)
        Me.label_EBSD_GND_plot_opt.Name = "label_EBSD_GND_plot_opt"
        Me.label_EBSD_GND_plot_opt.Size = New System.Drawing.Size(279, 19)
        Me.label_EBSD_GND_plot_opt.TabIndex = 42
        Me.label_EBSD_GND_plot_opt.Text = "Plotting Options"
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label288.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label288.Location = New System.Drawing.Point(82, 45)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(31, 15)
        Me.Label288.TabIndex = 147
        Me.Label288.Text = "Min "
        '
        'CB_phase_color
        '
        Me.CB_phase_color.AutoSize = True
        Me.CB_phase_color.BackColor = System.Drawing.Color.Transparent
        Me.CB_phase_color.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_phase_color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_phase_color.Location = New System.Drawing.Point(16, 254)
        Me.CB_phase_color.Name = "CB_phase_color"
        Me.CB_phase_color.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_phase_color.Size = New System.Drawing.Size(92, 19)
        Me.CB_phase_color.TabIndex = 132
        Me.CB_phase_color.Text = "Show Phase"
        Me.CB_phase_color.UseVisualStyleBackColor = False
        Me.CB_phase_color.Visible = False
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label106.Location = New System.Drawing.Point(32, 195)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(100, 15)
        Me.Label106.TabIndex = 118
        Me.Label106.Text = "Smoothing level:"
        '
        'lbl_aij
        '
        Me.lbl_aij.AutoSize = True
        Me.lbl_aij.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_aij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_aij.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_aij.Location = New System.Drawing.Point(29, 91)
        Me.lbl_aij.Name = "lbl_aij"
        Me.lbl_aij.Size = New System.Drawing.Size(19, 15)
        Me.lbl_aij.TabIndex = 148
        Me.lbl_aij.Text = "aij"
        '
        'NUD_SmoothLevelGND
        '
        Me.NUD_SmoothLevelGND.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SmoothLevelGND.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SmoothLevelGND.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SmoothLevelGND.Location = New System.Drawing.Point(138, 194)
        Me.NUD_SmoothLevelGND.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SmoothLevelGND.Name = "NUD_SmoothLevelGND"
        Me.NUD_SmoothLevelGND.Size = New System.Drawing.Size(49, 20)
        Me.NUD_SmoothLevelGND.TabIndex = 133
        Me.NUD_SmoothLevelGND.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SmoothLevelGND.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_phase_color
        '
        Me.NUD_phase_color.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_color.Enabled = False
        Me.NUD_phase_color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_color.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_color.Location = New System.Drawing.Point(111, 253)
        Me.NUD_phase_color.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_color.Name = "NUD_phase_color"
        Me.NUD_phase_color.Size = New System.Drawing.Size(49, 20)
        Me.NUD_phase_color.TabIndex = 133
        Me.NUD_phase_color.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_color.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_color.Visible = False
        '
        'Label341
        '
        Me.Label341.AutoSize = True
        Me.Label341.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label341.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label341.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label341.Location = New System.Drawing.Point(28, 66)
        Me.Label341.Name = "Label341"
        Me.Label341.Size = New System.Drawing.Size(25, 15)
        Me.Label341.TabIndex = 147
        Me.Label341.Text = "||a||"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(12, 145)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(69, 15)
        Me.Label97.TabIndex = 82
        Me.Label97.Text = "Colorbar aij"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label108.Location = New System.Drawing.Point(6, 120)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(75, 15)
        Me.Label108.TabIndex = 82
        Me.Label108.Text = "Colorbar ||a||"
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label287.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label287.Location = New System.Drawing.Point(163, 45)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(31, 15)
        Me.Label287.TabIndex = 148
        Me.Label287.Text = "Max"
        '
        'CB_GB_GND
        '
        Me.CB_GB_GND.AutoSize = True
        Me.CB_GB_GND.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_GND.Checked = True
        Me.CB_GB_GND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_GND.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_GND.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_GND.Location = New System.Drawing.Point(30, 277)
        Me.CB_GB_GND.Name = "CB_GB_GND"
        Me.CB_GB_GND.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GB_GND.Size = New System.Drawing.Size(145, 19)
        Me.CB_GB_GND.TabIndex = 123
        Me.CB_GB_GND.Text = "Add Grain Boundaries"
        Me.CB_GB_GND.UseVisualStyleBackColor = False
        Me.CB_GB_GND.Visible = False
        '
        'CB_GND_custom_scale
        '
        Me.CB_GND_custom_scale.AutoSize = True
        Me.CB_GND_custom_scale.BackColor = System.Drawing.Color.Transparent
        Me.CB_GND_custom_scale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_custom_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_custom_scale.Location = New System.Drawing.Point(12, 27)
        Me.CB_GND_custom_scale.Name = "CB_GND_custom_scale"
        Me.CB_GND_custom_scale.Size = New System.Drawing.Size(128, 19)
        Me.CB_GND_custom_scale.TabIndex = 123
        Me.CB_GND_custom_scale.Text = "Custom Scale GND"
        Me.CB_GND_custom_scale.UseVisualStyleBackColor = False
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.BackColor = System.Drawing.Color.Transparent
        Me.Label325.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label325.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label325.Location = New System.Drawing.Point(174, 278)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(17, 15)
        Me.Label325.TabIndex = 134
        Me.Label325.Text = "in"
        Me.Label325.Visible = False
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label101.Location = New System.Drawing.Point(168, 256)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(17, 15)
        Me.Label101.TabIndex = 134
        Me.Label101.Text = "in"
        Me.Label101.Visible = False
        '
        'btn_tallaza_color_GND
        '
        Me.btn_tallaza_color_GND.BackColor = System.Drawing.Color.White
        Me.btn_tallaza_color_GND.Location = New System.Drawing.Point(194, 278)
        Me.btn_tallaza_color_GND.Name = "btn_tallaza_color_GND"
        Me.btn_tallaza_color_GND.Size = New System.Drawing.Size(36, 16)
        Me.btn_tallaza_color_GND.TabIndex = 136
        Me.btn_tallaza_color_GND.UseVisualStyleBackColor = False
        Me.btn_tallaza_color_GND.Visible = False
        '
        'btn_phase_color
        '
        Me.btn_phase_color.BackColor = System.Drawing.Color.Red
        Me.btn_phase_color.Location = New System.Drawing.Point(186, 256)
        Me.btn_phase_color.Name = "btn_phase_color"
        Me.btn_phase_color.Size = New System.Drawing.Size(36, 16)
        Me.btn_phase_color.TabIndex = 136
        Me.btn_phase_color.UseVisualStyleBackColor = False
        Me.btn_phase_color.Visible = False
        '
        'Panel_EBSD_GND_WBV
        '
        Me.Panel_EBSD_GND_WBV.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Button11)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Label114)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.NUD_WBV_circuit)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.NUD_WBV_nz)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.NUD_WBV_nx)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.NUD_WBV_ny)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.RB_WBV_Z)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.RB_WBV_Y)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.RB_WBV_X)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Label113)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.CB_WBV_plot_WBV_mag)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Label257)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.CB_WBV_plot_WBV_dir)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Panel11)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.CB_WBV_plot_WBV_IPF)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Panel2)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.CB_WBV_plot_WBV_arrows)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Panel_WBV_arrow_size)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.btn_WBV)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Button8)
        Me.Panel_EBSD_GND_WBV.Controls.Add(Me.Label_EBSD_GND_WBV)
        Me.Panel_EBSD_GND_WBV.Location = New System.Drawing.Point(3, 476)
        Me.Panel_EBSD_GND_WBV.Name = "Panel_EBSD_GND_WBV"
        Me.Panel_EBSD_GND_WBV.Size = New System.Drawing.Size(279, 335)
        Me.Panel_EBSD_GND_WBV.TabIndex = 411
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(210, 18)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(40, 23)
        Me.Button11.TabIndex = 420
        Me.Button11.Text = "Button11"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label114.Location = New System.Drawing.Point(11, 76)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(164, 15)
        Me.Label114.TabIndex = 418
        Me.Label114.Text = "Burgers Circuit Size (Pixels):"
        '
        'NUD_WBV_circuit
        '
        Me.NUD_WBV_circuit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_WBV_circuit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_WBV_circuit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_WBV_circuit.Location = New System.Drawing.Point(178, 75)
        Me.NUD_WBV_circuit.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_WBV_circuit.Name = "NUD_WBV_circuit"
        Me.NUD_WBV_circuit.Size = New System.Drawing.Size(68, 20)
        Me.NUD_WBV_circuit.TabIndex = 419
        Me.NUD_WBV_circuit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_WBV_circuit.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_WBV_nz
        '
        Me.NUD_WBV_nz.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_WBV_nz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_WBV_nz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_WBV_nz.Location = New System.Drawing.Point(199, 47)
        Me.NUD_WBV_nz.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_WBV_nz.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_WBV_nz.Name = "NUD_WBV_nz"
        Me.NUD_WBV_nz.Size = New System.Drawing.Size(47, 20)
        Me.NUD_WBV_nz.TabIndex = 417
        Me.NUD_WBV_nz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_WBV_nz.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_WBV_nx
        '
        Me.NUD_WBV_nx.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_WBV_nx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_WBV_nx.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_WBV_nx.Location = New System.Drawing.Point(93, 47)
        Me.NUD_WBV_nx.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_WBV_nx.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_WBV_nx.Name = "NUD_WBV_nx"
        Me.NUD_WBV_nx.Size = New System.Drawing.Size(47, 20)
        Me.NUD_WBV_nx.TabIndex = 416
        Me.NUD_WBV_nx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_WBV_ny
        '
        Me.NUD_WBV_ny.BackColor = System.Drawing.Color.DodgerBlue
    End Sub
End Class

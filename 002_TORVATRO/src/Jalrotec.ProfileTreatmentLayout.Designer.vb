Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Jalrotec))
        Me.Lbl_Deriv_Neg_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Deriv_Neg_Color.AutoSize = True
        Me.Lbl_Deriv_Neg_Color.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Deriv_Neg_Color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Deriv_Neg_Color.Location = New System.Drawing.Point(146, 68)
        Me.Lbl_Deriv_Neg_Color.Name = "Lbl_Deriv_Neg_Color"
        Me.Lbl_Deriv_Neg_Color.Size = New System.Drawing.Size(68, 15)
        Me.Lbl_Deriv_Neg_Color.TabIndex = 452
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label84.Location = New System.Drawing.Point(16, 108)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(162, 15)
        Me.Label84.TabIndex = 452
        '
        'Label74
        '
        Me.Label74.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label74.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label74.Location = New System.Drawing.Point(144, 29)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(66, 15)
        Me.Label74.TabIndex = 453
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
        Me.NUD_Curve_Thickness.Value = New Decimal(New Integer() {3, 0, 0, 0})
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
        Me.ChkB_Show_Fit.UseVisualStyleBackColor = True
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
        Me.ChkB_Show_interval.UseVisualStyleBackColor = True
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
        Me.ChkB_Show_Line.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label72.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label72.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label72.Location = New System.Drawing.Point(0, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(306, 19)
        Me.Label72.TabIndex = 42
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Btn_Prof_Plot_Treat.UseVisualStyleBackColor = False
        '
        'Panel_BkG
        '
        Me.Panel_BkG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_BkG.Location = New System.Drawing.Point(9, 162)
        Me.Panel_BkG.Name = "Panel_BkG"
        Me.Panel_BkG.Size = New System.Drawing.Size(266, 174)
        Me.Panel_BkG.TabIndex = 446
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
        Me.RdB_Bkg_None.UseVisualStyleBackColor = True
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
        Me.RdB_Bkg_Roll_Ball.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label71.Location = New System.Drawing.Point(165, 152)
        Me.Label71.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 15)
        Me.Label71.TabIndex = 449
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
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(41, 149)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(52, 15)
        Me.Label69.TabIndex = 448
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
        Me.RdB_BkG_Piedestal.UseVisualStyleBackColor = True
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
        Me.NUD_BgK_Piedestal.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.RdB_Bkg_Lieber_Mahadevan.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(164, 107)
        Me.Label68.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(34, 15)
        Me.Label68.TabIndex = 458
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
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(58, 107)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(35, 15)
        Me.Label67.TabIndex = 457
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
        'Lbl_BkG
        '
        Me.Lbl_BkG.AutoSize = True
        Me.Lbl_BkG.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_BkG.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_BkG.Location = New System.Drawing.Point(16, 154)
        Me.Lbl_BkG.Name = "Lbl_BkG"
        Me.Lbl_BkG.Size = New System.Drawing.Size(121, 15)
        Me.Lbl_BkG.TabIndex = 447
        Me.Lbl_BkG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Location = New System.Drawing.Point(9, 348)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(266, 149)
        Me.Panel27.TabIndex = 448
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
        Me.RdB_Smooth_None.UseVisualStyleBackColor = True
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
        Me.RdB_Smooth_Sav_Gol.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(158, 118)
        Me.Label66.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(33, 15)
        Me.Label66.TabIndex = 449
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
        Me.NUD_Smooth_Sav_Gol_Deg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(46, 118)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(51, 15)
        Me.Label65.TabIndex = 448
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
        Me.NUD_Smooth_Sav_Gol_Size.Value = New Decimal(New Integer() {9, 0, 0, 0})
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
        Me.RdB_Smooth_Mediane.UseVisualStyleBackColor = True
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
        Me.NUD_Smooth_Median_Filt.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label64.Location = New System.Drawing.Point(16, 339)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(68, 15)
        Me.Label64.TabIndex = 449
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Location = New System.Drawing.Point(9, 31)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(266, 61)
        Me.Panel26.TabIndex = 450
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
        Me.RdB_Norm_None.UseVisualStyleBackColor = True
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
        Me.RdB_Norm_Maxi.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(134, 43)
        Me.Label63.MaximumSize = New System.Drawing.Size(80, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 15)
        Me.Label63.TabIndex = 449
        Me.Label63.Visible = False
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
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(67, 49)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 15)
        Me.Label28.TabIndex = 448
        Me.Label28.Visible = False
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
        Me.RdB_Norm_Variance.UseVisualStyleBackColor = True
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
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Visible = False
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
        Me.RdB_Norm_Integral.UseVisualStyleBackColor = True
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
        Me.RdB_Norm_Max_Max.UseVisualStyleBackColor = True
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
        Me.Lbl_Normalisation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Location = New System.Drawing.Point(9, 104)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(266, 47)
        Me.Panel25.TabIndex = 455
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
        Me.RdB_AntiSpike_None.UseVisualStyleBackColor = True
        Me.RdB_AntiSpike_None.Visible = False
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
        Me.RdB_AntiSpike_Filtre.UseVisualStyleBackColor = True
        Me.RdB_AntiSpike_Filtre.Visible = False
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
        Me.NUD_Spike_Thereshold.Value = New Decimal(New Integer() {3, 0, 0, 0})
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
        Me.Lbl_Anti_Spikes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.NuD_Scale.Value = New Decimal(New Integer() {10, 0, 0, 0})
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
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.NUD_pixel_size.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label23.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(306, 19)
        Me.Label23.TabIndex = 42
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = Global.TORVATRO.My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(709, 10)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(107, 28)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 558
        Me.PictureBox_torvatro.TabStop = False
        '
        'Jalrotec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(823, 783)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.btn_redraw_EULER)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel_USER_custom)
        Me.Controls.Add(Me.btn_save_profile)
        Me.Controls.Add(Me.btn_start_analysis)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(839, 822)
        Me.MinimumSize = New System.Drawing.Size(839, 822)
        Me.Name = "Jalrotec"
        Me.Text = "TORVATRO User Custom Module - Jalrotec"
        CType(Me.NUD_random, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_NbOr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PC_nbor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Regul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_AngRes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PoidsCst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Home.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel_structure.ResumeLayout(False)
        Me.Panel_structure.PerformLayout()
    End Sub
End Class

Partial Class Detect2D
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.CB_Complement_Khi.Name = "CB_Complement_Khi"
        Me.CB_Complement_Khi.Size = New System.Drawing.Size(62, 19)
        Me.CB_Complement_Khi.TabIndex = 424
        Me.CB_Complement_Khi.Text = "Khi-90"
        Me.ToolTip_2theta.SetToolTip(Me.CB_Complement_Khi, "circular mask")
        Me.CB_Complement_Khi.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(354, 100)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(17, 15)
        Me.Label67.TabIndex = 127
        Me.Label67.Text = "Y:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(213, 100)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(18, 15)
        Me.Label66.TabIndex = 126
        Me.Label66.Text = "X:"
        '
        'NUD_Mask_Y_C
        '
        Me.NUD_Mask_Y_C.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Mask_Y_C.DecimalPlaces = 2
        Me.NUD_Mask_Y_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Mask_Y_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Mask_Y_C.Location = New System.Drawing.Point(373, 97)
        Me.NUD_Mask_Y_C.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.NUD_Mask_Y_C.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Mask_Y_C.Name = "NUD_Mask_Y_C"
        Me.NUD_Mask_Y_C.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Mask_Y_C.TabIndex = 125
        Me.NUD_Mask_Y_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Mask_Y_C.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Mask_X_C
        '
        Me.NUD_Mask_X_C.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Mask_X_C.DecimalPlaces = 2
        Me.NUD_Mask_X_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Mask_X_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Mask_X_C.Location = New System.Drawing.Point(232, 97)
        Me.NUD_Mask_X_C.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.NUD_Mask_X_C.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Mask_X_C.Name = "NUD_Mask_X_C"
        Me.NUD_Mask_X_C.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Mask_X_C.TabIndex = 124
        Me.NUD_Mask_X_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Mask_X_C.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(63, 99)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(75, 15)
        Me.Label65.TabIndex = 123
        Me.Label65.Text = "- radius (px):"
        '
        'NUD_Mask_Radius
        '
        Me.NUD_Mask_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Mask_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Mask_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Mask_Radius.Location = New System.Drawing.Point(139, 97)
        Me.NUD_Mask_Radius.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Mask_Radius.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Mask_Radius.Name = "NUD_Mask_Radius"
        Me.NUD_Mask_Radius.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Mask_Radius.TabIndex = 122
        Me.NUD_Mask_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Mask_Radius.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'CB_Mask
        '
        Me.CB_Mask.AutoSize = True
        Me.CB_Mask.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Mask.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Mask.Location = New System.Drawing.Point(11, 98)
        Me.CB_Mask.Name = "CB_Mask"
        Me.CB_Mask.Size = New System.Drawing.Size(56, 19)
        Me.CB_Mask.TabIndex = 121
        Me.CB_Mask.Text = "Mask"
        Me.ToolTip_2theta.SetToolTip(Me.CB_Mask, "circular mask")
        Me.CB_Mask.UseVisualStyleBackColor = True
        '
        'NUD_Ycentre
        '
        Me.NUD_Ycentre.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ycentre.DecimalPlaces = 2
        Me.NUD_Ycentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ycentre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ycentre.Location = New System.Drawing.Point(373, 62)
        Me.NUD_Ycentre.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.NUD_Ycentre.Minimum = New Decimal(New Integer() {6000, 0, 0, -2147483648})
        Me.NUD_Ycentre.Name = "NUD_Ycentre"
        Me.NUD_Ycentre.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Ycentre.TabIndex = 118
        Me.NUD_Ycentre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ycentre, "Y position of the center (mm)")
        Me.NUD_Ycentre.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(311, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 116
        Me.Label4.Text = "Y_Center:"
        '
        'NUD_Xcentre
        '
        Me.NUD_Xcentre.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xcentre.DecimalPlaces = 2
        Me.NUD_Xcentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xcentre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xcentre.Location = New System.Drawing.Point(232, 62)
        Me.NUD_Xcentre.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.NUD_Xcentre.Minimum = New Decimal(New Integer() {6000, 0, 0, -2147483648})
        Me.NUD_Xcentre.Name = "NUD_Xcentre"
        Me.NUD_Xcentre.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Xcentre.TabIndex = 119
        Me.NUD_Xcentre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Xcentre, "X position of the center (mm)")
        Me.NUD_Xcentre.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(170, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 15)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "X_Center:"
        '
        'NUD_Distance
        '
        Me.NUD_Distance.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Distance.DecimalPlaces = 2
        Me.NUD_Distance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Distance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Distance.Location = New System.Drawing.Point(75, 62)
        Me.NUD_Distance.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.NUD_Distance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Distance.Name = "NUD_Distance"
        Me.NUD_Distance.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Distance.TabIndex = nbe_case_max
        Me.NUD_Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Distance, "Distance sample to detector (mm)")
        Me.NUD_Distance.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label109.Location = New System.Drawing.Point(14, 65)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(58, 15)
        Me.Label109.TabIndex = 115
        Me.Label109.Text = "Distance:"
        '
        'NUD_Binning
        '
        Me.NUD_Binning.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Binning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Binning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Binning.Location = New System.Drawing.Point(75, 30)
        Me.NUD_Binning.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Binning.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Binning.Name = "NUD_Binning"
        Me.NUD_Binning.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Binning.TabIndex = 114
        Me.NUD_Binning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Binning.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label79.Location = New System.Drawing.Point(158, 33)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(75, 15)
        Me.Label79.TabIndex = 112
        Me.Label79.Text = "Nb of Pixels:"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label62.Location = New System.Drawing.Point(237, 34)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(11, 13)
        Me.Label62.TabIndex = 111
        Me.Label62.Text = "-"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label77.Location = New System.Drawing.Point(20, 33)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(52, 15)
        Me.Label77.TabIndex = 113
        Me.Label77.Text = "Binning:"
        '
        'Label89
        '
        Me.Label89.AutoEllipsis = True
        Me.Label89.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label89.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label89.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label89.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label89.Location = New System.Drawing.Point(0, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(473, 25)
        Me.Label89.TabIndex = 110
        Me.Label89.Text = "Parameters"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Detector
        '
        Me.Panel_Detector.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Detector.Controls.Add(Me.Label119)
        Me.Panel_Detector.Controls.Add(Me.Label118)
        Me.Panel_Detector.Controls.Add(Me.Label117)
        Me.Panel_Detector.Controls.Add(Me.Label116)
        Me.Panel_Detector.Controls.Add(Me.Label115)
        Me.Panel_Detector.Controls.Add(Me.Label114)
        Me.Panel_Detector.Controls.Add(Me.Label113)
        Me.Panel_Detector.Controls.Add(Me.Label112)
        Me.Panel_Detector.Controls.Add(Me.Label111)
        Me.Panel_Detector.Controls.Add(Me.Label110)
        Me.Panel_Detector.Controls.Add(Me.Label76)
        Me.Panel_Detector.Controls.Add(Me.Label47)
        Me.Panel_Detector.Controls.Add(Me.Label75)
        Me.Panel_Detector.Controls.Add(Me.Label48)
        Me.Panel_Detector.Controls.Add(Me.Label73)
        Me.Panel_Detector.Controls.Add(Me.Label72)
        Me.Panel_Detector.Controls.Add(Me.Label49)
        Me.Panel_Detector.Controls.Add(Me.Label50)
        Me.Panel_Detector.Controls.Add(Me.Lbl_Temperature)
        Me.Panel_Detector.Controls.Add(Me.Label108)
        Me.Panel_Detector.Controls.Add(Me.Label103)
        Me.Panel_Detector.Controls.Add(Me.Lbl_PixelSize)
        Me.Panel_Detector.Controls.Add(Me.Label107)
        Me.Panel_Detector.Controls.Add(Me.Label105)
        Me.Panel_Detector.Controls.Add(Me.Label52)
        Me.Panel_Detector.Controls.Add(Me.Lbl_Y_Center)
        Me.Panel_Detector.Controls.Add(Me.Label56)
        Me.Panel_Detector.Controls.Add(Me.Lbl_X_Center)
        Me.Panel_Detector.Controls.Add(Me.Label58)
        Me.Panel_Detector.Controls.Add(Me.Lbl_Distance)
        Me.Panel_Detector.Controls.Add(Me.Label60)
        Me.Panel_Detector.Controls.Add(Me.Lbl_Nb_Pix_Detec2D)
        Me.Panel_Detector.Controls.Add(Me.Label22)
        Me.Panel_Detector.Location = New System.Drawing.Point(3, 148)
        Me.Panel_Detector.Name = "Panel_Detector"
        Me.Panel_Detector.Size = New System.Drawing.Size(473, 208)
        Me.Panel_Detector.TabIndex = 416
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label119.Location = New System.Drawing.Point(93, 60)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(11, 13)
        Me.Label119.TabIndex = 157
        Me.Label119.Text = "-"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label118.Location = New System.Drawing.Point(36, 58)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(53, 15)
        Me.Label118.TabIndex = 156
        Me.Label118.Text = "Bit/pixel:"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label117.Location = New System.Drawing.Point(325, 180)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(11, 13)
        Me.Label117.TabIndex = 155
        Me.Label117.Text = "-"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label116.Location = New System.Drawing.Point(325, 160)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(11, 13)
        Me.Label116.TabIndex = 154
        Me.Label116.Text = "-"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label115.Location = New System.Drawing.Point(325, 140)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(11, 13)
        Me.Label115.TabIndex = 153
        Me.Label115.Text = "-"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label114.Location = New System.Drawing.Point(266, 178)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(55, 15)
        Me.Label114.TabIndex = 152
        Me.Label114.Text = "Gamma:"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label113.Location = New System.Drawing.Point(286, 158)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(35, 15)
        Me.Label113.TabIndex = 151
        Me.Label113.Text = "Beta:"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label112.Location = New System.Drawing.Point(280, 138)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(41, 15)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "Alpha:"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label111.Location = New System.Drawing.Point(325, nbe_case_max)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(11, 13)
        Me.Label111.TabIndex = 149
        Me.Label111.Text = "-"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label110.Location = New System.Drawing.Point(260, 118)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(61, 15)
        Me.Label110.TabIndex = 148
        Me.Label110.Text = "Exp. time:"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label76.Location = New System.Drawing.Point(268, 58)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(53, 15)
        Me.Label76.TabIndex = 144
        Me.Label76.Text = "Flip ri/le:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label47.Location = New System.Drawing.Point(325, 40)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(11, 13)
        Me.Label47.TabIndex = 140
        Me.Label47.Text = "-"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label75.Location = New System.Drawing.Point(257, 38)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(64, 15)
        Me.Label75.TabIndex = 145
        Me.Label75.Text = "Filp up/do:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label48.Location = New System.Drawing.Point(325, 60)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(11, 13)
        Me.Label48.TabIndex = 141
        Me.Label48.Text = "-"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label73.Location = New System.Drawing.Point(244, 98)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(77, 15)
        Me.Label73.TabIndex = 146
        Me.Label73.Text = "BgPedestral:"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label72.Location = New System.Drawing.Point(265, 78)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(56, 15)
        Me.Label72.TabIndex = 147
        Me.Label72.Text = "Rotation:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(325, 80)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(11, 13)
        Me.Label49.TabIndex = 142
        Me.Label49.Text = "-"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label50.Location = New System.Drawing.Point(325, 100)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(11, 13)
        Me.Label50.TabIndex = 143
        Me.Label50.Text = "-"
        '
        'Lbl_Temperature
        '
        Me.Lbl_Temperature.AutoSize = True
        Me.Lbl_Temperature.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Temperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Temperature.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Temperature.Location = New System.Drawing.Point(93, 100)
        Me.Lbl_Temperature.Name = "Lbl_Temperature"
        Me.Lbl_Temperature.Size = New System.Drawing.Size(11, 13)
        Me.Lbl_Temperature.TabIndex = 137
        Me.Lbl_Temperature.Text = "-"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label108.Location = New System.Drawing.Point(93, 80)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(11, 13)
        Me.Label108.TabIndex = 139
        Me.Label108.Text = "-"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label103.Location = New System.Drawing.Point(8, 98)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(81, 15)
        Me.Label103.TabIndex = 136
        Me.Label103.Text = "Temperature:"
        '
        'Lbl_PixelSize
        '
        Me.Lbl_PixelSize.AutoSize = True
        Me.Lbl_PixelSize.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_PixelSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PixelSize.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PixelSize.Location = New System.Drawing.Point(93, nbe_case_max)
        Me.Lbl_PixelSize.Name = "Lbl_PixelSize"
        Me.Lbl_PixelSize.Size = New System.Drawing.Size(11, 13)
        Me.Lbl_PixelSize.TabIndex = 135
        Me.Lbl_PixelSize.Text = "-"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label107.Location = New System.Drawing.Point(9, 78)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(80, 15)
        Me.Label107.TabIndex = 138
        Me.Label107.Text = "Binning CCD:"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label105.Location = New System.Drawing.Point(25, 118)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(64, 15)
        Me.Label105.TabIndex = 134
        Me.Label105.Text = "Pixel Size:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(31, 158)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(58, 15)
        Me.Label52.TabIndex = 131
        Me.Label52.Text = "Y_center:"
        '
        'Lbl_Y_Center
        '
        Me.Lbl_Y_Center.AutoSize = True
        Me.Lbl_Y_Center.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Y_Center.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Y_Center.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Y_Center.Location = New System.Drawing.Point(93, 160)
        Me.Lbl_Y_Center.Name = "Lbl_Y_Center"
        Me.Lbl_Y_Center.Size = New System.Drawing.Size(11, 13)
        Me.Lbl_Y_Center.TabIndex = 127
        Me.Lbl_Y_Center.Text = "-"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(30, 138)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 15)
        Me.Label56.TabIndex = 133
        Me.Label56.Text = "X_center:"
        '
        'Lbl_X_Center
        '
        Me.Lbl_X_Center.AutoSize = True
        Me.Lbl_X_Center.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_X_Center.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_X_Center.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_X_Center.Location = New System.Drawing.Point(93, 140)
        Me.Lbl_X_Center.Name = "Lbl_X_Center"
        Me.Lbl_X_Center.Size = New System.Drawing.Size(11, 13)
        Me.Lbl_X_Center.TabIndex = 126
        Me.Lbl_X_Center.Text = "-"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(31, 178)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(58, 15)
        Me.Label58.TabIndex = 130
        Me.Label58.Text = "Distance:"
        '
        'Lbl_Distance
        '
        Me.Lbl_Distance.AutoSize = True
        Me.Lbl_Distance.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Distance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Distance.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Distance.Location = New System.Drawing.Point(93, 180)
        Me.Lbl_Distance.Name = "Lbl_Distance"
        Me.Lbl_Distance.Size = New System.Drawing.Size(11, 13)
        Me.Lbl_Distance.TabIndex = 128
        Me.Lbl_Distance.Text = "-"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(14, 38)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(75, 15)
        Me.Label60.TabIndex = 132
        Me.Label60.Text = "Nb of Pixels:"
        '
        'Lbl_Nb_Pix_Detec2D
        '
        Me.Lbl_Nb_Pix_Detec2D.AutoSize = True
        Me.Lbl_Nb_Pix_Detec2D.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Nb_Pix_Detec2D.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nb_Pix_Detec2D.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Nb_Pix_Detec2D.Location = New System.Drawing.Point(93, 40)
        Me.Lbl_Nb_Pix_Detec2D.Name = "Lbl_Nb_Pix_Detec2D"
        Me.Lbl_Nb_Pix_Detec2D.Size = New System.Drawing.Size(11, 13)
        Me.Lbl_Nb_Pix_Detec2D.TabIndex = 129
        Me.Lbl_Nb_Pix_Detec2D.Text = "-"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(473, 25)
        Me.Label22.TabIndex = 110
        Me.Label22.Text = "2D Detector"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Gonio
        '
        Me.Panel_Gonio.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Gonio.Controls.Add(Me.Lbl_Lamnda)
        Me.Panel_Gonio.Controls.Add(Me.Label43)
        Me.Panel_Gonio.Controls.Add(Me.Label123)
        Me.Panel_Gonio.Controls.Add(Me.Lbl_Gonio)
        Me.Panel_Gonio.Controls.Add(Me.Label122)
        Me.Panel_Gonio.Controls.Add(Me.Label51)
        Me.Panel_Gonio.Controls.Add(Me.Label121)
        Me.Panel_Gonio.Controls.Add(Me.Label101)
        Me.Panel_Gonio.Controls.Add(Me.Label120)
        Me.Panel_Gonio.Controls.Add(Me.Label102)
        Me.Panel_Gonio.Controls.Add(Me.Label100)
        Me.Panel_Gonio.Controls.Add(Me.Label46)
        Me.Panel_Gonio.Controls.Add(Me.Label99)
        Me.Panel_Gonio.Controls.Add(Me.Label45)
        Me.Panel_Gonio.Controls.Add(Me.Label98)
        Me.Panel_Gonio.Controls.Add(Me.Label54)
        Me.Panel_Gonio.Controls.Add(Me.Label97)
        Me.Panel_Gonio.Controls.Add(Me.Label44)
        Me.Panel_Gonio.Controls.Add(Me.Label94)
        Me.Panel_Gonio.Controls.Add(Me.Label55)
        Me.Panel_Gonio.Controls.Add(Me.Label92)
        Me.Panel_Gonio.Location = New System.Drawing.Point(3, 5)
        Me.Panel_Gonio.Name = "Panel_Gonio"
        Me.Panel_Gonio.Size = New System.Drawing.Size(473, 138)
        Me.Panel_Gonio.TabIndex = 415
        '
        'Lbl_Lamnda
        '
        Me.Lbl_Lamnda.AutoSize = True
        Me.Lbl_Lamnda.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Lamnda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Lamnda.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Lamnda.Location = New System.Drawing.Point(94, 116)
        Me.Lbl_Lamnda.Name = "Lbl_Lamnda"
        Me.Lbl_Lamnda.Size = New System.Drawing.Size(11, 13)
        Me.Lbl_Lamnda.TabIndex = 110
        Me.Lbl_Lamnda.Text = "-"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(36, 114)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(56, 15)
        Me.Label43.TabIndex = 111
        Me.Label43.Text = "Lamnda:"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label123.Location = New System.Drawing.Point(326, 97)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(11, 13)
        Me.Label123.TabIndex = 107
        Me.Label123.Text = "-"
        '
        'Lbl_Gonio
        '
        Me.Lbl_Gonio.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Gonio.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Gonio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Gonio.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Gonio.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Gonio.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Gonio.Name = "Lbl_Gonio"
        Me.Lbl_Gonio.Size = New System.Drawing.Size(473, 25)
        Me.Lbl_Gonio.TabIndex = 109
        Me.Lbl_Gonio.Text = "Goniometer"
        Me.Lbl_Gonio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label122.Location = New System.Drawing.Point(326, 118)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(11, 13)
        Me.Label122.TabIndex = 106
        Me.Label122.Text = "-"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(42, 34)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(48, 15)
        Me.Label51.TabIndex = 97
        Me.Label51.Text = "2Theta:"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label121.Location = New System.Drawing.Point(248, 95)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(74, 15)
        Me.Label121.TabIndex = 105
        Me.Label121.Text = "Xray G Amp:"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label101.Location = New System.Drawing.Point(94, 95)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(11, 13)
        Me.Label101.TabIndex = 96
        Me.Label101.Text = "-"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label120.Location = New System.Drawing.Point(253, 116)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(69, 15)
        Me.Label120.TabIndex = 104
        Me.Label120.Text = "Xray G Volt:"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label102.Location = New System.Drawing.Point(62, 95)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(28, 15)
        Me.Label102.TabIndex = 97
        Me.Label102.Text = "Phi:"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label100.Location = New System.Drawing.Point(326, 76)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(11, 13)
        Me.Label100.TabIndex = 103
        Me.Label100.Text = "-"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label46.Location = New System.Drawing.Point(94, 75)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(11, 13)
        Me.Label46.TabIndex = 96
        Me.Label46.Text = "-"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label99.Location = New System.Drawing.Point(326, 55)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(11, 13)
        Me.Label99.TabIndex = 102
        Me.Label99.Text = "-"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label45.Location = New System.Drawing.Point(94, 55)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(11, 13)
        Me.Label45.TabIndex = 96
        Me.Label45.Text = "-"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label98.Location = New System.Drawing.Point(326, 34)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(11, 13)
        Me.Label98.TabIndex = 101
        Me.Label98.Text = "-"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(49, 53)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(41, 15)
        Me.Label54.TabIndex = 97
        Me.Label54.Text = "Theta:"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(272, 53)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(50, 15)
        Me.Label97.TabIndex = 100
        Me.Label97.Text = "Y_drive:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label44.Location = New System.Drawing.Point(94, 35)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(11, 13)
        Me.Label44.TabIndex = 96
        Me.Label44.Text = "-"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label94.Location = New System.Drawing.Point(272, 74)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(50, 15)
        Me.Label94.TabIndex = 99
        Me.Label94.Text = "Z_drive:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(62, 74)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(28, 15)
        Me.Label55.TabIndex = 97
        Me.Label55.Text = "Khi:"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label92.Location = New System.Drawing.Point(271, 32)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(51, 15)
        Me.Label92.TabIndex = 98
        Me.Label92.Text = "X_drive:"
        '
        'TP_Material
        '
        Me.TP_Material.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Material.Controls.Add(Me.Panel12)
        Me.TP_Material.Controls.Add(Me.Pan_9)
        Me.TP_Material.Controls.Add(Me.Pan_8)
        Me.TP_Material.Controls.Add(Me.Label5)
        Me.TP_Material.Controls.Add(Me.Pan_7)
        Me.TP_Material.Controls.Add(Me.Pan_6)
        Me.TP_Material.Controls.Add(Me.Pan_5)
        Me.TP_Material.Controls.Add(Me.Pan_4)
        Me.TP_Material.Controls.Add(Me.Pan_3)
        Me.TP_Material.Controls.Add(Me.NUD_SelPhase)
        Me.TP_Material.Controls.Add(Me.Pan_2)
        Me.TP_Material.Controls.Add(Me.Pan_1)
        Me.TP_Material.Controls.Add(Me.Pan_0)
        Me.TP_Material.Controls.Add(Me.NUD_nbfigure)
        Me.TP_Material.Controls.Add(Me.Label12)
        Me.TP_Material.Controls.Add(Me.Label11)
        Me.TP_Material.Controls.Add(Me.Label39)
        Me.TP_Material.Controls.Add(Me.Label31)
        Me.TP_Material.Controls.Add(Me.lbl_h)
        Me.TP_Material.Controls.Add(Me.Label16)
        Me.TP_Material.Controls.Add(Me.lbl_2q_0)
        Me.TP_Material.Controls.Add(Me.Btn_ADPlevel)
        Me.TP_Material.Location = New System.Drawing.Point(4, 25)
        Me.TP_Material.Name = "TP_Material"
        Me.TP_Material.Size = New System.Drawing.Size(479, 727)
        Me.TP_Material.TabIndex = 4
        Me.TP_Material.Text = "Material"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Controls.Add(Me.Panel6)
        Me.Panel12.Controls.Add(Me.NUD_nbphase)
        Me.Panel12.Controls.Add(Me.Labelphaseinfo)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Location = New System.Drawing.Point(3, 391)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(473, 311)
        Me.Panel12.TabIndex = 313
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label23.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(473, 25)
        Me.Label23.TabIndex = 145
        Me.Label23.Text = "Phase information"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Flow_2D_phase_5)
        Me.Panel6.Controls.Add(Me.Flow_2D_phase_3)
        Me.Panel6.Controls.Add(Me.Flow_2D_phase_2)
        Me.Panel6.Controls.Add(Me.Flow_2D_phase_1)
        Me.Panel6.Controls.Add(Me.Label156)
        Me.Panel6.Controls.Add(Me.Label155)
        Me.Panel6.Controls.Add(Me.Label154)
        Me.Panel6.Controls.Add(Me.Flow_2D_phase_4)
        Me.Panel6.Controls.Add(Me.Label153)
        Me.Panel6.Controls.Add(Me.Label152)
        Me.Panel6.Controls.Add(Me.Label151)
        Me.Panel6.Controls.Add(Me.Label86)
        Me.Panel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel6.Location = New System.Drawing.Point(11, 85)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(447, 210)
        Me.Panel6.TabIndex = 143
        '
        'Flow_2D_phase_5
        '
        Me.Flow_2D_phase_5.Controls.Add(Me.Btn_Edit_Phase_5)
        Me.Flow_2D_phase_5.Controls.Add(Me.Lbl_Sym_5)
        Me.Flow_2D_phase_5.Controls.Add(Me.Lbl_a_5)
        Me.Flow_2D_phase_5.Controls.Add(Me.Lbl_b_5)
        Me.Flow_2D_phase_5.Controls.Add(Me.Lbl_c_5)
        Me.Flow_2D_phase_5.Controls.Add(Me.Lbl_al_5)
        Me.Flow_2D_phase_5.Controls.Add(Me.Lbl_be_5)
        Me.Flow_2D_phase_5.Controls.Add(Me.Lbl_ga_5)
        Me.Flow_2D_phase_5.Location = New System.Drawing.Point(3, 144)
        Me.Flow_2D_phase_5.Name = "Flow_2D_phase_5"
        Me.Flow_2D_phase_5.Size = New System.Drawing.Size(440, 29)
        Me.Flow_2D_phase_5.TabIndex = 480
        '
        'Btn_Edit_Phase_5
        '
        Me.Btn_Edit_Phase_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_5.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Phase_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Edit_Phase_5.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_5.Name = "Btn_Edit_Phase_5"
        Me.Btn_Edit_Phase_5.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Edit_Phase_5.TabIndex = 365
        Me.Btn_Edit_Phase_5.Text = "5:"
        Me.ToolTip1.SetToolTip(Me.Btn_Edit_Phase_5, "Edit Phase 5")
        Me.Btn_Edit_Phase_5.UseVisualStyleBackColor = False
        '
        'Lbl_Sym_5
        '
        Me.Lbl_Sym_5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_Sym_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_Sym_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sym_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Sym_5.Location = New System.Drawing.Point(29, 5)
        Me.Lbl_Sym_5.Name = "Lbl_Sym_5"
        Me.Lbl_Sym_5.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Sym_5.TabIndex = 322
        Me.Lbl_Sym_5.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_Sym_5, "Crystal system of phase 5")
        '
        'Lbl_a_5
        '
        Me.Lbl_a_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_a_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_5.Location = New System.Drawing.Point(115, 5)
        Me.Lbl_a_5.Name = "Lbl_a_5"
        Me.Lbl_a_5.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_a_5.TabIndex = 316
        Me.Lbl_a_5.Text = "0.405"
        Me.ToolTip1.SetToolTip(Me.Lbl_a_5, "a cell parameter for phase 5 (nm)")
        '
        'Lbl_b_5
        '
        Me.Lbl_b_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_b_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_5.ForeColor = System.Drawing.Color.DodgerBlue
    End Sub

End Class

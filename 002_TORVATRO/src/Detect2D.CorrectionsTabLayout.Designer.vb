Partial Class Detect2D
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.NUD_Interest_max.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Interest_max.Location = New System.Drawing.Point(222, 34)
        Me.NUD_Interest_max.Maximum = New Decimal(New Integer() {2500000, 0, 0, 0})
        Me.NUD_Interest_max.Minimum = New Decimal(New Integer() {200000, 0, 0, -2147483648})
        Me.NUD_Interest_max.Name = "NUD_Interest_max"
        Me.NUD_Interest_max.Size = New System.Drawing.Size(98, 20)
        Me.NUD_Interest_max.TabIndex = 313
        Me.NUD_Interest_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Interest_max.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Btn_Reset_Max_Min
        '
        Me.Btn_Reset_Max_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Reset_Max_Min.FlatAppearance.BorderSize = 0
        Me.Btn_Reset_Max_Min.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reset_Max_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reset_Max_Min.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Reset_Max_Min.Location = New System.Drawing.Point(332, 32)
        Me.Btn_Reset_Max_Min.Name = "Btn_Reset_Max_Min"
        Me.Btn_Reset_Max_Min.Size = New System.Drawing.Size(110, 25)
        Me.Btn_Reset_Max_Min.TabIndex = 308
        Me.Btn_Reset_Max_Min.Text = "Reset Max/Min"
        Me.Btn_Reset_Max_Min.UseVisualStyleBackColor = False
        '
        'NUD_Interest_min
        '
        Me.NUD_Interest_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Interest_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Interest_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Interest_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Interest_min.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Interest_min.Location = New System.Drawing.Point(125, 34)
        Me.NUD_Interest_min.Maximum = New Decimal(New Integer() {2500000, 0, 0, 0})
        Me.NUD_Interest_min.Minimum = New Decimal(New Integer() {200000, 0, 0, -2147483648})
        Me.NUD_Interest_min.Name = "NUD_Interest_min"
        Me.NUD_Interest_min.Size = New System.Drawing.Size(91, 20)
        Me.NUD_Interest_min.TabIndex = 314
        Me.NUD_Interest_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Interest_min.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TP_Corrections
        '
        Me.TP_Corrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Corrections.Controls.Add(Me.Panel2)
        Me.TP_Corrections.Controls.Add(Me.Panel1)
        Me.TP_Corrections.Controls.Add(Me.Panel21)
        Me.TP_Corrections.Controls.Add(Me.Panel17)
        Me.TP_Corrections.Controls.Add(Me.Panel18)
        Me.TP_Corrections.Location = New System.Drawing.Point(4, 25)
        Me.TP_Corrections.Name = "TP_Corrections"
        Me.TP_Corrections.Size = New System.Drawing.Size(479, 727)
        Me.TP_Corrections.TabIndex = 6
        Me.TP_Corrections.Text = "Corrections"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.NUD_Dividing_Factor)
        Me.Panel2.Controls.Add(Me.Label53)
        Me.Panel2.Location = New System.Drawing.Point(3, 541)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(473, 73)
        Me.Panel2.TabIndex = 395
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(29, 40)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 15)
        Me.Label42.TabIndex = 404
        Me.Label42.Text = "Dividing Factor:"
        '
        'NUD_Dividing_Factor
        '
        Me.NUD_Dividing_Factor.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dividing_Factor.DecimalPlaces = 4
        Me.NUD_Dividing_Factor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dividing_Factor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dividing_Factor.Location = New System.Drawing.Point(126, 40)
        Me.NUD_Dividing_Factor.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NUD_Dividing_Factor.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NUD_Dividing_Factor.Name = "NUD_Dividing_Factor"
        Me.NUD_Dividing_Factor.Size = New System.Drawing.Size(112, 20)
        Me.NUD_Dividing_Factor.TabIndex = 403
        Me.NUD_Dividing_Factor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Dividing_Factor, "All the values red in the file will be divided by this factor.")
        Me.NUD_Dividing_Factor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label53.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(473, 25)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Intensity factor"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.CB_DeadPixel_1)
        Me.Panel1.Controls.Add(Me.CB_DeadPixel_2)
        Me.Panel1.Controls.Add(Me.CB_DeadPixel_3)
        Me.Panel1.Controls.Add(Me.CB_DeadPixel_4)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.CB_DeadPixel_0)
        Me.Panel1.Controls.Add(Me.Lbl_DeadPix_4)
        Me.Panel1.Controls.Add(Me.Btn_DeadPix_4)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Min_4)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Max_4)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Max_4)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Min_4)
        Me.Panel1.Controls.Add(Me.Lbl_DeadPix_3)
        Me.Panel1.Controls.Add(Me.Btn_DeadPix_3)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Min_3)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Max_3)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Max_3)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Min_3)
        Me.Panel1.Controls.Add(Me.Lbl_DeadPix_2)
        Me.Panel1.Controls.Add(Me.Btn_DeadPix_2)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Min_2)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Max_2)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Max_2)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Min_2)
        Me.Panel1.Controls.Add(Me.Lbl_DeadPix_1)
        Me.Panel1.Controls.Add(Me.Btn_DeadPix_1)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Min_1)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Max_1)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Max_1)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Min_1)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Lbl_DeadPix_0)
        Me.Panel1.Controls.Add(Me.Btn_DeadPix_0)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Min_0)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Max_0)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_Y_Max_0)
        Me.Panel1.Controls.Add(Me.NUD_DeadPix_X_Min_0)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Location = New System.Drawing.Point(3, 308)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 227)
        Me.Panel1.TabIndex = 394
        '
        'CB_DeadPixel_1
        '
        Me.CB_DeadPixel_1.AutoSize = True
        Me.CB_DeadPixel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DeadPixel_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DeadPixel_1.Location = New System.Drawing.Point(409, 104)
        Me.CB_DeadPixel_1.Name = "CB_DeadPixel_1"
        Me.CB_DeadPixel_1.Size = New System.Drawing.Size(15, 14)
        Me.CB_DeadPixel_1.TabIndex = 444
        Me.CB_DeadPixel_1.UseVisualStyleBackColor = True
        '
        'CB_DeadPixel_2
        '
        Me.CB_DeadPixel_2.AutoSize = True
        Me.CB_DeadPixel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DeadPixel_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DeadPixel_2.Location = New System.Drawing.Point(409, 131)
        Me.CB_DeadPixel_2.Name = "CB_DeadPixel_2"
        Me.CB_DeadPixel_2.Size = New System.Drawing.Size(15, 14)
        Me.CB_DeadPixel_2.TabIndex = 443
        Me.CB_DeadPixel_2.UseVisualStyleBackColor = True
        '
        'CB_DeadPixel_3
        '
        Me.CB_DeadPixel_3.AutoSize = True
        Me.CB_DeadPixel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DeadPixel_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DeadPixel_3.Location = New System.Drawing.Point(409, 157)
        Me.CB_DeadPixel_3.Name = "CB_DeadPixel_3"
        Me.CB_DeadPixel_3.Size = New System.Drawing.Size(15, 14)
        Me.CB_DeadPixel_3.TabIndex = 442
        Me.CB_DeadPixel_3.UseVisualStyleBackColor = True
        '
        'CB_DeadPixel_4
        '
        Me.CB_DeadPixel_4.AutoSize = True
        Me.CB_DeadPixel_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DeadPixel_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DeadPixel_4.Location = New System.Drawing.Point(409, 183)
        Me.CB_DeadPixel_4.Name = "CB_DeadPixel_4"
        Me.CB_DeadPixel_4.Size = New System.Drawing.Size(15, 14)
        Me.CB_DeadPixel_4.TabIndex = 441
        Me.CB_DeadPixel_4.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(400, 58)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 15)
        Me.Label34.TabIndex = 440
        Me.Label34.Text = "Applly"
        '
        'CB_DeadPixel_0
        '
        Me.CB_DeadPixel_0.AutoSize = True
        Me.CB_DeadPixel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DeadPixel_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DeadPixel_0.Location = New System.Drawing.Point(409, 78)
        Me.CB_DeadPixel_0.Name = "CB_DeadPixel_0"
        Me.CB_DeadPixel_0.Size = New System.Drawing.Size(15, 14)
        Me.CB_DeadPixel_0.TabIndex = 439
        Me.CB_DeadPixel_0.UseVisualStyleBackColor = True
        '
        'Lbl_DeadPix_4
        '
        Me.Lbl_DeadPix_4.AutoSize = True
        Me.Lbl_DeadPix_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_DeadPix_4.Location = New System.Drawing.Point(83, 184)
        Me.Lbl_DeadPix_4.Name = "Lbl_DeadPix_4"
        Me.Lbl_DeadPix_4.Size = New System.Drawing.Size(16, 13)
        Me.Lbl_DeadPix_4.TabIndex = 437
        Me.Lbl_DeadPix_4.Text = "5:"
        '
        'Btn_DeadPix_4
        '
        Me.Btn_DeadPix_4.BackColor = System.Drawing.Color.Silver
        Me.Btn_DeadPix_4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_DeadPix_4.FlatAppearance.BorderSize = 0
        Me.Btn_DeadPix_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_DeadPix_4.Location = New System.Drawing.Point(100, 185)
        Me.Btn_DeadPix_4.Name = "Btn_DeadPix_4"
        Me.Btn_DeadPix_4.Size = New System.Drawing.Size(10, 10)
        Me.Btn_DeadPix_4.TabIndex = 438
        Me.ToolTip1.SetToolTip(Me.Btn_DeadPix_4, "Change the color of the 2Theta integration limits")
        Me.Btn_DeadPix_4.UseVisualStyleBackColor = False
        '
        'NUD_DeadPix_Y_Min_4
        '
        Me.NUD_DeadPix_Y_Min_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Min_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Min_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Min_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Min_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_Y_Min_4.Location = New System.Drawing.Point(182, 180)
        Me.NUD_DeadPix_Y_Min_4.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Min_4.Name = "NUD_DeadPix_Y_Min_4"
        Me.NUD_DeadPix_Y_Min_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Min_4.TabIndex = 433
        Me.NUD_DeadPix_Y_Min_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Min_4, "2Theta upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Min_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Max_4
        '
        Me.NUD_DeadPix_X_Max_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Max_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Max_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Max_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Max_4.Location = New System.Drawing.Point(265, 180)
        Me.NUD_DeadPix_X_Max_4.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Max_4.Name = "NUD_DeadPix_X_Max_4"
        Me.NUD_DeadPix_X_Max_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Max_4.TabIndex = 434
        Me.NUD_DeadPix_X_Max_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Max_4, "Gamma lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Max_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_Y_Max_4
        '
        Me.NUD_DeadPix_Y_Max_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Max_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Max_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Max_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Max_4.Location = New System.Drawing.Point(326, 180)
        Me.NUD_DeadPix_Y_Max_4.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Max_4.Name = "NUD_DeadPix_Y_Max_4"
        Me.NUD_DeadPix_Y_Max_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Max_4.TabIndex = 435
        Me.NUD_DeadPix_Y_Max_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Max_4, "Gamma upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Max_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Min_4
        '
        Me.NUD_DeadPix_X_Min_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Min_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Min_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Min_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Min_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_X_Min_4.Location = New System.Drawing.Point(119, 180)
        Me.NUD_DeadPix_X_Min_4.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Min_4.Name = "NUD_DeadPix_X_Min_4"
        Me.NUD_DeadPix_X_Min_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Min_4.TabIndex = 436
        Me.NUD_DeadPix_X_Min_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Min_4, "2Theta lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Min_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Lbl_DeadPix_3
        '
        Me.Lbl_DeadPix_3.AutoSize = True
        Me.Lbl_DeadPix_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_DeadPix_3.Location = New System.Drawing.Point(83, 158)
        Me.Lbl_DeadPix_3.Name = "Lbl_DeadPix_3"
        Me.Lbl_DeadPix_3.Size = New System.Drawing.Size(16, 13)
        Me.Lbl_DeadPix_3.TabIndex = 431
        Me.Lbl_DeadPix_3.Text = "4:"
        '
        'Btn_DeadPix_3
        '
        Me.Btn_DeadPix_3.BackColor = System.Drawing.Color.Silver
        Me.Btn_DeadPix_3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_DeadPix_3.FlatAppearance.BorderSize = 0
        Me.Btn_DeadPix_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_DeadPix_3.Location = New System.Drawing.Point(100, 159)
        Me.Btn_DeadPix_3.Name = "Btn_DeadPix_3"
        Me.Btn_DeadPix_3.Size = New System.Drawing.Size(10, 10)
        Me.Btn_DeadPix_3.TabIndex = 432
        Me.ToolTip1.SetToolTip(Me.Btn_DeadPix_3, "Change the color of the 2Theta integration limits")
        Me.Btn_DeadPix_3.UseVisualStyleBackColor = False
        '
        'NUD_DeadPix_Y_Min_3
        '
        Me.NUD_DeadPix_Y_Min_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Min_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Min_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Min_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Min_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_Y_Min_3.Location = New System.Drawing.Point(182, 154)
        Me.NUD_DeadPix_Y_Min_3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Min_3.Name = "NUD_DeadPix_Y_Min_3"
        Me.NUD_DeadPix_Y_Min_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Min_3.TabIndex = 427
        Me.NUD_DeadPix_Y_Min_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Min_3, "2Theta upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Min_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Max_3
        '
        Me.NUD_DeadPix_X_Max_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Max_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Max_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Max_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Max_3.Location = New System.Drawing.Point(265, 154)
        Me.NUD_DeadPix_X_Max_3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Max_3.Name = "NUD_DeadPix_X_Max_3"
        Me.NUD_DeadPix_X_Max_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Max_3.TabIndex = 428
        Me.NUD_DeadPix_X_Max_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Max_3, "Gamma lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Max_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_Y_Max_3
        '
        Me.NUD_DeadPix_Y_Max_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Max_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Max_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Max_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Max_3.Location = New System.Drawing.Point(326, 154)
        Me.NUD_DeadPix_Y_Max_3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Max_3.Name = "NUD_DeadPix_Y_Max_3"
        Me.NUD_DeadPix_Y_Max_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Max_3.TabIndex = 429
        Me.NUD_DeadPix_Y_Max_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Max_3, "Gamma upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Max_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Min_3
        '
        Me.NUD_DeadPix_X_Min_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Min_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Min_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Min_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Min_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_X_Min_3.Location = New System.Drawing.Point(119, 154)
        Me.NUD_DeadPix_X_Min_3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Min_3.Name = "NUD_DeadPix_X_Min_3"
        Me.NUD_DeadPix_X_Min_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Min_3.TabIndex = 430
        Me.NUD_DeadPix_X_Min_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Min_3, "2Theta lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Min_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Lbl_DeadPix_2
        '
        Me.Lbl_DeadPix_2.AutoSize = True
        Me.Lbl_DeadPix_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_DeadPix_2.Location = New System.Drawing.Point(83, 132)
        Me.Lbl_DeadPix_2.Name = "Lbl_DeadPix_2"
        Me.Lbl_DeadPix_2.Size = New System.Drawing.Size(16, 13)
        Me.Lbl_DeadPix_2.TabIndex = 425
        Me.Lbl_DeadPix_2.Text = "3:"
        '
        'Btn_DeadPix_2
        '
        Me.Btn_DeadPix_2.BackColor = System.Drawing.Color.Silver
        Me.Btn_DeadPix_2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_DeadPix_2.FlatAppearance.BorderSize = 0
        Me.Btn_DeadPix_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_DeadPix_2.Location = New System.Drawing.Point(100, 133)
        Me.Btn_DeadPix_2.Name = "Btn_DeadPix_2"
        Me.Btn_DeadPix_2.Size = New System.Drawing.Size(10, 10)
        Me.Btn_DeadPix_2.TabIndex = 426
        Me.ToolTip1.SetToolTip(Me.Btn_DeadPix_2, "Change the color of the 2Theta integration limits")
        Me.Btn_DeadPix_2.UseVisualStyleBackColor = False
        '
        'NUD_DeadPix_Y_Min_2
        '
        Me.NUD_DeadPix_Y_Min_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Min_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Min_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Min_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Min_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_Y_Min_2.Location = New System.Drawing.Point(182, 128)
        Me.NUD_DeadPix_Y_Min_2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Min_2.Name = "NUD_DeadPix_Y_Min_2"
        Me.NUD_DeadPix_Y_Min_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Min_2.TabIndex = 421
        Me.NUD_DeadPix_Y_Min_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Min_2, "2Theta upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Min_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Max_2
        '
        Me.NUD_DeadPix_X_Max_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Max_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Max_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Max_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Max_2.Location = New System.Drawing.Point(265, 128)
        Me.NUD_DeadPix_X_Max_2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Max_2.Name = "NUD_DeadPix_X_Max_2"
        Me.NUD_DeadPix_X_Max_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Max_2.TabIndex = 422
        Me.NUD_DeadPix_X_Max_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Max_2, "Gamma lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Max_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_Y_Max_2
        '
        Me.NUD_DeadPix_Y_Max_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Max_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Max_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Max_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Max_2.Location = New System.Drawing.Point(326, 128)
        Me.NUD_DeadPix_Y_Max_2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Max_2.Name = "NUD_DeadPix_Y_Max_2"
        Me.NUD_DeadPix_Y_Max_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Max_2.TabIndex = 423
        Me.NUD_DeadPix_Y_Max_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Max_2, "Gamma upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Max_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Min_2
        '
        Me.NUD_DeadPix_X_Min_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Min_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Min_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Min_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Min_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_X_Min_2.Location = New System.Drawing.Point(119, 128)
        Me.NUD_DeadPix_X_Min_2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Min_2.Name = "NUD_DeadPix_X_Min_2"
        Me.NUD_DeadPix_X_Min_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Min_2.TabIndex = 424
        Me.NUD_DeadPix_X_Min_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Min_2, "2Theta lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Min_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Lbl_DeadPix_1
        '
        Me.Lbl_DeadPix_1.AutoSize = True
        Me.Lbl_DeadPix_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_DeadPix_1.Location = New System.Drawing.Point(84, 106)
        Me.Lbl_DeadPix_1.Name = "Lbl_DeadPix_1"
        Me.Lbl_DeadPix_1.Size = New System.Drawing.Size(16, 13)
        Me.Lbl_DeadPix_1.TabIndex = 419
        Me.Lbl_DeadPix_1.Text = "2:"
        '
        'Btn_DeadPix_1
        '
        Me.Btn_DeadPix_1.BackColor = System.Drawing.Color.Silver
        Me.Btn_DeadPix_1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_DeadPix_1.FlatAppearance.BorderSize = 0
        Me.Btn_DeadPix_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_DeadPix_1.Location = New System.Drawing.Point(101, 107)
        Me.Btn_DeadPix_1.Name = "Btn_DeadPix_1"
        Me.Btn_DeadPix_1.Size = New System.Drawing.Size(10, 10)
        Me.Btn_DeadPix_1.TabIndex = 420
        Me.ToolTip1.SetToolTip(Me.Btn_DeadPix_1, "Change the color of the 2Theta integration limits")
        Me.Btn_DeadPix_1.UseVisualStyleBackColor = False
        '
        'NUD_DeadPix_Y_Min_1
        '
        Me.NUD_DeadPix_Y_Min_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Min_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Min_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Min_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Min_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_Y_Min_1.Location = New System.Drawing.Point(183, 102)
        Me.NUD_DeadPix_Y_Min_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Min_1.Name = "NUD_DeadPix_Y_Min_1"
        Me.NUD_DeadPix_Y_Min_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Min_1.TabIndex = 415
        Me.NUD_DeadPix_Y_Min_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Min_1, "2Theta upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Min_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Max_1
        '
        Me.NUD_DeadPix_X_Max_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Max_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Max_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Max_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Max_1.Location = New System.Drawing.Point(266, 102)
        Me.NUD_DeadPix_X_Max_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Max_1.Name = "NUD_DeadPix_X_Max_1"
        Me.NUD_DeadPix_X_Max_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Max_1.TabIndex = 416
        Me.NUD_DeadPix_X_Max_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Max_1, "Gamma lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Max_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_Y_Max_1
        '
        Me.NUD_DeadPix_Y_Max_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Max_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Max_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Max_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Max_1.Location = New System.Drawing.Point(327, 102)
        Me.NUD_DeadPix_Y_Max_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Max_1.Name = "NUD_DeadPix_Y_Max_1"
        Me.NUD_DeadPix_Y_Max_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Max_1.TabIndex = 417
        Me.NUD_DeadPix_Y_Max_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Max_1, "Gamma upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Max_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Min_1
        '
        Me.NUD_DeadPix_X_Min_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Min_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Min_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Min_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Min_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_X_Min_1.Location = New System.Drawing.Point(nbe_case_max, 102)
        Me.NUD_DeadPix_X_Min_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Min_1.Name = "NUD_DeadPix_X_Min_1"
        Me.NUD_DeadPix_X_Min_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Min_1.TabIndex = 418
        Me.NUD_DeadPix_X_Min_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Min_1, "2Theta lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Min_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(334, 58)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(38, 15)
        Me.Label40.TabIndex = 414
        Me.Label40.Text = "Ymax"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(277, 58)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(39, 15)
        Me.Label37.TabIndex = 413
        Me.Label37.Text = "Xmax"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(189, 58)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(35, 15)
        Me.Label36.TabIndex = 412
        Me.Label36.Text = "Ymin"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(125, 58)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 15)
        Me.Label35.TabIndex = 411
        Me.Label35.Text = "Xmin"
        '
        'Lbl_DeadPix_0
        '
        Me.Lbl_DeadPix_0.AutoSize = True
        Me.Lbl_DeadPix_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_DeadPix_0.Location = New System.Drawing.Point(84, 80)
        Me.Lbl_DeadPix_0.Name = "Lbl_DeadPix_0"
        Me.Lbl_DeadPix_0.Size = New System.Drawing.Size(16, 13)
        Me.Lbl_DeadPix_0.TabIndex = 409
        Me.Lbl_DeadPix_0.Text = "1:"
        '
        'Btn_DeadPix_0
        '
        Me.Btn_DeadPix_0.BackColor = System.Drawing.Color.Silver
        Me.Btn_DeadPix_0.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_DeadPix_0.FlatAppearance.BorderSize = 0
        Me.Btn_DeadPix_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_DeadPix_0.Location = New System.Drawing.Point(101, 81)
        Me.Btn_DeadPix_0.Name = "Btn_DeadPix_0"
        Me.Btn_DeadPix_0.Size = New System.Drawing.Size(10, 10)
        Me.Btn_DeadPix_0.TabIndex = 410
        Me.ToolTip1.SetToolTip(Me.Btn_DeadPix_0, "Change the color of the 2Theta integration limits")
        Me.Btn_DeadPix_0.UseVisualStyleBackColor = False
        '
        'NUD_DeadPix_Y_Min_0
        '
        Me.NUD_DeadPix_Y_Min_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Min_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Min_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Min_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Min_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_Y_Min_0.Location = New System.Drawing.Point(183, 76)
        Me.NUD_DeadPix_Y_Min_0.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Min_0.Name = "NUD_DeadPix_Y_Min_0"
        Me.NUD_DeadPix_Y_Min_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Min_0.TabIndex = 405
        Me.NUD_DeadPix_Y_Min_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Min_0, "2Theta upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Min_0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Max_0
        '
        Me.NUD_DeadPix_X_Max_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Max_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Max_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Max_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Max_0.Location = New System.Drawing.Point(266, 76)
        Me.NUD_DeadPix_X_Max_0.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Max_0.Name = "NUD_DeadPix_X_Max_0"
        Me.NUD_DeadPix_X_Max_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Max_0.TabIndex = 406
        Me.NUD_DeadPix_X_Max_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Max_0, "Gamma lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Max_0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_Y_Max_0
        '
        Me.NUD_DeadPix_Y_Max_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_Y_Max_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_Y_Max_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_Y_Max_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_Y_Max_0.Location = New System.Drawing.Point(327, 76)
        Me.NUD_DeadPix_Y_Max_0.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_Y_Max_0.Name = "NUD_DeadPix_Y_Max_0"
        Me.NUD_DeadPix_Y_Max_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_Y_Max_0.TabIndex = 407
        Me.NUD_DeadPix_Y_Max_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_Y_Max_0, "Gamma upper bound of the integration (°)")
        Me.NUD_DeadPix_Y_Max_0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_DeadPix_X_Min_0
        '
        Me.NUD_DeadPix_X_Min_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DeadPix_X_Min_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_DeadPix_X_Min_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DeadPix_X_Min_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DeadPix_X_Min_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_DeadPix_X_Min_0.Location = New System.Drawing.Point(nbe_case_max, 76)
        Me.NUD_DeadPix_X_Min_0.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DeadPix_X_Min_0.Name = "NUD_DeadPix_X_Min_0"
        Me.NUD_DeadPix_X_Min_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_DeadPix_X_Min_0.TabIndex = 408
        Me.NUD_DeadPix_X_Min_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_DeadPix_X_Min_0, "2Theta lower bound of the integration (°)")
        Me.NUD_DeadPix_X_Min_0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(5, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 15)
        Me.Label3.TabIndex = 404
        Me.Label3.Text = "Excluded regions:"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label33.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(473, 25)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Dead pixels"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel21.Controls.Add(Me.RdB_Flip_XY)
        Me.Panel21.Controls.Add(Me.RdB_Flip_Y)
        Me.Panel21.Controls.Add(Me.RdB_Flip_X)
        Me.Panel21.Controls.Add(Me.Label1)
        Me.Panel21.Controls.Add(Me.NumericUpDown2)
        Me.Panel21.Controls.Add(Me.RdB_Rotation_None)
        Me.Panel21.Controls.Add(Me.RdB_Rotation_270_CW)
        Me.Panel21.Controls.Add(Me.RdB_Rotation_180_CW)
        Me.Panel21.Controls.Add(Me.RdB_Rotation_90_CW)
        Me.Panel21.Controls.Add(Me.Label32)
        Me.Panel21.Location = New System.Drawing.Point(3, 205)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(473, 95)
        Me.Panel21.TabIndex = 393
        '
        'RdB_Flip_XY
        '
        Me.RdB_Flip_XY.AutoSize = True
        Me.RdB_Flip_XY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Flip_XY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Flip_XY.Location = New System.Drawing.Point(148, 64)
        Me.RdB_Flip_XY.Name = "RdB_Flip_XY"
        Me.RdB_Flip_XY.Size = New System.Drawing.Size(63, 19)
        Me.RdB_Flip_XY.TabIndex = 407
        Me.RdB_Flip_XY.Text = "Flip XY"
        Me.ToolTip1.SetToolTip(Me.RdB_Flip_XY, "Flip the frame")
        Me.RdB_Flip_XY.UseVisualStyleBackColor = True
        '
        'RdB_Flip_Y
        '
        Me.RdB_Flip_Y.AutoSize = True
        Me.RdB_Flip_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Flip_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Flip_Y.Location = New System.Drawing.Point(79, 64)
        Me.RdB_Flip_Y.Name = "RdB_Flip_Y"
        Me.RdB_Flip_Y.Size = New System.Drawing.Size(55, 19)
        Me.RdB_Flip_Y.TabIndex = 406
        Me.RdB_Flip_Y.Text = "Flip Y"
        Me.RdB_Flip_Y.UseVisualStyleBackColor = True
        '
        'RdB_Flip_X
        '
        Me.RdB_Flip_X.AutoSize = True
        Me.RdB_Flip_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Flip_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Flip_X.Location = New System.Drawing.Point(9, 64)
        Me.RdB_Flip_X.Name = "RdB_Flip_X"
        Me.RdB_Flip_X.Size = New System.Drawing.Size(56, 19)
        Me.RdB_Flip_X.TabIndex = 405
        Me.RdB_Flip_X.Text = "Flip X"
        Me.ToolTip1.SetToolTip(Me.RdB_Flip_X, "Flip the frame")
        Me.RdB_Flip_X.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(246, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 404
        Me.Label1.Text = "Threshold:"
        Me.Label1.Visible = False
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown2.DecimalPlaces = 1
        Me.NumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown2.Location = New System.Drawing.Point(317, 35)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(92, 20)
        Me.NumericUpDown2.TabIndex = 403
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Visible = False
        '
        'RdB_Rotation_None
        '
        Me.RdB_Rotation_None.AutoSize = True
        Me.RdB_Rotation_None.Checked = True
        Me.RdB_Rotation_None.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Rotation_None.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Rotation_None.Location = New System.Drawing.Point(9, 33)
        Me.RdB_Rotation_None.Name = "RdB_Rotation_None"
        Me.RdB_Rotation_None.Size = New System.Drawing.Size(85, 19)
        Me.RdB_Rotation_None.TabIndex = 402
        Me.RdB_Rotation_None.TabStop = True
        Me.RdB_Rotation_None.Text = "No rotation"
        Me.RdB_Rotation_None.UseVisualStyleBackColor = True
        '
        'RdB_Rotation_270_CW
        '
        Me.RdB_Rotation_270_CW.AutoSize = True
        Me.RdB_Rotation_270_CW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Rotation_270_CW.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Rotation_270_CW.Location = New System.Drawing.Point(361, 64)
        Me.RdB_Rotation_270_CW.Name = "RdB_Rotation_270_CW"
        Me.RdB_Rotation_270_CW.Size = New System.Drawing.Size(48, 19)
        Me.RdB_Rotation_270_CW.TabIndex = 401
        Me.RdB_Rotation_270_CW.Text = "-90°"
        Me.ToolTip1.SetToolTip(Me.RdB_Rotation_270_CW, "Apply a 270° clockwise rotation")
        Me.RdB_Rotation_270_CW.UseVisualStyleBackColor = True
        Me.RdB_Rotation_270_CW.Visible = False
        '
        'RdB_Rotation_180_CW
        '
        Me.RdB_Rotation_180_CW.AutoSize = True
        Me.RdB_Rotation_180_CW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Rotation_180_CW.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Rotation_180_CW.Location = New System.Drawing.Point(300, 64)
        Me.RdB_Rotation_180_CW.Name = "RdB_Rotation_180_CW"
        Me.RdB_Rotation_180_CW.Size = New System.Drawing.Size(51, 19)
        Me.RdB_Rotation_180_CW.TabIndex = 400
        Me.RdB_Rotation_180_CW.Text = "180°"
        Me.ToolTip1.SetToolTip(Me.RdB_Rotation_180_CW, "Apply a 180° clockwise rotation")
        Me.RdB_Rotation_180_CW.UseVisualStyleBackColor = True
        Me.RdB_Rotation_180_CW.Visible = False
        '
        'RdB_Rotation_90_CW
        '
        Me.RdB_Rotation_90_CW.AutoSize = True
        Me.RdB_Rotation_90_CW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Rotation_90_CW.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Rotation_90_CW.Location = New System.Drawing.Point(245, 64)
        Me.RdB_Rotation_90_CW.Name = "RdB_Rotation_90_CW"
        Me.RdB_Rotation_90_CW.Size = New System.Drawing.Size(44, 19)
        Me.RdB_Rotation_90_CW.TabIndex = 399
        Me.RdB_Rotation_90_CW.Text = "90°"
        Me.ToolTip1.SetToolTip(Me.RdB_Rotation_90_CW, "Apply a 90° clockwise rotation")
        Me.RdB_Rotation_90_CW.UseVisualStyleBackColor = True
        Me.RdB_Rotation_90_CW.Visible = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label32.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(473, 25)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Rotation"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.Label81)
        Me.Panel17.Controls.Add(Me.NUD_Roll_Ball_Binning)
        Me.Panel17.Controls.Add(Me.NUD_OutLayers_Threshold)
        Me.Panel17.Controls.Add(Me.NUD_OutLayers_Value)
        Me.Panel17.Controls.Add(Me.CB_OutLayers)
        Me.Panel17.Controls.Add(Me.NUD_BkG_Threshold)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.Label68)
        Me.Panel17.Controls.Add(Me.NUD_BkG_Kernel_Size)
        Me.Panel17.Controls.Add(Me.Label64)
        Me.Panel17.Controls.Add(Me.NUD_Roll_Ball_Radius)
        Me.Panel17.Controls.Add(Me.RdB_Background_Roll_Ball)
        Me.Panel17.Controls.Add(Me.RdB_Background_None)
        Me.Panel17.Controls.Add(Me.NUD_Piedestal)
        Me.Panel17.Controls.Add(Me.RdB_Background_Filter)
        Me.Panel17.Controls.Add(Me.CB_Remove_Piedestal)
        Me.Panel17.Controls.Add(Me.Label28)
        Me.Panel17.Controls.Add(Me.Button12)
        Me.Panel17.Controls.Add(Me.Button13)
        Me.Panel17.Location = New System.Drawing.Point(3, 5)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(473, 193)
        Me.Panel17.TabIndex = 392
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label81.Location = New System.Drawing.Point(253, 60)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(59, 15)
        Me.Label81.TabIndex = 411
        Me.Label81.Text = "- Binning:"
        '
        'NUD_Roll_Ball_Binning
        '
        Me.NUD_Roll_Ball_Binning.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Roll_Ball_Binning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Roll_Ball_Binning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Roll_Ball_Binning.Location = New System.Drawing.Point(317, 59)
        Me.NUD_Roll_Ball_Binning.Maximum = New Decimal(New Integer() {nbe_fig_max, 0, 0, 0})
        Me.NUD_Roll_Ball_Binning.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Roll_Ball_Binning.Name = "NUD_Roll_Ball_Binning"
        Me.NUD_Roll_Ball_Binning.Size = New System.Drawing.Size(62, 20)
        Me.NUD_Roll_Ball_Binning.TabIndex = 410
        Me.NUD_Roll_Ball_Binning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Roll_Ball_Binning.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_OutLayers_Threshold
        '
        Me.NUD_OutLayers_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_OutLayers_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_OutLayers_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_OutLayers_Threshold.Location = New System.Drawing.Point(185, 130)
        Me.NUD_OutLayers_Threshold.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_OutLayers_Threshold.Name = "NUD_OutLayers_Threshold"
        Me.NUD_OutLayers_Threshold.Size = New System.Drawing.Size(63, 20)
        Me.NUD_OutLayers_Threshold.TabIndex = 409
        Me.NUD_OutLayers_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_OutLayers_Threshold.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_OutLayers_Value
        '
        Me.NUD_OutLayers_Value.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_OutLayers_Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_OutLayers_Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_OutLayers_Value.Location = New System.Drawing.Point(140, 130)
        Me.NUD_OutLayers_Value.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_OutLayers_Value.Name = "NUD_OutLayers_Value"
        Me.NUD_OutLayers_Value.Size = New System.Drawing.Size(39, 20)
        Me.NUD_OutLayers_Value.TabIndex = 408
        Me.NUD_OutLayers_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_OutLayers_Value.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'CB_OutLayers
        '
        Me.CB_OutLayers.AutoSize = True
        Me.CB_OutLayers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_OutLayers.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_OutLayers.Location = New System.Drawing.Point(9, 131)
        Me.CB_OutLayers.Name = "CB_OutLayers"
        Me.CB_OutLayers.Size = New System.Drawing.Size(124, 19)
        Me.CB_OutLayers.TabIndex = 407
        Me.CB_OutLayers.Text = "Remove outlayers"
        Me.CB_OutLayers.UseVisualStyleBackColor = True
    End Sub


End Class

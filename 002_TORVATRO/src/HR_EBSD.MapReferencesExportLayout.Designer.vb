Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Lbl_TAB_Map_Refs_Cust_Warning)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Label95)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Label90)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Lbl_TAB_Map_Refs_Cust_Status)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Btn_TAB_Map_Refs_Cust_Color)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Btn_TAB_Map_Refs_Cust_Default)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Btn_TAB_Map_Refs_Cust_SetRef)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Label77)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.NUD_TAB_Map_Refs_Cust_GrID)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.NUD_TAB_Map_Refs_Cust_RefY)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.NUD_TAB_Map_Refs_Cust_RefX)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Label93)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Label94)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Location = New System.Drawing.Point(3, 53)
        Me.Panel_TAB_Map_Refs_Cust_Opt.Name = "Panel_TAB_Map_Refs_Cust_Opt"
        Me.Panel_TAB_Map_Refs_Cust_Opt.Size = New System.Drawing.Size(285, 98)
        Me.Panel_TAB_Map_Refs_Cust_Opt.TabIndex = 570
        '
        'Lbl_TAB_Map_Refs_Cust_MouseMove
        '
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.AutoSize = True
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.Location = New System.Drawing.Point(186, 45)
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.Name = "Lbl_TAB_Map_Refs_Cust_MouseMove"
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.Size = New System.Drawing.Size(92, 15)
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.TabIndex = 577
        Me.Lbl_TAB_Map_Refs_Cust_MouseMove.Text = "MouseMove On"
        '
        'Lbl_TAB_Map_Refs_Cust_Warning
        '
        Me.Lbl_TAB_Map_Refs_Cust_Warning.AutoSize = True
        Me.Lbl_TAB_Map_Refs_Cust_Warning.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Refs_Cust_Warning.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Map_Refs_Cust_Warning.ForeColor = System.Drawing.Color.OrangeRed
        Me.Lbl_TAB_Map_Refs_Cust_Warning.Location = New System.Drawing.Point(2, 45)
        Me.Lbl_TAB_Map_Refs_Cust_Warning.Name = "Lbl_TAB_Map_Refs_Cust_Warning"
        Me.Lbl_TAB_Map_Refs_Cust_Warning.Size = New System.Drawing.Size(164, 15)
        Me.Lbl_TAB_Map_Refs_Cust_Warning.TabIndex = 576
        Me.Lbl_TAB_Map_Refs_Cust_Warning.Text = "/!\ No Pattern at this location."
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label95.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label95.Location = New System.Drawing.Point(69, 73)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(41, 15)
        Me.Label95.TabIndex = 575
        Me.Label95.Text = "Plot in"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label90.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label90.Location = New System.Drawing.Point(62, 2)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(76, 15)
        Me.Label90.TabIndex = 574
        Me.Label90.Text = "Current State"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_TAB_Map_Refs_Cust_Status
        '
        Me.Lbl_TAB_Map_Refs_Cust_Status.AutoSize = True
        Me.Lbl_TAB_Map_Refs_Cust_Status.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Refs_Cust_Status.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Map_Refs_Cust_Status.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Map_Refs_Cust_Status.Location = New System.Drawing.Point(65, 23)
        Me.Lbl_TAB_Map_Refs_Cust_Status.Name = "Lbl_TAB_Map_Refs_Cust_Status"
        Me.Lbl_TAB_Map_Refs_Cust_Status.Size = New System.Drawing.Size(74, 15)
        Me.Lbl_TAB_Map_Refs_Cust_Status.TabIndex = 573
        Me.Lbl_TAB_Map_Refs_Cust_Status.Text = "Default Ref."
        '
        'Btn_TAB_Map_Refs_Cust_Color
        '
        Me.Btn_TAB_Map_Refs_Cust_Color.BackColor = System.Drawing.Color.Gold
        Me.Btn_TAB_Map_Refs_Cust_Color.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_Map_Refs_Cust_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Refs_Cust_Color.Location = New System.Drawing.Point(111, 73)
        Me.Btn_TAB_Map_Refs_Cust_Color.Name = "Btn_TAB_Map_Refs_Cust_Color"
        Me.Btn_TAB_Map_Refs_Cust_Color.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_Map_Refs_Cust_Color.TabIndex = 572
        Me.Btn_TAB_Map_Refs_Cust_Color.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Map_Refs_Cust_Default
        '
        Me.Btn_TAB_Map_Refs_Cust_Default.BackColor = System.Drawing.Color.OrangeRed
        Me.Btn_TAB_Map_Refs_Cust_Default.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Refs_Cust_Default.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Refs_Cust_Default.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Refs_Cust_Default.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Refs_Cust_Default.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Refs_Cust_Default.Location = New System.Drawing.Point(3, 65)
        Me.Btn_TAB_Map_Refs_Cust_Default.Name = "Btn_TAB_Map_Refs_Cust_Default"
        Me.Btn_TAB_Map_Refs_Cust_Default.Size = New System.Drawing.Size(57, 30)
        Me.Btn_TAB_Map_Refs_Cust_Default.TabIndex = 565
        Me.Btn_TAB_Map_Refs_Cust_Default.Text = "Default"
        Me.Btn_TAB_Map_Refs_Cust_Default.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Map_Refs_Cust_SetRef
        '
        Me.Btn_TAB_Map_Refs_Cust_SetRef.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Map_Refs_Cust_SetRef.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Refs_Cust_SetRef.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Refs_Cust_SetRef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Refs_Cust_SetRef.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Refs_Cust_SetRef.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Refs_Cust_SetRef.Location = New System.Drawing.Point(145, 65)
        Me.Btn_TAB_Map_Refs_Cust_SetRef.Name = "Btn_TAB_Map_Refs_Cust_SetRef"
        Me.Btn_TAB_Map_Refs_Cust_SetRef.Size = New System.Drawing.Size(136, 30)
        Me.Btn_TAB_Map_Refs_Cust_SetRef.TabIndex = 564
        Me.Btn_TAB_Map_Refs_Cust_SetRef.Text = "Set this Reference"
        Me.Btn_TAB_Map_Refs_Cust_SetRef.UseVisualStyleBackColor = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label77.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label77.Location = New System.Drawing.Point(6, 2)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(45, 15)
        Me.Label77.TabIndex = 281
        Me.Label77.Text = "Grain #"
        '
        'NUD_TAB_Map_Refs_Cust_GrID
        '
        Me.NUD_TAB_Map_Refs_Cust_GrID.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Refs_Cust_GrID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Refs_Cust_GrID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Refs_Cust_GrID.Location = New System.Drawing.Point(3, 20)
        Me.NUD_TAB_Map_Refs_Cust_GrID.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_Map_Refs_Cust_GrID.Name = "NUD_TAB_Map_Refs_Cust_GrID"
        Me.NUD_TAB_Map_Refs_Cust_GrID.Size = New System.Drawing.Size(55, 20)
        Me.NUD_TAB_Map_Refs_Cust_GrID.TabIndex = 280
        Me.NUD_TAB_Map_Refs_Cust_GrID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Map_Refs_Cust_GrID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TAB_Map_Refs_Cust_RefY
        '
        Me.NUD_TAB_Map_Refs_Cust_RefY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Refs_Cust_RefY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Refs_Cust_RefY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Refs_Cust_RefY.Location = New System.Drawing.Point(216, 20)
        Me.NUD_TAB_Map_Refs_Cust_RefY.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_Map_Refs_Cust_RefY.Name = "NUD_TAB_Map_Refs_Cust_RefY"
        Me.NUD_TAB_Map_Refs_Cust_RefY.Size = New System.Drawing.Size(65, 20)
        Me.NUD_TAB_Map_Refs_Cust_RefY.TabIndex = 276
        Me.NUD_TAB_Map_Refs_Cust_RefY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Map_Refs_Cust_RefX
        '
        Me.NUD_TAB_Map_Refs_Cust_RefX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Refs_Cust_RefX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Refs_Cust_RefX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Refs_Cust_RefX.Location = New System.Drawing.Point(145, 20)
        Me.NUD_TAB_Map_Refs_Cust_RefX.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_Map_Refs_Cust_RefX.Name = "NUD_TAB_Map_Refs_Cust_RefX"
        Me.NUD_TAB_Map_Refs_Cust_RefX.Size = New System.Drawing.Size(65, 20)
        Me.NUD_TAB_Map_Refs_Cust_RefX.TabIndex = 273
        Me.NUD_TAB_Map_Refs_Cust_RefX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label93.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label93.Location = New System.Drawing.Point(230, 2)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(37, 15)
        Me.Label93.TabIndex = 275
        Me.Label93.Text = "Ref. Y"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label94.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label94.Location = New System.Drawing.Point(159, 2)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(37, 15)
        Me.Label94.TabIndex = 274
        Me.Label94.Text = "Ref. X"
        '
        'RB_TAB_Map_Refs_Uniq
        '
        Me.RB_TAB_Map_Refs_Uniq.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Refs_Uniq.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Refs_Uniq.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Refs_Uniq.Location = New System.Drawing.Point(3, 157)
        Me.RB_TAB_Map_Refs_Uniq.Name = "RB_TAB_Map_Refs_Uniq"
        Me.RB_TAB_Map_Refs_Uniq.Size = New System.Drawing.Size(280, 19)
        Me.RB_TAB_Map_Refs_Uniq.TabIndex = 572
        Me.RB_TAB_Map_Refs_Uniq.Text = "Unique Reference for the Whole Selected Area"
        Me.RB_TAB_Map_Refs_Uniq.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_Refs_Unique_Opt
        '
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.Label86)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.Label88)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.Lbl_TAB_Map_Refs_Uniq_MouseMove)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.Label14)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.Btn_TAB_Map_Refs_Uniq_Color)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.NUD_TAB_Map_Refs_Uniq_Y)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Controls.Add(Me.NUD_TAB_Map_Refs_Uniq_X)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Location = New System.Drawing.Point(3, 182)
        Me.Panel_TAB_Map_Refs_Unique_Opt.Name = "Panel_TAB_Map_Refs_Unique_Opt"
        Me.Panel_TAB_Map_Refs_Unique_Opt.Size = New System.Drawing.Size(285, 65)
        Me.Panel_TAB_Map_Refs_Unique_Opt.TabIndex = 571
        '
        'CB_TAB_Map_Refs_Uniq_IncludeUnindexed
        '
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.AutoSize = True
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Checked = True
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Location = New System.Drawing.Point(5, 2)
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Name = "CB_TAB_Map_Refs_Uniq_IncludeUnindexed"
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Size = New System.Drawing.Size(218, 19)
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.TabIndex = 581
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Text = "Include Unindexed Pixels in the Area"
        Me.CB_TAB_Map_Refs_Uniq_IncludeUnindexed.UseVisualStyleBackColor = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label86.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label86.Location = New System.Drawing.Point(199, 28)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(14, 15)
        Me.Label86.TabIndex = 580
        Me.Label86.Text = "Y"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label88.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label88.Location = New System.Drawing.Point(85, 28)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(37, 15)
        Me.Label88.TabIndex = 579
        Me.Label88.Text = "Ref. X"
        '
        'Lbl_TAB_Map_Refs_Uniq_MouseMove
        '
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.AutoSize = True
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.Location = New System.Drawing.Point(189, 49)
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.Name = "Lbl_TAB_Map_Refs_Uniq_MouseMove"
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.Size = New System.Drawing.Size(92, 15)
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.TabIndex = 578
        Me.Lbl_TAB_Map_Refs_Uniq_MouseMove.Text = "MouseMove On"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(2, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 15)
        Me.Label14.TabIndex = 577
        Me.Label14.Text = "Plot in"
        '
        'Btn_TAB_Map_Refs_Uniq_Color
        '
        Me.Btn_TAB_Map_Refs_Uniq_Color.BackColor = System.Drawing.Color.Gold
        Me.Btn_TAB_Map_Refs_Uniq_Color.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_Map_Refs_Uniq_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Refs_Uniq_Color.Location = New System.Drawing.Point(44, 27)
        Me.Btn_TAB_Map_Refs_Uniq_Color.Name = "Btn_TAB_Map_Refs_Uniq_Color"
        Me.Btn_TAB_Map_Refs_Uniq_Color.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_Map_Refs_Uniq_Color.TabIndex = 576
        Me.Btn_TAB_Map_Refs_Uniq_Color.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Map_Refs_Uniq_Y
        '
        Me.NUD_TAB_Map_Refs_Uniq_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Refs_Uniq_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Refs_Uniq_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Refs_Uniq_Y.Location = New System.Drawing.Point(215, 25)
        Me.NUD_TAB_Map_Refs_Uniq_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_Map_Refs_Uniq_Y.Name = "NUD_TAB_Map_Refs_Uniq_Y"
        Me.NUD_TAB_Map_Refs_Uniq_Y.Size = New System.Drawing.Size(65, 20)
        Me.NUD_TAB_Map_Refs_Uniq_Y.TabIndex = 276
        Me.NUD_TAB_Map_Refs_Uniq_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Map_Refs_Uniq_X
        '
        Me.NUD_TAB_Map_Refs_Uniq_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Refs_Uniq_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Refs_Uniq_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Refs_Uniq_X.Location = New System.Drawing.Point(128, 25)
        Me.NUD_TAB_Map_Refs_Uniq_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_Map_Refs_Uniq_X.Name = "NUD_TAB_Map_Refs_Uniq_X"
        Me.NUD_TAB_Map_Refs_Uniq_X.Size = New System.Drawing.Size(65, 20)
        Me.NUD_TAB_Map_Refs_Uniq_X.TabIndex = 273
        Me.NUD_TAB_Map_Refs_Uniq_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Panel_TAB_Map_Refs
        '
        Me.Lbl_Panel_TAB_Map_Refs.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_Map_Refs.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_Map_Refs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_Map_Refs.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_Map_Refs.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_Map_Refs.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_Map_Refs.Name = "Lbl_Panel_TAB_Map_Refs"
        Me.Lbl_Panel_TAB_Map_Refs.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_Panel_TAB_Map_Refs.TabIndex = 42
        Me.Lbl_Panel_TAB_Map_Refs.Text = "References Selection"
        Me.Lbl_Panel_TAB_Map_Refs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_Map_ShowKiku
        '
        Me.Panel_TAB_Map_ShowKiku.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Map_ShowKiku.Controls.Add(Me.Lbl_TAB_Map_ShowKiku_XY)
        Me.Panel_TAB_Map_ShowKiku.Controls.Add(Me.RB_TAB_Map_ShowKiku_Filt)
        Me.Panel_TAB_Map_ShowKiku.Controls.Add(Me.RB_TAB_Map_ShowKiku_Raw)
        Me.Panel_TAB_Map_ShowKiku.Controls.Add(Me.CB_TAB_Map_SK)
        Me.Panel_TAB_Map_ShowKiku.Controls.Add(Me.PB_TAB_Map_ShowKiku)
        Me.Panel_TAB_Map_ShowKiku.Controls.Add(Me.Button1)
        Me.Panel_TAB_Map_ShowKiku.Controls.Add(Me.Lbl_Panel_TAB_Map_ShowKiku)
        Me.Panel_TAB_Map_ShowKiku.Location = New System.Drawing.Point(3, 307)
        Me.Panel_TAB_Map_ShowKiku.Name = "Panel_TAB_Map_ShowKiku"
        Me.Panel_TAB_Map_ShowKiku.Size = New System.Drawing.Size(300, 117)
        Me.Panel_TAB_Map_ShowKiku.TabIndex = 504
        '
        'RB_TAB_Map_ShowKiku_Filt
        '
        Me.RB_TAB_Map_ShowKiku_Filt.AutoSize = True
        Me.RB_TAB_Map_ShowKiku_Filt.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_ShowKiku_Filt.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_ShowKiku_Filt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Map_ShowKiku_Filt.Location = New System.Drawing.Point(185, 27)
        Me.RB_TAB_Map_ShowKiku_Filt.Name = "RB_TAB_Map_ShowKiku_Filt"
        Me.RB_TAB_Map_ShowKiku_Filt.Size = New System.Drawing.Size(105, 19)
        Me.RB_TAB_Map_ShowKiku_Filt.TabIndex = 476
        Me.RB_TAB_Map_ShowKiku_Filt.TabStop = True
        Me.RB_TAB_Map_ShowKiku_Filt.Text = "Filtered Pattern"
        Me.RB_TAB_Map_ShowKiku_Filt.UseVisualStyleBackColor = False
        '
        'RB_TAB_Map_ShowKiku_Raw
        '
        Me.RB_TAB_Map_ShowKiku_Raw.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_ShowKiku_Raw.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_ShowKiku_Raw.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Map_ShowKiku_Raw.Location = New System.Drawing.Point(120, 27)
        Me.RB_TAB_Map_ShowKiku_Raw.Name = "RB_TAB_Map_ShowKiku_Raw"
        Me.RB_TAB_Map_ShowKiku_Raw.Size = New System.Drawing.Size(47, 19)
        Me.RB_TAB_Map_ShowKiku_Raw.TabIndex = 475
        Me.RB_TAB_Map_ShowKiku_Raw.TabStop = True
        Me.RB_TAB_Map_ShowKiku_Raw.Text = "Raw"
        Me.RB_TAB_Map_ShowKiku_Raw.UseVisualStyleBackColor = False
        '
        'CB_TAB_Map_SK
        '
        Me.CB_TAB_Map_SK.AutoSize = True
        Me.CB_TAB_Map_SK.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Map_SK.Checked = True
        Me.CB_TAB_Map_SK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Map_SK.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Map_SK.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Map_SK.Location = New System.Drawing.Point(9, 27)
        Me.CB_TAB_Map_SK.Name = "CB_TAB_Map_SK"
        Me.CB_TAB_Map_SK.Size = New System.Drawing.Size(96, 19)
        Me.CB_TAB_Map_SK.TabIndex = 285
        Me.CB_TAB_Map_SK.Text = "Show Pattern"
        Me.CB_TAB_Map_SK.UseVisualStyleBackColor = False
        '
        'PB_TAB_Map_ShowKiku
        '
        Me.PB_TAB_Map_ShowKiku.BackColor = System.Drawing.Color.Transparent
        Me.PB_TAB_Map_ShowKiku.Location = New System.Drawing.Point(9, 52)
        Me.PB_TAB_Map_ShowKiku.Name = "PB_TAB_Map_ShowKiku"
        Me.PB_TAB_Map_ShowKiku.Size = New System.Drawing.Size(280, 270)
        Me.PB_TAB_Map_ShowKiku.TabIndex = 281
        Me.PB_TAB_Map_ShowKiku.TabStop = False
        '
        'Lbl_Panel_TAB_Map_ShowKiku
        '
        Me.Lbl_Panel_TAB_Map_ShowKiku.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_Map_ShowKiku.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_Map_ShowKiku.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_Map_ShowKiku.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_Map_ShowKiku.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_Map_ShowKiku.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_Map_ShowKiku.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Panel_TAB_Map_ShowKiku.Name = "Lbl_Panel_TAB_Map_ShowKiku"
        Me.Lbl_Panel_TAB_Map_ShowKiku.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_Panel_TAB_Map_ShowKiku.TabIndex = 42
        Me.Lbl_Panel_TAB_Map_ShowKiku.Text = "Show Pattern"
        Me.Lbl_Panel_TAB_Map_ShowKiku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_Map_ExportPatt
        '
        Me.Panel_TAB_Map_ExportPatt.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.CBox_TAB_Map_ExportPatt_Name)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.Label176)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.RB_TAB_Map_ExportPatt_All)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.RB_TAB_Map_ExportPatt_Ref)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.CBox_TAB_Map_ExportPatt_Filtering)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.CBox_TAB_Map_ExportPatt_Format)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.Label59)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.Label17)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.Btn_TAB_Map_ExportPatt)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.Button4)
        Me.Panel_TAB_Map_ExportPatt.Controls.Add(Me.Lbl_Panel_TAB_Map_ExportPatt)
        Me.Panel_TAB_Map_ExportPatt.Location = New System.Drawing.Point(3, 430)
        Me.Panel_TAB_Map_ExportPatt.Name = "Panel_TAB_Map_ExportPatt"
        Me.Panel_TAB_Map_ExportPatt.Size = New System.Drawing.Size(300, 120)
        Me.Panel_TAB_Map_ExportPatt.TabIndex = 505
        '
        'CBox_TAB_Map_ExportPatt_Name
        '
        Me.CBox_TAB_Map_ExportPatt_Name.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_Map_ExportPatt_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Map_ExportPatt_Name.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Map_ExportPatt_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Map_ExportPatt_Name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Map_ExportPatt_Name.FormattingEnabled = True
        Me.CBox_TAB_Map_ExportPatt_Name.Items.AddRange(New Object() {"None", "Background only", "Filtered", "Filtered with mask"})
        Me.CBox_TAB_Map_ExportPatt_Name.Location = New System.Drawing.Point(60, 59)
        Me.CBox_TAB_Map_ExportPatt_Name.Name = "CBox_TAB_Map_ExportPatt_Name"
        Me.CBox_TAB_Map_ExportPatt_Name.Size = New System.Drawing.Size(156, 21)
        Me.CBox_TAB_Map_ExportPatt_Name.TabIndex = 602
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.BackColor = System.Drawing.Color.Transparent
        Me.Label176.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label176.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label176.Location = New System.Drawing.Point(9, 32)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(45, 15)
        Me.Label176.TabIndex = 601
        Me.Label176.Text = "Format"
        '
        'RB_TAB_Map_ExportPatt_All
        '
        Me.RB_TAB_Map_ExportPatt_All.AutoSize = True
        Me.RB_TAB_Map_ExportPatt_All.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_ExportPatt_All.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_ExportPatt_All.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Map_ExportPatt_All.Location = New System.Drawing.Point(251, 30)
        Me.RB_TAB_Map_ExportPatt_All.Name = "RB_TAB_Map_ExportPatt_All"
        Me.RB_TAB_Map_ExportPatt_All.Size = New System.Drawing.Size(39, 19)
        Me.RB_TAB_Map_ExportPatt_All.TabIndex = 599
        Me.RB_TAB_Map_ExportPatt_All.TabStop = True
        Me.RB_TAB_Map_ExportPatt_All.Text = "All"
        Me.RB_TAB_Map_ExportPatt_All.UseVisualStyleBackColor = False
        '
        'RB_TAB_Map_ExportPatt_Ref
        '
        Me.RB_TAB_Map_ExportPatt_Ref.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_ExportPatt_Ref.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_ExportPatt_Ref.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Map_ExportPatt_Ref.Location = New System.Drawing.Point(163, 30)
        Me.RB_TAB_Map_ExportPatt_Ref.Name = "RB_TAB_Map_ExportPatt_Ref"
        Me.RB_TAB_Map_ExportPatt_Ref.Size = New System.Drawing.Size(87, 19)
        Me.RB_TAB_Map_ExportPatt_Ref.TabIndex = 598
        Me.RB_TAB_Map_ExportPatt_Ref.TabStop = True
        Me.RB_TAB_Map_ExportPatt_Ref.Text = "References"
        Me.RB_TAB_Map_ExportPatt_Ref.UseVisualStyleBackColor = False
        '
        'CBox_TAB_Map_ExportPatt_Filtering
        '
        Me.CBox_TAB_Map_ExportPatt_Filtering.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_Map_ExportPatt_Filtering.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Map_ExportPatt_Filtering.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Map_ExportPatt_Filtering.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Map_ExportPatt_Filtering.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Map_ExportPatt_Filtering.FormattingEnabled = True
        Me.CBox_TAB_Map_ExportPatt_Filtering.Items.AddRange(New Object() {"None", "Background only", "Filtered", "Filtered with mask"})
        Me.CBox_TAB_Map_ExportPatt_Filtering.Location = New System.Drawing.Point(60, 89)
        Me.CBox_TAB_Map_ExportPatt_Filtering.Name = "CBox_TAB_Map_ExportPatt_Filtering"
        Me.CBox_TAB_Map_ExportPatt_Filtering.Size = New System.Drawing.Size(156, 21)
        Me.CBox_TAB_Map_ExportPatt_Filtering.TabIndex = 597
        '
        'CBox_TAB_Map_ExportPatt_Format
        '
        Me.CBox_TAB_Map_ExportPatt_Format.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_Map_ExportPatt_Format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Map_ExportPatt_Format.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Map_ExportPatt_Format.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Map_ExportPatt_Format.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Map_ExportPatt_Format.FormattingEnabled = True
        Me.CBox_TAB_Map_ExportPatt_Format.Items.AddRange(New Object() {"BMP", "TIFF", "JPEG", "PNG"})
        Me.CBox_TAB_Map_ExportPatt_Format.Location = New System.Drawing.Point(60, 29)
        Me.CBox_TAB_Map_ExportPatt_Format.Name = "CBox_TAB_Map_ExportPatt_Format"
        Me.CBox_TAB_Map_ExportPatt_Format.Size = New System.Drawing.Size(86, 21)
        Me.CBox_TAB_Map_ExportPatt_Format.TabIndex = 596
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label59.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label59.Location = New System.Drawing.Point(9, 92)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(50, 15)
        Me.Label59.TabIndex = 592
        Me.Label59.Text = "Filtering"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label17.Location = New System.Drawing.Point(9, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 15)
        Me.Label17.TabIndex = 591
        Me.Label17.Text = "Name"
        '
        'Btn_TAB_Map_ExportPatt
        '
        Me.Btn_TAB_Map_ExportPatt.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Map_ExportPatt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_ExportPatt.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_ExportPatt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_ExportPatt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_ExportPatt.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_ExportPatt.Location = New System.Drawing.Point(225, 58)
        Me.Btn_TAB_Map_ExportPatt.Name = "Btn_TAB_Map_ExportPatt"
        Me.Btn_TAB_Map_ExportPatt.Size = New System.Drawing.Size(65, 52)
        Me.Btn_TAB_Map_ExportPatt.TabIndex = 589
        Me.Btn_TAB_Map_ExportPatt.Text = "Export patterns"
        Me.Btn_TAB_Map_ExportPatt.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.help_21439
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(275, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(17, 17)
        Me.Button4.TabIndex = 280
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Lbl_Panel_TAB_Map_ExportPatt
        '
        Me.Lbl_Panel_TAB_Map_ExportPatt.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_Map_ExportPatt.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_Map_ExportPatt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_Map_ExportPatt.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_Map_ExportPatt.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_Map_ExportPatt.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_Map_ExportPatt.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Panel_TAB_Map_ExportPatt.Name = "Lbl_Panel_TAB_Map_ExportPatt"
        Me.Lbl_Panel_TAB_Map_ExportPatt.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_Panel_TAB_Map_ExportPatt.TabIndex = 42
        Me.Lbl_Panel_TAB_Map_ExportPatt.Text = "Export patterns as images"
        Me.Lbl_Panel_TAB_Map_ExportPatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_TAB_Map_CurrentValue
        '
        Me.Lbl_TAB_Map_CurrentValue.AutoSize = True
        Me.Lbl_TAB_Map_CurrentValue.Font = New System.Drawing.Font("Candara", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Map_CurrentValue.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Map_CurrentValue.Location = New System.Drawing.Point(777, 5)
        Me.Lbl_TAB_Map_CurrentValue.Name = "Lbl_TAB_Map_CurrentValue"
        Me.Lbl_TAB_Map_CurrentValue.Size = New System.Drawing.Size(20, 18)
        Me.Lbl_TAB_Map_CurrentValue.TabIndex = 414
        Me.Lbl_TAB_Map_CurrentValue.Text = "---"
        '
        'PB_TAB_Map
        '
        Me.PB_TAB_Map.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_TAB_Map.Location = New System.Drawing.Point(330, 50)
        Me.PB_TAB_Map.Name = "PB_TAB_Map"
        Me.PB_TAB_Map.Size = New System.Drawing.Size(835, 680)
        Me.PB_TAB_Map.TabIndex = 421
        Me.PB_TAB_Map.TabStop = False
        '
        'TAB_Sol
        '
        Me.TAB_Sol.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Sol.Controls.Add(Me.Lbl_TAB_Sol_PC_Config)
        Me.TAB_Sol.Controls.Add(Me.Lbl_TAB_Sol_PC_Name)
        Me.TAB_Sol.Controls.Add(Me.TAB_Solution_BackNext)
        Me.TAB_Sol.Controls.Add(Me.Panel5)
        Me.TAB_Sol.Controls.Add(Me.FlowPanel_TAB_SOLUTION)
        Me.TAB_Sol.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Sol.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Sol.Name = "TAB_Sol"
        Me.TAB_Sol.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Sol.TabIndex = 31
        Me.TAB_Sol.Text = "5. Material & Solving"
        '
        'Lbl_TAB_Sol_PC_Config
        '
        Me.Lbl_TAB_Sol_PC_Config.AutoSize = True
        Me.Lbl_TAB_Sol_PC_Config.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Sol_PC_Config.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Sol_PC_Config.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Sol_PC_Config.Location = New System.Drawing.Point(400, 26)
        Me.Lbl_TAB_Sol_PC_Config.Name = "Lbl_TAB_Sol_PC_Config"
        Me.Lbl_TAB_Sol_PC_Config.Size = New System.Drawing.Size(85, 20)
        Me.Lbl_TAB_Sol_PC_Config.TabIndex = 583
        Me.Lbl_TAB_Sol_PC_Config.Text = "CPU / RAM"
        Me.Lbl_TAB_Sol_PC_Config.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Sol_PC_Name
        '
        Me.Lbl_TAB_Sol_PC_Name.AutoSize = True
        Me.Lbl_TAB_Sol_PC_Name.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Sol_PC_Name.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Sol_PC_Name.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Sol_PC_Name.Location = New System.Drawing.Point(400, 3)
        Me.Lbl_TAB_Sol_PC_Name.Name = "Lbl_TAB_Sol_PC_Name"
        Me.Lbl_TAB_Sol_PC_Name.Size = New System.Drawing.Size(72, 20)
        Me.Lbl_TAB_Sol_PC_Name.TabIndex = 582
        Me.Lbl_TAB_Sol_PC_Name.Text = "PC Name"
        Me.Lbl_TAB_Sol_PC_Name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Solution_BackNext
        '
        Me.TAB_Solution_BackNext.Controls.Add(Me.TAB_Sol_BackPnl)
        Me.TAB_Solution_BackNext.Controls.Add(Me.TAB_Sol_NextPnl)
        Me.TAB_Solution_BackNext.Location = New System.Drawing.Point(980, 0)
        Me.TAB_Solution_BackNext.Name = "TAB_Solution_BackNext"
        Me.TAB_Solution_BackNext.Size = New System.Drawing.Size(190, 45)
        Me.TAB_Solution_BackNext.TabIndex = 580
        '
        'TAB_Sol_BackPnl
        '
        Me.TAB_Sol_BackPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Sol_BackPnl.Controls.Add(Me.TAB_Sol_BackLbl)
        Me.TAB_Sol_BackPnl.Controls.Add(Me.TAB_Sol_BackIcon)
        Me.TAB_Sol_BackPnl.Location = New System.Drawing.Point(1, 5)
        Me.TAB_Sol_BackPnl.Name = "TAB_Sol_BackPnl"
        Me.TAB_Sol_BackPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Sol_BackPnl.TabIndex = 500
        '
        'TAB_Sol_BackLbl
        '
        Me.TAB_Sol_BackLbl.AutoSize = True
        Me.TAB_Sol_BackLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Sol_BackLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Sol_BackLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Sol_BackLbl.Location = New System.Drawing.Point(36, 6)
        Me.TAB_Sol_BackLbl.Name = "TAB_Sol_BackLbl"
        Me.TAB_Sol_BackLbl.Size = New System.Drawing.Size(48, 23)
        Me.TAB_Sol_BackLbl.TabIndex = 498
        Me.TAB_Sol_BackLbl.Text = "Back"
        Me.TAB_Sol_BackLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Sol_BackIcon
        '
        Me.TAB_Sol_BackIcon.BackgroundImage = My.Resources.Resources.previous2_blanc
        Me.TAB_Sol_BackIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_Sol_BackIcon.Location = New System.Drawing.Point(0, 0)
        Me.TAB_Sol_BackIcon.Name = "TAB_Sol_BackIcon"
        Me.TAB_Sol_BackIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_Sol_BackIcon.TabIndex = 499
        '
        'TAB_Sol_NextPnl
        '
        Me.TAB_Sol_NextPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Sol_NextPnl.Controls.Add(Me.TAB_Sol_NextLbl)
        Me.TAB_Sol_NextPnl.Controls.Add(Me.TAB_Sol_NextIcon)
        Me.TAB_Sol_NextPnl.Location = New System.Drawing.Point(96, 5)
        Me.TAB_Sol_NextPnl.Name = "TAB_Sol_NextPnl"
        Me.TAB_Sol_NextPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Sol_NextPnl.TabIndex = 499
        '
        'TAB_Sol_NextLbl
        '
        Me.TAB_Sol_NextLbl.AutoSize = True
        Me.TAB_Sol_NextLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Sol_NextLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Sol_NextLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Sol_NextLbl.Location = New System.Drawing.Point(5, 6)
        Me.TAB_Sol_NextLbl.Name = "TAB_Sol_NextLbl"
        Me.TAB_Sol_NextLbl.Size = New System.Drawing.Size(50, 23)
        Me.TAB_Sol_NextLbl.TabIndex = 498
        Me.TAB_Sol_NextLbl.Text = "Next"
        Me.TAB_Sol_NextLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Sol_NextIcon
        '
        Me.TAB_Sol_NextIcon.BackgroundImage = My.Resources.Resources.next2_blanc
        Me.TAB_Sol_NextIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_Sol_NextIcon.Location = New System.Drawing.Point(57, 0)
        Me.TAB_Sol_NextIcon.Name = "TAB_Sol_NextIcon"
        Me.TAB_Sol_NextIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_Sol_NextIcon.TabIndex = 499
        '
        'Panel5
        '
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.Lbl_Tab_Sol_Cmp_Progress)
        Me.Panel5.Controls.Add(Me.Lbl_TaskPrg)
        Me.Panel5.Controls.Add(Me.Lbl_Tab_Sol_Cmp_NbTaskRunning)
        Me.Panel5.Controls.Add(Me.Btn_TAB_Sol_Cmp_Abort)
        Me.Panel5.Controls.Add(Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted)
        Me.Panel5.Controls.Add(Me.Chart_TAB_Sol_PRG)
        Me.Panel5.Controls.Add(Me.Btn_TAB_Sol_Cmp_Start)
        Me.Panel5.Controls.Add(Me.Lbl_TAB_Sol_Cmp_Time)
        Me.Panel5.Controls.Add(Me.Btn_TAB_Sol_Cmp_Refresh)
        Me.Panel5.Location = New System.Drawing.Point(400, 68)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(770, 662)
        Me.Panel5.TabIndex = 579
        '
        'Lbl_Tab_Sol_Cmp_Progress
        '
        Me.Lbl_Tab_Sol_Cmp_Progress.AutoSize = True
        Me.Lbl_Tab_Sol_Cmp_Progress.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tab_Sol_Cmp_Progress.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Tab_Sol_Cmp_Progress.Location = New System.Drawing.Point(547, 4)
        Me.Lbl_Tab_Sol_Cmp_Progress.Name = "Lbl_Tab_Sol_Cmp_Progress"
        Me.Lbl_Tab_Sol_Cmp_Progress.Size = New System.Drawing.Size(172, 23)
        Me.Lbl_Tab_Sol_Cmp_Progress.TabIndex = 597
        Me.Lbl_Tab_Sol_Cmp_Progress.Text = "Total Progres:s 100%"
        '
        'Lbl_TaskPrg
        '
        Me.Lbl_TaskPrg.AutoSize = True
        Me.Lbl_TaskPrg.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TaskPrg.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TaskPrg.Location = New System.Drawing.Point(7, 62)
        Me.Lbl_TaskPrg.Name = "Lbl_TaskPrg"
        Me.Lbl_TaskPrg.Size = New System.Drawing.Size(201, 23)
        Me.Lbl_TaskPrg.TabIndex = 598
        Me.Lbl_TaskPrg.Text = "Current Tasks Progress:"
        '
        'Lbl_Tab_Sol_Cmp_NbTaskRunning
        '
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.AutoSize = True
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.Location = New System.Drawing.Point(547, 62)
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.Name = "Lbl_Tab_Sol_Cmp_NbTaskRunning"
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.Size = New System.Drawing.Size(153, 23)
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.TabIndex = 593
        Me.Lbl_Tab_Sol_Cmp_NbTaskRunning.Text = "Tasks  Running: 16"
        '
        'Btn_TAB_Sol_Cmp_Abort
        '
        Me.Btn_TAB_Sol_Cmp_Abort.BackColor = System.Drawing.Color.OrangeRed
        Me.Btn_TAB_Sol_Cmp_Abort.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Sol_Cmp_Abort.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Sol_Cmp_Abort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Sol_Cmp_Abort.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Sol_Cmp_Abort.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Sol_Cmp_Abort.Location = New System.Drawing.Point(3, 590)
        Me.Btn_TAB_Sol_Cmp_Abort.Name = "Btn_TAB_Sol_Cmp_Abort"
        Me.Btn_TAB_Sol_Cmp_Abort.Size = New System.Drawing.Size(130, 69)
        Me.Btn_TAB_Sol_Cmp_Abort.TabIndex = 595
        Me.Btn_TAB_Sol_Cmp_Abort.Text = "Abort"
        Me.Btn_TAB_Sol_Cmp_Abort.UseVisualStyleBackColor = False
        '
        'Lbl_Tab_Sol_Cmp_NbTasksCompleted
        '
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.AutoSize = True
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.Location = New System.Drawing.Point(547, 33)
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.Name = "Lbl_Tab_Sol_Cmp_NbTasksCompleted"
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.Size = New System.Drawing.Size(216, 23)
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.TabIndex = 596
        Me.Lbl_Tab_Sol_Cmp_NbTasksCompleted.Text = "Tasks Completed: 16 / 200"
        '
        'Chart_TAB_Sol_PRG
        '
        Me.Chart_TAB_Sol_PRG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_TAB_Sol_PRG.BackColor = System.Drawing.Color.Transparent
        Me.Chart_TAB_Sol_PRG.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.BottomRight
        Me.Chart_TAB_Sol_PRG.BackImageTransparentColor = System.Drawing.Color.Black
        Me.Chart_TAB_Sol_PRG.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Unscaled
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea1.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisY.MajorGrid.Enabled = False
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.Name = "ChartArea1"
        Me.Chart_TAB_Sol_PRG.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart_TAB_Sol_PRG.Legends.Add(Legend1)
        Me.Chart_TAB_Sol_PRG.Location = New System.Drawing.Point(7, 88)
        Me.Chart_TAB_Sol_PRG.Name = "Chart_TAB_Sol_PRG"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Color = System.Drawing.Color.GreenYellow
        Series1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Series1.IsValueShownAsLabel = True
        Series1.LabelForeColor = System.Drawing.Color.DodgerBlue
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart_TAB_Sol_PRG.Series.Add(Series1)
        Me.Chart_TAB_Sol_PRG.Size = New System.Drawing.Size(756, 496)
        Me.Chart_TAB_Sol_PRG.TabIndex = 594
        Me.Chart_TAB_Sol_PRG.Text = "Chart1"
        '
        'Btn_TAB_Sol_Cmp_Start
        '
        Me.Btn_TAB_Sol_Cmp_Start.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Sol_Cmp_Start.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Sol_Cmp_Start.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Sol_Cmp_Start.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Sol_Cmp_Start.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Sol_Cmp_Start.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Sol_Cmp_Start.Location = New System.Drawing.Point(139, 590)
        Me.Btn_TAB_Sol_Cmp_Start.Name = "Btn_TAB_Sol_Cmp_Start"
        Me.Btn_TAB_Sol_Cmp_Start.Size = New System.Drawing.Size(496, 69)
        Me.Btn_TAB_Sol_Cmp_Start.TabIndex = 592
        Me.Btn_TAB_Sol_Cmp_Start.Text = "Start Analysis"
        Me.Btn_TAB_Sol_Cmp_Start.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Sol_Cmp_Time
        '
        Me.Lbl_TAB_Sol_Cmp_Time.AutoSize = True
        Me.Lbl_TAB_Sol_Cmp_Time.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Sol_Cmp_Time.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Sol_Cmp_Time.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Sol_Cmp_Time.Location = New System.Drawing.Point(7, 4)
        Me.Lbl_TAB_Sol_Cmp_Time.Name = "Lbl_TAB_Sol_Cmp_Time"
        Me.Lbl_TAB_Sol_Cmp_Time.Size = New System.Drawing.Size(452, 23)
        Me.Lbl_TAB_Sol_Cmp_Time.TabIndex = 575
        Me.Lbl_TAB_Sol_Cmp_Time.Text = "Calculation time: 2 days 10 hours 59 minutes 18 seconds"
        Me.Lbl_TAB_Sol_Cmp_Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_TAB_Sol_Cmp_Refresh
        '
        Me.Btn_TAB_Sol_Cmp_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_TAB_Sol_Cmp_Refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Sol_Cmp_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Sol_Cmp_Refresh.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Sol_Cmp_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Sol_Cmp_Refresh.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Sol_Cmp_Refresh.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Sol_Cmp_Refresh.Location = New System.Drawing.Point(641, 590)
        Me.Btn_TAB_Sol_Cmp_Refresh.Name = "Btn_TAB_Sol_Cmp_Refresh"
        Me.Btn_TAB_Sol_Cmp_Refresh.Size = New System.Drawing.Size(130, 69)
        Me.Btn_TAB_Sol_Cmp_Refresh.TabIndex = 424
        Me.Btn_TAB_Sol_Cmp_Refresh.Text = " Refresh Maps"
        Me.Btn_TAB_Sol_Cmp_Refresh.UseVisualStyleBackColor = False
        '
        'FlowPanel_TAB_SOLUTION
        '
        Me.FlowPanel_TAB_SOLUTION.Controls.Add(Me.Panel_TAB_Sol_SolCmp)
        Me.FlowPanel_TAB_SOLUTION.Controls.Add(Me.Panel_TAB_Sol_ProbeDisp)
        Me.FlowPanel_TAB_SOLUTION.Controls.Add(Me.Panel_TAB_Sol_Material)
        Me.FlowPanel_TAB_SOLUTION.Controls.Add(Me.Panel_TAB_Sol_CmpOptions)
        Me.FlowPanel_TAB_SOLUTION.Location = New System.Drawing.Point(3, 3)
        Me.FlowPanel_TAB_SOLUTION.Name = "FlowPanel_TAB_SOLUTION"
        Me.FlowPanel_TAB_SOLUTION.Size = New System.Drawing.Size(370, 729)
        Me.FlowPanel_TAB_SOLUTION.TabIndex = 578
        '
        'Panel_TAB_Sol_SolCmp
        '
        Me.Panel_TAB_Sol_SolCmp.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
    End Sub
End Class

Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponentPart17()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_EBSD))
        Me.Panel58.Controls.Add(Me.CB_TAB_Adv_Plot_INDvsSR_Dis____)
        Me.Panel58.Controls.Add(Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis)
        Me.Panel58.Controls.Add(Me.NUD_TAB_Adv_INDvsSR_Dis_Max)
        Me.Panel58.Controls.Add(Me.NUD_TAB_Adv_INDvsSR_Dis_Min)
        Me.Panel58.Controls.Add(Me.Lbl_TAB_Adv_Map_INDvsSR_Dis)
        Me.Panel58.Location = New System.Drawing.Point(3, 295)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(625, 24)
        Me.Panel58.TabIndex = 789
        '
        'CB_TAB_Adv_Plot_INDvsSR_Dis____
        '
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.AutoSize = True
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.Location = New System.Drawing.Point(481, 3)
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.Name = "CB_TAB_Adv_Plot_INDvsSR_Dis____"
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.TabIndex = 668
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.Text = "Frame independent"
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_INDvsSR_Dis
        '
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.AutoSize = True
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.Location = New System.Drawing.Point(394, 5)
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.Name = "Lbl_TAB_Adv_Unit_INDvsSR_Dis"
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.TabIndex = 662
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.Text = "[°]"
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_INDvsSR_Dis_Max
        '
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.DecimalPlaces = 3
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Location = New System.Drawing.Point(282, 2)
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Name = "NUD_TAB_Adv_INDvsSR_Dis_Max"
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.TabIndex = 599
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Adv_INDvsSR_Dis_Min
        '
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.DecimalPlaces = 3
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Name = "NUD_TAB_Adv_INDvsSR_Dis_Min"
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.TabIndex = 600
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_INDvsSR_Dis
        '
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.AutoSize = True
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.Name = "Lbl_TAB_Adv_Map_INDvsSR_Dis"
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.Size = New System.Drawing.Size(163, 15)
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.TabIndex = 559
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis.Text = "Disorientation Indexing vs. SR"
        '
        'Panel17
        '
        Me.Panel17.Location = New System.Drawing.Point(3, 325)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(625, 5)
        Me.Panel17.TabIndex = 807
        '
        'Panel_TAB_Adv_FMTCC_PH
        '
        Me.Panel_TAB_Adv_FMTCC_PH.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Adv_FMTCC_PH.Controls.Add(Me.CB_TAB_Adv_Plot_FMT_PH_____)
        Me.Panel_TAB_Adv_FMTCC_PH.Controls.Add(Me.Lbl_TAB_Adv_Unit_FMT_PH)
        Me.Panel_TAB_Adv_FMTCC_PH.Controls.Add(Me.NUD_TAB_Adv_FMT_PH__Max)
        Me.Panel_TAB_Adv_FMTCC_PH.Controls.Add(Me.NUD_TAB_Adv_FMT_PH__Min)
        Me.Panel_TAB_Adv_FMTCC_PH.Controls.Add(Me.Lbl_TAB_Adv_Map_FMTCC_PH)
        Me.Panel_TAB_Adv_FMTCC_PH.Location = New System.Drawing.Point(3, 336)
        Me.Panel_TAB_Adv_FMTCC_PH.Name = "Panel_TAB_Adv_FMTCC_PH"
        Me.Panel_TAB_Adv_FMTCC_PH.Size = New System.Drawing.Size(625, 24)
        Me.Panel_TAB_Adv_FMTCC_PH.TabIndex = 755
        '
        'CB_TAB_Adv_Plot_FMT_PH_____
        '
        Me.CB_TAB_Adv_Plot_FMT_PH_____.AutoSize = True
        Me.CB_TAB_Adv_Plot_FMT_PH_____.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Adv_Plot_FMT_PH_____.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_Plot_FMT_PH_____.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Adv_Plot_FMT_PH_____.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Adv_Plot_FMT_PH_____.Name = "CB_TAB_Adv_Plot_FMT_PH_____"
        Me.CB_TAB_Adv_Plot_FMT_PH_____.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Adv_Plot_FMT_PH_____.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Adv_Plot_FMT_PH_____.TabIndex = 672
        Me.CB_TAB_Adv_Plot_FMT_PH_____.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Adv_Plot_FMT_PH_____.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_FMT_PH
        '
        Me.Lbl_TAB_Adv_Unit_FMT_PH.AutoSize = True
        Me.Lbl_TAB_Adv_Unit_FMT_PH.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Unit_FMT_PH.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Unit_FMT_PH.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Unit_FMT_PH.Location = New System.Drawing.Point(394, 5)
        Me.Lbl_TAB_Adv_Unit_FMT_PH.Name = "Lbl_TAB_Adv_Unit_FMT_PH"
        Me.Lbl_TAB_Adv_Unit_FMT_PH.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Adv_Unit_FMT_PH.TabIndex = 662
        Me.Lbl_TAB_Adv_Unit_FMT_PH.Text = "[-]"
        Me.Lbl_TAB_Adv_Unit_FMT_PH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_FMT_PH__Max
        '
        Me.NUD_TAB_Adv_FMT_PH__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FMT_PH__Max.DecimalPlaces = 2
        Me.NUD_TAB_Adv_FMT_PH__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FMT_PH__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FMT_PH__Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Adv_FMT_PH__Max.Location = New System.Drawing.Point(282, 2)
        Me.NUD_TAB_Adv_FMT_PH__Max.Maximum = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.NUD_TAB_Adv_FMT_PH__Max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Adv_FMT_PH__Max.Name = "NUD_TAB_Adv_FMT_PH__Max"
        Me.NUD_TAB_Adv_FMT_PH__Max.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FMT_PH__Max.TabIndex = 599
        Me.NUD_TAB_Adv_FMT_PH__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FMT_PH__Max.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TAB_Adv_FMT_PH__Min
        '
        Me.NUD_TAB_Adv_FMT_PH__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FMT_PH__Min.DecimalPlaces = 2
        Me.NUD_TAB_Adv_FMT_PH__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FMT_PH__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FMT_PH__Min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Adv_FMT_PH__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Adv_FMT_PH__Min.Maximum = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.NUD_TAB_Adv_FMT_PH__Min.Name = "NUD_TAB_Adv_FMT_PH__Min"
        Me.NUD_TAB_Adv_FMT_PH__Min.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FMT_PH__Min.TabIndex = 600
        Me.NUD_TAB_Adv_FMT_PH__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Adv_Map_FMTCC_PH
        '
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.AutoSize = True
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.Name = "Lbl_TAB_Adv_Map_FMTCC_PH"
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.TabIndex = 559
        Me.Lbl_TAB_Adv_Map_FMTCC_PH.Text = "FMT-CC Peakheight"
        '
        'Panel_TAB_Adv_FMTCC_SF
        '
        Me.Panel_TAB_Adv_FMTCC_SF.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Adv_FMTCC_SF.Controls.Add(Me.CB_TAB_Adv_Plot_FMT_Scale__)
        Me.Panel_TAB_Adv_FMTCC_SF.Controls.Add(Me.Lbl_TAB_Adv_Unit_FMT_SF)
        Me.Panel_TAB_Adv_FMTCC_SF.Controls.Add(Me.NUD_TAB_Adv_FMT_SF__Max)
        Me.Panel_TAB_Adv_FMTCC_SF.Controls.Add(Me.NUD_TAB_Adv_FMT_SF__Min)
        Me.Panel_TAB_Adv_FMTCC_SF.Controls.Add(Me.Lbl_TAB_Adv_Map_FMTCC_SF)
        Me.Panel_TAB_Adv_FMTCC_SF.Location = New System.Drawing.Point(3, 366)
        Me.Panel_TAB_Adv_FMTCC_SF.Name = "Panel_TAB_Adv_FMTCC_SF"
        Me.Panel_TAB_Adv_FMTCC_SF.Size = New System.Drawing.Size(625, 24)
        Me.Panel_TAB_Adv_FMTCC_SF.TabIndex = 756
        '
        'CB_TAB_Adv_Plot_FMT_Scale__
        '
        Me.CB_TAB_Adv_Plot_FMT_Scale__.AutoSize = True
        Me.CB_TAB_Adv_Plot_FMT_Scale__.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Adv_Plot_FMT_Scale__.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_Plot_FMT_Scale__.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Adv_Plot_FMT_Scale__.Location = New System.Drawing.Point(482, 5)
        Me.CB_TAB_Adv_Plot_FMT_Scale__.Name = "CB_TAB_Adv_Plot_FMT_Scale__"
        Me.CB_TAB_Adv_Plot_FMT_Scale__.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Adv_Plot_FMT_Scale__.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Adv_Plot_FMT_Scale__.TabIndex = 672
        Me.CB_TAB_Adv_Plot_FMT_Scale__.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Adv_Plot_FMT_Scale__.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_FMT_SF
        '
        Me.Lbl_TAB_Adv_Unit_FMT_SF.AutoSize = True
        Me.Lbl_TAB_Adv_Unit_FMT_SF.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Unit_FMT_SF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Unit_FMT_SF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Unit_FMT_SF.Location = New System.Drawing.Point(394, 5)
        Me.Lbl_TAB_Adv_Unit_FMT_SF.Name = "Lbl_TAB_Adv_Unit_FMT_SF"
        Me.Lbl_TAB_Adv_Unit_FMT_SF.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Adv_Unit_FMT_SF.TabIndex = 662
        Me.Lbl_TAB_Adv_Unit_FMT_SF.Text = "[-]"
        Me.Lbl_TAB_Adv_Unit_FMT_SF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_FMT_SF__Max
        '
        Me.NUD_TAB_Adv_FMT_SF__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FMT_SF__Max.DecimalPlaces = 4
        Me.NUD_TAB_Adv_FMT_SF__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FMT_SF__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FMT_SF__Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Adv_FMT_SF__Max.Location = New System.Drawing.Point(282, 2)
        Me.NUD_TAB_Adv_FMT_SF__Max.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_TAB_Adv_FMT_SF__Max.Name = "NUD_TAB_Adv_FMT_SF__Max"
        Me.NUD_TAB_Adv_FMT_SF__Max.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FMT_SF__Max.TabIndex = 599
        Me.NUD_TAB_Adv_FMT_SF__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FMT_SF__Max.Value = New Decimal(New Integer() {12, 0, 0, 65536})
        '
        'NUD_TAB_Adv_FMT_SF__Min
        '
        Me.NUD_TAB_Adv_FMT_SF__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FMT_SF__Min.DecimalPlaces = 3
        Me.NUD_TAB_Adv_FMT_SF__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FMT_SF__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FMT_SF__Min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Adv_FMT_SF__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Adv_FMT_SF__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Adv_FMT_SF__Min.Name = "NUD_TAB_Adv_FMT_SF__Min"
        Me.NUD_TAB_Adv_FMT_SF__Min.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FMT_SF__Min.TabIndex = 600
        Me.NUD_TAB_Adv_FMT_SF__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FMT_SF__Min.Value = New Decimal(New Integer() {8, 0, 0, 65536})
        '
        'Lbl_TAB_Adv_Map_FMTCC_SF
        '
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.AutoSize = True
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.Name = "Lbl_TAB_Adv_Map_FMTCC_SF"
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.Size = New System.Drawing.Size(117, 15)
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.TabIndex = 559
        Me.Lbl_TAB_Adv_Map_FMTCC_SF.Text = "FMT-CC Scale Factor"
        '
        'Panel_TAB_Adv_FMTCC_rZ
        '
        Me.Panel_TAB_Adv_FMTCC_rZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Adv_FMTCC_rZ.Controls.Add(Me.CB_TAB_Adv_Plot_FMT_RotZ___)
        Me.Panel_TAB_Adv_FMTCC_rZ.Controls.Add(Me.Lbl_TAB_Adv_Unit_FMT_rZ)
        Me.Panel_TAB_Adv_FMTCC_rZ.Controls.Add(Me.NUD_TAB_Adv_FMT_rZ__Max)
        Me.Panel_TAB_Adv_FMTCC_rZ.Controls.Add(Me.NUD_TAB_Adv_FMT_rZ__Min)
        Me.Panel_TAB_Adv_FMTCC_rZ.Controls.Add(Me.Lbl_TAB_Adv_Map_FMTCC_rZ)
        Me.Panel_TAB_Adv_FMTCC_rZ.Location = New System.Drawing.Point(3, 396)
        Me.Panel_TAB_Adv_FMTCC_rZ.Name = "Panel_TAB_Adv_FMTCC_rZ"
        Me.Panel_TAB_Adv_FMTCC_rZ.Size = New System.Drawing.Size(625, 24)
        Me.Panel_TAB_Adv_FMTCC_rZ.TabIndex = 762
        '
        'CB_TAB_Adv_Plot_FMT_RotZ___
        '
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.AutoSize = True
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.Location = New System.Drawing.Point(482, 5)
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.Name = "CB_TAB_Adv_Plot_FMT_RotZ___"
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.TabIndex = 672
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Adv_Plot_FMT_RotZ___.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_FMT_rZ
        '
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.AutoSize = True
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.Location = New System.Drawing.Point(394, 5)
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.Name = "Lbl_TAB_Adv_Unit_FMT_rZ"
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.TabIndex = 662
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.Text = "[°]"
        Me.Lbl_TAB_Adv_Unit_FMT_rZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_FMT_rZ__Max
        '
        Me.NUD_TAB_Adv_FMT_rZ__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FMT_rZ__Max.DecimalPlaces = 4
        Me.NUD_TAB_Adv_FMT_rZ__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FMT_rZ__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FMT_rZ__Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Adv_FMT_rZ__Max.Location = New System.Drawing.Point(282, 2)
        Me.NUD_TAB_Adv_FMT_rZ__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Adv_FMT_rZ__Max.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_TAB_Adv_FMT_rZ__Max.Name = "NUD_TAB_Adv_FMT_rZ__Max"
        Me.NUD_TAB_Adv_FMT_rZ__Max.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FMT_rZ__Max.TabIndex = 599
        Me.NUD_TAB_Adv_FMT_rZ__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FMT_rZ__Max.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_TAB_Adv_FMT_rZ__Min
        '
        Me.NUD_TAB_Adv_FMT_rZ__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FMT_rZ__Min.DecimalPlaces = 4
        Me.NUD_TAB_Adv_FMT_rZ__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FMT_rZ__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FMT_rZ__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Adv_FMT_rZ__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Adv_FMT_rZ__Min.Minimum = New Decimal(New Integer() {-1304428544, 434162106, 542, -2147483648})
        Me.NUD_TAB_Adv_FMT_rZ__Min.Name = "NUD_TAB_Adv_FMT_rZ__Min"
        Me.NUD_TAB_Adv_FMT_rZ__Min.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FMT_rZ__Min.TabIndex = 600
        Me.NUD_TAB_Adv_FMT_rZ__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FMT_rZ__Min.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_FMTCC_rZ
        '
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.AutoSize = True
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.Name = "Lbl_TAB_Adv_Map_FMTCC_rZ"
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.Size = New System.Drawing.Size(171, 15)
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.TabIndex = 559
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ.Text = "FMT-CC In-Plane Rotation (Zd)"
        '
        'Panel_TAB_Adv_FTCC_PH
        '
        Me.Panel_TAB_Adv_FTCC_PH.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Adv_FTCC_PH.Controls.Add(Me.CB_TAB_Adv_Plot_FT__PH_____)
        Me.Panel_TAB_Adv_FTCC_PH.Controls.Add(Me.Lbl_TAB_Adv_Unit_FT__PH)
        Me.Panel_TAB_Adv_FTCC_PH.Controls.Add(Me.NUD_TAB_Adv_FT__PH__Max)
        Me.Panel_TAB_Adv_FTCC_PH.Controls.Add(Me.NUD_TAB_Adv_FT__PH__Min)
        Me.Panel_TAB_Adv_FTCC_PH.Controls.Add(Me.Lbl_TAB_Adv_Map_FTCC_PH)
        Me.Panel_TAB_Adv_FTCC_PH.Location = New System.Drawing.Point(3, 426)
        Me.Panel_TAB_Adv_FTCC_PH.Name = "Panel_TAB_Adv_FTCC_PH"
        Me.Panel_TAB_Adv_FTCC_PH.Size = New System.Drawing.Size(625, 24)
        Me.Panel_TAB_Adv_FTCC_PH.TabIndex = 767
        '
        'CB_TAB_Adv_Plot_FT__PH_____
        '
        Me.CB_TAB_Adv_Plot_FT__PH_____.AutoSize = True
        Me.CB_TAB_Adv_Plot_FT__PH_____.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Adv_Plot_FT__PH_____.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_Plot_FT__PH_____.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Adv_Plot_FT__PH_____.Location = New System.Drawing.Point(482, 5)
        Me.CB_TAB_Adv_Plot_FT__PH_____.Name = "CB_TAB_Adv_Plot_FT__PH_____"
        Me.CB_TAB_Adv_Plot_FT__PH_____.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Adv_Plot_FT__PH_____.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Adv_Plot_FT__PH_____.TabIndex = 667
        Me.CB_TAB_Adv_Plot_FT__PH_____.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Adv_Plot_FT__PH_____.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_FT__PH
        '
        Me.Lbl_TAB_Adv_Unit_FT__PH.AutoSize = True
        Me.Lbl_TAB_Adv_Unit_FT__PH.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Unit_FT__PH.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Unit_FT__PH.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Unit_FT__PH.Location = New System.Drawing.Point(394, 5)
        Me.Lbl_TAB_Adv_Unit_FT__PH.Name = "Lbl_TAB_Adv_Unit_FT__PH"
        Me.Lbl_TAB_Adv_Unit_FT__PH.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Adv_Unit_FT__PH.TabIndex = 662
        Me.Lbl_TAB_Adv_Unit_FT__PH.Text = "[-]"
        Me.Lbl_TAB_Adv_Unit_FT__PH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_FT__PH__Max
        '
        Me.NUD_TAB_Adv_FT__PH__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FT__PH__Max.DecimalPlaces = 2
        Me.NUD_TAB_Adv_FT__PH__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FT__PH__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FT__PH__Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Adv_FT__PH__Max.Location = New System.Drawing.Point(282, 2)
        Me.NUD_TAB_Adv_FT__PH__Max.Maximum = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.NUD_TAB_Adv_FT__PH__Max.Name = "NUD_TAB_Adv_FT__PH__Max"
        Me.NUD_TAB_Adv_FT__PH__Max.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FT__PH__Max.TabIndex = 599
        Me.NUD_TAB_Adv_FT__PH__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FT__PH__Max.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TAB_Adv_FT__PH__Min
        '
        Me.NUD_TAB_Adv_FT__PH__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FT__PH__Min.DecimalPlaces = 2
        Me.NUD_TAB_Adv_FT__PH__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FT__PH__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FT__PH__Min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Adv_FT__PH__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Adv_FT__PH__Min.Maximum = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.NUD_TAB_Adv_FT__PH__Min.Name = "NUD_TAB_Adv_FT__PH__Min"
        Me.NUD_TAB_Adv_FT__PH__Min.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FT__PH__Min.TabIndex = 600
        Me.NUD_TAB_Adv_FT__PH__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Adv_Map_FTCC_PH
        '
        Me.Lbl_TAB_Adv_Map_FTCC_PH.AutoSize = True
        Me.Lbl_TAB_Adv_Map_FTCC_PH.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Map_FTCC_PH.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Map_FTCC_PH.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Map_FTCC_PH.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Adv_Map_FTCC_PH.Name = "Lbl_TAB_Adv_Map_FTCC_PH"
        Me.Lbl_TAB_Adv_Map_FTCC_PH.Size = New System.Drawing.Size(102, 15)
        Me.Lbl_TAB_Adv_Map_FTCC_PH.TabIndex = 559
        Me.Lbl_TAB_Adv_Map_FTCC_PH.Text = "FT-CC Peakheight"
        '
        'Panel_TAB_Adv_FTCC_tX
        '
        Me.Panel_TAB_Adv_FTCC_tX.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Adv_FTCC_tX.Controls.Add(Me.CB_TAB_Adv_Plot_FT__tX_____)
        Me.Panel_TAB_Adv_FTCC_tX.Controls.Add(Me.Lbl_TAB_Adv_Unit_FT__tX)
        Me.Panel_TAB_Adv_FTCC_tX.Controls.Add(Me.NUD_TAB_Adv_FT__tX__Max)
        Me.Panel_TAB_Adv_FTCC_tX.Controls.Add(Me.NUD_TAB_Adv_FT__tX__Min)
        Me.Panel_TAB_Adv_FTCC_tX.Controls.Add(Me.Lbl_TAB_Adv_Map_FTCC_tX)
        Me.Panel_TAB_Adv_FTCC_tX.Location = New System.Drawing.Point(3, 456)
        Me.Panel_TAB_Adv_FTCC_tX.Name = "Panel_TAB_Adv_FTCC_tX"
        Me.Panel_TAB_Adv_FTCC_tX.Size = New System.Drawing.Size(625, 24)
        Me.Panel_TAB_Adv_FTCC_tX.TabIndex = 763
        '
        'CB_TAB_Adv_Plot_FT__tX_____
        '
        Me.CB_TAB_Adv_Plot_FT__tX_____.AutoSize = True
        Me.CB_TAB_Adv_Plot_FT__tX_____.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_Plot_FT__tX_____.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_Plot_FT__tX_____.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Adv_Plot_FT__tX_____.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Adv_Plot_FT__tX_____.Name = "CB_TAB_Adv_Plot_FT__tX_____"
        Me.CB_TAB_Adv_Plot_FT__tX_____.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Adv_Plot_FT__tX_____.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Adv_Plot_FT__tX_____.TabIndex = 663
        Me.CB_TAB_Adv_Plot_FT__tX_____.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Adv_Plot_FT__tX_____.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_FT__tX
        '
        Me.Lbl_TAB_Adv_Unit_FT__tX.AutoSize = True
        Me.Lbl_TAB_Adv_Unit_FT__tX.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Unit_FT__tX.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Unit_FT__tX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Unit_FT__tX.Location = New System.Drawing.Point(394, 5)
        Me.Lbl_TAB_Adv_Unit_FT__tX.Name = "Lbl_TAB_Adv_Unit_FT__tX"
        Me.Lbl_TAB_Adv_Unit_FT__tX.Size = New System.Drawing.Size(40, 15)
        Me.Lbl_TAB_Adv_Unit_FT__tX.TabIndex = 662
        Me.Lbl_TAB_Adv_Unit_FT__tX.Text = "[Pixel]"
        Me.Lbl_TAB_Adv_Unit_FT__tX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_FT__tX__Max
        '
        Me.NUD_TAB_Adv_FT__tX__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FT__tX__Max.DecimalPlaces = 2
        Me.NUD_TAB_Adv_FT__tX__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FT__tX__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FT__tX__Max.Location = New System.Drawing.Point(282, 2)
        Me.NUD_TAB_Adv_FT__tX__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Adv_FT__tX__Max.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Adv_FT__tX__Max.Name = "NUD_TAB_Adv_FT__tX__Max"
        Me.NUD_TAB_Adv_FT__tX__Max.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FT__tX__Max.TabIndex = 599
        Me.NUD_TAB_Adv_FT__tX__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FT__tX__Max.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_TAB_Adv_FT__tX__Min
        '
        Me.NUD_TAB_Adv_FT__tX__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_FT__tX__Min.DecimalPlaces = 2
        Me.NUD_TAB_Adv_FT__tX__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_FT__tX__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_FT__tX__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Adv_FT__tX__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Adv_FT__tX__Min.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Adv_FT__tX__Min.Name = "NUD_TAB_Adv_FT__tX__Min"
        Me.NUD_TAB_Adv_FT__tX__Min.Size = New System.Drawing.Size(100, 20)
        Me.NUD_TAB_Adv_FT__tX__Min.TabIndex = 600
        Me.NUD_TAB_Adv_FT__tX__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_FT__tX__Min.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_FTCC_tX
        '
        Me.Lbl_TAB_Adv_Map_FTCC_tX.AutoSize = True
        Me.Lbl_TAB_Adv_Map_FTCC_tX.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Adv_Map_FTCC_tX.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Adv_Map_FTCC_tX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Adv_Map_FTCC_tX.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Adv_Map_FTCC_tX.Name = "Lbl_TAB_Adv_Map_FTCC_tX"
        Me.Lbl_TAB_Adv_Map_FTCC_tX.Size = New System.Drawing.Size(156, 15)
        Me.Lbl_TAB_Adv_Map_FTCC_tX.TabIndex = 559
        Me.Lbl_TAB_Adv_Map_FTCC_tX.Text = "FT-CC Shift along Xd and Yd"
        '
        'btn_reindextation
        '
        Me.btn_reindextation.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_reindextation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_reindextation.FlatAppearance.BorderSize = 0
        Me.btn_reindextation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reindextation.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_reindextation.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_reindextation.Location = New System.Drawing.Point(5, 614)
        Me.btn_reindextation.Name = "btn_reindextation"
        Me.btn_reindextation.Size = New System.Drawing.Size(186, 57)
        Me.btn_reindextation.TabIndex = 439
        Me.btn_reindextation.Text = "VTDLPMM"
        Me.btn_reindextation.UseVisualStyleBackColor = False
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_HR_EBSD)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel92)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(3, 5)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(1400, 724)
        Me.Panel_TabControl_EBSD.TabIndex = 552
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Home)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Config)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Pattern)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_DIC)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Map)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Sol)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Res)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Exp)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Rsd)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Adv)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(167, 726)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_Home
        '
        Me.Btn_menu_Home.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Home.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Home.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Home.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Home.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Home.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Home.Name = "Btn_menu_Home"
        Me.Btn_menu_Home.Size = New System.Drawing.Size(161, 73)
        Me.Btn_menu_Home.TabIndex = 0
        Me.Btn_menu_Home.Text = "Home"
        Me.Btn_menu_Home.UseVisualStyleBackColor = True
        '
        'Btn_menu_Config
        '
        Me.Btn_menu_Config.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Config.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Config.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Config.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Config.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Config.Location = New System.Drawing.Point(3, 82)
        Me.Btn_menu_Config.Name = "Btn_menu_Config"
        Me.Btn_menu_Config.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Config.TabIndex = 1
        Me.Btn_menu_Config.Text = "SEM Configuration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Calibration"
        Me.Btn_menu_Config.UseVisualStyleBackColor = True
        '
        'Btn_menu_Pattern
        '
        Me.Btn_menu_Pattern.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Pattern.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Pattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Pattern.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Pattern.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Pattern.Location = New System.Drawing.Point(3, 153)
        Me.Btn_menu_Pattern.Name = "Btn_menu_Pattern"
        Me.Btn_menu_Pattern.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Pattern.TabIndex = 2
        Me.Btn_menu_Pattern.Text = "Pattern Filtering" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Background"
        Me.Btn_menu_Pattern.UseVisualStyleBackColor = True
        '
        'Btn_menu_DIC
        '
        Me.Btn_menu_DIC.FlatAppearance.BorderSize = 0
        Me.Btn_menu_DIC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_DIC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_DIC.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_DIC.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_DIC.Location = New System.Drawing.Point(3, 224)
        Me.Btn_menu_DIC.Name = "Btn_menu_DIC"
        Me.Btn_menu_DIC.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_DIC.TabIndex = 3
        Me.Btn_menu_DIC.Text = "DIC Settings"
        Me.Btn_menu_DIC.UseVisualStyleBackColor = True
        '
        'Btn_menu_Map
        '
        Me.Btn_menu_Map.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Map.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Map.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Map.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Map.Location = New System.Drawing.Point(3, 295)
        Me.Btn_menu_Map.Name = "Btn_menu_Map"
        Me.Btn_menu_Map.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Map.TabIndex = 4
        Me.Btn_menu_Map.Text = "Region to Analyze"
        Me.Btn_menu_Map.UseVisualStyleBackColor = True
        '
        'Btn_menu_Sol
        '
        Me.Btn_menu_Sol.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Sol.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Sol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Sol.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Sol.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Sol.Location = New System.Drawing.Point(3, 366)
        Me.Btn_menu_Sol.Name = "Btn_menu_Sol"
        Me.Btn_menu_Sol.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Sol.TabIndex = 5
        Me.Btn_menu_Sol.Text = "Solving and Material" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Specifications"
        Me.Btn_menu_Sol.UseVisualStyleBackColor = True
        '
        'Btn_menu_Res
        '
        Me.Btn_menu_Res.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Res.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Res.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Res.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Res.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Res.Location = New System.Drawing.Point(3, 437)
        Me.Btn_menu_Res.Name = "Btn_menu_Res"
        Me.Btn_menu_Res.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Res.TabIndex = 6
        Me.Btn_menu_Res.Text = "Results Display"
        Me.Btn_menu_Res.UseVisualStyleBackColor = True
        '
        'Btn_menu_Exp
        '
        Me.Btn_menu_Exp.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Exp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Exp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Exp.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Exp.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Exp.Location = New System.Drawing.Point(3, 508)
        Me.Btn_menu_Exp.Name = "Btn_menu_Exp"
        Me.Btn_menu_Exp.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Exp.TabIndex = 7
        Me.Btn_menu_Exp.Text = "Results Exploitation"
        Me.Btn_menu_Exp.UseVisualStyleBackColor = True
        '
        'Btn_menu_Rsd
        '
        Me.Btn_menu_Rsd.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Rsd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Rsd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Rsd.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Rsd.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Rsd.Location = New System.Drawing.Point(3, 579)
        Me.Btn_menu_Rsd.Name = "Btn_menu_Rsd"
        Me.Btn_menu_Rsd.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Rsd.TabIndex = 8
        Me.Btn_menu_Rsd.Text = "Residuals Analysis"
        Me.Btn_menu_Rsd.UseVisualStyleBackColor = True
        '
        'Btn_menu_Adv
        '
        Me.Btn_menu_Adv.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Adv.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Adv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Adv.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Adv.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_menu_Adv.Location = New System.Drawing.Point(3, 650)
        Me.Btn_menu_Adv.Name = "Btn_menu_Adv"
        Me.Btn_menu_Adv.Size = New System.Drawing.Size(161, 65)
        Me.Btn_menu_Adv.TabIndex = 9
        Me.Btn_menu_Adv.Text = "Advanced Results" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Me.Btn_menu_Adv.UseVisualStyleBackColor = True
        '
        'Panel81
        '
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(1310, 6)
        Me.Panel81.TabIndex = 548
        '
        'Tab_Control_HR_EBSD
        '
        Me.Tab_Control_HR_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Home)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Config)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Pattern)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_DIC)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Map)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Sol)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Res)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Exp)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Rsd)
        Me.Tab_Control_HR_EBSD.Controls.Add(Me.TAB_Adv)
        Me.Tab_Control_HR_EBSD.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_HR_EBSD.Location = New System.Drawing.Point(163, 1)
        Me.Tab_Control_HR_EBSD.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_HR_EBSD.Name = "Tab_Control_HR_EBSD"
        Me.Tab_Control_HR_EBSD.SelectedIndex = 0
        Me.Tab_Control_HR_EBSD.Size = New System.Drawing.Size(1249, 730)
        Me.Tab_Control_HR_EBSD.TabIndex = 545
        '
        'Panel92
        '
        Me.Panel92.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel92.Location = New System.Drawing.Point(140, 817)
        Me.Panel92.Name = "Panel92"
        Me.Panel92.Size = New System.Drawing.Size(305, 0)
        Me.Panel92.TabIndex = 546
        '
        'HR_EBSD
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1370, 749)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.Panel_Bas)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel_BordGauche)
        Me.Controls.Add(Me.Panel_BordDroit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1430, 810)
        Me.MinimumSize = New System.Drawing.Size(1364, 718)
        Me.Name = "HR_EBSD"
        Me.Text = "A T E X - Module for High-Angular Resolution EBSD or TKD"
        Me.TAB_Home.ResumeLayout(False)
        Me.TAB_Home.PerformLayout()
        CType(Me.Panel_Home_LogoLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_TAB_Home_Logo_Analysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_Config.ResumeLayout(False)
        Me.TAB_Config.PerformLayout()
        Me.Panel_Lbl_CS3_XYZ.ResumeLayout(False)
        Me.Panel_Lbl_CS3_XYZ.PerformLayout()
        Me.Panel_TAB_Config_PlotCS3_Orientation.ResumeLayout(False)
        Me.Panel_TAB_Config_PlotCS3_Orientation.PerformLayout()
        CType(Me.NUD_TAB_Config_CS3_Offset_E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CS3_Offset_E3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CS3_Offset_E1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TAB_Config_BackNext.ResumeLayout(False)
        Me.TAB_Config_BackPnl.ResumeLayout(False)
        Me.TAB_Config_BackPnl.PerformLayout()
        Me.TAB_Config_NextPnl.ResumeLayout(False)
        Me.TAB_Config_NextPnl.PerformLayout()
        CType(Me.TrB_TAB_Config_CameraZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_TAB_Config_Camera_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_TAB_Config_CameraY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel_TAB_Config_AvrgProjGeom.ResumeLayout(False)
        Me.Panel_TAB_Config_AvrgProjGeom.PerformLayout()
        CType(Me.NUD_TAB_Config_PCY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_PCX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_DD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TAB_Config_Configuration.ResumeLayout(False)
        Me.Panel_TAB_Config_Configuration.PerformLayout()
        Me.GBox_TAB_Config_CS3.ResumeLayout(False)
        Me.GBox_TAB_Config_CS3.PerformLayout()
        CType(Me.NUD_TAB_Config_CSd_Offset_E1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CSd_Offset_E3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CSd_Offset_E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CSd_TiltAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBox_TAB_Config_Map.ResumeLayout(False)
        Me.GBox_TAB_Config_Map.PerformLayout()
        CType(Me.NUD_TAB_Config_Map_Offset_E1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_Map_Offset_E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_Map_Offset_E3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_Map_ScanRot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_Map_ScanRot_Offset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBox_TAB_Config_Output.ResumeLayout(False)
        Me.GBox_TAB_Config_Output.PerformLayout()
        Me.Panel_TAB_Config_CSc.ResumeLayout(False)
        Me.Panel_TAB_Config_CSc.PerformLayout()
        CType(Me.NUD_TAB_Config_CSc_Vertex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CSc_E1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CSc_E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CSc_E3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBox_TAB_Config_CS1.ResumeLayout(False)
        Me.GBox_TAB_Config_CS1.PerformLayout()
        CType(Me.NUD_TAB_Config_CS1_Vertex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CS1_Offset_E1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CS1_TiltAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CS1_Offset_E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Config_CS1_Offset_E3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_Pattern.ResumeLayout(False)
        Me.TAB_Pattern.PerformLayout()
        Me.Panel_TAB_Pattern_Mask_Plot.ResumeLayout(False)
        Me.Panel_TAB_Pattern_Mask_Plot.PerformLayout()
        Me.Panel_TAB_Pattern_BackNext.ResumeLayout(False)
        Me.TAB_Pattern_BackPnl.ResumeLayout(False)
        Me.TAB_Pattern_BackPnl.PerformLayout()
        Me.TAB_Pattern_NextPnl.ResumeLayout(False)
        Me.TAB_Pattern_NextPnl.PerformLayout()
        Me.FlowPanel_TAB_FILTER.ResumeLayout(False)
        Me.Panel_TAB_Pattern_Filter.ResumeLayout(False)
        Me.Panel_TAB_Pattern_Filter.PerformLayout()
        Me.FlowPanel_TAB_Pattern_Filter.ResumeLayout(False)
        Me.Panel_TAB_Pattern_FilterSubTop.ResumeLayout(False)
        Me.Panel_TAB_Pattern_FilterSubTop.PerformLayout()
        Me.Panel_TAB_Pattern_HPL.ResumeLayout(False)
        Me.Panel_TAB_Pattern_HPL.PerformLayout()
        CType(Me.NUD_TAB_Pattern_HPL_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TAB_Pattern_FFT.ResumeLayout(False)
        Me.Panel_TAB_Pattern_FFT.PerformLayout()
        CType(Me.NUD_TAB_Pattern_FFT_Freq_High, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Pattern_FFT_HWHM_Low, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Pattern_FFT_Freq_Low, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Pattern_FFT_HWHM_High, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TAB_Pattern_FilterSubBot.ResumeLayout(False)
        Me.Panel_TAB_Pattern_FilterSubBot.PerformLayout()
        CType(Me.NUD_TAB_Pattern_NormThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Pattern_Gaussian_Rd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Pattern_Gaussian_Nb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Pattern_Median_Rd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TAB_Pattern_Median_Nb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TAB_Pattern_Mask.ResumeLayout(False)
        Me.Panel_TAB_Pattern_Mask.PerformLayout()
        Me.Panel_TAB_Pattern_Mask_Sub.ResumeLayout(False)
        Me.Panel_TAB_Pattern_Mask_Sub.PerformLayout()
        Me.Panel_TAB_Pattern_Mask_RB.ResumeLayout(False)
        Me.Panel_TAB_Pattern_Mask_RB.PerformLayout()
        CType(Me.DataGrid_TAB_Pattern_Mask_RB, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class

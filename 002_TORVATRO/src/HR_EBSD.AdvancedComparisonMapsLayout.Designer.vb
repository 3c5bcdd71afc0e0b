Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart16()
        Label160.Text = "Subpixel Reg."
        Label160.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Panel51.Location = New System.Drawing.Point(3, 194)
        Panel51.Name = "Panel51"
        Panel51.Size = New System.Drawing.Size(110, 5)
        Panel51.TabIndex = 711
        Label165.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Label165.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label165.ForeColor = System.Drawing.Color.GreenYellow
        Label165.Location = New System.Drawing.Point(3, 202)
        Label165.Name = "Label165"
        Label165.Size = New System.Drawing.Size(120, 120)
        Label165.TabIndex = 751
        Label165.Text = "Comparisons"
        Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Panel54.Location = New System.Drawing.Point(3, 325)
        Panel54.Name = "Panel54"
        Panel54.Size = New System.Drawing.Size(110, 5)
        Panel54.TabIndex = 718
        Label164.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Label164.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label164.ForeColor = System.Drawing.Color.GreenYellow
        Label164.Location = New System.Drawing.Point(3, 333)
        Label164.Name = "Label164"
        Label164.Size = New System.Drawing.Size(120, 180)
        Label164.TabIndex = 719
        Label164.Text = "CC-based IG"
        Label164.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'FlowLayoutPanel6
        '
        FlowLayoutPanel6.Controls.Add(Panel57)
        FlowLayoutPanel6.Controls.Add(Panel53)
        FlowLayoutPanel6.Controls.Add(Panel59)
        FlowLayoutPanel6.Controls.Add(Panel62)
        FlowLayoutPanel6.Controls.Add(Panel55)
        FlowLayoutPanel6.Controls.Add(Panel60)
        FlowLayoutPanel6.Controls.Add(Panel69)
        FlowLayoutPanel6.Controls.Add(Panel77)
        FlowLayoutPanel6.Controls.Add(Panel61)
        FlowLayoutPanel6.Controls.Add(Panel71)
        FlowLayoutPanel6.Controls.Add(Panel63)
        FlowLayoutPanel6.Controls.Add(Panel58)
        FlowLayoutPanel6.Controls.Add(Panel17)
        FlowLayoutPanel6.Controls.Add(Panel_TAB_Adv_FMTCC_PH)
        FlowLayoutPanel6.Controls.Add(Panel_TAB_Adv_FMTCC_SF)
        FlowLayoutPanel6.Controls.Add(Panel_TAB_Adv_FMTCC_rZ)
        FlowLayoutPanel6.Controls.Add(Panel_TAB_Adv_FTCC_PH)
        FlowLayoutPanel6.Controls.Add(Panel_TAB_Adv_FTCC_tX)
        FlowLayoutPanel6.Location = New System.Drawing.Point(136, 82)
        FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        FlowLayoutPanel6.Size = New System.Drawing.Size(630, 526)
        FlowLayoutPanel6.TabIndex = 777
        '
        'Panel57
        '
        Panel57.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel57.Controls.Add(CB_TAB_Adv_Plot_Wij_IG__CS1)
        Panel57.Controls.Add(CB_TAB_Adv_Plot_Wij_IG__CSd)
        Panel57.Controls.Add(Lbl_TAB_Adv_Unit_Wij_IG)
        Panel57.Controls.Add(NUD_TAB_Adv_Wij_IG__Max)
        Panel57.Controls.Add(NUD_TAB_Adv_Wij_IG__Min)
        Panel57.Controls.Add(Lbl_TAB_Adv_Map_Wij_IG)
        Panel57.Location = New System.Drawing.Point(3, 3)
        Panel57.Name = "Panel57"
        Panel57.Size = New System.Drawing.Size(625, 24)
        Panel57.TabIndex = 707
        '
        'CB_TAB_Adv_Plot_Wij_IG__CS1
        '
        CB_TAB_Adv_Plot_Wij_IG__CS1.AutoSize = True
        CB_TAB_Adv_Plot_Wij_IG__CS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_Wij_IG__CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_Wij_IG__CS1.ForeColor = System.Drawing.Color.DodgerBlue
        CB_TAB_Adv_Plot_Wij_IG__CS1.Location = New System.Drawing.Point(534, 5)
        CB_TAB_Adv_Plot_Wij_IG__CS1.Name = "CB_TAB_Adv_Plot_Wij_IG__CS1"
        CB_TAB_Adv_Plot_Wij_IG__CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        CB_TAB_Adv_Plot_Wij_IG__CS1.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_Wij_IG__CS1.TabIndex = 664
        CB_TAB_Adv_Plot_Wij_IG__CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_Wij_IG__CS1.UseVisualStyleBackColor = False
        '
        'CB_TAB_Adv_Plot_Wij_IG__CSd
        '
        CB_TAB_Adv_Plot_Wij_IG__CSd.AutoSize = True
        CB_TAB_Adv_Plot_Wij_IG__CSd.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_Wij_IG__CSd.Checked = True
        CB_TAB_Adv_Plot_Wij_IG__CSd.CheckState = System.Windows.Forms.CheckState.Checked
        CB_TAB_Adv_Plot_Wij_IG__CSd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_Wij_IG__CSd.ForeColor = System.Drawing.Color.DodgerBlue
        CB_TAB_Adv_Plot_Wij_IG__CSd.Location = New System.Drawing.Point(481, 5)
        CB_TAB_Adv_Plot_Wij_IG__CSd.Name = "CB_TAB_Adv_Plot_Wij_IG__CSd"
        CB_TAB_Adv_Plot_Wij_IG__CSd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        CB_TAB_Adv_Plot_Wij_IG__CSd.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_Wij_IG__CSd.TabIndex = 663
        CB_TAB_Adv_Plot_Wij_IG__CSd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_Wij_IG__CSd.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_Wij_IG
        '
        Lbl_TAB_Adv_Unit_Wij_IG.AutoSize = True
        Lbl_TAB_Adv_Unit_Wij_IG.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Unit_Wij_IG.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Unit_Wij_IG.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Unit_Wij_IG.Location = New System.Drawing.Point(394, 5)
        Lbl_TAB_Adv_Unit_Wij_IG.Name = "Lbl_TAB_Adv_Unit_Wij_IG"
        Lbl_TAB_Adv_Unit_Wij_IG.Size = New System.Drawing.Size(20, 15)
        Lbl_TAB_Adv_Unit_Wij_IG.TabIndex = 662
        Lbl_TAB_Adv_Unit_Wij_IG.Text = "[°]"
        Lbl_TAB_Adv_Unit_Wij_IG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_Wij_IG__Max
        '
        NUD_TAB_Adv_Wij_IG__Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Wij_IG__Max.DecimalPlaces = 3
        NUD_TAB_Adv_Wij_IG__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Wij_IG__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Wij_IG__Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Wij_IG__Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_Wij_IG__Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_Wij_IG__Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_Wij_IG__Max.Name = "NUD_TAB_Adv_Wij_IG__Max"
        NUD_TAB_Adv_Wij_IG__Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Wij_IG__Max.TabIndex = 599
        NUD_TAB_Adv_Wij_IG__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_Wij_IG__Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Adv_Wij_IG__Min
        '
        NUD_TAB_Adv_Wij_IG__Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Wij_IG__Min.DecimalPlaces = 3
        NUD_TAB_Adv_Wij_IG__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Wij_IG__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Wij_IG__Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Wij_IG__Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_Wij_IG__Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_Wij_IG__Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_Wij_IG__Min.Name = "NUD_TAB_Adv_Wij_IG__Min"
        NUD_TAB_Adv_Wij_IG__Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Wij_IG__Min.TabIndex = 600
        NUD_TAB_Adv_Wij_IG__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_Wij_IG__Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_Wij_IG
        '
        Lbl_TAB_Adv_Map_Wij_IG.AutoSize = True
        Lbl_TAB_Adv_Map_Wij_IG.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_Wij_IG.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_Wij_IG.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_Wij_IG.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_Wij_IG.Name = "Lbl_TAB_Adv_Map_Wij_IG"
        Lbl_TAB_Adv_Map_Wij_IG.Size = New System.Drawing.Size(125, 15)
        Lbl_TAB_Adv_Map_Wij_IG.TabIndex = 559
        Lbl_TAB_Adv_Map_Wij_IG.Text = "CODE Rotations Wij IG"
        '
        'Panel53
        '
        Panel53.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel53.Controls.Add(CB_TAB_Adv_Plot_Dis_IG_____)
        Panel53.Controls.Add(Lbl_TAB_Adv_Unit_Dis_IG)
        Panel53.Controls.Add(NUD_TAB_Adv_Dis_IG__Max)
        Panel53.Controls.Add(NUD_TAB_Adv_Dis_IG__Min)
        Panel53.Controls.Add(Lbl_TAB_Adv_Map_Dis_IG)
        Panel53.Location = New System.Drawing.Point(3, 33)
        Panel53.Name = "Panel53"
        Panel53.Size = New System.Drawing.Size(625, 24)
        Panel53.TabIndex = 789
        '
        'CB_TAB_Adv_Plot_Dis_IG_____
        '
        CB_TAB_Adv_Plot_Dis_IG_____.AutoSize = True
        CB_TAB_Adv_Plot_Dis_IG_____.BackColor = System.Drawing.Color.Transparent
        CB_TAB_Adv_Plot_Dis_IG_____.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_Dis_IG_____.ForeColor = System.Drawing.Color.DarkGray
        CB_TAB_Adv_Plot_Dis_IG_____.Location = New System.Drawing.Point(482, 2)
        CB_TAB_Adv_Plot_Dis_IG_____.Name = "CB_TAB_Adv_Plot_Dis_IG_____"
        CB_TAB_Adv_Plot_Dis_IG_____.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB_TAB_Adv_Plot_Dis_IG_____.Size = New System.Drawing.Size(135, 19)
        CB_TAB_Adv_Plot_Dis_IG_____.TabIndex = 671
        CB_TAB_Adv_Plot_Dis_IG_____.Text = "Frame independent"
        CB_TAB_Adv_Plot_Dis_IG_____.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_Dis_IG_____.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_Dis_IG
        '
        Lbl_TAB_Adv_Unit_Dis_IG.AutoSize = True
        Lbl_TAB_Adv_Unit_Dis_IG.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Unit_Dis_IG.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Unit_Dis_IG.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Unit_Dis_IG.Location = New System.Drawing.Point(394, 5)
        Lbl_TAB_Adv_Unit_Dis_IG.Name = "Lbl_TAB_Adv_Unit_Dis_IG"
        Lbl_TAB_Adv_Unit_Dis_IG.Size = New System.Drawing.Size(20, 15)
        Lbl_TAB_Adv_Unit_Dis_IG.TabIndex = 662
        Lbl_TAB_Adv_Unit_Dis_IG.Text = "[°]"
        Lbl_TAB_Adv_Unit_Dis_IG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_Dis_IG__Max
        '
        NUD_TAB_Adv_Dis_IG__Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Dis_IG__Max.DecimalPlaces = 6
        NUD_TAB_Adv_Dis_IG__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Dis_IG__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Dis_IG__Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Dis_IG__Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_Dis_IG__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        NUD_TAB_Adv_Dis_IG__Max.Name = "NUD_TAB_Adv_Dis_IG__Max"
        NUD_TAB_Adv_Dis_IG__Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Dis_IG__Max.TabIndex = 599
        NUD_TAB_Adv_Dis_IG__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_Dis_IG__Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Adv_Dis_IG__Min
        '
        NUD_TAB_Adv_Dis_IG__Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Dis_IG__Min.DecimalPlaces = 6
        NUD_TAB_Adv_Dis_IG__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Dis_IG__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Dis_IG__Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Dis_IG__Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_Dis_IG__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        NUD_TAB_Adv_Dis_IG__Min.Name = "NUD_TAB_Adv_Dis_IG__Min"
        NUD_TAB_Adv_Dis_IG__Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Dis_IG__Min.TabIndex = 600
        NUD_TAB_Adv_Dis_IG__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Adv_Map_Dis_IG
        '
        Lbl_TAB_Adv_Map_Dis_IG.AutoSize = True
        Lbl_TAB_Adv_Map_Dis_IG.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_Dis_IG.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_Dis_IG.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_Dis_IG.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_Dis_IG.Name = "Lbl_TAB_Adv_Map_Dis_IG"
        Lbl_TAB_Adv_Map_Dis_IG.Size = New System.Drawing.Size(95, 15)
        Lbl_TAB_Adv_Map_Dis_IG.TabIndex = 559
        Lbl_TAB_Adv_Map_Dis_IG.Text = "Disorientation IG"
        '
        'Panel59
        '
        Panel59.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel59.Controls.Add(CB_TAB_Adv_Plot_hij_IG__CSd)
        Panel59.Controls.Add(Label147)
        Panel59.Controls.Add(NUD_TAB_Adv_hij_IG__Max)
        Panel59.Controls.Add(NUD_TAB_Adv_hij_IG__Min)
        Panel59.Controls.Add(Lbl_TAB_Adv_Map_hij_IG)
        Panel59.Location = New System.Drawing.Point(3, 63)
        Panel59.Name = "Panel59"
        Panel59.Size = New System.Drawing.Size(625, 24)
        Panel59.TabIndex = 808
        '
        'CB_TAB_Adv_Plot_hij_IG__CSd
        '
        CB_TAB_Adv_Plot_hij_IG__CSd.AutoSize = True
        CB_TAB_Adv_Plot_hij_IG__CSd.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_hij_IG__CSd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_hij_IG__CSd.ForeColor = System.Drawing.Color.DarkGray
        CB_TAB_Adv_Plot_hij_IG__CSd.Location = New System.Drawing.Point(482, 5)
        CB_TAB_Adv_Plot_hij_IG__CSd.Name = "CB_TAB_Adv_Plot_hij_IG__CSd"
        CB_TAB_Adv_Plot_hij_IG__CSd.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB_TAB_Adv_Plot_hij_IG__CSd.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_hij_IG__CSd.TabIndex = 671
        CB_TAB_Adv_Plot_hij_IG__CSd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_hij_IG__CSd.UseVisualStyleBackColor = False
        '
        'Label147
        '
        Label147.AutoSize = True
        Label147.BackColor = System.Drawing.Color.Transparent
        Label147.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Label147.ForeColor = System.Drawing.Color.DodgerBlue
        Label147.Location = New System.Drawing.Point(394, 5)
        Label147.Name = "Label147"
        Label147.Size = New System.Drawing.Size(20, 15)
        Label147.TabIndex = 662
        Label147.Text = "[-]"
        Label147.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_hij_IG__Max
        '
        NUD_TAB_Adv_hij_IG__Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_hij_IG__Max.DecimalPlaces = 2
        NUD_TAB_Adv_hij_IG__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_hij_IG__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_hij_IG__Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_hij_IG__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        NUD_TAB_Adv_hij_IG__Max.Minimum = New Decimal(New Integer() {-159383552, 46653770, 5421, -2147483648})
        NUD_TAB_Adv_hij_IG__Max.Name = "NUD_TAB_Adv_hij_IG__Max"
        NUD_TAB_Adv_hij_IG__Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_hij_IG__Max.TabIndex = 599
        NUD_TAB_Adv_hij_IG__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_hij_IG__Max.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_TAB_Adv_hij_IG__Min
        '
        NUD_TAB_Adv_hij_IG__Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_hij_IG__Min.DecimalPlaces = 2
        NUD_TAB_Adv_hij_IG__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_hij_IG__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_hij_IG__Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_hij_IG__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        NUD_TAB_Adv_hij_IG__Min.Minimum = New Decimal(New Integer() {-159383552, 46653770, 5421, -2147483648})
        NUD_TAB_Adv_hij_IG__Min.Name = "NUD_TAB_Adv_hij_IG__Min"
        NUD_TAB_Adv_hij_IG__Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_hij_IG__Min.TabIndex = 600
        NUD_TAB_Adv_hij_IG__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_hij_IG__Min.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_hij_IG
        '
        Lbl_TAB_Adv_Map_hij_IG.AutoSize = True
        Lbl_TAB_Adv_Map_hij_IG.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_hij_IG.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_hij_IG.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_hij_IG.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_hij_IG.Name = "Lbl_TAB_Adv_Map_hij_IG"
        Lbl_TAB_Adv_Map_hij_IG.Size = New System.Drawing.Size(68, 15)
        Lbl_TAB_Adv_Map_hij_IG.TabIndex = 559
        Lbl_TAB_Adv_Map_hij_IG.Text = "CODE hij IG"
        '
        'Panel62
        '
        Panel62.Location = New System.Drawing.Point(3, 93)
        Panel62.Name = "Panel62"
        Panel62.Size = New System.Drawing.Size(625, 5)
        Panel62.TabIndex = 709
        '
        'Panel55
        '
        Panel55.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel55.Controls.Add(CB_TAB_Adv_Plot_Wij_SR__CSd)
        Panel55.Controls.Add(Lbl_TAB_Adv_Unit_Wij_SR)
        Panel55.Controls.Add(NUD_TAB_Adv_Wij_SR__Max)
        Panel55.Controls.Add(NUD_TAB_Adv_Wij_SR__Min)
        Panel55.Controls.Add(Lbl_TAB_Adv_Map_Wij_SR)
        Panel55.Location = New System.Drawing.Point(3, 104)
        Panel55.Name = "Panel55"
        Panel55.Size = New System.Drawing.Size(625, 24)
        Panel55.TabIndex = 789
        '
        'CB_TAB_Adv_Plot_Wij_SR__CSd
        '
        CB_TAB_Adv_Plot_Wij_SR__CSd.AutoSize = True
        CB_TAB_Adv_Plot_Wij_SR__CSd.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_Wij_SR__CSd.Checked = True
        CB_TAB_Adv_Plot_Wij_SR__CSd.CheckState = System.Windows.Forms.CheckState.Checked
        CB_TAB_Adv_Plot_Wij_SR__CSd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_Wij_SR__CSd.ForeColor = System.Drawing.Color.DodgerBlue
        CB_TAB_Adv_Plot_Wij_SR__CSd.Location = New System.Drawing.Point(481, 5)
        CB_TAB_Adv_Plot_Wij_SR__CSd.Name = "CB_TAB_Adv_Plot_Wij_SR__CSd"
        CB_TAB_Adv_Plot_Wij_SR__CSd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        CB_TAB_Adv_Plot_Wij_SR__CSd.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_Wij_SR__CSd.TabIndex = 663
        CB_TAB_Adv_Plot_Wij_SR__CSd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_Wij_SR__CSd.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_Wij_SR
        '
        Lbl_TAB_Adv_Unit_Wij_SR.AutoSize = True
        Lbl_TAB_Adv_Unit_Wij_SR.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Unit_Wij_SR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Unit_Wij_SR.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Unit_Wij_SR.Location = New System.Drawing.Point(394, 5)
        Lbl_TAB_Adv_Unit_Wij_SR.Name = "Lbl_TAB_Adv_Unit_Wij_SR"
        Lbl_TAB_Adv_Unit_Wij_SR.Size = New System.Drawing.Size(20, 15)
        Lbl_TAB_Adv_Unit_Wij_SR.TabIndex = 662
        Lbl_TAB_Adv_Unit_Wij_SR.Text = "[°]"
        Lbl_TAB_Adv_Unit_Wij_SR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_Wij_SR__Max
        '
        NUD_TAB_Adv_Wij_SR__Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Wij_SR__Max.DecimalPlaces = 3
        NUD_TAB_Adv_Wij_SR__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Wij_SR__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Wij_SR__Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Wij_SR__Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_Wij_SR__Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_Wij_SR__Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_Wij_SR__Max.Name = "NUD_TAB_Adv_Wij_SR__Max"
        NUD_TAB_Adv_Wij_SR__Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Wij_SR__Max.TabIndex = 599
        NUD_TAB_Adv_Wij_SR__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_Wij_SR__Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Adv_Wij_SR__Min
        '
        NUD_TAB_Adv_Wij_SR__Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Wij_SR__Min.DecimalPlaces = 3
        NUD_TAB_Adv_Wij_SR__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Wij_SR__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Wij_SR__Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Wij_SR__Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_Wij_SR__Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_Wij_SR__Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_Wij_SR__Min.Name = "NUD_TAB_Adv_Wij_SR__Min"
        NUD_TAB_Adv_Wij_SR__Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Wij_SR__Min.TabIndex = 600
        NUD_TAB_Adv_Wij_SR__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_Wij_SR__Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_Wij_SR
        '
        Lbl_TAB_Adv_Map_Wij_SR.AutoSize = True
        Lbl_TAB_Adv_Map_Wij_SR.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_Wij_SR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_Wij_SR.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_Wij_SR.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_Wij_SR.Name = "Lbl_TAB_Adv_Map_Wij_SR"
        Lbl_TAB_Adv_Map_Wij_SR.Size = New System.Drawing.Size(127, 15)
        Lbl_TAB_Adv_Map_Wij_SR.TabIndex = 559
        Lbl_TAB_Adv_Map_Wij_SR.Text = "CODE Rotations Wij SR"
        '
        'Panel60
        '
        Panel60.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel60.Controls.Add(CB_TAB_Adv_Plot_Eij_SR__CSd)
        Panel60.Controls.Add(Lbl_TAB_Adv_Unit_Eij_SR)
        Panel60.Controls.Add(NUD_TAB_Adv_Eij_SR__Max)
        Panel60.Controls.Add(NUD_TAB_Adv_Eij_SR__Min)
        Panel60.Controls.Add(Lbl_TAB_Adv_Map_Eij_SR)
        Panel60.Location = New System.Drawing.Point(3, 134)
        Panel60.Name = "Panel60"
        Panel60.Size = New System.Drawing.Size(625, 24)
        Panel60.TabIndex = 705
        '
        'CB_TAB_Adv_Plot_Eij_SR__CSd
        '
        CB_TAB_Adv_Plot_Eij_SR__CSd.AutoSize = True
        CB_TAB_Adv_Plot_Eij_SR__CSd.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_Eij_SR__CSd.Checked = True
        CB_TAB_Adv_Plot_Eij_SR__CSd.CheckState = System.Windows.Forms.CheckState.Checked
        CB_TAB_Adv_Plot_Eij_SR__CSd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_Eij_SR__CSd.ForeColor = System.Drawing.Color.DodgerBlue
        CB_TAB_Adv_Plot_Eij_SR__CSd.Location = New System.Drawing.Point(481, 5)
        CB_TAB_Adv_Plot_Eij_SR__CSd.Name = "CB_TAB_Adv_Plot_Eij_SR__CSd"
        CB_TAB_Adv_Plot_Eij_SR__CSd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        CB_TAB_Adv_Plot_Eij_SR__CSd.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_Eij_SR__CSd.TabIndex = 663
        CB_TAB_Adv_Plot_Eij_SR__CSd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_Eij_SR__CSd.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_Eij_SR
        '
        Lbl_TAB_Adv_Unit_Eij_SR.AutoSize = True
        Lbl_TAB_Adv_Unit_Eij_SR.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Unit_Eij_SR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Unit_Eij_SR.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Unit_Eij_SR.Location = New System.Drawing.Point(394, 5)
        Lbl_TAB_Adv_Unit_Eij_SR.Name = "Lbl_TAB_Adv_Unit_Eij_SR"
        Lbl_TAB_Adv_Unit_Eij_SR.Size = New System.Drawing.Size(51, 15)
        Lbl_TAB_Adv_Unit_Eij_SR.TabIndex = 662
        Lbl_TAB_Adv_Unit_Eij_SR.Text = "[µstrain]"
        Lbl_TAB_Adv_Unit_Eij_SR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_Eij_SR__Max
        '
        NUD_TAB_Adv_Eij_SR__Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Eij_SR__Max.DecimalPlaces = 6
        NUD_TAB_Adv_Eij_SR__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Eij_SR__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Eij_SR__Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Eij_SR__Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_Eij_SR__Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        NUD_TAB_Adv_Eij_SR__Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        NUD_TAB_Adv_Eij_SR__Max.Name = "NUD_TAB_Adv_Eij_SR__Max"
        NUD_TAB_Adv_Eij_SR__Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Eij_SR__Max.TabIndex = 599
        NUD_TAB_Adv_Eij_SR__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_Eij_SR__Max.Value = New Decimal(New Integer() {4, 0, 0, 196608})
        '
        'NUD_TAB_Adv_Eij_SR__Min
        '
        NUD_TAB_Adv_Eij_SR__Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_Eij_SR__Min.DecimalPlaces = 6
        NUD_TAB_Adv_Eij_SR__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_Eij_SR__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_Eij_SR__Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_Eij_SR__Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_Eij_SR__Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        NUD_TAB_Adv_Eij_SR__Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        NUD_TAB_Adv_Eij_SR__Min.Name = "NUD_TAB_Adv_Eij_SR__Min"
        NUD_TAB_Adv_Eij_SR__Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_Eij_SR__Min.TabIndex = 600
        NUD_TAB_Adv_Eij_SR__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_Eij_SR__Min.Value = New Decimal(New Integer() {4, 0, 0, -2147287040})
        '
        'Lbl_TAB_Adv_Map_Eij_SR
        '
        Lbl_TAB_Adv_Map_Eij_SR.AutoSize = True
        Lbl_TAB_Adv_Map_Eij_SR.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_Eij_SR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_Eij_SR.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_Eij_SR.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_Eij_SR.Name = "Lbl_TAB_Adv_Map_Eij_SR"
        Lbl_TAB_Adv_Map_Eij_SR.Size = New System.Drawing.Size(142, 15)
        Lbl_TAB_Adv_Map_Eij_SR.TabIndex = 559
        Lbl_TAB_Adv_Map_Eij_SR.Text = "CODE Elastic strains eij SR"
        '
        'Panel69
        '
        Panel69.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel69.Controls.Add(CB_TAB_Adv_Plot_hij_SR__CSd)
        Panel69.Controls.Add(Label169)
        Panel69.Controls.Add(NUD_TAB_Adv_hij_SR__Max)
        Panel69.Controls.Add(NUD_TAB_Adv_hij_SR__Min)
        Panel69.Controls.Add(Lbl_TAB_Adv_Map_hij_SR)
        Panel69.Location = New System.Drawing.Point(3, 164)
        Panel69.Name = "Panel69"
        Panel69.Size = New System.Drawing.Size(625, 24)
        Panel69.TabIndex = 809
        '
        'CB_TAB_Adv_Plot_hij_SR__CSd
        '
        CB_TAB_Adv_Plot_hij_SR__CSd.AutoSize = True
        CB_TAB_Adv_Plot_hij_SR__CSd.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_hij_SR__CSd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_hij_SR__CSd.ForeColor = System.Drawing.Color.DarkGray
        CB_TAB_Adv_Plot_hij_SR__CSd.Location = New System.Drawing.Point(482, 5)
        CB_TAB_Adv_Plot_hij_SR__CSd.Name = "CB_TAB_Adv_Plot_hij_SR__CSd"
        CB_TAB_Adv_Plot_hij_SR__CSd.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB_TAB_Adv_Plot_hij_SR__CSd.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_hij_SR__CSd.TabIndex = 671
        CB_TAB_Adv_Plot_hij_SR__CSd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_hij_SR__CSd.UseVisualStyleBackColor = False
        '
        'Label169
        '
        Label169.AutoSize = True
        Label169.BackColor = System.Drawing.Color.Transparent
        Label169.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Label169.ForeColor = System.Drawing.Color.DodgerBlue
        Label169.Location = New System.Drawing.Point(394, 5)
        Label169.Name = "Label169"
        Label169.Size = New System.Drawing.Size(20, 15)
        Label169.TabIndex = 662
        Label169.Text = "[-]"
        Label169.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_hij_SR__Max
        '
        NUD_TAB_Adv_hij_SR__Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_hij_SR__Max.DecimalPlaces = 2
        NUD_TAB_Adv_hij_SR__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_hij_SR__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_hij_SR__Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_hij_SR__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        NUD_TAB_Adv_hij_SR__Max.Minimum = New Decimal(New Integer() {-159383552, 46653770, 5421, -2147483648})
        NUD_TAB_Adv_hij_SR__Max.Name = "NUD_TAB_Adv_hij_SR__Max"
        NUD_TAB_Adv_hij_SR__Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_hij_SR__Max.TabIndex = 599
        NUD_TAB_Adv_hij_SR__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_hij_SR__Max.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_TAB_Adv_hij_SR__Min
        '
        NUD_TAB_Adv_hij_SR__Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_hij_SR__Min.DecimalPlaces = 2
        NUD_TAB_Adv_hij_SR__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_hij_SR__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_hij_SR__Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_hij_SR__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        NUD_TAB_Adv_hij_SR__Min.Minimum = New Decimal(New Integer() {-159383552, 46653770, 5421, -2147483648})
        NUD_TAB_Adv_hij_SR__Min.Name = "NUD_TAB_Adv_hij_SR__Min"
        NUD_TAB_Adv_hij_SR__Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_hij_SR__Min.TabIndex = 600
        NUD_TAB_Adv_hij_SR__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_hij_SR__Min.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_hij_SR
        '
        Lbl_TAB_Adv_Map_hij_SR.AutoSize = True
        Lbl_TAB_Adv_Map_hij_SR.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_hij_SR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_hij_SR.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_hij_SR.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_hij_SR.Name = "Lbl_TAB_Adv_Map_hij_SR"
        Lbl_TAB_Adv_Map_hij_SR.Size = New System.Drawing.Size(70, 15)
        Lbl_TAB_Adv_Map_hij_SR.TabIndex = 559
        Lbl_TAB_Adv_Map_hij_SR.Text = "CODE hij SR"
        '
        'Panel77
        '
        Panel77.Location = New System.Drawing.Point(3, 194)
        Panel77.Name = "Panel77"
        Panel77.Size = New System.Drawing.Size(625, 5)
        Panel77.TabIndex = 765
        '
        'Panel61
        '
        Panel61.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel61.Controls.Add(CB_TAB_Adv_Plot_IGvsSR__Wij_CSd)
        Panel61.Controls.Add(Lbl_TAB_Adv_Unit_IGvsSR_Wij)
        Panel61.Controls.Add(NUD_TAB_Adv_IGvsSR__Wij_Max)
        Panel61.Controls.Add(NUD_TAB_Adv_IGvsSR__Wij_Min)
        Panel61.Controls.Add(Lbl_TAB_Adv_Map_IGvsSR_Wij)
        Panel61.Location = New System.Drawing.Point(3, 205)
        Panel61.Name = "Panel61"
        Panel61.Size = New System.Drawing.Size(625, 24)
        Panel61.TabIndex = 790
        '
        'CB_TAB_Adv_Plot_IGvsSR__Wij_CSd
        '
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.AutoSize = True
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.ForeColor = System.Drawing.Color.DodgerBlue
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.Location = New System.Drawing.Point(481, 5)
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.Name = "CB_TAB_Adv_Plot_IGvsSR__Wij_CSd"
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.TabIndex = 663
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_IGvsSR__Wij_CSd.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_IGvsSR_Wij
        '
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.AutoSize = True
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.Location = New System.Drawing.Point(394, 5)
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.Name = "Lbl_TAB_Adv_Unit_IGvsSR_Wij"
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.Size = New System.Drawing.Size(20, 15)
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.TabIndex = 662
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.Text = "[°]"
        Lbl_TAB_Adv_Unit_IGvsSR_Wij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_IGvsSR__Wij_Max
        '
        NUD_TAB_Adv_IGvsSR__Wij_Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_IGvsSR__Wij_Max.DecimalPlaces = 3
        NUD_TAB_Adv_IGvsSR__Wij_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_IGvsSR__Wij_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_IGvsSR__Wij_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_IGvsSR__Wij_Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_IGvsSR__Wij_Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_IGvsSR__Wij_Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_IGvsSR__Wij_Max.Name = "NUD_TAB_Adv_IGvsSR__Wij_Max"
        NUD_TAB_Adv_IGvsSR__Wij_Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_IGvsSR__Wij_Max.TabIndex = 599
        NUD_TAB_Adv_IGvsSR__Wij_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_IGvsSR__Wij_Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Adv_IGvsSR__Wij_Min
        '
        NUD_TAB_Adv_IGvsSR__Wij_Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_IGvsSR__Wij_Min.DecimalPlaces = 3
        NUD_TAB_Adv_IGvsSR__Wij_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_IGvsSR__Wij_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_IGvsSR__Wij_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_IGvsSR__Wij_Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_IGvsSR__Wij_Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_IGvsSR__Wij_Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_IGvsSR__Wij_Min.Name = "NUD_TAB_Adv_IGvsSR__Wij_Min"
        NUD_TAB_Adv_IGvsSR__Wij_Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_IGvsSR__Wij_Min.TabIndex = 600
        NUD_TAB_Adv_IGvsSR__Wij_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_IGvsSR__Wij_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_IGvsSR_Wij
        '
        Lbl_TAB_Adv_Map_IGvsSR_Wij.AutoSize = True
        Lbl_TAB_Adv_Map_IGvsSR_Wij.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_IGvsSR_Wij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_IGvsSR_Wij.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_IGvsSR_Wij.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_IGvsSR_Wij.Name = "Lbl_TAB_Adv_Map_IGvsSR_Wij"
        Lbl_TAB_Adv_Map_IGvsSR_Wij.Size = New System.Drawing.Size(179, 15)
        Lbl_TAB_Adv_Map_IGvsSR_Wij.TabIndex = 559
        Lbl_TAB_Adv_Map_IGvsSR_Wij.Text = "CODE Wij Initial Guess (IG) vs. SR"
        '
        'Panel71
        '
        Panel71.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel71.Controls.Add(CB_TAB_Adv_Plot_IGvsSR__Dis____)
        Panel71.Controls.Add(Lbl_TAB_Adv_Unit_IGvsSR_Dis)
        Panel71.Controls.Add(NUD_TAB_Adv_IGvsSR__Dis_Max)
        Panel71.Controls.Add(NUD_TAB_Adv_IGvsSR__Dis_Min)
        Panel71.Controls.Add(Lbl_TAB_Adv_Map_IGvsSR_Dis)
        Panel71.Location = New System.Drawing.Point(3, 235)
        Panel71.Name = "Panel71"
        Panel71.Size = New System.Drawing.Size(625, 24)
        Panel71.TabIndex = 793
        '
        'CB_TAB_Adv_Plot_IGvsSR__Dis____
        '
        CB_TAB_Adv_Plot_IGvsSR__Dis____.AutoSize = True
        CB_TAB_Adv_Plot_IGvsSR__Dis____.BackColor = System.Drawing.Color.Transparent
        CB_TAB_Adv_Plot_IGvsSR__Dis____.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_IGvsSR__Dis____.ForeColor = System.Drawing.Color.DarkGray
        CB_TAB_Adv_Plot_IGvsSR__Dis____.Location = New System.Drawing.Point(481, 3)
        CB_TAB_Adv_Plot_IGvsSR__Dis____.Name = "CB_TAB_Adv_Plot_IGvsSR__Dis____"
        CB_TAB_Adv_Plot_IGvsSR__Dis____.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB_TAB_Adv_Plot_IGvsSR__Dis____.Size = New System.Drawing.Size(135, 19)
        CB_TAB_Adv_Plot_IGvsSR__Dis____.TabIndex = 668
        CB_TAB_Adv_Plot_IGvsSR__Dis____.Text = "Frame independent"
        CB_TAB_Adv_Plot_IGvsSR__Dis____.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_IGvsSR__Dis____.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_IGvsSR_Dis
        '
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.AutoSize = True
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.Location = New System.Drawing.Point(394, 5)
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.Name = "Lbl_TAB_Adv_Unit_IGvsSR_Dis"
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.Size = New System.Drawing.Size(20, 15)
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.TabIndex = 662
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.Text = "[°]"
        Lbl_TAB_Adv_Unit_IGvsSR_Dis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_IGvsSR__Dis_Max
        '
        NUD_TAB_Adv_IGvsSR__Dis_Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_IGvsSR__Dis_Max.DecimalPlaces = 3
        NUD_TAB_Adv_IGvsSR__Dis_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_IGvsSR__Dis_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_IGvsSR__Dis_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_IGvsSR__Dis_Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_IGvsSR__Dis_Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_IGvsSR__Dis_Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_IGvsSR__Dis_Max.Name = "NUD_TAB_Adv_IGvsSR__Dis_Max"
        NUD_TAB_Adv_IGvsSR__Dis_Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_IGvsSR__Dis_Max.TabIndex = 599
        NUD_TAB_Adv_IGvsSR__Dis_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_IGvsSR__Dis_Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Adv_IGvsSR__Dis_Min
        '
        NUD_TAB_Adv_IGvsSR__Dis_Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_IGvsSR__Dis_Min.DecimalPlaces = 3
        NUD_TAB_Adv_IGvsSR__Dis_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_IGvsSR__Dis_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_IGvsSR__Dis_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_IGvsSR__Dis_Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_IGvsSR__Dis_Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_IGvsSR__Dis_Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_IGvsSR__Dis_Min.Name = "NUD_TAB_Adv_IGvsSR__Dis_Min"
        NUD_TAB_Adv_IGvsSR__Dis_Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_IGvsSR__Dis_Min.TabIndex = 600
        NUD_TAB_Adv_IGvsSR__Dis_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_IGvsSR__Dis_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_IGvsSR_Dis
        '
        Lbl_TAB_Adv_Map_IGvsSR_Dis.AutoSize = True
        Lbl_TAB_Adv_Map_IGvsSR_Dis.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_IGvsSR_Dis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_IGvsSR_Dis.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_IGvsSR_Dis.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_IGvsSR_Dis.Name = "Lbl_TAB_Adv_Map_IGvsSR_Dis"
        Lbl_TAB_Adv_Map_IGvsSR_Dis.Size = New System.Drawing.Size(128, 15)
        Lbl_TAB_Adv_Map_IGvsSR_Dis.TabIndex = 559
        Lbl_TAB_Adv_Map_IGvsSR_Dis.Text = "Disorientation IG vs. SR"
        '
        'Panel63
        '
        Panel63.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel63.Controls.Add(CB_TAB_Adv_Plot_INDvsSR_Wij_CS1)
        Panel63.Controls.Add(Lbl_TAB_Adv_Unit_INDvsSR_Wij)
        Panel63.Controls.Add(NUD_TAB_Adv_INDvsSR_Wij_Max)
        Panel63.Controls.Add(NUD_TAB_Adv_INDvsSR_Wij_Min)
        Panel63.Controls.Add(Lbl_TAB_Adv_Map_INDvsSR_Wij)
        Panel63.Location = New System.Drawing.Point(3, 265)
        Panel63.Name = "Panel63"
        Panel63.Size = New System.Drawing.Size(625, 24)
        Panel63.TabIndex = 794
        '
        'CB_TAB_Adv_Plot_INDvsSR_Wij_CS1
        '
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.AutoSize = True
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.ForeColor = System.Drawing.Color.DodgerBlue
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.Location = New System.Drawing.Point(534, 5)
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.Name = "CB_TAB_Adv_Plot_INDvsSR_Wij_CS1"
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.Size = New System.Drawing.Size(15, 14)
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.TabIndex = 664
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        CB_TAB_Adv_Plot_INDvsSR_Wij_CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Adv_Unit_INDvsSR_Wij
        '
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.AutoSize = True
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.Location = New System.Drawing.Point(394, 5)
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.Name = "Lbl_TAB_Adv_Unit_INDvsSR_Wij"
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.Size = New System.Drawing.Size(20, 15)
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.TabIndex = 662
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.Text = "[°]"
        Lbl_TAB_Adv_Unit_INDvsSR_Wij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Adv_INDvsSR_Wij_Max
        '
        NUD_TAB_Adv_INDvsSR_Wij_Max.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_INDvsSR_Wij_Max.DecimalPlaces = 3
        NUD_TAB_Adv_INDvsSR_Wij_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_INDvsSR_Wij_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_INDvsSR_Wij_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_INDvsSR_Wij_Max.Location = New System.Drawing.Point(282, 2)
        NUD_TAB_Adv_INDvsSR_Wij_Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_INDvsSR_Wij_Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_INDvsSR_Wij_Max.Name = "NUD_TAB_Adv_INDvsSR_Wij_Max"
        NUD_TAB_Adv_INDvsSR_Wij_Max.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_INDvsSR_Wij_Max.TabIndex = 599
        NUD_TAB_Adv_INDvsSR_Wij_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_INDvsSR_Wij_Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Adv_INDvsSR_Wij_Min
        '
        NUD_TAB_Adv_INDvsSR_Wij_Min.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TAB_Adv_INDvsSR_Wij_Min.DecimalPlaces = 3
        NUD_TAB_Adv_INDvsSR_Wij_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TAB_Adv_INDvsSR_Wij_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TAB_Adv_INDvsSR_Wij_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        NUD_TAB_Adv_INDvsSR_Wij_Min.Location = New System.Drawing.Point(176, 2)
        NUD_TAB_Adv_INDvsSR_Wij_Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_TAB_Adv_INDvsSR_Wij_Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_TAB_Adv_INDvsSR_Wij_Min.Name = "NUD_TAB_Adv_INDvsSR_Wij_Min"
        NUD_TAB_Adv_INDvsSR_Wij_Min.Size = New System.Drawing.Size(100, 20)
        NUD_TAB_Adv_INDvsSR_Wij_Min.TabIndex = 600
        NUD_TAB_Adv_INDvsSR_Wij_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TAB_Adv_INDvsSR_Wij_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Adv_Map_INDvsSR_Wij
        '
        Lbl_TAB_Adv_Map_INDvsSR_Wij.AutoSize = True
        Lbl_TAB_Adv_Map_INDvsSR_Wij.BackColor = System.Drawing.Color.Transparent
        Lbl_TAB_Adv_Map_INDvsSR_Wij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Lbl_TAB_Adv_Map_INDvsSR_Wij.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_TAB_Adv_Map_INDvsSR_Wij.Location = New System.Drawing.Point(4, 5)
        Lbl_TAB_Adv_Map_INDvsSR_Wij.Name = "Lbl_TAB_Adv_Map_INDvsSR_Wij"
        Lbl_TAB_Adv_Map_INDvsSR_Wij.Size = New System.Drawing.Size(140, 15)
        Lbl_TAB_Adv_Map_INDvsSR_Wij.TabIndex = 559
        Lbl_TAB_Adv_Map_INDvsSR_Wij.Text = "CODE Wij Indexing vs. SR"
        '
        'Panel58
        '
        Panel58.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
    End Sub
End Class

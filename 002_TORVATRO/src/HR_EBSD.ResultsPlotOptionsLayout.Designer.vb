Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()
        '
        'NUD_TAB_Res_PlotOpt_TALLAZA_Thick
        '
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.TabIndex = 793
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.Color.Transparent
        Me.Label144.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label144.Location = New System.Drawing.Point(123, 137)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(112, 15)
        Me.Label144.TabIndex = 792
        Me.Label144.Text = " with a thickness of"
        '
        'Btn_TAB_Res_PlotOpt_TALLAZA_Color
        '
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.BackColor = System.Drawing.Color.Black
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.Location = New System.Drawing.Point(84, 135)
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.Name = "Btn_TAB_Res_PlotOpt_TALLAZA_Color"
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.Size = New System.Drawing.Size(39, 18)
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.TabIndex = 791
        Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_PlotOpt_TALLAZA
        '
        Me.CB_TAB_Res_PlotOpt_TALLAZA.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_TALLAZA.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_TALLAZA.Checked = True
        Me.CB_TAB_Res_PlotOpt_TALLAZA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_PlotOpt_TALLAZA.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_TALLAZA.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_TALLAZA.Location = New System.Drawing.Point(24, 135)
        Me.CB_TAB_Res_PlotOpt_TALLAZA.Name = "CB_TAB_Res_PlotOpt_TALLAZA"
        Me.CB_TAB_Res_PlotOpt_TALLAZA.Size = New System.Drawing.Size(61, 19)
        Me.CB_TAB_Res_PlotOpt_TALLAZA.TabIndex = 790
        Me.CB_TAB_Res_PlotOpt_TALLAZA.Text = "Plot in"
        Me.CB_TAB_Res_PlotOpt_TALLAZA.UseVisualStyleBackColor = False
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.Color.Transparent
        Me.Label143.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label143.Location = New System.Drawing.Point(7, 113)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(101, 15)
        Me.Label143.TabIndex = 789
        Me.Label143.Text = "Grain Boundaries"
        '
        'Panel_TAB_Res_PlotOpt_ShowRefOpt
        '
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.Controls.Add(Me.Panel44)
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.Controls.Add(Me.Panel3)
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.Controls.Add(Me.CB_TAB_Res_PlotOpt_RefID)
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.Location = New System.Drawing.Point(24, 210)
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.Name = "Panel_TAB_Res_PlotOpt_ShowRefOpt"
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.Size = New System.Drawing.Size(279, 80)
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.TabIndex = 786
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.Visible = False
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.Label140)
        Me.Panel44.Controls.Add(Me.RB_TAB_Res_PlotOpt_RefColor_Auto)
        Me.Panel44.Controls.Add(Me.Btn_TAB_Res_PlotOpt_RefColor)
        Me.Panel44.Controls.Add(Me.RB_TAB_Res_PlotOpt_RefColor_Cust)
        Me.Panel44.Location = New System.Drawing.Point(12, 29)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(264, 26)
        Me.Panel44.TabIndex = 750
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.Color.Transparent
        Me.Label140.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label140.Location = New System.Drawing.Point(3, 6)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(36, 15)
        Me.Label140.TabIndex = 784
        Me.Label140.Text = "Color"
        '
        'RB_TAB_Res_PlotOpt_RefColor_Auto
        '
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.AutoSize = True
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.Checked = True
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.Location = New System.Drawing.Point(55, 4)
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.Name = "RB_TAB_Res_PlotOpt_RefColor_Auto"
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.Size = New System.Drawing.Size(51, 19)
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.TabIndex = 722
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.TabStop = True
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.Text = "Auto"
        Me.RB_TAB_Res_PlotOpt_RefColor_Auto.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Res_PlotOpt_RefColor
        '
        Me.Btn_TAB_Res_PlotOpt_RefColor.BackColor = System.Drawing.Color.Black
        Me.Btn_TAB_Res_PlotOpt_RefColor.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_TAB_Res_PlotOpt_RefColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Res_PlotOpt_RefColor.Location = New System.Drawing.Point(206, 3)
        Me.Btn_TAB_Res_PlotOpt_RefColor.Name = "Btn_TAB_Res_PlotOpt_RefColor"
        Me.Btn_TAB_Res_PlotOpt_RefColor.Size = New System.Drawing.Size(39, 18)
        Me.Btn_TAB_Res_PlotOpt_RefColor.TabIndex = 159
        Me.Btn_TAB_Res_PlotOpt_RefColor.UseVisualStyleBackColor = False
        '
        'RB_TAB_Res_PlotOpt_RefColor_Cust
        '
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.AutoSize = True
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.Location = New System.Drawing.Point(123, 4)
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.Name = "RB_TAB_Res_PlotOpt_RefColor_Cust"
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.Size = New System.Drawing.Size(67, 19)
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.TabIndex = 723
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.Text = "Custom"
        Me.RB_TAB_Res_PlotOpt_RefColor_Cust.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label138)
        Me.Panel3.Controls.Add(Me.RB_TAB_Res_PlotOpt_RefSize_Auto)
        Me.Panel3.Controls.Add(Me.RB_TAB_Res_PlotOpt_RefSize_Cust)
        Me.Panel3.Controls.Add(Me.NUD_TAB_Res_PlotOpt_RefSize)
        Me.Panel3.Location = New System.Drawing.Point(12, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(264, 26)
        Me.Panel3.TabIndex = 749
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        Me.Label138.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label138.Location = New System.Drawing.Point(3, 6)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(30, 15)
        Me.Label138.TabIndex = 784
        Me.Label138.Text = "Size"
        '
        'RB_TAB_Res_PlotOpt_RefSize_Auto
        '
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.AutoSize = True
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.Checked = True
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.Location = New System.Drawing.Point(55, 4)
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.Name = "RB_TAB_Res_PlotOpt_RefSize_Auto"
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.Size = New System.Drawing.Size(51, 19)
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.TabIndex = 722
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.TabStop = True
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.Text = "Auto"
        Me.RB_TAB_Res_PlotOpt_RefSize_Auto.UseVisualStyleBackColor = False
        '
        'RB_TAB_Res_PlotOpt_RefSize_Cust
        '
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.AutoSize = True
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.Location = New System.Drawing.Point(123, 4)
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.Name = "RB_TAB_Res_PlotOpt_RefSize_Cust"
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.Size = New System.Drawing.Size(67, 19)
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.TabIndex = 723
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.Text = "Custom"
        Me.RB_TAB_Res_PlotOpt_RefSize_Cust.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Res_PlotOpt_RefSize
        '
        Me.NUD_TAB_Res_PlotOpt_RefSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_PlotOpt_RefSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_PlotOpt_RefSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_PlotOpt_RefSize.Location = New System.Drawing.Point(203, 1)
        Me.NUD_TAB_Res_PlotOpt_RefSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Res_PlotOpt_RefSize.Name = "NUD_TAB_Res_PlotOpt_RefSize"
        Me.NUD_TAB_Res_PlotOpt_RefSize.Size = New System.Drawing.Size(50, 20)
        Me.NUD_TAB_Res_PlotOpt_RefSize.TabIndex = 171
        Me.NUD_TAB_Res_PlotOpt_RefSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_PlotOpt_RefSize.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'CB_TAB_Res_PlotOpt_RefID
        '
        Me.CB_TAB_Res_PlotOpt_RefID.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_RefID.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_RefID.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_RefID.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_RefID.Location = New System.Drawing.Point(12, 57)
        Me.CB_TAB_Res_PlotOpt_RefID.Name = "CB_TAB_Res_PlotOpt_RefID"
        Me.CB_TAB_Res_PlotOpt_RefID.Size = New System.Drawing.Size(123, 19)
        Me.CB_TAB_Res_PlotOpt_RefID.TabIndex = 121
        Me.CB_TAB_Res_PlotOpt_RefID.Text = "Indicate Grains ID"
        Me.CB_TAB_Res_PlotOpt_RefID.UseVisualStyleBackColor = False
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        Me.Label137.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label137.Location = New System.Drawing.Point(7, 168)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(274, 15)
        Me.Label137.TabIndex = 785
        Me.Label137.Text = "Grain References (when exporting to Clipboard)"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label136.Location = New System.Drawing.Point(21, 56)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(109, 15)
        Me.Label136.TabIndex = 783
        Me.Label136.Text = "Positiv Range Only"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label107.Location = New System.Drawing.Point(21, 27)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(127, 15)
        Me.Label107.TabIndex = 782
        Me.Label107.Text = "Positiv/Negativ Range"
        '
        'CB_TAB_Res_PlotOpt_Logscale
        '
        Me.CB_TAB_Res_PlotOpt_Logscale.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_Logscale.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_Logscale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_Logscale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_Logscale.Location = New System.Drawing.Point(24, 83)
        Me.CB_TAB_Res_PlotOpt_Logscale.Name = "CB_TAB_Res_PlotOpt_Logscale"
        Me.CB_TAB_Res_PlotOpt_Logscale.Size = New System.Drawing.Size(241, 19)
        Me.CB_TAB_Res_PlotOpt_Logscale.TabIndex = 781
        Me.CB_TAB_Res_PlotOpt_Logscale.Text = "Use a Logscale for GND Densities' Maps"
        Me.CB_TAB_Res_PlotOpt_Logscale.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label39.Location = New System.Drawing.Point(7, 5)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 15)
        Me.Label39.TabIndex = 780
        Me.Label39.Text = "Colorbar Type"
        '
        'CB_TAB_Res_PlotOpt_ShowRef
        '
        Me.CB_TAB_Res_PlotOpt_ShowRef.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_ShowRef.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_ShowRef.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_ShowRef.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_ShowRef.Location = New System.Drawing.Point(24, 189)
        Me.CB_TAB_Res_PlotOpt_ShowRef.Name = "CB_TAB_Res_PlotOpt_ShowRef"
        Me.CB_TAB_Res_PlotOpt_ShowRef.Size = New System.Drawing.Size(208, 19)
        Me.CB_TAB_Res_PlotOpt_ShowRef.TabIndex = 121
        Me.CB_TAB_Res_PlotOpt_ShowRef.Text = "Show References (using crosses)"
        Me.CB_TAB_Res_PlotOpt_ShowRef.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label18.Location = New System.Drawing.Point(875, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(304, 67)
        Me.Label18.TabIndex = 776
        Me.Label18.Text = "Plotting Options" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(for all maps)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label46.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label46.Location = New System.Drawing.Point(656, 35)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(48, 30)
        Me.Label46.TabIndex = 775
        Me.Label46.Text = "Custom" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CSc)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label108.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label108.Location = New System.Drawing.Point(710, 35)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(42, 30)
        Me.Label108.TabIndex = 774
        Me.Label108.Text = "Crystal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CS2)"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label108.Visible = False
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label110.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label110.Location = New System.Drawing.Point(604, 35)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(47, 30)
        Me.Label110.TabIndex = 773
        Me.Label110.Text = "Sample" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CS1)"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label114.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label114.Location = New System.Drawing.Point(598, 30)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(165, 40)
        Me.Label114.TabIndex = 772
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label115.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label115.Location = New System.Drawing.Point(502, 39)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(90, 31)
        Me.Label115.TabIndex = 771
        Me.Label115.Text = "Unit"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label116.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label116.Location = New System.Drawing.Point(408, 39)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(90, 31)
        Me.Label116.TabIndex = 770
        Me.Label116.Text = "Maximum"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label117.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label117.Location = New System.Drawing.Point(314, 39)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(90, 31)
        Me.Label117.TabIndex = 769
        Me.Label117.Text = "Minimum"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Label121)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel16)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label122)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel6)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label125)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel10)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label129)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel19)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label126)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel18)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label127)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel47)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label152)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 78)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(125, 661)
        Me.FlowLayoutPanel2.TabIndex = 768
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label121.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label121.Location = New System.Drawing.Point(3, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(120, 60)
        Me.Label121.TabIndex = 689
        Me.Label121.Text = "Rotation and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Disorientation"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.Location = New System.Drawing.Point(3, 63)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(110, 5)
        Me.Panel16.TabIndex = 711
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label122.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label122.Location = New System.Drawing.Point(3, 71)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(120, 60)
        Me.Label122.TabIndex = 690
        Me.Label122.Text = "Elastic Strains"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.Location = New System.Drawing.Point(3, 134)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(110, 5)
        Me.Panel6.TabIndex = 712
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label125.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label125.Location = New System.Drawing.Point(3, 142)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(120, 90)
        Me.Label125.TabIndex = 691
        Me.Label125.Text = "Stresses"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.Location = New System.Drawing.Point(3, 235)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(110, 5)
        Me.Panel10.TabIndex = 710
        Me.Panel10.Visible = False
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label129.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label129.Location = New System.Drawing.Point(3, 243)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(120, 30)
        Me.Label129.TabIndex = 692
        Me.Label129.Text = "Energy Density"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label129.Visible = False
        '
        'Panel19
        '
        Me.Panel19.Location = New System.Drawing.Point(3, 276)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(110, 5)
        Me.Panel19.TabIndex = 718
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label126.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label126.Location = New System.Drawing.Point(3, 284)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(120, 120)
        Me.Label126.TabIndex = 749
        Me.Label126.Text = "Geometrically" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Necessary" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dislocations" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Densities"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel18
        '
        Me.Panel18.Location = New System.Drawing.Point(3, 407)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(110, 5)
        Me.Panel18.TabIndex = 748
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label127.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label127.Location = New System.Drawing.Point(3, 415)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(120, 90)
        Me.Label127.TabIndex = 719
        Me.Label127.Text = "DIC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(IC-GN)"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel47
        '
        Me.Panel47.Location = New System.Drawing.Point(3, 508)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(110, 5)
        Me.Panel47.TabIndex = 750
        '
        'Label152
        '
        Me.Label152.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label152.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label152.Location = New System.Drawing.Point(3, 516)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(120, 117)
        Me.Label152.TabIndex = 751
        Me.Label152.Text = "Derived from Crystallographic Orientations"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel14)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel13)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel21)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel8)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel15)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel20)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel22)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel23)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel24)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel25)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel31)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel30)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel26)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel27)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel28)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel29)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel32)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel33)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel11)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel38)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel48)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel49)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel50)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel45)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel46)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(135, 78)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(630, 661)
        Me.FlowLayoutPanel3.TabIndex = 767
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel14.Controls.Add(Me.CB_TAB_Res_Plot_Wij_____CS2)
        Me.Panel14.Controls.Add(Me.CB_TAB_Res_Plot_Wij_____CSc)
        Me.Panel14.Controls.Add(Me.CB_TAB_Res_Plot_Wij_____CS1)
        Me.Panel14.Controls.Add(Me.Lbl_TAB_Res_Unit_Wij)
        Me.Panel14.Controls.Add(Me.NUD_TAB_Res_Wij_____Max)
        Me.Panel14.Controls.Add(Me.NUD_TAB_Res_Wij_____Min)
        Me.Panel14.Controls.Add(Me.Lbl_TAB_Res_Map_wij)
        Me.Panel14.Location = New System.Drawing.Point(3, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(625, 24)
        Me.Panel14.TabIndex = 707
        '
        'CB_TAB_Res_Plot_Wij_____CS2
        '
        Me.CB_TAB_Res_Plot_Wij_____CS2.AutoSize = True
        Me.CB_TAB_Res_Plot_Wij_____CS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Res_Plot_Wij_____CS2.Enabled = False
        Me.CB_TAB_Res_Plot_Wij_____CS2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Wij_____CS2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Wij_____CS2.Location = New System.Drawing.Point(585, 5)
        Me.CB_TAB_Res_Plot_Wij_____CS2.Name = "CB_TAB_Res_Plot_Wij_____CS2"
        Me.CB_TAB_Res_Plot_Wij_____CS2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Wij_____CS2.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Wij_____CS2.TabIndex = 666
        Me.CB_TAB_Res_Plot_Wij_____CS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Wij_____CS2.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_Wij_____CSc
        '
        Me.CB_TAB_Res_Plot_Wij_____CSc.AutoSize = True
        Me.CB_TAB_Res_Plot_Wij_____CSc.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Res_Plot_Wij_____CSc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Wij_____CSc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Wij_____CSc.Location = New System.Drawing.Point(534, 5)
        Me.CB_TAB_Res_Plot_Wij_____CSc.Name = "CB_TAB_Res_Plot_Wij_____CSc"
        Me.CB_TAB_Res_Plot_Wij_____CSc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Wij_____CSc.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Wij_____CSc.TabIndex = 664
        Me.CB_TAB_Res_Plot_Wij_____CSc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Wij_____CSc.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_Wij_____CS1
        '
        Me.CB_TAB_Res_Plot_Wij_____CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_Wij_____CS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Res_Plot_Wij_____CS1.Checked = True
        Me.CB_TAB_Res_Plot_Wij_____CS1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_Wij_____CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Wij_____CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Wij_____CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_Wij_____CS1.Name = "CB_TAB_Res_Plot_Wij_____CS1"
        Me.CB_TAB_Res_Plot_Wij_____CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Wij_____CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Wij_____CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_Wij_____CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Wij_____CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_Wij
        '
        Me.Lbl_TAB_Res_Unit_Wij.AutoSize = True
        Me.Lbl_TAB_Res_Unit_Wij.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_Wij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_Wij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_Wij.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_Wij.Name = "Lbl_TAB_Res_Unit_Wij"
        Me.Lbl_TAB_Res_Unit_Wij.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Res_Unit_Wij.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_Wij.Text = "[°]"
        Me.Lbl_TAB_Res_Unit_Wij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_Wij_____Max
        '
        Me.NUD_TAB_Res_Wij_____Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Wij_____Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_Wij_____Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Wij_____Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Wij_____Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Wij_____Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_Wij_____Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_Wij_____Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Wij_____Max.Name = "NUD_TAB_Res_Wij_____Max"
        Me.NUD_TAB_Res_Wij_____Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Wij_____Max.TabIndex = 599
        Me.NUD_TAB_Res_Wij_____Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Wij_____Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_Wij_____Min
        '
        Me.NUD_TAB_Res_Wij_____Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Wij_____Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_Wij_____Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Wij_____Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Wij_____Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Wij_____Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_Wij_____Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_Wij_____Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Wij_____Min.Name = "NUD_TAB_Res_Wij_____Min"
        Me.NUD_TAB_Res_Wij_____Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Wij_____Min.TabIndex = 600
        Me.NUD_TAB_Res_Wij_____Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Wij_____Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Res_Map_wij
        '
        Me.Lbl_TAB_Res_Map_wij.AutoSize = True
        Me.Lbl_TAB_Res_Map_wij.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_wij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_wij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_wij.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_wij.Name = "Lbl_TAB_Res_Map_wij"
        Me.Lbl_TAB_Res_Map_wij.Size = New System.Drawing.Size(111, 15)
        Me.Lbl_TAB_Res_Map_wij.TabIndex = 559
        Me.Lbl_TAB_Res_Map_wij.Text = "CODE Rotations Wij"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.CB_TAB_Res_Plot_Deso_______)
        Me.Panel13.Controls.Add(Me.Lbl_TAB_Res_Unit_Deso)
        Me.Panel13.Controls.Add(Me.NUD_TAB_Res_Deso____Max)
        Me.Panel13.Controls.Add(Me.NUD_TAB_Res_Deso____Min)
        Me.Panel13.Controls.Add(Me.Lbl_TAB_Res_Map_deso)
        Me.Panel13.Location = New System.Drawing.Point(3, 33)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(625, 24)
        Me.Panel13.TabIndex = 706
        '
        'CB_TAB_Res_Plot_Deso_______
        '
        Me.CB_TAB_Res_Plot_Deso_______.AutoSize = True
        Me.CB_TAB_Res_Plot_Deso_______.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_Deso_______.Checked = True
        Me.CB_TAB_Res_Plot_Deso_______.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_Deso_______.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Deso_______.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_Deso_______.Location = New System.Drawing.Point(482, 1)
        Me.CB_TAB_Res_Plot_Deso_______.Name = "CB_TAB_Res_Plot_Deso_______"
        Me.CB_TAB_Res_Plot_Deso_______.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_Deso_______.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_Deso_______.TabIndex = 667
        Me.CB_TAB_Res_Plot_Deso_______.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_Deso_______.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Deso_______.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_Deso
        '
        Me.Lbl_TAB_Res_Unit_Deso.AutoSize = True
        Me.Lbl_TAB_Res_Unit_Deso.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_Deso.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_Deso.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_Deso.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_Deso.Name = "Lbl_TAB_Res_Unit_Deso"
        Me.Lbl_TAB_Res_Unit_Deso.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Res_Unit_Deso.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_Deso.Text = "[°]"
        Me.Lbl_TAB_Res_Unit_Deso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_Deso____Max
        '
        Me.NUD_TAB_Res_Deso____Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Deso____Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_Deso____Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Deso____Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Deso____Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Deso____Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_Deso____Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_Deso____Max.Name = "NUD_TAB_Res_Deso____Max"
        Me.NUD_TAB_Res_Deso____Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Deso____Max.TabIndex = 599
        Me.NUD_TAB_Res_Deso____Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Deso____Max.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_TAB_Res_Deso____Min
        '
        Me.NUD_TAB_Res_Deso____Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Deso____Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_Deso____Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Deso____Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Deso____Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Deso____Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_Deso____Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_Deso____Min.Name = "NUD_TAB_Res_Deso____Min"
        Me.NUD_TAB_Res_Deso____Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Deso____Min.TabIndex = 600
        Me.NUD_TAB_Res_Deso____Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_deso
        '
        Me.Lbl_TAB_Res_Map_deso.AutoSize = True
        Me.Lbl_TAB_Res_Map_deso.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_deso.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_deso.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_deso.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_deso.Name = "Lbl_TAB_Res_Map_deso"
        Me.Lbl_TAB_Res_Map_deso.Size = New System.Drawing.Size(124, 15)
        Me.Lbl_TAB_Res_Map_deso.TabIndex = 559
        Me.Lbl_TAB_Res_Map_deso.Text = "Internal Disorientation"
        '
        'Panel21
        '
        Me.Panel21.Location = New System.Drawing.Point(3, 63)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(625, 5)
        Me.Panel21.TabIndex = 713
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.CB_TAB_Res_Plot_Eij_____CS2)
        Me.Panel8.Controls.Add(Me.CB_TAB_Res_Plot_Eij_____CSc)
        Me.Panel8.Controls.Add(Me.CB_TAB_Res_Plot_Eij_____CS1)
        Me.Panel8.Controls.Add(Me.Lbl_TAB_Res_Unit_eij)
        Me.Panel8.Controls.Add(Me.NUD_TAB_Res_Eij_____Max)
        Me.Panel8.Controls.Add(Me.NUD_TAB_Res_Eij_____Min)
        Me.Panel8.Controls.Add(Me.Lbl_TAB_Res_Map_eij)
        Me.Panel8.Location = New System.Drawing.Point(3, 74)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(625, 24)
        Me.Panel8.TabIndex = 705
        '
        'CB_TAB_Res_Plot_Eij_____CS2
        '
        Me.CB_TAB_Res_Plot_Eij_____CS2.AutoSize = True
        Me.CB_TAB_Res_Plot_Eij_____CS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Res_Plot_Eij_____CS2.Enabled = False
        Me.CB_TAB_Res_Plot_Eij_____CS2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Eij_____CS2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Eij_____CS2.Location = New System.Drawing.Point(585, 5)
        Me.CB_TAB_Res_Plot_Eij_____CS2.Name = "CB_TAB_Res_Plot_Eij_____CS2"
        Me.CB_TAB_Res_Plot_Eij_____CS2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Eij_____CS2.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Eij_____CS2.TabIndex = 665
        Me.CB_TAB_Res_Plot_Eij_____CS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Eij_____CS2.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_Eij_____CSc
        '
        Me.CB_TAB_Res_Plot_Eij_____CSc.AutoSize = True
        Me.CB_TAB_Res_Plot_Eij_____CSc.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Res_Plot_Eij_____CSc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Eij_____CSc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Eij_____CSc.Location = New System.Drawing.Point(534, 5)
        Me.CB_TAB_Res_Plot_Eij_____CSc.Name = "CB_TAB_Res_Plot_Eij_____CSc"
        Me.CB_TAB_Res_Plot_Eij_____CSc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Eij_____CSc.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Eij_____CSc.TabIndex = 664
        Me.CB_TAB_Res_Plot_Eij_____CSc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Eij_____CSc.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_Eij_____CS1
        '
        Me.CB_TAB_Res_Plot_Eij_____CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_Eij_____CS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Res_Plot_Eij_____CS1.Checked = True
        Me.CB_TAB_Res_Plot_Eij_____CS1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_Eij_____CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Eij_____CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Eij_____CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_Eij_____CS1.Name = "CB_TAB_Res_Plot_Eij_____CS1"
        Me.CB_TAB_Res_Plot_Eij_____CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Eij_____CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Eij_____CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_Eij_____CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Eij_____CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_eij
        '
        Me.Lbl_TAB_Res_Unit_eij.AutoSize = True
        Me.Lbl_TAB_Res_Unit_eij.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_eij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_eij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_eij.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_eij.Name = "Lbl_TAB_Res_Unit_eij"
        Me.Lbl_TAB_Res_Unit_eij.Size = New System.Drawing.Size(51, 15)
        Me.Lbl_TAB_Res_Unit_eij.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_eij.Text = "[µstrain]"
        Me.Lbl_TAB_Res_Unit_eij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_Eij_____Max
        '
        Me.NUD_TAB_Res_Eij_____Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Eij_____Max.DecimalPlaces = 6
        Me.NUD_TAB_Res_Eij_____Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Eij_____Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Eij_____Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Eij_____Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_Eij_____Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_TAB_Res_Eij_____Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Eij_____Max.Name = "NUD_TAB_Res_Eij_____Max"
        Me.NUD_TAB_Res_Eij_____Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Eij_____Max.TabIndex = 599
        Me.NUD_TAB_Res_Eij_____Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Eij_____Max.Value = New Decimal(New Integer() {4, 0, 0, 196608})
        '
        'NUD_TAB_Res_Eij_____Min
        '
        Me.NUD_TAB_Res_Eij_____Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Eij_____Min.DecimalPlaces = 6
        Me.NUD_TAB_Res_Eij_____Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Eij_____Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Eij_____Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Eij_____Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_Eij_____Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_TAB_Res_Eij_____Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Eij_____Min.Name = "NUD_TAB_Res_Eij_____Min"
        Me.NUD_TAB_Res_Eij_____Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Eij_____Min.TabIndex = 600
        Me.NUD_TAB_Res_Eij_____Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Eij_____Min.Value = New Decimal(New Integer() {4, 0, 0, -2147287040})
        '
        'Lbl_TAB_Res_Map_eij
        '
        Me.Lbl_TAB_Res_Map_eij.AutoSize = True
        Me.Lbl_TAB_Res_Map_eij.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_eij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_eij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_eij.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_eij.Name = "Lbl_TAB_Res_Map_eij"
        Me.Lbl_TAB_Res_Map_eij.Size = New System.Drawing.Size(126, 15)
        Me.Lbl_TAB_Res_Map_eij.TabIndex = 559
        Me.Lbl_TAB_Res_Map_eij.Text = "CODE Elastic strains eij"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel15.Controls.Add(Me.CB_TAB_Res_Plot_EeqVM______)
        Me.Panel15.Controls.Add(Me.Lbl_TAB_Res_Unit_evm)
        Me.Panel15.Controls.Add(Me.NUD_TAB_Res_EeqVM___Max)
        Me.Panel15.Controls.Add(Me.NUD_TAB_Res_EeqVM___Min)
        Me.Panel15.Controls.Add(Me.Lbl_TAB_Res_Map_EeqVM)
        Me.Panel15.Location = New System.Drawing.Point(3, 104)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(625, 24)
        Me.Panel15.TabIndex = 704
        '
        'CB_TAB_Res_Plot_EeqVM______
        '
        Me.CB_TAB_Res_Plot_EeqVM______.AutoSize = True
        Me.CB_TAB_Res_Plot_EeqVM______.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_EeqVM______.Checked = True
        Me.CB_TAB_Res_Plot_EeqVM______.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_EeqVM______.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_EeqVM______.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_EeqVM______.Location = New System.Drawing.Point(482, 2)
        Me.CB_TAB_Res_Plot_EeqVM______.Name = "CB_TAB_Res_Plot_EeqVM______"
        Me.CB_TAB_Res_Plot_EeqVM______.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_EeqVM______.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_EeqVM______.TabIndex = 668
        Me.CB_TAB_Res_Plot_EeqVM______.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_EeqVM______.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_EeqVM______.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_evm
        '
        Me.Lbl_TAB_Res_Unit_evm.AutoSize = True
        Me.Lbl_TAB_Res_Unit_evm.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_evm.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_evm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_evm.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_evm.Name = "Lbl_TAB_Res_Unit_evm"
        Me.Lbl_TAB_Res_Unit_evm.Size = New System.Drawing.Size(51, 15)
        Me.Lbl_TAB_Res_Unit_evm.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_evm.Text = "[µstrain]"
        Me.Lbl_TAB_Res_Unit_evm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_EeqVM___Max
        '
        Me.NUD_TAB_Res_EeqVM___Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_EeqVM___Max.DecimalPlaces = 6
        Me.NUD_TAB_Res_EeqVM___Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class

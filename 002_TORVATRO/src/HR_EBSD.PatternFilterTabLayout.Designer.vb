Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form uniquement.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Me.Lbl_TAB_Config_Y1.ForeColor = System.Drawing.Color.LimeGreen
        Me.Lbl_TAB_Config_Y1.Location = New System.Drawing.Point(149, 0)
        Me.Lbl_TAB_Config_Y1.Name = "Lbl_TAB_Config_Y1"
        Me.Lbl_TAB_Config_Y1.Size = New System.Drawing.Size(21, 15)
        Me.Lbl_TAB_Config_Y1.TabIndex = 523
        Me.Lbl_TAB_Config_Y1.Text = "Y1"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.BackColor = System.Drawing.Color.Transparent
        Me.Label172.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label172.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label172.Location = New System.Drawing.Point(194, 66)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(90, 15)
        Me.Label172.TabIndex = 572
        Me.Label172.Text = "Plot on vertex #"
        '
        'Lbl_TAB_Config_X1
        '
        Me.Lbl_TAB_Config_X1.AutoSize = True
        Me.Lbl_TAB_Config_X1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_X1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Config_X1.Location = New System.Drawing.Point(128, 0)
        Me.Lbl_TAB_Config_X1.Name = "Lbl_TAB_Config_X1"
        Me.Lbl_TAB_Config_X1.Size = New System.Drawing.Size(22, 15)
        Me.Lbl_TAB_Config_X1.TabIndex = 522
        Me.Lbl_TAB_Config_X1.Text = "X1"
        '
        'NUD_TAB_Config_CS1_Offset_E1
        '
        Me.NUD_TAB_Config_CS1_Offset_E1.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CS1_Offset_E1.DecimalPlaces = 3
        Me.NUD_TAB_Config_CS1_Offset_E1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS1_Offset_E1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS1_Offset_E1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_Offset_E1.Location = New System.Drawing.Point(12, 40)
        Me.NUD_TAB_Config_CS1_Offset_E1.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CS1_Offset_E1.Name = "NUD_TAB_Config_CS1_Offset_E1"
        Me.NUD_TAB_Config_CS1_Offset_E1.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CS1_Offset_E1.TabIndex = 513
        Me.NUD_TAB_Config_CS1_Offset_E1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_CS1_TiltAngle
        '
        Me.NUD_TAB_Config_CS1_TiltAngle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_CS1_TiltAngle.DecimalPlaces = 3
        Me.NUD_TAB_Config_CS1_TiltAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS1_TiltAngle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS1_TiltAngle.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_TiltAngle.Location = New System.Drawing.Point(12, 86)
        Me.NUD_TAB_Config_CS1_TiltAngle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_TiltAngle.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.NUD_TAB_Config_CS1_TiltAngle.Name = "NUD_TAB_Config_CS1_TiltAngle"
        Me.NUD_TAB_Config_CS1_TiltAngle.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CS1_TiltAngle.TabIndex = 488
        Me.NUD_TAB_Config_CS1_TiltAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(12, 66)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(81, 15)
        Me.Label38.TabIndex = 490
        Me.Label38.Text = "Sample Tilt [°]"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(121, 66)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(48, 15)
        Me.Label51.TabIndex = 492
        Me.Label51.Text = "Tilt Axis"
        '
        'CBox_TAB_Config_CS1_TiltAxis
        '
        Me.CBox_TAB_Config_CS1_TiltAxis.BackColor = System.Drawing.Color.LightGray
        Me.CBox_TAB_Config_CS1_TiltAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Config_CS1_TiltAxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Config_CS1_TiltAxis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Config_CS1_TiltAxis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Config_CS1_TiltAxis.FormattingEnabled = True
        Me.CBox_TAB_Config_CS1_TiltAxis.Items.AddRange(New Object() {"X1", "Y1", "Z1", "-X1", "-Y1", "-Z1"})
        Me.CBox_TAB_Config_CS1_TiltAxis.Location = New System.Drawing.Point(106, 85)
        Me.CBox_TAB_Config_CS1_TiltAxis.Name = "CBox_TAB_Config_CS1_TiltAxis"
        Me.CBox_TAB_Config_CS1_TiltAxis.Size = New System.Drawing.Size(79, 21)
        Me.CBox_TAB_Config_CS1_TiltAxis.TabIndex = 493
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(12, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(267, 15)
        Me.Label19.TabIndex = 514
        Me.Label19.Text = "Orientation (Euler) w.r.t. to CSm when untilted [°]"
        '
        'NUD_TAB_Config_CS1_Offset_E2
        '
        Me.NUD_TAB_Config_CS1_Offset_E2.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CS1_Offset_E2.DecimalPlaces = 3
        Me.NUD_TAB_Config_CS1_Offset_E2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS1_Offset_E2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS1_Offset_E2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_Offset_E2.Location = New System.Drawing.Point(106, 40)
        Me.NUD_TAB_Config_CS1_Offset_E2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_Offset_E2.Name = "NUD_TAB_Config_CS1_Offset_E2"
        Me.NUD_TAB_Config_CS1_Offset_E2.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CS1_Offset_E2.TabIndex = 514
        Me.NUD_TAB_Config_CS1_Offset_E2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_CS1_Offset_E3
        '
        Me.NUD_TAB_Config_CS1_Offset_E3.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CS1_Offset_E3.DecimalPlaces = 3
        Me.NUD_TAB_Config_CS1_Offset_E3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS1_Offset_E3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS1_Offset_E3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_Offset_E3.Location = New System.Drawing.Point(200, 40)
        Me.NUD_TAB_Config_CS1_Offset_E3.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CS1_Offset_E3.Name = "NUD_TAB_Config_CS1_Offset_E3"
        Me.NUD_TAB_Config_CS1_Offset_E3.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CS1_Offset_E3.TabIndex = 515
        Me.NUD_TAB_Config_CS1_Offset_E3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Config_Xm
        '
        Me.Lbl_TAB_Config_Xm.AutoSize = True
        Me.Lbl_TAB_Config_Xm.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Xm.ForeColor = System.Drawing.Color.Cyan
        Me.Lbl_TAB_Config_Xm.Location = New System.Drawing.Point(123, 119)
        Me.Lbl_TAB_Config_Xm.Name = "Lbl_TAB_Config_Xm"
        Me.Lbl_TAB_Config_Xm.Size = New System.Drawing.Size(26, 15)
        Me.Lbl_TAB_Config_Xm.TabIndex = 522
        Me.Lbl_TAB_Config_Xm.Text = "Xm"
        '
        'Lbl_TAB_Config_Zm
        '
        Me.Lbl_TAB_Config_Zm.AutoSize = True
        Me.Lbl_TAB_Config_Zm.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Zm.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_TAB_Config_Zm.Location = New System.Drawing.Point(172, 119)
        Me.Lbl_TAB_Config_Zm.Name = "Lbl_TAB_Config_Zm"
        Me.Lbl_TAB_Config_Zm.Size = New System.Drawing.Size(25, 15)
        Me.Lbl_TAB_Config_Zm.TabIndex = 525
        Me.Lbl_TAB_Config_Zm.Text = "Zm"
        '
        'Btn_TAB_Config_RefreshList
        '
        Me.Btn_TAB_Config_RefreshList.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Config_RefreshList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Config_RefreshList.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Config_RefreshList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Config_RefreshList.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Config_RefreshList.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Config_RefreshList.Location = New System.Drawing.Point(208, 79)
        Me.Btn_TAB_Config_RefreshList.Name = "Btn_TAB_Config_RefreshList"
        Me.Btn_TAB_Config_RefreshList.Size = New System.Drawing.Size(83, 25)
        Me.Btn_TAB_Config_RefreshList.TabIndex = 567
        Me.Btn_TAB_Config_RefreshList.Text = "Refresh List"
        Me.Btn_TAB_Config_RefreshList.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Config_Edit
        '
        Me.Btn_TAB_Config_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_TAB_Config_Edit.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.Btn_TAB_Config_Edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_TAB_Config_Edit.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Config_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Config_Edit.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Config_Edit.Location = New System.Drawing.Point(23, 80)
        Me.Btn_TAB_Config_Edit.Name = "Btn_TAB_Config_Edit"
        Me.Btn_TAB_Config_Edit.Size = New System.Drawing.Size(21, 21)
        Me.Btn_TAB_Config_Edit.TabIndex = 566
        Me.Btn_TAB_Config_Edit.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Config_Edit
        '
        Me.Lbl_TAB_Config_Edit.AutoSize = True
        Me.Lbl_TAB_Config_Edit.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Edit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Config_Edit.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Config_Edit.Location = New System.Drawing.Point(49, 84)
        Me.Lbl_TAB_Config_Edit.Name = "Lbl_TAB_Config_Edit"
        Me.Lbl_TAB_Config_Edit.Size = New System.Drawing.Size(153, 15)
        Me.Lbl_TAB_Config_Edit.TabIndex = 565
        Me.Lbl_TAB_Config_Edit.Text = "Edit my SEM configurations"
        '
        'CBox_TAB_Config_ConfigurationName
        '
        Me.CBox_TAB_Config_ConfigurationName.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_Config_ConfigurationName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Config_ConfigurationName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Config_ConfigurationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Config_ConfigurationName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Config_ConfigurationName.FormattingEnabled = True
        Me.CBox_TAB_Config_ConfigurationName.Items.AddRange(New Object() {"Refresh List"})
        Me.CBox_TAB_Config_ConfigurationName.Location = New System.Drawing.Point(15, 48)
        Me.CBox_TAB_Config_ConfigurationName.Name = "CBox_TAB_Config_ConfigurationName"
        Me.CBox_TAB_Config_ConfigurationName.Size = New System.Drawing.Size(276, 21)
        Me.CBox_TAB_Config_ConfigurationName.TabIndex = 527
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(13, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 15)
        Me.Label7.TabIndex = 526
        Me.Label7.Text = "Select an Existing Configuration:"
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label64.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label64.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label64.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label64.Location = New System.Drawing.Point(0, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(300, 19)
        Me.Label64.TabIndex = 42
        Me.Label64.Text = "SEM Configuration"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TAB_Pattern
        '
        Me.TAB_Pattern.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Pattern.Controls.Add(Me.Lbl_TAB_Pattern_ProjGeom_PCz)
        Me.TAB_Pattern.Controls.Add(Me.Lbl_TAB_Pattern_ProjGeom_PCy)
        Me.TAB_Pattern.Controls.Add(Me.Btn_TAB_Pattern_Mask_Plot)
        Me.TAB_Pattern.Controls.Add(Me.Lbl_TAB_Pattern_ProjGeom)
        Me.TAB_Pattern.Controls.Add(Me.Lbl_TAB_Pattern_ProjGeom_PCx)
        Me.TAB_Pattern.Controls.Add(Me.Panel_TAB_Pattern_Mask_Plot)
        Me.TAB_Pattern.Controls.Add(Me.Btn_TAB_Pattern_CmpBkgd)
        Me.TAB_Pattern.Controls.Add(Me.Btn_TAB_Pattern_PlotPC_Color)
        Me.TAB_Pattern.Controls.Add(Me.CB_TAB_Pattern_PlotPC)
        Me.TAB_Pattern.Controls.Add(Me.Label8)
        Me.TAB_Pattern.Controls.Add(Me.Panel_TAB_Pattern_BackNext)
        Me.TAB_Pattern.Controls.Add(Me.FlowPanel_TAB_FILTER)
        Me.TAB_Pattern.Controls.Add(Me.PB_TAB_Pattern_Kiku)
        Me.TAB_Pattern.Controls.Add(Me.Label2)
        Me.TAB_Pattern.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Pattern.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Pattern.Name = "TAB_Pattern"
        Me.TAB_Pattern.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Pattern.TabIndex = 25
        Me.TAB_Pattern.Text = "2. Pattern Filtering"
        '
        'Lbl_TAB_Pattern_ProjGeom_PCz
        '
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.AutoSize = True
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.Location = New System.Drawing.Point(879, 26)
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.Name = "Lbl_TAB_Pattern_ProjGeom_PCz"
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.Size = New System.Drawing.Size(88, 19)
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.TabIndex = 549
        Me.Lbl_TAB_Pattern_ProjGeom_PCz.Text = "PCz 000.000"
        '
        'Lbl_TAB_Pattern_ProjGeom_PCy
        '
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.AutoSize = True
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.Location = New System.Drawing.Point(789, 26)
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.Name = "Lbl_TAB_Pattern_ProjGeom_PCy"
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.Size = New System.Drawing.Size(88, 19)
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.TabIndex = 548
        Me.Lbl_TAB_Pattern_ProjGeom_PCy.Text = "PCy 000.000"
        '
        'Lbl_TAB_Pattern_ProjGeom
        '
        Me.Lbl_TAB_Pattern_ProjGeom.AutoSize = True
        Me.Lbl_TAB_Pattern_ProjGeom.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Pattern_ProjGeom.Font = New System.Drawing.Font("Candara", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Pattern_ProjGeom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Pattern_ProjGeom.Location = New System.Drawing.Point(699, 6)
        Me.Lbl_TAB_Pattern_ProjGeom.Name = "Lbl_TAB_Pattern_ProjGeom"
        Me.Lbl_TAB_Pattern_ProjGeom.Size = New System.Drawing.Size(188, 18)
        Me.Lbl_TAB_Pattern_ProjGeom.TabIndex = 547
        Me.Lbl_TAB_Pattern_ProjGeom.Text = "Projection geometry [UNIT]:"
        '
        'Lbl_TAB_Pattern_ProjGeom_PCx
        '
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.AutoSize = True
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.Location = New System.Drawing.Point(699, 26)
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.Name = "Lbl_TAB_Pattern_ProjGeom_PCx"
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.Size = New System.Drawing.Size(88, 19)
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.TabIndex = 546
        Me.Lbl_TAB_Pattern_ProjGeom_PCx.Text = "PCx 000.000"
        '
        'Panel_TAB_Pattern_Mask_Plot
        '
        Me.Panel_TAB_Pattern_Mask_Plot.Controls.Add(Me.Btn_TAB_Pattern_Mask_All_Color)
        Me.Panel_TAB_Pattern_Mask_Plot.Controls.Add(Me.CB_TAB_Pattern_Draw_Mask_All)
        Me.Panel_TAB_Pattern_Mask_Plot.Location = New System.Drawing.Point(442, 23)
        Me.Panel_TAB_Pattern_Mask_Plot.Name = "Panel_TAB_Pattern_Mask_Plot"
        Me.Panel_TAB_Pattern_Mask_Plot.Size = New System.Drawing.Size(190, 26)
        Me.Panel_TAB_Pattern_Mask_Plot.TabIndex = 539
        '
        'Btn_TAB_Pattern_Mask_All_Color
        '
        Me.Btn_TAB_Pattern_Mask_All_Color.BackColor = System.Drawing.Color.Chartreuse
        Me.Btn_TAB_Pattern_Mask_All_Color.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_Pattern_Mask_All_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Pattern_Mask_All_Color.Location = New System.Drawing.Point(163, 5)
        Me.Btn_TAB_Pattern_Mask_All_Color.Name = "Btn_TAB_Pattern_Mask_All_Color"
        Me.Btn_TAB_Pattern_Mask_All_Color.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_Pattern_Mask_All_Color.TabIndex = 530
        Me.Btn_TAB_Pattern_Mask_All_Color.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_Draw_Mask_All
        '
        Me.CB_TAB_Pattern_Draw_Mask_All.AutoSize = True
        Me.CB_TAB_Pattern_Draw_Mask_All.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Draw_Mask_All.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Draw_Mask_All.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Pattern_Draw_Mask_All.Location = New System.Drawing.Point(8, 4)
        Me.CB_TAB_Pattern_Draw_Mask_All.Name = "CB_TAB_Pattern_Draw_Mask_All"
        Me.CB_TAB_Pattern_Draw_Mask_All.Size = New System.Drawing.Size(134, 19)
        Me.CB_TAB_Pattern_Draw_Mask_All.TabIndex = 529
        Me.CB_TAB_Pattern_Draw_Mask_All.Text = "Overlay on the mask"
        Me.CB_TAB_Pattern_Draw_Mask_All.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Pattern_CmpBkgd
        '
        Me.Btn_TAB_Pattern_CmpBkgd.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Pattern_CmpBkgd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Pattern_CmpBkgd.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Pattern_CmpBkgd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Pattern_CmpBkgd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Pattern_CmpBkgd.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Pattern_CmpBkgd.Location = New System.Drawing.Point(330, 6)
        Me.Btn_TAB_Pattern_CmpBkgd.Name = "Btn_TAB_Pattern_CmpBkgd"
        Me.Btn_TAB_Pattern_CmpBkgd.Size = New System.Drawing.Size(97, 38)
        Me.Btn_TAB_Pattern_CmpBkgd.TabIndex = 545
        Me.Btn_TAB_Pattern_CmpBkgd.Text = "Compute Background"
        Me.Btn_TAB_Pattern_CmpBkgd.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Pattern_PlotPC_Color
        '
        Me.Btn_TAB_Pattern_PlotPC_Color.BackColor = System.Drawing.Color.Red
        Me.Btn_TAB_Pattern_PlotPC_Color.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_Pattern_PlotPC_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Pattern_PlotPC_Color.Location = New System.Drawing.Point(605, 6)
        Me.Btn_TAB_Pattern_PlotPC_Color.Name = "Btn_TAB_Pattern_PlotPC_Color"
        Me.Btn_TAB_Pattern_PlotPC_Color.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_Pattern_PlotPC_Color.TabIndex = 541
        Me.Btn_TAB_Pattern_PlotPC_Color.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_PlotPC
        '
        Me.CB_TAB_Pattern_PlotPC.AutoSize = True
        Me.CB_TAB_Pattern_PlotPC.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_PlotPC.Checked = True
        Me.CB_TAB_Pattern_PlotPC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Pattern_PlotPC.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_PlotPC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Pattern_PlotPC.Location = New System.Drawing.Point(449, 5)
        Me.CB_TAB_Pattern_PlotPC.Name = "CB_TAB_Pattern_PlotPC"
        Me.CB_TAB_Pattern_PlotPC.Size = New System.Drawing.Size(152, 19)
        Me.CB_TAB_Pattern_PlotPC.TabIndex = 540
        Me.CB_TAB_Pattern_PlotPC.Text = "Plot Pattern Centre (PC)"
        Me.CB_TAB_Pattern_PlotPC.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Light", 24.0!)
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(428, -2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 45)
        Me.Label8.TabIndex = 537
        Me.Label8.Text = "|"
        '
        'Panel_TAB_Pattern_BackNext
        '
        Me.Panel_TAB_Pattern_BackNext.Controls.Add(Me.TAB_Pattern_BackPnl)
        Me.Panel_TAB_Pattern_BackNext.Controls.Add(Me.TAB_Pattern_NextPnl)
        Me.Panel_TAB_Pattern_BackNext.Location = New System.Drawing.Point(980, 0)
        Me.Panel_TAB_Pattern_BackNext.Name = "Panel_TAB_Pattern_BackNext"
        Me.Panel_TAB_Pattern_BackNext.Size = New System.Drawing.Size(190, 45)
        Me.Panel_TAB_Pattern_BackNext.TabIndex = 502
        '
        'TAB_Pattern_BackPnl
        '
        Me.TAB_Pattern_BackPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Pattern_BackPnl.Controls.Add(Me.TAB_Pattern_BackLbl)
        Me.TAB_Pattern_BackPnl.Controls.Add(Me.Tab_Pattern_BackIcon)
        Me.TAB_Pattern_BackPnl.Location = New System.Drawing.Point(1, 5)
        Me.TAB_Pattern_BackPnl.Name = "TAB_Pattern_BackPnl"
        Me.TAB_Pattern_BackPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Pattern_BackPnl.TabIndex = 500
        '
        'TAB_Pattern_BackLbl
        '
        Me.TAB_Pattern_BackLbl.AutoSize = True
        Me.TAB_Pattern_BackLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Pattern_BackLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Pattern_BackLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Pattern_BackLbl.Location = New System.Drawing.Point(36, 6)
        Me.TAB_Pattern_BackLbl.Name = "TAB_Pattern_BackLbl"
        Me.TAB_Pattern_BackLbl.Size = New System.Drawing.Size(48, 23)
        Me.TAB_Pattern_BackLbl.TabIndex = 498
        Me.TAB_Pattern_BackLbl.Text = "Back"
        Me.TAB_Pattern_BackLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tab_Pattern_BackIcon
        '
        Me.Tab_Pattern_BackIcon.BackgroundImage = My.Resources.Resources.previous2_blanc
        Me.Tab_Pattern_BackIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Tab_Pattern_BackIcon.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Pattern_BackIcon.Name = "Tab_Pattern_BackIcon"
        Me.Tab_Pattern_BackIcon.Size = New System.Drawing.Size(35, 35)
        Me.Tab_Pattern_BackIcon.TabIndex = 499
        '
        'TAB_Pattern_NextPnl
        '
        Me.TAB_Pattern_NextPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Pattern_NextPnl.Controls.Add(Me.TAB_Pattern_NextLbl)
        Me.TAB_Pattern_NextPnl.Controls.Add(Me.TAB_Pattern_NextIcon)
        Me.TAB_Pattern_NextPnl.Location = New System.Drawing.Point(96, 5)
        Me.TAB_Pattern_NextPnl.Name = "TAB_Pattern_NextPnl"
        Me.TAB_Pattern_NextPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Pattern_NextPnl.TabIndex = 499
        '
        'TAB_Pattern_NextLbl
        '
        Me.TAB_Pattern_NextLbl.AutoSize = True
        Me.TAB_Pattern_NextLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Pattern_NextLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Pattern_NextLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Pattern_NextLbl.Location = New System.Drawing.Point(5, 6)
        Me.TAB_Pattern_NextLbl.Name = "TAB_Pattern_NextLbl"
        Me.TAB_Pattern_NextLbl.Size = New System.Drawing.Size(50, 23)
        Me.TAB_Pattern_NextLbl.TabIndex = 498
        Me.TAB_Pattern_NextLbl.Text = "Next"
        Me.TAB_Pattern_NextLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Pattern_NextIcon
        '
        Me.TAB_Pattern_NextIcon.BackgroundImage = My.Resources.Resources.next2_blanc
        Me.TAB_Pattern_NextIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_Pattern_NextIcon.Location = New System.Drawing.Point(57, 0)
        Me.TAB_Pattern_NextIcon.Name = "TAB_Pattern_NextIcon"
        Me.TAB_Pattern_NextIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_Pattern_NextIcon.TabIndex = 499
        '
        'FlowPanel_TAB_FILTER
        '
        Me.FlowPanel_TAB_FILTER.Controls.Add(Me.Panel_TAB_Pattern_Filter)
        Me.FlowPanel_TAB_FILTER.Controls.Add(Me.Panel_TAB_Pattern_Mask)
        Me.FlowPanel_TAB_FILTER.Controls.Add(Me.Panel_TAB_Pattern_Display)
        Me.FlowPanel_TAB_FILTER.Location = New System.Drawing.Point(3, 3)
        Me.FlowPanel_TAB_FILTER.Name = "FlowPanel_TAB_FILTER"
        Me.FlowPanel_TAB_FILTER.Size = New System.Drawing.Size(310, 739)
        Me.FlowPanel_TAB_FILTER.TabIndex = 496
        '
        'Panel_TAB_Pattern_Filter
        '
        Me.Panel_TAB_Pattern_Filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_TAB_Pattern_Filter.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Pattern_Filter.Controls.Add(Me.FlowPanel_TAB_Pattern_Filter)
        Me.Panel_TAB_Pattern_Filter.Controls.Add(Me.CB_TAB_Pattern_Filter_Apply)
        Me.Panel_TAB_Pattern_Filter.Controls.Add(Me.btn_TAB_Pattern_Refresh1)
        Me.Panel_TAB_Pattern_Filter.Controls.Add(Me.Lbl_Panel_FILTER)
        Me.Panel_TAB_Pattern_Filter.Location = New System.Drawing.Point(3, 3)
        Me.Panel_TAB_Pattern_Filter.Name = "Panel_TAB_Pattern_Filter"
        Me.Panel_TAB_Pattern_Filter.Size = New System.Drawing.Size(300, 155)
        Me.Panel_TAB_Pattern_Filter.TabIndex = 491
        '
        'FlowPanel_TAB_Pattern_Filter
        '
        Me.FlowPanel_TAB_Pattern_Filter.Controls.Add(Me.Panel_TAB_Pattern_FilterSubTop)
        Me.FlowPanel_TAB_Pattern_Filter.Controls.Add(Me.Panel_TAB_Pattern_HPL)
        Me.FlowPanel_TAB_Pattern_Filter.Controls.Add(Me.Panel_TAB_Pattern_FFT)
        Me.FlowPanel_TAB_Pattern_Filter.Controls.Add(Me.Panel_TAB_Pattern_FilterSubBot)
        Me.FlowPanel_TAB_Pattern_Filter.Location = New System.Drawing.Point(3, 45)
        Me.FlowPanel_TAB_Pattern_Filter.Name = "FlowPanel_TAB_Pattern_Filter"
        Me.FlowPanel_TAB_Pattern_Filter.Size = New System.Drawing.Size(270, 400)
        Me.FlowPanel_TAB_Pattern_Filter.TabIndex = 286
        '
        'Panel_TAB_Pattern_FilterSubTop
        '
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.CB_TAB_Pattern_FilterBkgd_Apply)
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.Lbl_TAB_Pattern_ImgBkgd)
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.CBox_TAB_Pattern_FilterBkgd_Type)
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.Label45)
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.Label135)
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.Btn_TAB_Pattern_ImgBkgd_Load)
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.CB_TAB_Pattern_RemoveDeadPix)
        Me.Panel_TAB_Pattern_FilterSubTop.Controls.Add(Me.CB_TAB_Pattern_ImgBkgd_Apply)
        Me.Panel_TAB_Pattern_FilterSubTop.Location = New System.Drawing.Point(3, 3)
        Me.Panel_TAB_Pattern_FilterSubTop.Name = "Panel_TAB_Pattern_FilterSubTop"
        Me.Panel_TAB_Pattern_FilterSubTop.Size = New System.Drawing.Size(264, 140)
        Me.Panel_TAB_Pattern_FilterSubTop.TabIndex = 489
        '
        'CB_TAB_Pattern_FilterBkgd_Apply
        '
        Me.CB_TAB_Pattern_FilterBkgd_Apply.AutoSize = True
        Me.CB_TAB_Pattern_FilterBkgd_Apply.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_FilterBkgd_Apply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_FilterBkgd_Apply.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Pattern_FilterBkgd_Apply.Location = New System.Drawing.Point(12, 115)
        Me.CB_TAB_Pattern_FilterBkgd_Apply.Name = "CB_TAB_Pattern_FilterBkgd_Apply"
        Me.CB_TAB_Pattern_FilterBkgd_Apply.Size = New System.Drawing.Size(86, 19)
        Me.CB_TAB_Pattern_FilterBkgd_Apply.TabIndex = 485
        Me.CB_TAB_Pattern_FilterBkgd_Apply.Text = "Apply Filter"
        Me.CB_TAB_Pattern_FilterBkgd_Apply.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Pattern_ImgBkgd
        '
        Me.Lbl_TAB_Pattern_ImgBkgd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Pattern_ImgBkgd.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Pattern_ImgBkgd.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Pattern_ImgBkgd.Location = New System.Drawing.Point(183, 24)
        Me.Lbl_TAB_Pattern_ImgBkgd.Name = "Lbl_TAB_Pattern_ImgBkgd"
        Me.Lbl_TAB_Pattern_ImgBkgd.Size = New System.Drawing.Size(74, 39)
        Me.Lbl_TAB_Pattern_ImgBkgd.TabIndex = 484
        Me.Lbl_TAB_Pattern_ImgBkgd.Text = "*From prev. analysis"
        Me.Lbl_TAB_Pattern_ImgBkgd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBox_TAB_Pattern_FilterBkgd_Type
        '
        Me.CBox_TAB_Pattern_FilterBkgd_Type.AutoCompleteCustomSource.AddRange(New String() {"High Pass Log", "Band Pass FFT"})
        Me.CBox_TAB_Pattern_FilterBkgd_Type.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_Pattern_FilterBkgd_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Pattern_FilterBkgd_Type.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Pattern_FilterBkgd_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Pattern_FilterBkgd_Type.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Pattern_FilterBkgd_Type.FormattingEnabled = True
        Me.CBox_TAB_Pattern_FilterBkgd_Type.Items.AddRange(New Object() {"High Pass Log", "Band Pass FFT"})
        Me.CBox_TAB_Pattern_FilterBkgd_Type.Location = New System.Drawing.Point(102, 113)
        Me.CBox_TAB_Pattern_FilterBkgd_Type.Name = "CBox_TAB_Pattern_FilterBkgd_Type"
        Me.CBox_TAB_Pattern_FilterBkgd_Type.Size = New System.Drawing.Size(155, 21)
        Me.CBox_TAB_Pattern_FilterBkgd_Type.TabIndex = 482
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label45.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label45.Location = New System.Drawing.Point(1, 71)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(240, 15)
        Me.Label45.TabIndex = 284
        Me.Label45.Text = "2.  Successiv Filters for Background Removal"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        Me.Label135.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label135.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label135.Location = New System.Drawing.Point(1, 2)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(171, 15)
        Me.Label135.TabIndex = 284
        Me.Label135.Text = "1. Substract Background Image"
        '
        'Btn_TAB_Pattern_ImgBkgd_Load
        '
        Me.Btn_TAB_Pattern_ImgBkgd_Load.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Pattern_ImgBkgd_Load.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Pattern_ImgBkgd_Load.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Pattern_ImgBkgd_Load.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Pattern_ImgBkgd_Load.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Pattern_ImgBkgd_Load.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Pattern_ImgBkgd_Load.Location = New System.Drawing.Point(93, 25)
        Me.Btn_TAB_Pattern_ImgBkgd_Load.Name = "Btn_TAB_Pattern_ImgBkgd_Load"
        Me.Btn_TAB_Pattern_ImgBkgd_Load.Size = New System.Drawing.Size(89, 38)
        Me.Btn_TAB_Pattern_ImgBkgd_Load.TabIndex = 272
        Me.Btn_TAB_Pattern_ImgBkgd_Load.Text = "Load Image"
        Me.Btn_TAB_Pattern_ImgBkgd_Load.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_RemoveDeadPix
        '
        Me.CB_TAB_Pattern_RemoveDeadPix.AutoSize = True
        Me.CB_TAB_Pattern_RemoveDeadPix.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_RemoveDeadPix.Checked = True
        Me.CB_TAB_Pattern_RemoveDeadPix.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Pattern_RemoveDeadPix.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_RemoveDeadPix.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Pattern_RemoveDeadPix.Location = New System.Drawing.Point(12, 92)
        Me.CB_TAB_Pattern_RemoveDeadPix.Name = "CB_TAB_Pattern_RemoveDeadPix"
        Me.CB_TAB_Pattern_RemoveDeadPix.Size = New System.Drawing.Size(212, 19)
        Me.CB_TAB_Pattern_RemoveDeadPix.TabIndex = 121
        Me.CB_TAB_Pattern_RemoveDeadPix.Text = "Remove Dead Pixels (Median Filter)"
        Me.CB_TAB_Pattern_RemoveDeadPix.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_ImgBkgd_Apply
        '
        Me.CB_TAB_Pattern_ImgBkgd_Apply.AutoSize = True
        Me.CB_TAB_Pattern_ImgBkgd_Apply.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_ImgBkgd_Apply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_ImgBkgd_Apply.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Pattern_ImgBkgd_Apply.Location = New System.Drawing.Point(12, 25)
        Me.CB_TAB_Pattern_ImgBkgd_Apply.Name = "CB_TAB_Pattern_ImgBkgd_Apply"
        Me.CB_TAB_Pattern_ImgBkgd_Apply.Size = New System.Drawing.Size(75, 19)
        Me.CB_TAB_Pattern_ImgBkgd_Apply.TabIndex = 121
        Me.CB_TAB_Pattern_ImgBkgd_Apply.Text = "Substract"
        Me.CB_TAB_Pattern_ImgBkgd_Apply.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Pattern_HPL
        '
        Me.Panel_TAB_Pattern_HPL.Controls.Add(Me.Label101)
        Me.Panel_TAB_Pattern_HPL.Controls.Add(Me.NUD_TAB_Pattern_HPL_Size)
        Me.Panel_TAB_Pattern_HPL.Location = New System.Drawing.Point(3, 149)
        Me.Panel_TAB_Pattern_HPL.Name = "Panel_TAB_Pattern_HPL"
        Me.Panel_TAB_Pattern_HPL.Size = New System.Drawing.Size(264, 30)
        Me.Panel_TAB_Pattern_HPL.TabIndex = 496
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label101.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label101.Location = New System.Drawing.Point(83, 6)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(87, 15)
        Me.Label101.TabIndex = 483
        Me.Label101.Text = "Kernel Size [px]"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_TAB_Pattern_HPL_Size
        '
        Me.NUD_TAB_Pattern_HPL_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_HPL_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_HPL_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_HPL_Size.Location = New System.Drawing.Point(197, 4)
        Me.NUD_TAB_Pattern_HPL_Size.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_TAB_Pattern_HPL_Size.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Pattern_HPL_Size.Name = "NUD_TAB_Pattern_HPL_Size"
        Me.NUD_TAB_Pattern_HPL_Size.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_HPL_Size.TabIndex = 19
        Me.NUD_TAB_Pattern_HPL_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_HPL_Size.Value = New Decimal(New Integer() {71, 0, 0, 0})
        '
        'Panel_TAB_Pattern_FFT
        '
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.Label97)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.NUD_TAB_Pattern_FFT_Freq_High)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.Label56)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.NUD_TAB_Pattern_FFT_HWHM_Low)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.Label87)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.Label54)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.NUD_TAB_Pattern_FFT_Freq_Low)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.Label52)
        Me.Panel_TAB_Pattern_FFT.Controls.Add(Me.NUD_TAB_Pattern_FFT_HWHM_High)
        Me.Panel_TAB_Pattern_FFT.Location = New System.Drawing.Point(3, 185)
        Me.Panel_TAB_Pattern_FFT.Name = "Panel_TAB_Pattern_FFT"
        Me.Panel_TAB_Pattern_FFT.Size = New System.Drawing.Size(264, 80)
        Me.Panel_TAB_Pattern_FFT.TabIndex = 495
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(12, 55)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(97, 15)
        Me.Label97.TabIndex = 491
        Me.Label97.Text = "Gaussian HWHM"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_TAB_Pattern_FFT_Freq_High
        '
        Me.NUD_TAB_Pattern_FFT_Freq_High.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_FFT_Freq_High.DecimalPlaces = 2
        Me.NUD_TAB_Pattern_FFT_Freq_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_FFT_Freq_High.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_FFT_Freq_High.Location = New System.Drawing.Point(125, 26)
        Me.NUD_TAB_Pattern_FFT_Freq_High.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_TAB_Pattern_FFT_Freq_High.Name = "NUD_TAB_Pattern_FFT_Freq_High"
        Me.NUD_TAB_Pattern_FFT_Freq_High.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_FFT_Freq_High.TabIndex = 19
        Me.NUD_TAB_Pattern_FFT_Freq_High.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_FFT_Freq_High.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(212, 4)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 15)
        Me.Label56.TabIndex = 490
        Me.Label56.Text = "Low"
        '
        'NUD_TAB_Pattern_FFT_HWHM_Low
        '
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.DecimalPlaces = 2
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.Location = New System.Drawing.Point(197, 53)
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.Name = "NUD_TAB_Pattern_FFT_HWHM_Low"
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.TabIndex = 19
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_FFT_HWHM_Low.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label87.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label87.Location = New System.Drawing.Point(12, 29)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(109, 15)
        Me.Label87.TabIndex = 483
        Me.Label87.Text = "Cut-off Frequency*"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(139, 4)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 15)
        Me.Label54.TabIndex = 489
        Me.Label54.Text = "High"
        '
        'NUD_TAB_Pattern_FFT_Freq_Low
        '
        Me.NUD_TAB_Pattern_FFT_Freq_Low.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_FFT_Freq_Low.DecimalPlaces = 2
        Me.NUD_TAB_Pattern_FFT_Freq_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_FFT_Freq_Low.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_FFT_Freq_Low.Location = New System.Drawing.Point(197, 26)
        Me.NUD_TAB_Pattern_FFT_Freq_Low.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_TAB_Pattern_FFT_Freq_Low.Name = "NUD_TAB_Pattern_FFT_Freq_Low"
        Me.NUD_TAB_Pattern_FFT_Freq_Low.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_FFT_Freq_Low.TabIndex = 19
        Me.NUD_TAB_Pattern_FFT_Freq_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_FFT_Freq_Low.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label52.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label52.Location = New System.Drawing.Point(12, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 15)
        Me.Label52.TabIndex = 486
        Me.Label52.Text = "*in cycles / 256px"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_TAB_Pattern_FFT_HWHM_High
        '
        Me.NUD_TAB_Pattern_FFT_HWHM_High.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_FFT_HWHM_High.DecimalPlaces = 2
        Me.NUD_TAB_Pattern_FFT_HWHM_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_FFT_HWHM_High.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_FFT_HWHM_High.Location = New System.Drawing.Point(125, 53)
        Me.NUD_TAB_Pattern_FFT_HWHM_High.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_TAB_Pattern_FFT_HWHM_High.Name = "NUD_TAB_Pattern_FFT_HWHM_High"
        Me.NUD_TAB_Pattern_FFT_HWHM_High.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_FFT_HWHM_High.TabIndex = 488
        Me.NUD_TAB_Pattern_FFT_HWHM_High.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_FFT_HWHM_High.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Panel_TAB_Pattern_FilterSubBot
        '
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.Label47)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.Label40)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.Label100)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.Label98)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.NUD_TAB_Pattern_NormThreshold)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.Label53)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.CB_TAB_Pattern_Gaussian_Apply)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.CB_TAB_Pattern_Median_Apply)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.NUD_TAB_Pattern_Gaussian_Rd)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.NUD_TAB_Pattern_Gaussian_Nb)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.NUD_TAB_Pattern_Median_Rd)
        Me.Panel_TAB_Pattern_FilterSubBot.Controls.Add(Me.NUD_TAB_Pattern_Median_Nb)
        Me.Panel_TAB_Pattern_FilterSubBot.Location = New System.Drawing.Point(3, 271)
        Me.Panel_TAB_Pattern_FilterSubBot.Name = "Panel_TAB_Pattern_FilterSubBot"
        Me.Panel_TAB_Pattern_FilterSubBot.Size = New System.Drawing.Size(264, 124)
        Me.Panel_TAB_Pattern_FilterSubBot.TabIndex = 488
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label47.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label47.Location = New System.Drawing.Point(188, 100)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(73, 15)
        Me.Label47.TabIndex = 490
        Me.Label47.Text = "(sdt dev = 1)"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(3, 100)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(118, 15)
        Me.Label40.TabIndex = 489
        Me.Label40.Text = "Troncate abs. value >"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label100.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label100.Location = New System.Drawing.Point(1, 76)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(151, 15)
        Me.Label100.TabIndex = 488
        Me.Label100.Text = "3.  Intensities normalisation"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label98.Location = New System.Drawing.Point(206, 3)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(43, 15)
        Me.Label98.TabIndex = 487
        Me.Label98.Text = "Radius"
        '
        'NUD_TAB_Pattern_NormThreshold
        '
        Me.NUD_TAB_Pattern_NormThreshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_NormThreshold.DecimalPlaces = 2
        Me.NUD_TAB_Pattern_NormThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_NormThreshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_NormThreshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Pattern_NormThreshold.Location = New System.Drawing.Point(125, 97)
        Me.NUD_TAB_Pattern_NormThreshold.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_Pattern_NormThreshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Pattern_NormThreshold.Name = "NUD_TAB_Pattern_NormThreshold"
        Me.NUD_TAB_Pattern_NormThreshold.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_NormThreshold.TabIndex = 481
        Me.NUD_TAB_Pattern_NormThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_NormThreshold.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(129, 3)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 15)
        Me.Label53.TabIndex = 486
        Me.Label53.Text = "Number"
        '
        'CB_TAB_Pattern_Gaussian_Apply
        '
        Me.CB_TAB_Pattern_Gaussian_Apply.AutoSize = True
        Me.CB_TAB_Pattern_Gaussian_Apply.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Gaussian_Apply.Checked = True
        Me.CB_TAB_Pattern_Gaussian_Apply.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Pattern_Gaussian_Apply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Gaussian_Apply.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Pattern_Gaussian_Apply.Location = New System.Drawing.Point(12, 49)
        Me.CB_TAB_Pattern_Gaussian_Apply.Name = "CB_TAB_Pattern_Gaussian_Apply"
        Me.CB_TAB_Pattern_Gaussian_Apply.Size = New System.Drawing.Size(102, 19)
        Me.CB_TAB_Pattern_Gaussian_Apply.TabIndex = 275
        Me.CB_TAB_Pattern_Gaussian_Apply.Text = "Gaussian Filter"
        Me.CB_TAB_Pattern_Gaussian_Apply.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_Median_Apply
        '
        Me.CB_TAB_Pattern_Median_Apply.AutoSize = True
    End Sub

End Class

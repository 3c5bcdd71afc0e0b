Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.TAB_Config_NextLbl.Text = "Next"
        Me.TAB_Config_NextLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TAB_Config_NextIcon.BackgroundImage = CType(My.Resources.next2_blanc, System.Drawing.Image)
        Me.TAB_Config_NextIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_Config_NextIcon.Location = New System.Drawing.Point(57, 0)
        Me.TAB_Config_NextIcon.Name = "TAB_Config_NextIcon"
        Me.TAB_Config_NextIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_Config_NextIcon.TabIndex = 499
        '
        'Lbl_TAB_Config_CameraZ
        '
        Me.Lbl_TAB_Config_CameraZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_TAB_Config_CameraZ.AutoSize = True
        Me.Lbl_TAB_Config_CameraZ.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_CameraZ.ForeColor = System.Drawing.Color.LightCoral
        Me.Lbl_TAB_Config_CameraZ.Location = New System.Drawing.Point(1157, 655)
        Me.Lbl_TAB_Config_CameraZ.Name = "Lbl_TAB_Config_CameraZ"
        Me.Lbl_TAB_Config_CameraZ.Size = New System.Drawing.Size(39, 19)
        Me.Lbl_TAB_Config_CameraZ.TabIndex = 494
        Me.Lbl_TAB_Config_CameraZ.Text = "180 °"
        '
        'TrB_TAB_Config_CameraZ
        '
        Me.TrB_TAB_Config_CameraZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_TAB_Config_CameraZ.LargeChange = 10
        Me.TrB_TAB_Config_CameraZ.Location = New System.Drawing.Point(388, 655)
        Me.TrB_TAB_Config_CameraZ.Maximum = 180
        Me.TrB_TAB_Config_CameraZ.Minimum = -180
        Me.TrB_TAB_Config_CameraZ.Name = "TrB_TAB_Config_CameraZ"
        Me.TrB_TAB_Config_CameraZ.Size = New System.Drawing.Size(773, 45)
        Me.TrB_TAB_Config_CameraZ.TabIndex = 493
        Me.TrB_TAB_Config_CameraZ.TickFrequency = 10
        '
        'TrB_TAB_Config_Camera_Zoom
        '
        Me.TrB_TAB_Config_Camera_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_TAB_Config_Camera_Zoom.LargeChange = 25
        Me.TrB_TAB_Config_Camera_Zoom.Location = New System.Drawing.Point(1182, 37)
        Me.TrB_TAB_Config_Camera_Zoom.Maximum = 95
        Me.TrB_TAB_Config_Camera_Zoom.Name = "TrB_TAB_Config_Camera_Zoom"
        Me.TrB_TAB_Config_Camera_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_TAB_Config_Camera_Zoom.Size = New System.Drawing.Size(45, 275)
        Me.TrB_TAB_Config_Camera_Zoom.TabIndex = 490
        Me.TrB_TAB_Config_Camera_Zoom.TickFrequency = 5
        '
        'Lbl_TAB_Config_CameraY
        '
        Me.Lbl_TAB_Config_CameraY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_TAB_Config_CameraY.AutoSize = True
        Me.Lbl_TAB_Config_CameraY.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_CameraY.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.Lbl_TAB_Config_CameraY.Location = New System.Drawing.Point(1177, 322)
        Me.Lbl_TAB_Config_CameraY.Name = "Lbl_TAB_Config_CameraY"
        Me.Lbl_TAB_Config_CameraY.Size = New System.Drawing.Size(33, 19)
        Me.Lbl_TAB_Config_CameraY.TabIndex = 491
        Me.Lbl_TAB_Config_CameraY.Text = "90 °"
        '
        'TAB_Config_ElementHost
        '
        Me.TAB_Config_ElementHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TAB_Config_ElementHost.Location = New System.Drawing.Point(330, 50)
        Me.TAB_Config_ElementHost.Name = "TAB_Config_ElementHost"
        Me.TAB_Config_ElementHost.Size = New System.Drawing.Size(834, 587)
        Me.TAB_Config_ElementHost.TabIndex = 488
        Me.TAB_Config_ElementHost.Text = "ElementHost1"
        Me.TAB_Config_ElementHost.Child = Me.TAB_Config_UserControl
        '
        'Lbl_TAB_Config_Camera_Zoom
        '
        Me.Lbl_TAB_Config_Camera_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_TAB_Config_Camera_Zoom.AutoSize = True
        Me.Lbl_TAB_Config_Camera_Zoom.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Camera_Zoom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.Lbl_TAB_Config_Camera_Zoom.Location = New System.Drawing.Point(1172, 17)
        Me.Lbl_TAB_Config_Camera_Zoom.Name = "Lbl_TAB_Config_Camera_Zoom"
        Me.Lbl_TAB_Config_Camera_Zoom.Size = New System.Drawing.Size(43, 19)
        Me.Lbl_TAB_Config_Camera_Zoom.TabIndex = 492
        Me.Lbl_TAB_Config_Camera_Zoom.Text = "100 %"
        '
        'TrB_TAB_Config_CameraY
        '
        Me.TrB_TAB_Config_CameraY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_TAB_Config_CameraY.LargeChange = 10
        Me.TrB_TAB_Config_CameraY.Location = New System.Drawing.Point(1181, 341)
        Me.TrB_TAB_Config_CameraY.Maximum = 180
        Me.TrB_TAB_Config_CameraY.Minimum = -180
        Me.TrB_TAB_Config_CameraY.Name = "TrB_TAB_Config_CameraY"
        Me.TrB_TAB_Config_CameraY.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_TAB_Config_CameraY.Size = New System.Drawing.Size(45, 300)
        Me.TrB_TAB_Config_CameraY.TabIndex = 489
        Me.TrB_TAB_Config_CameraY.TickFrequency = 10
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_TAB_Config_AvrgProjGeom)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_TAB_Config_Configuration)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(310, 739)
        Me.FlowLayoutPanel1.TabIndex = 484
        '
        'Panel_TAB_Config_AvrgProjGeom
        '
        Me.Panel_TAB_Config_AvrgProjGeom.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.NUD_TAB_Config_PCY)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.Label6)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.RB_TAB_Config_Unit_Ratio)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.NUD_TAB_Config_PCX)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.lbl_PCX)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.RB_TAB_Config_Unit_Pixel)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.NUD_TAB_Config_DD)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.lbl_DD)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.btn_ProjGeo_Help)
        Me.Panel_TAB_Config_AvrgProjGeom.Controls.Add(Me.Lbl_TAB_Config_AvrgProjGeom)
        Me.Panel_TAB_Config_AvrgProjGeom.Location = New System.Drawing.Point(3, 3)
        Me.Panel_TAB_Config_AvrgProjGeom.Name = "Panel_TAB_Config_AvrgProjGeom"
        Me.Panel_TAB_Config_AvrgProjGeom.Size = New System.Drawing.Size(300, 83)
        Me.Panel_TAB_Config_AvrgProjGeom.TabIndex = 598
        '
        'NUD_TAB_Config_PCY
        '
        Me.NUD_TAB_Config_PCY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_PCY.DecimalPlaces = 2
        Me.NUD_TAB_Config_PCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_PCY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_PCY.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_TAB_Config_PCY.Location = New System.Drawing.Point(205, 27)
        Me.NUD_TAB_Config_PCY.Maximum = New Decimal(New Integer() {10240, 0, 0, 0})
        Me.NUD_TAB_Config_PCY.Minimum = New Decimal(New Integer() {10240, 0, 0, -2147483648})
        Me.NUD_TAB_Config_PCY.Name = "NUD_TAB_Config_PCY"
        Me.NUD_TAB_Config_PCY.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_PCY.TabIndex = 291
        Me.NUD_TAB_Config_PCY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_PCX
        '
        Me.NUD_TAB_Config_PCX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_PCX.DecimalPlaces = 2
        Me.NUD_TAB_Config_PCX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TAB_Config_PCX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_PCX.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_TAB_Config_PCX.Location = New System.Drawing.Point(110, 27)
        Me.NUD_TAB_Config_PCX.Maximum = New Decimal(New Integer() {10240, 0, 0, 0})
        Me.NUD_TAB_Config_PCX.Minimum = New Decimal(New Integer() {10240, 0, 0, -2147483648})
        Me.NUD_TAB_Config_PCX.Name = "NUD_TAB_Config_PCX"
        Me.NUD_TAB_Config_PCX.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_PCX.TabIndex = 283
        Me.NUD_TAB_Config_PCX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_TAB_Config_Unit_Pixel
        '
        Me.RB_TAB_Config_Unit_Pixel.AutoSize = True
        Me.RB_TAB_Config_Unit_Pixel.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Config_Unit_Pixel.Checked = True
        Me.RB_TAB_Config_Unit_Pixel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Config_Unit_Pixel.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Config_Unit_Pixel.Location = New System.Drawing.Point(13, 28)
        Me.RB_TAB_Config_Unit_Pixel.Name = "RB_TAB_Config_Unit_Pixel"
        Me.RB_TAB_Config_Unit_Pixel.Size = New System.Drawing.Size(55, 19)
        Me.RB_TAB_Config_Unit_Pixel.TabIndex = 288
        Me.RB_TAB_Config_Unit_Pixel.TabStop = True
        Me.RB_TAB_Config_Unit_Pixel.Text = "Pixels"
        Me.RB_TAB_Config_Unit_Pixel.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Config_DD
        '
        Me.NUD_TAB_Config_DD.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_DD.DecimalPlaces = 2
        Me.NUD_TAB_Config_DD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_DD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_DD.Location = New System.Drawing.Point(110, 54)
        Me.NUD_TAB_Config_DD.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_TAB_Config_DD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Config_DD.Name = "NUD_TAB_Config_DD"
        Me.NUD_TAB_Config_DD.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_DD.TabIndex = 282
        Me.NUD_TAB_Config_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Config_DD.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'lbl_DD
        '
        Me.lbl_DD.AutoSize = True
        Me.lbl_DD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_DD.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_DD.Location = New System.Drawing.Point(84, 56)
        Me.lbl_DD.Name = "lbl_DD"
        Me.lbl_DD.Size = New System.Drawing.Size(23, 15)
        Me.lbl_DD.TabIndex = 281
        Me.lbl_DD.Text = "DD"
        '
        'Lbl_TAB_Config_AvrgProjGeom
        '
        Me.Lbl_TAB_Config_AvrgProjGeom.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Config_AvrgProjGeom.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_TAB_Config_AvrgProjGeom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_TAB_Config_AvrgProjGeom.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_AvrgProjGeom.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Config_AvrgProjGeom.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_TAB_Config_AvrgProjGeom.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_TAB_Config_AvrgProjGeom.Name = "Lbl_TAB_Config_AvrgProjGeom"
        Me.Lbl_TAB_Config_AvrgProjGeom.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_TAB_Config_AvrgProjGeom.TabIndex = 42
        Me.Lbl_TAB_Config_AvrgProjGeom.Text = "Average Projection Geometry"
        '
        'Panel_TAB_Config_Configuration
        '
        Me.Panel_TAB_Config_Configuration.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Btn_TAB_Config_SaveConfig)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.GBox_TAB_Config_CS3)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.GBox_TAB_Config_Map)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Label134)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.GBox_TAB_Config_Output)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Lbl_TAB_Config_Ym)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.GBox_TAB_Config_CS1)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Lbl_TAB_Config_Xm)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Lbl_TAB_Config_Zm)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Btn_TAB_Config_RefreshList)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Btn_TAB_Config_Edit)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Lbl_TAB_Config_Edit)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.CBox_TAB_Config_ConfigurationName)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Label7)
        Me.Panel_TAB_Config_Configuration.Controls.Add(Me.Label64)
        Me.Panel_TAB_Config_Configuration.Location = New System.Drawing.Point(3, 92)
        Me.Panel_TAB_Config_Configuration.Name = "Panel_TAB_Config_Configuration"
        Me.Panel_TAB_Config_Configuration.Size = New System.Drawing.Size(300, 645)
        Me.Panel_TAB_Config_Configuration.TabIndex = 471
        '
        'Btn_TAB_Config_SaveConfig
        '
        Me.Btn_TAB_Config_SaveConfig.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Config_SaveConfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Config_SaveConfig.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Config_SaveConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Config_SaveConfig.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Config_SaveConfig.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Config_SaveConfig.Location = New System.Drawing.Point(208, 111)
        Me.Btn_TAB_Config_SaveConfig.Name = "Btn_TAB_Config_SaveConfig"
        Me.Btn_TAB_Config_SaveConfig.Size = New System.Drawing.Size(83, 25)
        Me.Btn_TAB_Config_SaveConfig.TabIndex = 582
        Me.Btn_TAB_Config_SaveConfig.Text = "Save Config"
        Me.Btn_TAB_Config_SaveConfig.UseVisualStyleBackColor = False
        '
        'GBox_TAB_Config_CS3
        '
        Me.GBox_TAB_Config_CS3.BackColor = System.Drawing.Color.Transparent
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.NUD_TAB_Config_CSd_Offset_E1)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.NUD_TAB_Config_CSd_Offset_E3)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.Label91)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.NUD_TAB_Config_CSd_Offset_E2)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.CBox_TAB_Config_CSd_TiltAxis)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.Lbl_TAB_Config_Yd)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.Label185)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.Lbl_TAB_Config_Xd)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.Label145)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.Lbl_TAB_Config_Zd)
        Me.GBox_TAB_Config_CS3.Controls.Add(Me.NUD_TAB_Config_CSd_TiltAngle)
        Me.GBox_TAB_Config_CS3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GBox_TAB_Config_CS3.ForeColor = System.Drawing.Color.GhostWhite
        Me.GBox_TAB_Config_CS3.Location = New System.Drawing.Point(4, 388)
        Me.GBox_TAB_Config_CS3.Name = "GBox_TAB_Config_CS3"
        Me.GBox_TAB_Config_CS3.Size = New System.Drawing.Size(290, 115)
        Me.GBox_TAB_Config_CS3.TabIndex = 580
        Me.GBox_TAB_Config_CS3.TabStop = False
        Me.GBox_TAB_Config_CS3.Text = "  Detector Frame (CSd) used for DIC:                       "
        '
        'NUD_TAB_Config_CSd_Offset_E1
        '
        Me.NUD_TAB_Config_CSd_Offset_E1.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CSd_Offset_E1.DecimalPlaces = 3
        Me.NUD_TAB_Config_CSd_Offset_E1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSd_Offset_E1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSd_Offset_E1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CSd_Offset_E1.Location = New System.Drawing.Point(12, 41)
        Me.NUD_TAB_Config_CSd_Offset_E1.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CSd_Offset_E1.Name = "NUD_TAB_Config_CSd_Offset_E1"
        Me.NUD_TAB_Config_CSd_Offset_E1.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSd_Offset_E1.TabIndex = 591
        Me.NUD_TAB_Config_CSd_Offset_E1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_CSd_Offset_E3
        '
        Me.NUD_TAB_Config_CSd_Offset_E3.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CSd_Offset_E3.DecimalPlaces = 3
        Me.NUD_TAB_Config_CSd_Offset_E3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSd_Offset_E3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSd_Offset_E3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CSd_Offset_E3.Location = New System.Drawing.Point(200, 41)
        Me.NUD_TAB_Config_CSd_Offset_E3.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CSd_Offset_E3.Name = "NUD_TAB_Config_CSd_Offset_E3"
        Me.NUD_TAB_Config_CSd_Offset_E3.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSd_Offset_E3.TabIndex = 594
        Me.NUD_TAB_Config_CSd_Offset_E3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label91.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label91.Location = New System.Drawing.Point(116, 66)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(48, 15)
        Me.Label91.TabIndex = 580
        Me.Label91.Text = "Tilt Axis"
        '
        'NUD_TAB_Config_CSd_Offset_E2
        '
        Me.NUD_TAB_Config_CSd_Offset_E2.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CSd_Offset_E2.DecimalPlaces = 3
        Me.NUD_TAB_Config_CSd_Offset_E2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSd_Offset_E2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSd_Offset_E2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CSd_Offset_E2.Location = New System.Drawing.Point(106, 41)
        Me.NUD_TAB_Config_CSd_Offset_E2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_TAB_Config_CSd_Offset_E2.Name = "NUD_TAB_Config_CSd_Offset_E2"
        Me.NUD_TAB_Config_CSd_Offset_E2.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSd_Offset_E2.TabIndex = 593
        Me.NUD_TAB_Config_CSd_Offset_E2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBox_TAB_Config_CSd_TiltAxis
        '
        Me.CBox_TAB_Config_CSd_TiltAxis.BackColor = System.Drawing.Color.LightGray
        Me.CBox_TAB_Config_CSd_TiltAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Config_CSd_TiltAxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Config_CSd_TiltAxis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Config_CSd_TiltAxis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Config_CSd_TiltAxis.FormattingEnabled = True
        Me.CBox_TAB_Config_CSd_TiltAxis.Items.AddRange(New Object() {"Xd", "Yd", "Zd", "-Xd", "-Yd", "-Zd"})
        Me.CBox_TAB_Config_CSd_TiltAxis.Location = New System.Drawing.Point(106, 85)
        Me.CBox_TAB_Config_CSd_TiltAxis.Name = "CBox_TAB_Config_CSd_TiltAxis"
        Me.CBox_TAB_Config_CSd_TiltAxis.Size = New System.Drawing.Size(79, 21)
        Me.CBox_TAB_Config_CSd_TiltAxis.TabIndex = 581
        '
        'Lbl_TAB_Config_Yd
        '
        Me.Lbl_TAB_Config_Yd.AutoSize = True
        Me.Lbl_TAB_Config_Yd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Yd.ForeColor = System.Drawing.Color.Firebrick
        Me.Lbl_TAB_Config_Yd.Location = New System.Drawing.Point(223, 0)
        Me.Lbl_TAB_Config_Yd.Name = "Lbl_TAB_Config_Yd"
        Me.Lbl_TAB_Config_Yd.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Config_Yd.TabIndex = 548
        Me.Lbl_TAB_Config_Yd.Text = "Yd"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.BackColor = System.Drawing.Color.Transparent
        Me.Label185.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label185.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label185.Location = New System.Drawing.Point(12, 21)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(267, 15)
        Me.Label185.TabIndex = 514
        Me.Label185.Text = "Orientation (Euler) w.r.t. to CSm when untilted [°]"
        '
        'Lbl_TAB_Config_Xd
        '
        Me.Lbl_TAB_Config_Xd.AutoSize = True
        Me.Lbl_TAB_Config_Xd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Xd.ForeColor = System.Drawing.Color.Red
        Me.Lbl_TAB_Config_Xd.Location = New System.Drawing.Point(202, 0)
        Me.Lbl_TAB_Config_Xd.Name = "Lbl_TAB_Config_Xd"
        Me.Lbl_TAB_Config_Xd.Size = New System.Drawing.Size(22, 15)
        Me.Lbl_TAB_Config_Xd.TabIndex = 547
        Me.Lbl_TAB_Config_Xd.Text = "Xd"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label145.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label145.Location = New System.Drawing.Point(20, 67)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(63, 15)
        Me.Label145.TabIndex = 532
        Me.Label145.Text = "Det.Tilt [°] "
        '
        'Lbl_TAB_Config_Zd
        '
        Me.Lbl_TAB_Config_Zd.AutoSize = True
        Me.Lbl_TAB_Config_Zd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Zd.ForeColor = System.Drawing.Color.LightCoral
        Me.Lbl_TAB_Config_Zd.Location = New System.Drawing.Point(243, 0)
        Me.Lbl_TAB_Config_Zd.Name = "Lbl_TAB_Config_Zd"
        Me.Lbl_TAB_Config_Zd.Size = New System.Drawing.Size(21, 15)
        Me.Lbl_TAB_Config_Zd.TabIndex = 549
        Me.Lbl_TAB_Config_Zd.Text = "Zd"
        '
        'NUD_TAB_Config_CSd_TiltAngle
        '
        Me.NUD_TAB_Config_CSd_TiltAngle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_CSd_TiltAngle.DecimalPlaces = 3
        Me.NUD_TAB_Config_CSd_TiltAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSd_TiltAngle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSd_TiltAngle.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CSd_TiltAngle.Location = New System.Drawing.Point(12, 86)
        Me.NUD_TAB_Config_CSd_TiltAngle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_TAB_Config_CSd_TiltAngle.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.NUD_TAB_Config_CSd_TiltAngle.Name = "NUD_TAB_Config_CSd_TiltAngle"
        Me.NUD_TAB_Config_CSd_TiltAngle.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSd_TiltAngle.TabIndex = 474
        Me.NUD_TAB_Config_CSd_TiltAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GBox_TAB_Config_Map
        '
        Me.GBox_TAB_Config_Map.BackColor = System.Drawing.Color.Transparent
        Me.GBox_TAB_Config_Map.Controls.Add(Me.NUD_TAB_Config_Map_Offset_E1)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.Label5)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.NUD_TAB_Config_Map_Offset_E2)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.NUD_TAB_Config_Map_Offset_E3)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.Lbl_TAB_Config_Xmap)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.Lbl_TAB_Config_Ymap)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.Label167)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.NUD_TAB_Config_Map_ScanRot)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.Label168)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.Label82)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.NUD_TAB_Config_Map_ScanRot_Offset)
        Me.GBox_TAB_Config_Map.Controls.Add(Me.CBox_TAB_Config_Map_ScanRot_Direction)
        Me.GBox_TAB_Config_Map.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GBox_TAB_Config_Map.ForeColor = System.Drawing.Color.GhostWhite
        Me.GBox_TAB_Config_Map.Location = New System.Drawing.Point(4, 268)
        Me.GBox_TAB_Config_Map.Name = "GBox_TAB_Config_Map"
        Me.GBox_TAB_Config_Map.Size = New System.Drawing.Size(290, 110)
        Me.GBox_TAB_Config_Map.TabIndex = 580
        Me.GBox_TAB_Config_Map.TabStop = False
        Me.GBox_TAB_Config_Map.Text = "  Orientation Map:                   "
        '
        'NUD_TAB_Config_Map_Offset_E1
        '
        Me.NUD_TAB_Config_Map_Offset_E1.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_Map_Offset_E1.DecimalPlaces = 3
        Me.NUD_TAB_Config_Map_Offset_E1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_Map_Offset_E1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_Map_Offset_E1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_Map_Offset_E1.Location = New System.Drawing.Point(11, 37)
        Me.NUD_TAB_Config_Map_Offset_E1.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_Map_Offset_E1.Name = "NUD_TAB_Config_Map_Offset_E1"
        Me.NUD_TAB_Config_Map_Offset_E1.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_Map_Offset_E1.TabIndex = 572
        Me.NUD_TAB_Config_Map_Offset_E1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(8, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(259, 15)
        Me.Label5.TabIndex = 573
        Me.Label5.Text = "Orientation w.r.t. CS1 when no scan rotation [°] "
        '
        'NUD_TAB_Config_Map_Offset_E2
        '
        Me.NUD_TAB_Config_Map_Offset_E2.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_Map_Offset_E2.DecimalPlaces = 3
        Me.NUD_TAB_Config_Map_Offset_E2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_Map_Offset_E2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_Map_Offset_E2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_Map_Offset_E2.Location = New System.Drawing.Point(106, 37)
        Me.NUD_TAB_Config_Map_Offset_E2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_TAB_Config_Map_Offset_E2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Config_Map_Offset_E2.Name = "NUD_TAB_Config_Map_Offset_E2"
        Me.NUD_TAB_Config_Map_Offset_E2.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_Map_Offset_E2.TabIndex = 574
        Me.NUD_TAB_Config_Map_Offset_E2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_Map_Offset_E3
        '
        Me.NUD_TAB_Config_Map_Offset_E3.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_Map_Offset_E3.DecimalPlaces = 3
        Me.NUD_TAB_Config_Map_Offset_E3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_Map_Offset_E3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_Map_Offset_E3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_Map_Offset_E3.Location = New System.Drawing.Point(200, 37)
        Me.NUD_TAB_Config_Map_Offset_E3.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_Map_Offset_E3.Name = "NUD_TAB_Config_Map_Offset_E3"
        Me.NUD_TAB_Config_Map_Offset_E3.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_Map_Offset_E3.TabIndex = 575
        Me.NUD_TAB_Config_Map_Offset_E3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Config_Xmap
        '
        Me.Lbl_TAB_Config_Xmap.AutoSize = True
        Me.Lbl_TAB_Config_Xmap.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Xmap.ForeColor = System.Drawing.Color.Gold
        Me.Lbl_TAB_Config_Xmap.Location = New System.Drawing.Point(111, 0)
        Me.Lbl_TAB_Config_Xmap.Name = "Lbl_TAB_Config_Xmap"
        Me.Lbl_TAB_Config_Xmap.Size = New System.Drawing.Size(26, 15)
        Me.Lbl_TAB_Config_Xmap.TabIndex = 550
        Me.Lbl_TAB_Config_Xmap.Text = "XM"
        '
        'Lbl_TAB_Config_Ymap
        '
        Me.Lbl_TAB_Config_Ymap.AutoSize = True
        Me.Lbl_TAB_Config_Ymap.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Ymap.ForeColor = System.Drawing.Color.DarkOrange
        Me.Lbl_TAB_Config_Ymap.Location = New System.Drawing.Point(136, 0)
        Me.Lbl_TAB_Config_Ymap.Name = "Lbl_TAB_Config_Ymap"
        Me.Lbl_TAB_Config_Ymap.Size = New System.Drawing.Size(25, 15)
        Me.Lbl_TAB_Config_Ymap.TabIndex = 551
        Me.Lbl_TAB_Config_Ymap.Text = "YM"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.BackColor = System.Drawing.Color.Transparent
        Me.Label167.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label167.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label167.Location = New System.Drawing.Point(106, 63)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(79, 15)
        Me.Label167.TabIndex = 569
        Me.Label167.Text = "Rot. Direction"
        '
        'NUD_TAB_Config_Map_ScanRot
        '
        Me.NUD_TAB_Config_Map_ScanRot.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_Map_ScanRot.DecimalPlaces = 3
        Me.NUD_TAB_Config_Map_ScanRot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_Map_ScanRot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_Map_ScanRot.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_Map_ScanRot.Location = New System.Drawing.Point(12, 82)
        Me.NUD_TAB_Config_Map_ScanRot.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Config_Map_ScanRot.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Config_Map_ScanRot.Name = "NUD_TAB_Config_Map_ScanRot"
        Me.NUD_TAB_Config_Map_ScanRot.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_Map_ScanRot.TabIndex = 516
        Me.NUD_TAB_Config_Map_ScanRot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label168.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label168.Location = New System.Drawing.Point(212, 63)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(55, 15)
        Me.Label168.TabIndex = 571
        Me.Label168.Text = "Offset [°]"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label82.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label82.Location = New System.Drawing.Point(12, 63)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(72, 15)
        Me.Label82.TabIndex = 517
        Me.Label82.Text = "Scan Rot. [°]"
        '
        'NUD_TAB_Config_Map_ScanRot_Offset
        '
        Me.NUD_TAB_Config_Map_ScanRot_Offset.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_Map_ScanRot_Offset.DecimalPlaces = 3
        Me.NUD_TAB_Config_Map_ScanRot_Offset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_Map_ScanRot_Offset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_Map_ScanRot_Offset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_Map_ScanRot_Offset.Location = New System.Drawing.Point(200, 82)
        Me.NUD_TAB_Config_Map_ScanRot_Offset.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_Map_ScanRot_Offset.Minimum = New Decimal(New Integer() {359999, 0, 0, -2147287040})
        Me.NUD_TAB_Config_Map_ScanRot_Offset.Name = "NUD_TAB_Config_Map_ScanRot_Offset"
        Me.NUD_TAB_Config_Map_ScanRot_Offset.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_Map_ScanRot_Offset.TabIndex = 568
        Me.NUD_TAB_Config_Map_ScanRot_Offset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBox_TAB_Config_Map_ScanRot_Direction
        '
        Me.CBox_TAB_Config_Map_ScanRot_Direction.BackColor = System.Drawing.Color.LightGray
        Me.CBox_TAB_Config_Map_ScanRot_Direction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Config_Map_ScanRot_Direction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Config_Map_ScanRot_Direction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Config_Map_ScanRot_Direction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Config_Map_ScanRot_Direction.FormattingEnabled = True
        Me.CBox_TAB_Config_Map_ScanRot_Direction.Items.AddRange(New Object() {"Direct", "Indirect"})
        Me.CBox_TAB_Config_Map_ScanRot_Direction.Location = New System.Drawing.Point(106, 81)
        Me.CBox_TAB_Config_Map_ScanRot_Direction.Name = "CBox_TAB_Config_Map_ScanRot_Direction"
        Me.CBox_TAB_Config_Map_ScanRot_Direction.Size = New System.Drawing.Size(79, 21)
        Me.CBox_TAB_Config_Map_ScanRot_Direction.TabIndex = 570
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        Me.Label134.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label134.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label134.Location = New System.Drawing.Point(17, 118)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(105, 15)
        Me.Label134.TabIndex = 523
        Me.Label134.Text = "SEM Frame (CSm):"
        '
        'GBox_TAB_Config_Output
        '
        Me.GBox_TAB_Config_Output.BackColor = System.Drawing.Color.Transparent
        Me.GBox_TAB_Config_Output.Controls.Add(Me.CB_TAB_Config_CSc_Use)
        Me.GBox_TAB_Config_Output.Controls.Add(Me.Panel_TAB_Config_CSc)
        Me.GBox_TAB_Config_Output.Controls.Add(Me.Lbl_TAB_Config_Yc)
        Me.GBox_TAB_Config_Output.Controls.Add(Me.Lbl_TAB_Config_Xc)
        Me.GBox_TAB_Config_Output.Controls.Add(Me.Lbl_TAB_Config_Zc)
        Me.GBox_TAB_Config_Output.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GBox_TAB_Config_Output.ForeColor = System.Drawing.Color.GhostWhite
        Me.GBox_TAB_Config_Output.Location = New System.Drawing.Point(4, 513)
        Me.GBox_TAB_Config_Output.Name = "GBox_TAB_Config_Output"
        Me.GBox_TAB_Config_Output.Size = New System.Drawing.Size(290, 125)
        Me.GBox_TAB_Config_Output.TabIndex = 581
        Me.GBox_TAB_Config_Output.TabStop = False
        Me.GBox_TAB_Config_Output.Text = "  Custom Frame (CSc) for Results:                        "
        '
        'CB_TAB_Config_CSc_Use
        '
        Me.CB_TAB_Config_CSc_Use.AutoSize = True
        Me.CB_TAB_Config_CSc_Use.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Config_CSc_Use.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Config_CSc_Use.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Config_CSc_Use.Location = New System.Drawing.Point(12, 21)
        Me.CB_TAB_Config_CSc_Use.Name = "CB_TAB_Config_CSc_Use"
        Me.CB_TAB_Config_CSc_Use.Size = New System.Drawing.Size(191, 19)
        Me.CB_TAB_Config_CSc_Use.TabIndex = 616
        Me.CB_TAB_Config_CSc_Use.Text = "Define a Custom Output Frame"
        Me.CB_TAB_Config_CSc_Use.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Config_CSc
        '
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.Label151)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.Label103)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.RB_TAB_Config_CSc_Euler_Cto1)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.RB_TAB_Config_CSc_Euler_1toC)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.NUD_TAB_Config_CSc_Vertex)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.Label4)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.NUD_TAB_Config_CSc_E1)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.NUD_TAB_Config_CSc_E2)
        Me.Panel_TAB_Config_CSc.Controls.Add(Me.NUD_TAB_Config_CSc_E3)
        Me.Panel_TAB_Config_CSc.Location = New System.Drawing.Point(10, 44)
        Me.Panel_TAB_Config_CSc.Name = "Panel_TAB_Config_CSc"
        Me.Panel_TAB_Config_CSc.Size = New System.Drawing.Size(275, 75)
        Me.Panel_TAB_Config_CSc.TabIndex = 587
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.Color.Transparent
        Me.Label151.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label151.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label151.Location = New System.Drawing.Point(186, 3)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(86, 15)
        Me.Label151.TabIndex = 590
        Me.Label151.Text = "Euler angles [°]"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label103.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label103.Location = New System.Drawing.Point(83, 3)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(18, 15)
        Me.Label103.TabIndex = 589
        Me.Label103.Text = "or"
        '
        'RB_TAB_Config_CSc_Euler_Cto1
        '
        Me.RB_TAB_Config_CSc_Euler_Cto1.AutoSize = True
        Me.RB_TAB_Config_CSc_Euler_Cto1.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Config_CSc_Euler_Cto1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Config_CSc_Euler_Cto1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Config_CSc_Euler_Cto1.Location = New System.Drawing.Point(105, 1)
        Me.RB_TAB_Config_CSc_Euler_Cto1.Name = "RB_TAB_Config_CSc_Euler_Cto1"
        Me.RB_TAB_Config_CSc_Euler_Cto1.Size = New System.Drawing.Size(82, 19)
        Me.RB_TAB_Config_CSc_Euler_Cto1.TabIndex = 588
        Me.RB_TAB_Config_CSc_Euler_Cto1.Text = "CSc to CS1"
        Me.RB_TAB_Config_CSc_Euler_Cto1.UseVisualStyleBackColor = False
        '
        'RB_TAB_Config_CSc_Euler_1toC
        '
        Me.RB_TAB_Config_CSc_Euler_1toC.AutoSize = True
        Me.RB_TAB_Config_CSc_Euler_1toC.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Config_CSc_Euler_1toC.Checked = True
        Me.RB_TAB_Config_CSc_Euler_1toC.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Config_CSc_Euler_1toC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Config_CSc_Euler_1toC.Location = New System.Drawing.Point(3, 1)
        Me.RB_TAB_Config_CSc_Euler_1toC.Name = "RB_TAB_Config_CSc_Euler_1toC"
        Me.RB_TAB_Config_CSc_Euler_1toC.Size = New System.Drawing.Size(82, 19)
        Me.RB_TAB_Config_CSc_Euler_1toC.TabIndex = 587
        Me.RB_TAB_Config_CSc_Euler_1toC.TabStop = True
        Me.RB_TAB_Config_CSc_Euler_1toC.Text = "CS1 to CSc"
        Me.RB_TAB_Config_CSc_Euler_1toC.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Config_CSc_Vertex
        '
        Me.NUD_TAB_Config_CSc_Vertex.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_CSc_Vertex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSc_Vertex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSc_Vertex.Location = New System.Drawing.Point(190, 52)
        Me.NUD_TAB_Config_CSc_Vertex.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_TAB_Config_CSc_Vertex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Config_CSc_Vertex.Name = "NUD_TAB_Config_CSc_Vertex"
        Me.NUD_TAB_Config_CSc_Vertex.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSc_Vertex.TabIndex = 586
        Me.NUD_TAB_Config_CSc_Vertex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Config_CSc_Vertex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(94, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 585
        Me.Label4.Text = "Plot on vertex #"
        '
        'NUD_TAB_Config_CSc_E1
        '
        Me.NUD_TAB_Config_CSc_E1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_CSc_E1.DecimalPlaces = 3
        Me.NUD_TAB_Config_CSc_E1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSc_E1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSc_E1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CSc_E1.Location = New System.Drawing.Point(1, 24)
        Me.NUD_TAB_Config_CSc_E1.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CSc_E1.Name = "NUD_TAB_Config_CSc_E1"
        Me.NUD_TAB_Config_CSc_E1.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSc_E1.TabIndex = 540
        Me.NUD_TAB_Config_CSc_E1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_CSc_E2
        '
        Me.NUD_TAB_Config_CSc_E2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_CSc_E2.DecimalPlaces = 3
        Me.NUD_TAB_Config_CSc_E2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSc_E2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSc_E2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CSc_E2.Location = New System.Drawing.Point(96, 24)
        Me.NUD_TAB_Config_CSc_E2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_TAB_Config_CSc_E2.Name = "NUD_TAB_Config_CSc_E2"
        Me.NUD_TAB_Config_CSc_E2.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSc_E2.TabIndex = 541
        Me.NUD_TAB_Config_CSc_E2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_CSc_E3
        '
        Me.NUD_TAB_Config_CSc_E3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_CSc_E3.DecimalPlaces = 3
        Me.NUD_TAB_Config_CSc_E3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CSc_E3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CSc_E3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CSc_E3.Location = New System.Drawing.Point(190, 24)
        Me.NUD_TAB_Config_CSc_E3.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CSc_E3.Name = "NUD_TAB_Config_CSc_E3"
        Me.NUD_TAB_Config_CSc_E3.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CSc_E3.TabIndex = 543
        Me.NUD_TAB_Config_CSc_E3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Config_Yc
        '
        Me.Lbl_TAB_Config_Yc.AutoSize = True
        Me.Lbl_TAB_Config_Yc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Yc.ForeColor = System.Drawing.Color.DarkViolet
        Me.Lbl_TAB_Config_Yc.Location = New System.Drawing.Point(212, 0)
        Me.Lbl_TAB_Config_Yc.Name = "Lbl_TAB_Config_Yc"
        Me.Lbl_TAB_Config_Yc.Size = New System.Drawing.Size(19, 15)
        Me.Lbl_TAB_Config_Yc.TabIndex = 530
        Me.Lbl_TAB_Config_Yc.Text = "Yc"
        '
        'Lbl_TAB_Config_Xc
        '
        Me.Lbl_TAB_Config_Xc.AutoSize = True
        Me.Lbl_TAB_Config_Xc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Xc.ForeColor = System.Drawing.Color.Fuchsia
        Me.Lbl_TAB_Config_Xc.Location = New System.Drawing.Point(191, 0)
        Me.Lbl_TAB_Config_Xc.Name = "Lbl_TAB_Config_Xc"
        Me.Lbl_TAB_Config_Xc.Size = New System.Drawing.Size(21, 15)
        Me.Lbl_TAB_Config_Xc.TabIndex = 529
        Me.Lbl_TAB_Config_Xc.Text = "Xc"
        '
        'Lbl_TAB_Config_Zc
        '
        Me.Lbl_TAB_Config_Zc.AutoSize = True
        Me.Lbl_TAB_Config_Zc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Zc.ForeColor = System.Drawing.Color.Plum
        Me.Lbl_TAB_Config_Zc.Location = New System.Drawing.Point(232, 0)
        Me.Lbl_TAB_Config_Zc.Name = "Lbl_TAB_Config_Zc"
        Me.Lbl_TAB_Config_Zc.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Config_Zc.TabIndex = 531
        Me.Lbl_TAB_Config_Zc.Text = "Zc"
        '
        'Lbl_TAB_Config_Ym
        '
        Me.Lbl_TAB_Config_Ym.AutoSize = True
        Me.Lbl_TAB_Config_Ym.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Ym.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Config_Ym.Location = New System.Drawing.Point(148, 119)
        Me.Lbl_TAB_Config_Ym.Name = "Lbl_TAB_Config_Ym"
        Me.Lbl_TAB_Config_Ym.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_TAB_Config_Ym.TabIndex = 524
        Me.Lbl_TAB_Config_Ym.Text = "Ym"
        '
        'GBox_TAB_Config_CS1
        '
        Me.GBox_TAB_Config_CS1.BackColor = System.Drawing.Color.Transparent
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.NUD_TAB_Config_CS1_Vertex)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.Lbl_TAB_Config_Z1)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.Lbl_TAB_Config_Y1)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.Label172)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.Lbl_TAB_Config_X1)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.NUD_TAB_Config_CS1_Offset_E1)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.NUD_TAB_Config_CS1_TiltAngle)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.Label38)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.Label51)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.CBox_TAB_Config_CS1_TiltAxis)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.Label19)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.NUD_TAB_Config_CS1_Offset_E2)
        Me.GBox_TAB_Config_CS1.Controls.Add(Me.NUD_TAB_Config_CS1_Offset_E3)
        Me.GBox_TAB_Config_CS1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GBox_TAB_Config_CS1.ForeColor = System.Drawing.Color.GhostWhite
        Me.GBox_TAB_Config_CS1.Location = New System.Drawing.Point(4, 143)
        Me.GBox_TAB_Config_CS1.Name = "GBox_TAB_Config_CS1"
        Me.GBox_TAB_Config_CS1.Size = New System.Drawing.Size(290, 115)
        Me.GBox_TAB_Config_CS1.TabIndex = 574
        Me.GBox_TAB_Config_CS1.TabStop = False
        Me.GBox_TAB_Config_CS1.Text = "  Sample Frame (CS1):                      "
        '
        'NUD_TAB_Config_CS1_Vertex
        '
        Me.NUD_TAB_Config_CS1_Vertex.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Config_CS1_Vertex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS1_Vertex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS1_Vertex.Location = New System.Drawing.Point(199, 86)
        Me.NUD_TAB_Config_CS1_Vertex.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_Vertex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Config_CS1_Vertex.Name = "NUD_TAB_Config_CS1_Vertex"
        Me.NUD_TAB_Config_CS1_Vertex.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_Config_CS1_Vertex.TabIndex = 573
        Me.NUD_TAB_Config_CS1_Vertex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Config_CS1_Vertex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_TAB_Config_Z1
        '
        Me.Lbl_TAB_Config_Z1.AutoSize = True
        Me.Lbl_TAB_Config_Z1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Z1.ForeColor = System.Drawing.Color.PaleGreen
        Me.Lbl_TAB_Config_Z1.Location = New System.Drawing.Point(169, 0)
        Me.Lbl_TAB_Config_Z1.Name = "Lbl_TAB_Config_Z1"
        Me.Lbl_TAB_Config_Z1.Size = New System.Drawing.Size(21, 15)
        Me.Lbl_TAB_Config_Z1.TabIndex = 524
        Me.Lbl_TAB_Config_Z1.Text = "Z1"
        '
        'Lbl_TAB_Config_Y1
        '
        Me.Lbl_TAB_Config_Y1.AutoSize = True
        Me.Lbl_TAB_Config_Y1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class

Imports System.Drawing.Imaging
Imports lumenera
Imports System.Drawing
Imports Accord.Video.FFMPEG
Imports System.Windows
Imports Accord.Video
Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'btn_stop_cam
        '
        Me.btn_stop_cam.Size = New System.Drawing.Size(98, 25)
        Me.btn_stop_cam.TabIndex = 421
        Me.btn_stop_cam.Text = "Camera Off"
        Me.btn_stop_cam.UseVisualStyleBackColor = False
        '
        'Btn_SnapShot
        '
        Me.Btn_SnapShot.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_SnapShot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_SnapShot.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_SnapShot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SnapShot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_SnapShot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_SnapShot.Location = New System.Drawing.Point(204, 59)
        Me.Btn_SnapShot.Name = "Btn_SnapShot"
        Me.Btn_SnapShot.Size = New System.Drawing.Size(96, 25)
        Me.Btn_SnapShot.TabIndex = 457
        Me.Btn_SnapShot.Text = "SnapShot"
        Me.Btn_SnapShot.UseVisualStyleBackColor = False
        '
        'Panel_Contraste
        '
        Me.Panel_Contraste.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Contraste.Controls.Add(Me.Label37)
        Me.Panel_Contraste.Controls.Add(Me.Label9)
        Me.Panel_Contraste.Controls.Add(Me.NUD_Gamma)
        Me.Panel_Contraste.Controls.Add(Me.NUD_Saturation)
        Me.Panel_Contraste.Controls.Add(Me.NUD_contrast)
        Me.Panel_Contraste.Controls.Add(Me.NUD_brightness)
        Me.Panel_Contraste.Controls.Add(Me.CB_Scale_Bar)
        Me.Panel_Contraste.Controls.Add(Me.Eval_Young)
        Me.Panel_Contraste.Controls.Add(Me.Label6)
        Me.Panel_Contraste.Controls.Add(Me.Label24)
        Me.Panel_Contraste.Controls.Add(Me.Label17)
        Me.Panel_Contraste.Controls.Add(Me.Label12)
        Me.Panel_Contraste.Controls.Add(Me.StopAcqui)
        Me.Panel_Contraste.Controls.Add(Me.CB_Reglage_Contrast)
        Me.Panel_Contraste.Location = New System.Drawing.Point(3, 196)
        Me.Panel_Contraste.Name = "Panel_Contraste"
        Me.Panel_Contraste.Size = New System.Drawing.Size(307, 116)
        Me.Panel_Contraste.TabIndex = 416
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(13, 58)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(63, 14)
        Me.Label37.TabIndex = 466
        Me.Label37.Text = "Saturation:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(176, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 14)
        Me.Label9.TabIndex = 465
        Me.Label9.Text = "Gamma:"
        '
        'NUD_Gamma
        '
        Me.NUD_Gamma.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gamma.DecimalPlaces = 2
        Me.NUD_Gamma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Gamma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gamma.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Gamma.Location = New System.Drawing.Point(228, 56)
        Me.NUD_Gamma.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Gamma.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Gamma.Name = "NUD_Gamma"
        Me.NUD_Gamma.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Gamma.TabIndex = 464
        Me.NUD_Gamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gamma.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Saturation
        '
        Me.NUD_Saturation.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Saturation.DecimalPlaces = 1
        Me.NUD_Saturation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Saturation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Saturation.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Saturation.Location = New System.Drawing.Point(79, 56)
        Me.NUD_Saturation.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Saturation.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Saturation.Name = "NUD_Saturation"
        Me.NUD_Saturation.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Saturation.TabIndex = 463
        Me.NUD_Saturation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_contrast
        '
        Me.NUD_contrast.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_contrast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_contrast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_contrast.Location = New System.Drawing.Point(228, 30)
        Me.NUD_contrast.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_contrast.Name = "NUD_contrast"
        Me.NUD_contrast.Size = New System.Drawing.Size(65, 20)
        Me.NUD_contrast.TabIndex = 45
        Me.NUD_contrast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_brightness
        '
        Me.NUD_brightness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_brightness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_brightness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_brightness.Location = New System.Drawing.Point(79, 30)
        Me.NUD_brightness.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_brightness.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_brightness.Name = "NUD_brightness"
        Me.NUD_brightness.Size = New System.Drawing.Size(65, 20)
        Me.NUD_brightness.TabIndex = 42
        Me.NUD_brightness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Scale_Bar
        '
        Me.CB_Scale_Bar.AutoSize = True
        Me.CB_Scale_Bar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Scale_Bar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Scale_Bar.Location = New System.Drawing.Point(162, 1)
        Me.CB_Scale_Bar.Name = "CB_Scale_Bar"
        Me.CB_Scale_Bar.Size = New System.Drawing.Size(142, 19)
        Me.CB_Scale_Bar.TabIndex = 121
        Me.CB_Scale_Bar.Text = "Show/Hide Scale Bar"
        Me.CB_Scale_Bar.UseVisualStyleBackColor = True
        Me.CB_Scale_Bar.Visible = False
        '
        'Eval_Young
        '
        Me.Eval_Young.BackColor = System.Drawing.Color.DodgerBlue
        Me.Eval_Young.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Eval_Young.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Eval_Young.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Eval_Young.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eval_Young.ForeColor = System.Drawing.Color.GhostWhite
        Me.Eval_Young.Location = New System.Drawing.Point(106, 82)
        Me.Eval_Young.Name = "Eval_Young"
        Me.Eval_Young.Size = New System.Drawing.Size(92, 27)
        Me.Eval_Young.TabIndex = 455
        Me.Eval_Young.Text = "Analysis --> Young Modulus"
        Me.Eval_Young.UseVisualStyleBackColor = False
        Me.Eval_Young.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label6.Location = New System.Drawing.Point(139, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 462
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(12, 33)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 14)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Brightness:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(171, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 14)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Contrast:"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label12.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(307, 19)
        Me.Label12.TabIndex = 110
        Me.Label12.Text = "Contrast / Brightness"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StopAcqui
        '
        Me.StopAcqui.BackColor = System.Drawing.Color.DodgerBlue
        Me.StopAcqui.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StopAcqui.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.StopAcqui.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StopAcqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.StopAcqui.ForeColor = System.Drawing.Color.GhostWhite
        Me.StopAcqui.Location = New System.Drawing.Point(221, 86)
        Me.StopAcqui.Name = "StopAcqui"
        Me.StopAcqui.Size = New System.Drawing.Size(58, 25)
        Me.StopAcqui.TabIndex = 447
        Me.StopAcqui.Text = "Stop"
        Me.StopAcqui.UseVisualStyleBackColor = False
        Me.StopAcqui.Visible = False
        '
        'CB_Reglage_Contrast
        '
        Me.CB_Reglage_Contrast.AutoSize = True
        Me.CB_Reglage_Contrast.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CB_Reglage_Contrast.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Reglage_Contrast.Location = New System.Drawing.Point(12, 86)
        Me.CB_Reglage_Contrast.Name = "CB_Reglage_Contrast"
        Me.CB_Reglage_Contrast.Size = New System.Drawing.Size(118, 18)
        Me.CB_Reglage_Contrast.TabIndex = 448
        Me.CB_Reglage_Contrast.Text = "Apply Corrections"
        Me.CB_Reglage_Contrast.UseVisualStyleBackColor = True
        '
        'lbltemps
        '
        Me.lbltemps.AutoSize = True
        Me.lbltemps.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltemps.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbltemps.Location = New System.Drawing.Point(80, 451)
        Me.lbltemps.Name = "lbltemps"
        Me.lbltemps.Size = New System.Drawing.Size(202, 18)
        Me.lbltemps.TabIndex = 458
        Me.lbltemps.Text = "Elapsed time: 0 min 0 sec"
        Me.lbltemps.Visible = False
        '
        'Panel_Maths
        '
        Me.Panel_Maths.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Maths.Controls.Add(Me.NUD_ToGrau_B)
        Me.Panel_Maths.Controls.Add(Me.NUD_ToGrau_G)
        Me.Panel_Maths.Controls.Add(Me.NUD_ToGrau_R)
        Me.Panel_Maths.Controls.Add(Me.RdB_Maths_GrayScale)
        Me.Panel_Maths.Controls.Add(Me.Btn_Store_Image)
        Me.Panel_Maths.Controls.Add(Me.Btn_Maths_Apply)
        Me.Panel_Maths.Controls.Add(Me.RdB_Maths_Suivre)
        Me.Panel_Maths.Controls.Add(Me.Label45)
        Me.Panel_Maths.Controls.Add(Me.NumericUpDown3)
        Me.Panel_Maths.Controls.Add(Me.RdB_Maths_Merge)
        Me.Panel_Maths.Controls.Add(Me.RdB_Math_Invert)
        Me.Panel_Maths.Controls.Add(Me.Label46)
        Me.Panel_Maths.Location = New System.Drawing.Point(2, 619)
        Me.Panel_Maths.Name = "Panel_Maths"
        Me.Panel_Maths.Size = New System.Drawing.Size(300, 116)
        Me.Panel_Maths.TabIndex = 409
        '
        'RdB_Maths_GrayScale
        '
        Me.RdB_Maths_GrayScale.AutoSize = True
        Me.RdB_Maths_GrayScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Maths_GrayScale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Maths_GrayScale.Location = New System.Drawing.Point(9, 88)
        Me.RdB_Maths_GrayScale.Name = "RdB_Maths_GrayScale"
        Me.RdB_Maths_GrayScale.Size = New System.Drawing.Size(67, 19)
        Me.RdB_Maths_GrayScale.TabIndex = 410
        Me.RdB_Maths_GrayScale.Text = "To Gray"
        Me.RdB_Maths_GrayScale.UseVisualStyleBackColor = True
        '
        'Btn_Store_Image
        '
        Me.Btn_Store_Image.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Store_Image.FlatAppearance.BorderSize = 0
        Me.Btn_Store_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Store_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Store_Image.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Store_Image.Location = New System.Drawing.Point(80, 53)
        Me.Btn_Store_Image.Name = "Btn_Store_Image"
        Me.Btn_Store_Image.Size = New System.Drawing.Size(119, 26)
        Me.Btn_Store_Image.TabIndex = 409
        Me.Btn_Store_Image.Text = "Store Image (M+)"
        Me.Btn_Store_Image.UseVisualStyleBackColor = False
        '
        'Btn_Maths_Apply
        '
        Me.Btn_Maths_Apply.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Maths_Apply.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Maths_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Maths_Apply.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Maths_Apply.FlatAppearance.BorderSize = 0
        Me.Btn_Maths_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Maths_Apply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Maths_Apply.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Maths_Apply.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Maths_Apply.Name = "Btn_Maths_Apply"
        Me.Btn_Maths_Apply.Size = New System.Drawing.Size(24, 97)
        Me.Btn_Maths_Apply.TabIndex = 407
        Me.Btn_Maths_Apply.UseVisualStyleBackColor = False
        '
        'RdB_Maths_Suivre
        '
        Me.RdB_Maths_Suivre.AutoSize = True
        Me.RdB_Maths_Suivre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Maths_Suivre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Maths_Suivre.Location = New System.Drawing.Point(168, 22)
        Me.RdB_Maths_Suivre.Name = "RdB_Maths_Suivre"
        Me.RdB_Maths_Suivre.Size = New System.Drawing.Size(61, 19)
        Me.RdB_Maths_Suivre.TabIndex = 406
        Me.RdB_Maths_Suivre.Text = "Follow"
        Me.RdB_Maths_Suivre.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(129, 54)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 15)
        Me.Label45.TabIndex = 404
        Me.Label45.Text = "Threshold:"
        Me.Label45.Visible = False
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown3.DecimalPlaces = 1
        Me.NumericUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown3.Location = New System.Drawing.Point(197, 54)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(62, 20)
        Me.NumericUpDown3.TabIndex = 403
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown3.Visible = False
        '
        'RdB_Maths_Merge
        '
        Me.RdB_Maths_Merge.AutoSize = True
        Me.RdB_Maths_Merge.Checked = True
        Me.RdB_Maths_Merge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Maths_Merge.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Maths_Merge.Location = New System.Drawing.Point(9, 57)
        Me.RdB_Maths_Merge.Name = "RdB_Maths_Merge"
        Me.RdB_Maths_Merge.Size = New System.Drawing.Size(61, 19)
        Me.RdB_Maths_Merge.TabIndex = 402
        Me.RdB_Maths_Merge.TabStop = True
        Me.RdB_Maths_Merge.Text = "Merge"
        Me.RdB_Maths_Merge.UseVisualStyleBackColor = True
        '
        'RdB_Math_Invert
        '
        Me.RdB_Math_Invert.AutoSize = True
        Me.RdB_Math_Invert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Math_Invert.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Math_Invert.Location = New System.Drawing.Point(9, 26)
        Me.RdB_Math_Invert.Name = "RdB_Math_Invert"
        Me.RdB_Math_Invert.Size = New System.Drawing.Size(54, 19)
        Me.RdB_Math_Invert.TabIndex = 400
        Me.RdB_Math_Invert.Text = "Invert"
        Me.RdB_Math_Invert.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label46.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label46.Location = New System.Drawing.Point(0, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(300, 19)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Simple Maths"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Filtres
        '
        Me.Panel_Filtres.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Watershed)
        Me.Panel_Filtres.Controls.Add(Me.Label47)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Kuwahara)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Skeleton)
        Me.Panel_Filtres.Controls.Add(Me.RadioButton3)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Kirsch)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Median)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Mean)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Sobel)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_HigthPass)
        Me.Panel_Filtres.Controls.Add(Me.CmB_Filtering_LowPass)
        Me.Panel_Filtres.Controls.Add(Me.CmB_Filtering_HighPass)
        Me.Panel_Filtres.Controls.Add(Me.Btn_Apply_Filtrage)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Blobs_Correction)
        Me.Panel_Filtres.Controls.Add(Me.NUD_Filter_Kuwahara_Kernel_Size)
        Me.Panel_Filtres.Controls.Add(Me.Label64)
        Me.Panel_Filtres.Controls.Add(Me.NUD_Filter_Blob_Size)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Cany)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_Robinson)
        Me.Panel_Filtres.Controls.Add(Me.RdB_Filter_LowPass)
        Me.Panel_Filtres.Controls.Add(Me.CB_Filter_Blob_MaxMin)
        Me.Panel_Filtres.Controls.Add(Me.Label28)
        Me.Panel_Filtres.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Filtres.Name = "Panel_Filtres"
        Me.Panel_Filtres.Size = New System.Drawing.Size(300, 255)
        Me.Panel_Filtres.TabIndex = 392
        '
        'RdB_Filter_Watershed
        '
        Me.RdB_Filter_Watershed.AutoSize = True
        Me.RdB_Filter_Watershed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Watershed.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Watershed.Location = New System.Drawing.Point(9, 151)
        Me.RdB_Filter_Watershed.Name = "RdB_Filter_Watershed"
        Me.RdB_Filter_Watershed.Size = New System.Drawing.Size(84, 19)
        Me.RdB_Filter_Watershed.TabIndex = 437
        Me.RdB_Filter_Watershed.Text = "Watershed"
        Me.RdB_Filter_Watershed.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(89, 126)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(32, 15)
        Me.Label47.TabIndex = 436
        Me.Label47.Text = "size:"
        '
        'RdB_Filter_Kuwahara
        '
        Me.RdB_Filter_Kuwahara.AutoSize = True
        Me.RdB_Filter_Kuwahara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Kuwahara.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Kuwahara.Location = New System.Drawing.Point(9, 124)
        Me.RdB_Filter_Kuwahara.Name = "RdB_Filter_Kuwahara"
        Me.RdB_Filter_Kuwahara.Size = New System.Drawing.Size(81, 19)
        Me.RdB_Filter_Kuwahara.TabIndex = 435
        Me.RdB_Filter_Kuwahara.Text = "Kuwahara"
        Me.RdB_Filter_Kuwahara.UseVisualStyleBackColor = True
        '
        'RdB_Filter_Skeleton
        '
        Me.RdB_Filter_Skeleton.AutoSize = True
        Me.RdB_Filter_Skeleton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Skeleton.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Skeleton.Location = New System.Drawing.Point(9, 228)
        Me.RdB_Filter_Skeleton.Name = "RdB_Filter_Skeleton"
        Me.RdB_Filter_Skeleton.Size = New System.Drawing.Size(73, 19)
        Me.RdB_Filter_Skeleton.TabIndex = 434
        Me.RdB_Filter_Skeleton.Text = "Skeleton"
        Me.RdB_Filter_Skeleton.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton3.Location = New System.Drawing.Point(145, 229)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(88, 19)
        Me.RadioButton3.TabIndex = 433
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "No Filtering"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RdB_Filter_Kirsch
        '
        Me.RdB_Filter_Kirsch.AutoSize = True
        Me.RdB_Filter_Kirsch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Kirsch.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Kirsch.Location = New System.Drawing.Point(145, 50)
        Me.RdB_Filter_Kirsch.Name = "RdB_Filter_Kirsch"
        Me.RdB_Filter_Kirsch.Size = New System.Drawing.Size(59, 19)
        Me.RdB_Filter_Kirsch.TabIndex = 432
        Me.RdB_Filter_Kirsch.Text = "Kirsch"
        Me.RdB_Filter_Kirsch.UseVisualStyleBackColor = True
        '
        'RdB_Filter_Median
        '
        Me.RdB_Filter_Median.AutoSize = True
        Me.RdB_Filter_Median.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Median.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Median.Location = New System.Drawing.Point(145, 75)
        Me.RdB_Filter_Median.Name = "RdB_Filter_Median"
        Me.RdB_Filter_Median.Size = New System.Drawing.Size(67, 19)
        Me.RdB_Filter_Median.TabIndex = 431
        Me.RdB_Filter_Median.Text = "Median"
        Me.RdB_Filter_Median.UseVisualStyleBackColor = True
        '
        'RdB_Filter_Mean
        '
        Me.RdB_Filter_Mean.AutoSize = True
        Me.RdB_Filter_Mean.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Mean.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Mean.Location = New System.Drawing.Point(9, 75)
        Me.RdB_Filter_Mean.Name = "RdB_Filter_Mean"
        Me.RdB_Filter_Mean.Size = New System.Drawing.Size(57, 19)
        Me.RdB_Filter_Mean.TabIndex = 430
        Me.RdB_Filter_Mean.Text = "Mean"
        Me.RdB_Filter_Mean.UseVisualStyleBackColor = True
        '
        'RdB_Filter_Sobel
        '
        Me.RdB_Filter_Sobel.AutoSize = True
        Me.RdB_Filter_Sobel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Sobel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Sobel.Location = New System.Drawing.Point(9, 50)
        Me.RdB_Filter_Sobel.Name = "RdB_Filter_Sobel"
        Me.RdB_Filter_Sobel.Size = New System.Drawing.Size(57, 19)
        Me.RdB_Filter_Sobel.TabIndex = 429
        Me.RdB_Filter_Sobel.Text = "Sobel"
        Me.RdB_Filter_Sobel.UseVisualStyleBackColor = True
        '
        'RdB_Filter_HigthPass
        '
        Me.RdB_Filter_HigthPass.AutoSize = True
        Me.RdB_Filter_HigthPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_HigthPass.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_HigthPass.Location = New System.Drawing.Point(9, 203)
        Me.RdB_Filter_HigthPass.Name = "RdB_Filter_HigthPass"
        Me.RdB_Filter_HigthPass.Size = New System.Drawing.Size(87, 19)
        Me.RdB_Filter_HigthPass.TabIndex = 428
        Me.RdB_Filter_HigthPass.Text = "Higth Pass:"
        Me.RdB_Filter_HigthPass.UseVisualStyleBackColor = True
        '
        'CmB_Filtering_LowPass
        '
        Me.CmB_Filtering_LowPass.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Filtering_LowPass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Filtering_LowPass.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CmB_Filtering_LowPass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Filtering_LowPass.FormattingEnabled = True
        Me.CmB_Filtering_LowPass.Location = New System.Drawing.Point(98, 174)
        Me.CmB_Filtering_LowPass.Name = "CmB_Filtering_LowPass"
        Me.CmB_Filtering_LowPass.Size = New System.Drawing.Size(165, 22)
        Me.CmB_Filtering_LowPass.TabIndex = 427
        '
        'CmB_Filtering_HighPass
        '
        Me.CmB_Filtering_HighPass.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Filtering_HighPass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Filtering_HighPass.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CmB_Filtering_HighPass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Filtering_HighPass.FormattingEnabled = True
        Me.CmB_Filtering_HighPass.Location = New System.Drawing.Point(98, 201)
        Me.CmB_Filtering_HighPass.Name = "CmB_Filtering_HighPass"
        Me.CmB_Filtering_HighPass.Size = New System.Drawing.Size(165, 22)
        Me.CmB_Filtering_HighPass.TabIndex = 426
        '
        'RdB_Blobs_Correction
        '
        Me.RdB_Blobs_Correction.AutoSize = True
        Me.RdB_Blobs_Correction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Blobs_Correction.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Blobs_Correction.Location = New System.Drawing.Point(9, 99)
        Me.RdB_Blobs_Correction.Name = "RdB_Blobs_Correction"
        Me.RdB_Blobs_Correction.Size = New System.Drawing.Size(56, 19)
        Me.RdB_Blobs_Correction.TabIndex = 405
        Me.RdB_Blobs_Correction.Text = "Blobs"
        Me.RdB_Blobs_Correction.UseVisualStyleBackColor = True
        '
        'NUD_Filter_Kuwahara_Kernel_Size
        '
        Me.NUD_Filter_Kuwahara_Kernel_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Filter_Kuwahara_Kernel_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Filter_Kuwahara_Kernel_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Filter_Kuwahara_Kernel_Size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Filter_Kuwahara_Kernel_Size.Location = New System.Drawing.Point(124, 123)
        Me.NUD_Filter_Kuwahara_Kernel_Size.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Filter_Kuwahara_Kernel_Size.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Filter_Kuwahara_Kernel_Size.Name = "NUD_Filter_Kuwahara_Kernel_Size"
        Me.NUD_Filter_Kuwahara_Kernel_Size.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Filter_Kuwahara_Kernel_Size.TabIndex = 402
        Me.NUD_Filter_Kuwahara_Kernel_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Filter_Kuwahara_Kernel_Size.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(88, 101)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(32, 15)
        Me.Label64.TabIndex = 401
        Me.Label64.Text = "size:"
        '
        'NUD_Filter_Blob_Size
        '
        Me.NUD_Filter_Blob_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Filter_Blob_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Filter_Blob_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Filter_Blob_Size.Location = New System.Drawing.Point(124, 98)
        Me.NUD_Filter_Blob_Size.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Filter_Blob_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Filter_Blob_Size.Name = "NUD_Filter_Blob_Size"
        Me.NUD_Filter_Blob_Size.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Filter_Blob_Size.TabIndex = 400
        Me.NUD_Filter_Blob_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Filter_Blob_Size.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'RdB_Filter_Cany
        '
        Me.RdB_Filter_Cany.AutoSize = True
        Me.RdB_Filter_Cany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Cany.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Cany.Location = New System.Drawing.Point(9, 25)
        Me.RdB_Filter_Cany.Name = "RdB_Filter_Cany"
        Me.RdB_Filter_Cany.Size = New System.Drawing.Size(59, 19)
        Me.RdB_Filter_Cany.TabIndex = 399
        Me.RdB_Filter_Cany.Text = "Canny"
        Me.RdB_Filter_Cany.UseVisualStyleBackColor = True
        '
        'RdB_Filter_Robinson
        '
        Me.RdB_Filter_Robinson.AutoSize = True
        Me.RdB_Filter_Robinson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_Robinson.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_Robinson.Location = New System.Drawing.Point(145, 25)
        Me.RdB_Filter_Robinson.Name = "RdB_Filter_Robinson"
        Me.RdB_Filter_Robinson.Size = New System.Drawing.Size(78, 19)
        Me.RdB_Filter_Robinson.TabIndex = 398
        Me.RdB_Filter_Robinson.Text = "Robinson"
        Me.RdB_Filter_Robinson.UseVisualStyleBackColor = True
        '
        'RdB_Filter_LowPass
        '
        Me.RdB_Filter_LowPass.AutoSize = True
        Me.RdB_Filter_LowPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_LowPass.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_LowPass.Location = New System.Drawing.Point(9, 176)
        Me.RdB_Filter_LowPass.Name = "RdB_Filter_LowPass"
        Me.RdB_Filter_LowPass.Size = New System.Drawing.Size(81, 19)
        Me.RdB_Filter_LowPass.TabIndex = 397
        Me.RdB_Filter_LowPass.Text = "Low Pass:"
        Me.RdB_Filter_LowPass.UseVisualStyleBackColor = True
        '
        'CB_Filter_Blob_MaxMin
        '
        Me.CB_Filter_Blob_MaxMin.AutoSize = True
        Me.CB_Filter_Blob_MaxMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Filter_Blob_MaxMin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Filter_Blob_MaxMin.Location = New System.Drawing.Point(180, 99)
        Me.CB_Filter_Blob_MaxMin.Name = "CB_Filter_Blob_MaxMin"
        Me.CB_Filter_Blob_MaxMin.Size = New System.Drawing.Size(74, 19)
        Me.CB_Filter_Blob_MaxMin.TabIndex = 395
        Me.CB_Filter_Blob_MaxMin.Text = "min/max"
        Me.CB_Filter_Blob_MaxMin.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(300, 19)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Filtering"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Seuillage
        '
        Me.Panel_Seuillage.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Binarisation_Threshold_Sup)
        Me.Panel_Seuillage.Controls.Add(Me.Label44)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Sauvola_Radius)
        Me.Panel_Seuillage.Controls.Add(Me.Label42)
        Me.Panel_Seuillage.Controls.Add(Me.Label43)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Sauvola_K)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Sauvola_R)
        Me.Panel_Seuillage.Controls.Add(Me.Label10)
        Me.Panel_Seuillage.Controls.Add(Me.Label11)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Niblack_K)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Niblack_C)
        Me.Panel_Seuillage.Controls.Add(Me.Label5)
        Me.Panel_Seuillage.Controls.Add(Me.Label3)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Bradlye_Size)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Bradley_Diff)
        Me.Panel_Seuillage.Controls.Add(Me.RdB_Seuillage_BradleyLocal)
        Me.Panel_Seuillage.Controls.Add(Me.RdB_Seuillage_Niblack)
        Me.Panel_Seuillage.Controls.Add(Me.Label78)
        Me.Panel_Seuillage.Controls.Add(Me.NUD_Binarisation_Threshold)
        Me.Panel_Seuillage.Controls.Add(Me.RdB_Seuillage_Otsu)
        Me.Panel_Seuillage.Controls.Add(Me.RdB_Seuillage_Sauvola)
        Me.Panel_Seuillage.Controls.Add(Me.RdB_Seuillage_SIS)
        Me.Panel_Seuillage.Controls.Add(Me.RdB_Seuillage)
        Me.Panel_Seuillage.Controls.Add(Me.Btn_Apply_Seuillage)
        Me.Panel_Seuillage.Controls.Add(Me.Label41)
        Me.Panel_Seuillage.Location = New System.Drawing.Point(3, 264)
        Me.Panel_Seuillage.Name = "Panel_Seuillage"
        Me.Panel_Seuillage.Size = New System.Drawing.Size(300, 200)
        Me.Panel_Seuillage.TabIndex = 391
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(152, 177)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(49, 15)
        Me.Label44.TabIndex = 423
        Me.Label44.Text = "Radius:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(88, 153)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 14)
        Me.Label42.TabIndex = 421
        Me.Label42.Text = "R:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(184, 153)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(17, 14)
        Me.Label43.TabIndex = 420
        Me.Label43.Text = "K:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(88, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 14)
        Me.Label10.TabIndex = 417
        Me.Label10.Text = "C:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(184, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 14)
        Me.Label11.TabIndex = 416
        Me.Label11.Text = "K:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(77, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 14)
        Me.Label5.TabIndex = 413
        Me.Label5.Text = "Diff:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(171, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 14)
        Me.Label3.TabIndex = 412
        Me.Label3.Text = "Size:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label78.Location = New System.Drawing.Point(110, 30)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(65, 15)
        Me.Label78.TabIndex = 404
        Me.Label78.Text = "Threshold:"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(300, 19)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Thresholding"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Morphologie
        '
        Me.Panel_Morphologie.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Openning_Bottom_Hat)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Morpho_Connect_Compo)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Openning_FillHoles)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Openning_TopHat)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Closing)
        Me.Panel_Morphologie.Controls.Add(Me.Btn_Apply_Openning)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Dilatation)
        Me.Panel_Morphologie.Controls.Add(Me.Label20)
        Me.Panel_Morphologie.Controls.Add(Me.NUD_Openning_FillHoles)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Erosion_3x3)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Dilatation_3x3)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Erosion)
        Me.Panel_Morphologie.Controls.Add(Me.RdB_Openning)
        Me.Panel_Morphologie.Controls.Add(Me.Label32)
        Me.Panel_Morphologie.Location = New System.Drawing.Point(2, 471)
        Me.Panel_Morphologie.Name = "Panel_Morphologie"
        Me.Panel_Morphologie.Size = New System.Drawing.Size(300, 140)
        Me.Panel_Morphologie.TabIndex = 393
        '
        'RdB_Openning_Bottom_Hat
        '
        Me.RdB_Openning_Bottom_Hat.AutoSize = True
        Me.RdB_Openning_Bottom_Hat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Openning_Bottom_Hat.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Openning_Bottom_Hat.Location = New System.Drawing.Point(89, 92)
        Me.RdB_Openning_Bottom_Hat.Name = "RdB_Openning_Bottom_Hat"
        Me.RdB_Openning_Bottom_Hat.Size = New System.Drawing.Size(65, 19)
        Me.RdB_Openning_Bottom_Hat.TabIndex = 412
        Me.RdB_Openning_Bottom_Hat.Text = "Bot Hat"
        Me.RdB_Openning_Bottom_Hat.UseVisualStyleBackColor = True
        '
        'RdB_Morpho_Connect_Compo
        '
        Me.RdB_Morpho_Connect_Compo.AutoSize = True
        Me.RdB_Morpho_Connect_Compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Morpho_Connect_Compo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Morpho_Connect_Compo.Location = New System.Drawing.Point(171, 92)
        Me.RdB_Morpho_Connect_Compo.Name = "RdB_Morpho_Connect_Compo"
        Me.RdB_Morpho_Connect_Compo.Size = New System.Drawing.Size(73, 19)
        Me.RdB_Morpho_Connect_Compo.TabIndex = 411
        Me.RdB_Morpho_Connect_Compo.Text = "ConCom"
        Me.RdB_Morpho_Connect_Compo.UseVisualStyleBackColor = True
        '
        'RdB_Openning_FillHoles
        '
        Me.RdB_Openning_FillHoles.AutoSize = True
        Me.RdB_Openning_FillHoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Openning_FillHoles.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Openning_FillHoles.Location = New System.Drawing.Point(9, 115)
        Me.RdB_Openning_FillHoles.Name = "RdB_Openning_FillHoles"
        Me.RdB_Openning_FillHoles.Size = New System.Drawing.Size(76, 19)
        Me.RdB_Openning_FillHoles.TabIndex = 410
        Me.RdB_Openning_FillHoles.Text = "Fill Holes"
        Me.RdB_Openning_FillHoles.UseVisualStyleBackColor = True
        '
        'RdB_Openning_TopHat
        '
        Me.RdB_Openning_TopHat.AutoSize = True
        Me.RdB_Openning_TopHat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Openning_TopHat.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Openning_TopHat.Location = New System.Drawing.Point(9, 92)
        Me.RdB_Openning_TopHat.Name = "RdB_Openning_TopHat"
        Me.RdB_Openning_TopHat.Size = New System.Drawing.Size(68, 19)
        Me.RdB_Openning_TopHat.TabIndex = 409
        Me.RdB_Openning_TopHat.Text = "Top Hat"
        Me.RdB_Openning_TopHat.UseVisualStyleBackColor = True
        '
        'RdB_Closing
        '
        Me.RdB_Closing.AutoSize = True
        Me.RdB_Closing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Closing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Closing.Location = New System.Drawing.Point(171, 69)
        Me.RdB_Closing.Name = "RdB_Closing"
        Me.RdB_Closing.Size = New System.Drawing.Size(66, 19)
        Me.RdB_Closing.TabIndex = 408
        Me.RdB_Closing.Text = "Closing"
        Me.RdB_Closing.UseVisualStyleBackColor = True
        '
        'Btn_Apply_Openning
        '
        Me.Btn_Apply_Openning.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Apply_Openning.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Apply_Openning.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Apply_Openning.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Apply_Openning.FlatAppearance.BorderSize = 0
        Me.Btn_Apply_Openning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Apply_Openning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Apply_Openning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Apply_Openning.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Apply_Openning.Name = "Btn_Apply_Openning"
        Me.Btn_Apply_Openning.Size = New System.Drawing.Size(24, 121)
        Me.Btn_Apply_Openning.TabIndex = 407
        Me.Btn_Apply_Openning.UseVisualStyleBackColor = False
        '
        'RdB_Dilatation
        '
        Me.RdB_Dilatation.AutoSize = True
        Me.RdB_Dilatation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Dilatation.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Dilatation.Location = New System.Drawing.Point(171, 23)
        Me.RdB_Dilatation.Name = "RdB_Dilatation"
        Me.RdB_Dilatation.Size = New System.Drawing.Size(77, 19)
        Me.RdB_Dilatation.TabIndex = 406
        Me.RdB_Dilatation.Text = "Dilatation"
        Me.RdB_Dilatation.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(91, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 15)
        Me.Label20.TabIndex = 404
        Me.Label20.Text = "Size:"
        Me.Label20.Visible = False
        '
        'RdB_Erosion_3x3
        '
        Me.RdB_Erosion_3x3.AutoSize = True
        Me.RdB_Erosion_3x3.Checked = True
        Me.RdB_Erosion_3x3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Erosion_3x3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Erosion_3x3.Location = New System.Drawing.Point(9, 46)
        Me.RdB_Erosion_3x3.Name = "RdB_Erosion_3x3"
        Me.RdB_Erosion_3x3.Size = New System.Drawing.Size(90, 19)
        Me.RdB_Erosion_3x3.TabIndex = 402
        Me.RdB_Erosion_3x3.TabStop = True
        Me.RdB_Erosion_3x3.Text = "Erosion 3x3"
        Me.RdB_Erosion_3x3.UseVisualStyleBackColor = True
        '
        'RdB_Dilatation_3x3
        '
        Me.RdB_Dilatation_3x3.AutoSize = True
        Me.RdB_Dilatation_3x3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Dilatation_3x3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Dilatation_3x3.Location = New System.Drawing.Point(171, 46)
        Me.RdB_Dilatation_3x3.Name = "RdB_Dilatation_3x3"
        Me.RdB_Dilatation_3x3.Size = New System.Drawing.Size(100, 19)
        Me.RdB_Dilatation_3x3.TabIndex = 401
        Me.RdB_Dilatation_3x3.Text = "Dilatation 3x3"
        Me.RdB_Dilatation_3x3.UseVisualStyleBackColor = True
        '
        'RdB_Erosion
        '
        Me.RdB_Erosion.AutoSize = True
        Me.RdB_Erosion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Erosion.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Erosion.Location = New System.Drawing.Point(9, 23)
        Me.RdB_Erosion.Name = "RdB_Erosion"
        Me.RdB_Erosion.Size = New System.Drawing.Size(67, 19)
        Me.RdB_Erosion.TabIndex = 400
        Me.RdB_Erosion.Text = "Erosion"
        Me.RdB_Erosion.UseVisualStyleBackColor = True
        '
        'RdB_Openning
        '
        Me.RdB_Openning.AutoSize = True
        Me.RdB_Openning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Openning.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Openning.Location = New System.Drawing.Point(9, 69)
        Me.RdB_Openning.Name = "RdB_Openning"
        Me.RdB_Openning.Size = New System.Drawing.Size(72, 19)
        Me.RdB_Openning.TabIndex = 399
        Me.RdB_Openning.Text = "Opening"
        Me.RdB_Openning.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label32.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(300, 19)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Opening / Closing"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Durete
        '
        Me.Panel_Durete.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Durete.Controls.Add(Me.Label72)
        Me.Panel_Durete.Controls.Add(Me.Label70)
        Me.Panel_Durete.Controls.Add(Me.Label68)
        Me.Panel_Durete.Controls.Add(Me.NUD_Durete_mini_size)
        Me.Panel_Durete.Controls.Add(Me.NUD_Durete_maxi_size)
        Me.Panel_Durete.Controls.Add(Me.NUD_Diam_Brinell)
        Me.Panel_Durete.Controls.Add(Me.Lbl_Diam_Brinell)
        Me.Panel_Durete.Controls.Add(Me.NUD_Charge_Durete)
        Me.Panel_Durete.Controls.Add(Me.Label67)
        Me.Panel_Durete.Controls.Add(Me.RdB_Knoop)
        Me.Panel_Durete.Controls.Add(Me.Btn_Detect_Durete)
        Me.Panel_Durete.Controls.Add(Me.RdB_Vickers)
        Me.Panel_Durete.Controls.Add(Me.Label4)
        Me.Panel_Durete.Controls.Add(Me.NUD_Lg_Durete_X)
        Me.Panel_Durete.Controls.Add(Me.Lbl_Lg_Durete_X)
        Me.Panel_Durete.Controls.Add(Me.RdB_Brinell)
        Me.Panel_Durete.Controls.Add(Me.Lbl_Result_Durete)
        Me.Panel_Durete.Location = New System.Drawing.Point(3, 392)
        Me.Panel_Durete.Name = "Panel_Durete"
        Me.Panel_Durete.Size = New System.Drawing.Size(300, 176)
        Me.Panel_Durete.TabIndex = 393
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(41, 149)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(35, 14)
        Me.Label70.TabIndex = 417
        Me.Label70.Text = "Max.:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(155, 149)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(33, 14)
        Me.Label68.TabIndex = 416
        Me.Label68.Text = "Min.:"
        '
        'Lbl_Diam_Brinell
        '
        Me.Lbl_Diam_Brinell.AutoSize = True
        Me.Lbl_Diam_Brinell.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Lbl_Diam_Brinell.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Diam_Brinell.Location = New System.Drawing.Point(5, 80)
        Me.Lbl_Diam_Brinell.Name = "Lbl_Diam_Brinell"
        Me.Lbl_Diam_Brinell.Size = New System.Drawing.Size(76, 14)
        Me.Lbl_Diam_Brinell.TabIndex = 412
        Me.Lbl_Diam_Brinell.Text = "Diam. Brinell:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(24, 54)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(57, 14)
        Me.Label67.TabIndex = 410
        Me.Label67.Text = "Force (N):"
        '
        'Btn_Detect_Durete
        '
        Me.Btn_Detect_Durete.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Detect_Durete.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Detect_Durete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Detect_Durete.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Detect_Durete.FlatAppearance.BorderSize = 0
        Me.Btn_Detect_Durete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Detect_Durete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Detect_Durete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Detect_Durete.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Detect_Durete.Name = "Btn_Detect_Durete"
        Me.Btn_Detect_Durete.Size = New System.Drawing.Size(24, 157)
        Me.Btn_Detect_Durete.TabIndex = 408
        Me.Btn_Detect_Durete.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
    End Sub

End Class

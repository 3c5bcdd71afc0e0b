Partial Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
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
        'NUD_Openning_FillHoles
        '
        Me.NUD_Openning_FillHoles.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Openning_FillHoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Openning_FillHoles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Openning_FillHoles.Location = New System.Drawing.Point(131, 114)
        Me.NUD_Openning_FillHoles.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NUD_Openning_FillHoles.Name = "NUD_Openning_FillHoles"
        Me.NUD_Openning_FillHoles.Size = New System.Drawing.Size(62, 20)
        Me.NUD_Openning_FillHoles.TabIndex = 403
        Me.NUD_Openning_FillHoles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Openning_FillHoles, "Fill the hole having a size lower than the entered value")
        Me.NUD_Openning_FillHoles.Value = New Decimal(New Integer() {10, 0, 0, 0})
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
        'Btn_Analyse_Image_Type
        '
        Me.Btn_Analyse_Image_Type.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Analyse_Image_Type.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Analyse_Image_Type.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Analyse_Image_Type.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Analyse_Image_Type.FlatAppearance.BorderSize = 0
        Me.Btn_Analyse_Image_Type.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Analyse_Image_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Analyse_Image_Type.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Analyse_Image_Type.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Analyse_Image_Type.Name = "Btn_Analyse_Image_Type"
        Me.Btn_Analyse_Image_Type.Size = New System.Drawing.Size(24, 134)
        Me.Btn_Analyse_Image_Type.TabIndex = 406
        Me.Btn_Analyse_Image_Type.UseVisualStyleBackColor = False
        '
        'RdB_Image_Comp_ASTM
        '
        Me.RdB_Image_Comp_ASTM.AutoSize = True
        Me.RdB_Image_Comp_ASTM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Image_Comp_ASTM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Image_Comp_ASTM.Location = New System.Drawing.Point(153, 30)
        Me.RdB_Image_Comp_ASTM.Name = "RdB_Image_Comp_ASTM"
        Me.RdB_Image_Comp_ASTM.Size = New System.Drawing.Size(90, 19)
        Me.RdB_Image_Comp_ASTM.TabIndex = 381
        Me.RdB_Image_Comp_ASTM.TabStop = True
        Me.RdB_Image_Comp_ASTM.Text = "ASTM E112"
        Me.RdB_Image_Comp_ASTM.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label53.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(300, 19)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Image comparison"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown17
        '
        Me.NumericUpDown17.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown17.DecimalPlaces = 3
        Me.NumericUpDown17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown17.Location = New System.Drawing.Point(70, 117)
        Me.NumericUpDown17.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown17.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown17.TabIndex = 380
        Me.NumericUpDown17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown17.Value = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown17.Visible = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label85.Location = New System.Drawing.Point(18, 31)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(41, 15)
        Me.Label85.TabIndex = 367
        Me.Label85.Text = "Norm:"
        '
        'NumericUpDown18
        '
        Me.NumericUpDown18.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown18.DecimalPlaces = 3
        Me.NumericUpDown18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown18.Location = New System.Drawing.Point(176, 117)
        Me.NumericUpDown18.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.NumericUpDown18.Size = New System.Drawing.Size(78, 20)
        Me.NumericUpDown18.TabIndex = 379
        Me.NumericUpDown18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown18.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'NUD_Image_Type
        '
        Me.NUD_Image_Type.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Image_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Image_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Image_Type.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Image_Type.Location = New System.Drawing.Point(89, 55)
        Me.NUD_Image_Type.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_Image_Type.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Image_Type.Name = "NUD_Image_Type"
        Me.NUD_Image_Type.Size = New System.Drawing.Size(52, 20)
        Me.NUD_Image_Type.TabIndex = 378
        Me.NUD_Image_Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Image_Type.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown20
        '
        Me.NumericUpDown20.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown20.DecimalPlaces = 3
        Me.NumericUpDown20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown20.Location = New System.Drawing.Point(176, 86)
        Me.NumericUpDown20.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDown20.Name = "NumericUpDown20"
        Me.NumericUpDown20.Size = New System.Drawing.Size(78, 20)
        Me.NumericUpDown20.TabIndex = 377
        Me.NumericUpDown20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown20.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label90.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label90.Location = New System.Drawing.Point(147, 119)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(29, 14)
        Me.Label90.TabIndex = 376
        Me.Label90.Text = "Max"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label95.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label95.Location = New System.Drawing.Point(147, 88)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(29, 14)
        Me.Label95.TabIndex = 375
        Me.Label95.Text = "Max"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label96.Location = New System.Drawing.Point(43, 120)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(23, 13)
        Me.Label96.TabIndex = 374
        Me.Label96.Text = "min"
        Me.Label96.Visible = False
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(19, 58)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(67, 14)
        Me.Label97.TabIndex = 373
        Me.Label97.Text = "Image type:"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label98.Location = New System.Drawing.Point(19, 119)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(14, 15)
        Me.Label98.TabIndex = 372
        Me.Label98.Text = "g"
        Me.Label98.Visible = False
        '
        'RdB_Image_Comp_ISO
        '
        Me.RdB_Image_Comp_ISO.AutoSize = True
        Me.RdB_Image_Comp_ISO.Checked = True
        Me.RdB_Image_Comp_ISO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Image_Comp_ISO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Image_Comp_ISO.Location = New System.Drawing.Point(66, 30)
        Me.RdB_Image_Comp_ISO.Name = "RdB_Image_Comp_ISO"
        Me.RdB_Image_Comp_ISO.Size = New System.Drawing.Size(69, 19)
        Me.RdB_Image_Comp_ISO.TabIndex = 365
        Me.RdB_Image_Comp_ISO.TabStop = True
        Me.RdB_Image_Comp_ISO.Text = "ISO 643"
        Me.RdB_Image_Comp_ISO.UseVisualStyleBackColor = True
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label99.Location = New System.Drawing.Point(8, 91)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(137, 15)
        Me.Label99.TabIndex = 368
        Me.Label99.Text = "Integration parameters :"
        '
        'Panel_Images_Comparaison
        '
        Me.Panel_Images_Comparaison.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Images_Comparaison.Controls.Add(Me.Btn_Analyse_Image_Type)
        Me.Panel_Images_Comparaison.Controls.Add(Me.RdB_Image_Comp_ASTM)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label53)
        Me.Panel_Images_Comparaison.Controls.Add(Me.NumericUpDown17)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label85)
        Me.Panel_Images_Comparaison.Controls.Add(Me.NumericUpDown18)
        Me.Panel_Images_Comparaison.Controls.Add(Me.NUD_Image_Type)
        Me.Panel_Images_Comparaison.Controls.Add(Me.NumericUpDown20)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label90)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label95)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label96)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label97)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label98)
        Me.Panel_Images_Comparaison.Controls.Add(Me.RdB_Image_Comp_ISO)
        Me.Panel_Images_Comparaison.Controls.Add(Me.Label99)
        Me.Panel_Images_Comparaison.Enabled = False
        Me.Panel_Images_Comparaison.Location = New System.Drawing.Point(3, 572)
        Me.Panel_Images_Comparaison.Name = "Panel_Images_Comparaison"
        Me.Panel_Images_Comparaison.Size = New System.Drawing.Size(300, 153)
        Me.Panel_Images_Comparaison.TabIndex = 392
        Me.Panel_Images_Comparaison.Visible = False
        '
        'Panel_Planimetrie
        '
        Me.Panel_Planimetrie.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Planimetrie.Controls.Add(Me.Btn_Analyse_Image_Planimetrie)
        Me.Panel_Planimetrie.Controls.Add(Me.RdB_Planimetry_Circle)
        Me.Panel_Planimetrie.Controls.Add(Me.Label48)
        Me.Panel_Planimetrie.Controls.Add(Me.NUD_Taille_Grain_Mini)
        Me.Panel_Planimetrie.Controls.Add(Me.NUD_Planimetry_Circle)
        Me.Panel_Planimetrie.Controls.Add(Me.NUD_Planimetry_X_center)
        Me.Panel_Planimetrie.Controls.Add(Me.Label52)
        Me.Panel_Planimetrie.Controls.Add(Me.Label54)
        Me.Panel_Planimetrie.Controls.Add(Me.RdB_Planimetry_image)
        Me.Panel_Planimetrie.Controls.Add(Me.Label61)
        Me.Panel_Planimetrie.Controls.Add(Me.NUD_Planimetry_Y_center)
        Me.Panel_Planimetrie.Controls.Add(Me.Label62)
        Me.Panel_Planimetrie.Location = New System.Drawing.Point(3, 237)
        Me.Panel_Planimetrie.Name = "Panel_Planimetrie"
        Me.Panel_Planimetrie.Size = New System.Drawing.Size(300, 147)
        Me.Panel_Planimetrie.TabIndex = 392
        '
        'RdB_Planimetry_Circle
        '
        Me.RdB_Planimetry_Circle.AutoSize = True
        Me.RdB_Planimetry_Circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Planimetry_Circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Planimetry_Circle.Location = New System.Drawing.Point(10, 55)
        Me.RdB_Planimetry_Circle.Name = "RdB_Planimetry_Circle"
        Me.RdB_Planimetry_Circle.Size = New System.Drawing.Size(56, 19)
        Me.RdB_Planimetry_Circle.TabIndex = 381
        Me.RdB_Planimetry_Circle.TabStop = True
        Me.RdB_Planimetry_Circle.Text = "Circle"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Planimetry_Circle, "Count the grains inside a circle only")
        Me.RdB_Planimetry_Circle.UseVisualStyleBackColor = True
        '
        'NUD_Taille_Grain_Mini
        '
        Me.NUD_Taille_Grain_Mini.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Taille_Grain_Mini.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Taille_Grain_Mini.Cursor = System.Windows.Forms.Cursors.Default
        Me.NUD_Taille_Grain_Mini.DecimalPlaces = 2
        Me.NUD_Taille_Grain_Mini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Taille_Grain_Mini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Taille_Grain_Mini.Location = New System.Drawing.Point(186, 110)
        Me.NUD_Taille_Grain_Mini.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Taille_Grain_Mini.Name = "NUD_Taille_Grain_Mini"
        Me.NUD_Taille_Grain_Mini.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Taille_Grain_Mini.TabIndex = 378
        Me.NUD_Taille_Grain_Mini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Taille_Grain_Mini, "Exclude all grains having a size lower than (pixel^2):")
        Me.NUD_Taille_Grain_Mini.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_Planimetry_Circle
        '
        Me.NUD_Planimetry_Circle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Planimetry_Circle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Planimetry_Circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Planimetry_Circle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Planimetry_Circle.Location = New System.Drawing.Point(186, 54)
        Me.NUD_Planimetry_Circle.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Planimetry_Circle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Planimetry_Circle.Name = "NUD_Planimetry_Circle"
        Me.NUD_Planimetry_Circle.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Planimetry_Circle.TabIndex = 377
        Me.NUD_Planimetry_Circle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Planimetry_Circle, "Diameter of the circle (pixels).")
        Me.NUD_Planimetry_Circle.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'NUD_Planimetry_X_center
        '
        Me.NUD_Planimetry_X_center.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Planimetry_X_center.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Planimetry_X_center.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Planimetry_X_center.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Planimetry_X_center.Location = New System.Drawing.Point(67, 82)
        Me.NUD_Planimetry_X_center.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Planimetry_X_center.Name = "NUD_Planimetry_X_center"
        Me.NUD_Planimetry_X_center.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Planimetry_X_center.TabIndex = 336
        Me.NUD_Planimetry_X_center.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Planimetry_X_center, "X location of the circle center (pixels).")
        Me.NUD_Planimetry_X_center.Value = New Decimal(New Integer() {10, 0, 0, 131072})
        '
        'RdB_Planimetry_image
        '
        Me.RdB_Planimetry_image.AutoSize = True
        Me.RdB_Planimetry_image.Checked = True
        Me.RdB_Planimetry_image.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Planimetry_image.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Planimetry_image.Location = New System.Drawing.Point(10, 28)
        Me.RdB_Planimetry_image.Name = "RdB_Planimetry_image"
        Me.RdB_Planimetry_image.Size = New System.Drawing.Size(98, 19)
        Me.RdB_Planimetry_image.TabIndex = 365
        Me.RdB_Planimetry_image.TabStop = True
        Me.RdB_Planimetry_image.Text = "Whole image"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Planimetry_image, "Counts the grains in the whole image.")
        Me.RdB_Planimetry_image.UseVisualStyleBackColor = True
        '
        'NUD_Planimetry_Y_center
        '
        Me.NUD_Planimetry_Y_center.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Planimetry_Y_center.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Planimetry_Y_center.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Planimetry_Y_center.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Planimetry_Y_center.Location = New System.Drawing.Point(186, 82)
        Me.NUD_Planimetry_Y_center.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Planimetry_Y_center.Name = "NUD_Planimetry_Y_center"
        Me.NUD_Planimetry_Y_center.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Planimetry_Y_center.TabIndex = 370
        Me.NUD_Planimetry_Y_center.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Planimetry_Y_center, "Y location of the circle center (pixels).")
        Me.NUD_Planimetry_Y_center.Value = New Decimal(New Integer() {50, 0, 0, 65536})
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label91.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label91.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label91.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label91.Location = New System.Drawing.Point(0, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(309, 19)
        Me.Label91.TabIndex = 0
        Me.Label91.Text = "Intercepts"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label88.Location = New System.Drawing.Point(5, 15)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(41, 14)
        Me.Label88.TabIndex = 466
        Me.Label88.Text = "Color: "
        Me.Label88.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label60.Location = New System.Drawing.Point(22, 153)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(62, 14)
        Me.Label60.TabIndex = 479
        Me.Label60.Text = "Redrawing"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label88)
        Me.Panel9.Controls.Add(Me.Btn_Redraw_Color)
        Me.Panel9.Controls.Add(Me.NUD_Pen_Width_Redraw)
        Me.Panel9.Controls.Add(Me.Label38)
        Me.Panel9.Location = New System.Drawing.Point(4, 161)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 38)
        Me.Panel9.TabIndex = 480
        '
        'Btn_Redraw_Color
        '
        Me.Btn_Redraw_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Redraw_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Redraw_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Redraw_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Redraw_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Redraw_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Redraw_Color.Location = New System.Drawing.Point(47, 11)
        Me.Btn_Redraw_Color.Name = "Btn_Redraw_Color"
        Me.Btn_Redraw_Color.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Redraw_Color.TabIndex = 421
        Me.Btn_Redraw_Color.UseVisualStyleBackColor = False
        Me.Btn_Redraw_Color.Visible = False
        '
        'NUD_Pen_Width_Redraw
        '
        Me.NUD_Pen_Width_Redraw.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pen_Width_Redraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Pen_Width_Redraw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pen_Width_Redraw.Location = New System.Drawing.Point(245, 9)
        Me.NUD_Pen_Width_Redraw.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Pen_Width_Redraw.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Pen_Width_Redraw.Name = "NUD_Pen_Width_Redraw"
        Me.NUD_Pen_Width_Redraw.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Pen_Width_Redraw.TabIndex = 467
        Me.NUD_Pen_Width_Redraw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Pen_Width_Redraw.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(182, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(63, 14)
        Me.Label38.TabIndex = 468
        Me.Label38.Text = "Pen width:"
        '
        'NUD_Grid_LineSize
        '
        Me.NUD_Grid_LineSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Grid_LineSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Grid_LineSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Grid_LineSize.Location = New System.Drawing.Point(246, 8)
        Me.NUD_Grid_LineSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Grid_LineSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Grid_LineSize.Name = "NUD_Grid_LineSize"
        Me.NUD_Grid_LineSize.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Grid_LineSize.TabIndex = 477
        Me.NUD_Grid_LineSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Grid_LineSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label131.Location = New System.Drawing.Point(5, 13)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(41, 14)
        Me.Label131.TabIndex = 466
        Me.Label131.Text = "Color: "
        '
        'Btn_Grid_Color
        '
        Me.Btn_Grid_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Grid_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Grid_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Grid_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Grid_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Grid_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Grid_Color.Location = New System.Drawing.Point(47, 9)
        Me.Btn_Grid_Color.Name = "Btn_Grid_Color"
        Me.Btn_Grid_Color.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Grid_Color.TabIndex = 421
        Me.Btn_Grid_Color.UseVisualStyleBackColor = False
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label132.Location = New System.Drawing.Point(21, 201)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(28, 14)
        Me.Label132.TabIndex = 482
        Me.Label132.Text = "Grid"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label123)
        Me.Panel15.Controls.Add(Me.NUD_Grid_LineSize)
        Me.Panel15.Controls.Add(Me.Label131)
        Me.Panel15.Controls.Add(Me.Btn_Grid_Color)
        Me.Panel15.Location = New System.Drawing.Point(4, 211)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(300, 38)
        Me.Panel15.TabIndex = 481
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label123.Location = New System.Drawing.Point(191, 12)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(54, 14)
        Me.Label123.TabIndex = 478
        Me.Label123.Text = "Line size:"
        Me.ToolTip_Traitement.SetToolTip(Me.Label123, "Stes the scale font size.")
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(82, 14)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(68, 14)
        Me.Label65.TabIndex = 480
        Me.Label65.Text = "Font Color: "
        '
        'Btn_Instant_plot_FontColor
        '
        Me.Btn_Instant_plot_FontColor.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Instant_plot_FontColor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Instant_plot_FontColor.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Instant_plot_FontColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Instant_plot_FontColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Instant_plot_FontColor.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Instant_plot_FontColor.Location = New System.Drawing.Point(149, 9)
        Me.Btn_Instant_plot_FontColor.Name = "Btn_Instant_plot_FontColor"
        Me.Btn_Instant_plot_FontColor.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Instant_plot_FontColor.TabIndex = 479
        Me.Btn_Instant_plot_FontColor.UseVisualStyleBackColor = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown1.Location = New System.Drawing.Point(191, 23)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown1.TabIndex = 477
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown1.Visible = False
        '
        'NUD_Instant_plot_FontSize
        '
        Me.NUD_Instant_plot_FontSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Instant_plot_FontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Instant_plot_FontSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Instant_plot_FontSize.Location = New System.Drawing.Point(245, 9)
        Me.NUD_Instant_plot_FontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Instant_plot_FontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Instant_plot_FontSize.Name = "NUD_Instant_plot_FontSize"
        Me.NUD_Instant_plot_FontSize.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Instant_plot_FontSize.TabIndex = 475
        Me.NUD_Instant_plot_FontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Instant_plot_FontSize.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label122.Location = New System.Drawing.Point(5, 13)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(41, 14)
        Me.Label122.TabIndex = 466
        Me.Label122.Text = "Color: "
        '
        'Btn_Instant_plot_Color
        '
        Me.Btn_Instant_plot_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Instant_plot_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Instant_plot_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Instant_plot_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Instant_plot_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Instant_plot_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Instant_plot_Color.Location = New System.Drawing.Point(47, 9)
        Me.Btn_Instant_plot_Color.Name = "Btn_Instant_plot_Color"
        Me.Btn_Instant_plot_Color.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Instant_plot_Color.TabIndex = 421
        Me.Btn_Instant_plot_Color.UseVisualStyleBackColor = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label63.Location = New System.Drawing.Point(23, 254)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(66, 15)
        Me.Label63.TabIndex = 97
        Me.Label63.Text = "Instant plot"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label65)
        Me.Panel10.Controls.Add(Me.Btn_Instant_plot_FontColor)
        Me.Panel10.Controls.Add(Me.Label120)
        Me.Panel10.Controls.Add(Me.NumericUpDown1)
        Me.Panel10.Controls.Add(Me.NUD_Instant_plot_FontSize)
        Me.Panel10.Controls.Add(Me.Label121)
        Me.Panel10.Controls.Add(Me.Label122)
        Me.Panel10.Controls.Add(Me.Btn_Instant_plot_Color)
        Me.Panel10.Location = New System.Drawing.Point(4, 264)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(300, 48)
        Me.Panel10.TabIndex = 483
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label120.Location = New System.Drawing.Point(124, 32)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(54, 14)
        Me.Label120.TabIndex = 478
        Me.Label120.Text = "Line size:"
        Me.ToolTip_Traitement.SetToolTip(Me.Label120, "Stes the scale font size.")
        Me.Label120.Visible = False
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label121.Location = New System.Drawing.Point(189, 11)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(54, 14)
        Me.Label121.TabIndex = 476
        Me.Label121.Text = "font size:"
        Me.ToolTip_Traitement.SetToolTip(Me.Label121, "Stes the scale font size.")
        '
        'Panel_Miscellaneous
        '
        Me.Panel_Miscellaneous.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Miscellaneous.Controls.Add(Me.Label63)
        Me.Panel_Miscellaneous.Controls.Add(Me.Panel10)
        Me.Panel_Miscellaneous.Controls.Add(Me.Label132)
        Me.Panel_Miscellaneous.Controls.Add(Me.Panel15)
        Me.Panel_Miscellaneous.Controls.Add(Me.Label60)
        Me.Panel_Miscellaneous.Controls.Add(Me.Panel9)
        Me.Panel_Miscellaneous.Controls.Add(Me.Label49)
        Me.Panel_Miscellaneous.Controls.Add(Me.Label55)
        Me.Panel_Miscellaneous.Controls.Add(Me.Panel8)
        Me.Panel_Miscellaneous.Controls.Add(Me.Label39)
        Me.Panel_Miscellaneous.Controls.Add(Me.Panel3)
        Me.Panel_Miscellaneous.Location = New System.Drawing.Point(2, 3)
        Me.Panel_Miscellaneous.Name = "Panel_Miscellaneous"
        Me.Panel_Miscellaneous.Size = New System.Drawing.Size(308, 322)
        Me.Panel_Miscellaneous.TabIndex = 527
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(23, 25)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 14)
        Me.Label49.TabIndex = 474
        Me.Label49.Text = "Scale bar"
        Me.ToolTip_Traitement.SetToolTip(Me.Label49, "Sets the color of the scale bar")
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label55.Location = New System.Drawing.Point(21, 79)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(89, 14)
        Me.Label55.TabIndex = 467
        Me.Label55.Text = "Length measure"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.CB_Mesure_Angle)
        Me.Panel8.Controls.Add(Me.Label56)
        Me.Panel8.Controls.Add(Me.NUD_Measure_Line)
        Me.Panel8.Controls.Add(Me.NUD_Measure_FontSize)
        Me.Panel8.Controls.Add(Me.Label58)
        Me.Panel8.Controls.Add(Me.Label69)
        Me.Panel8.Controls.Add(Me.Btn_Measure_Color)
        Me.Panel8.Location = New System.Drawing.Point(4, 86)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 62)
        Me.Panel8.TabIndex = 475
        '
        'CB_Mesure_Angle
        '
        Me.CB_Mesure_Angle.AutoSize = True
        Me.CB_Mesure_Angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Mesure_Angle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Mesure_Angle.Location = New System.Drawing.Point(130, 36)
        Me.CB_Mesure_Angle.Name = "CB_Mesure_Angle"
        Me.CB_Mesure_Angle.Size = New System.Drawing.Size(109, 19)
        Me.CB_Mesure_Angle.TabIndex = 534
        Me.CB_Mesure_Angle.Text = "Draw the angle"
        Me.ToolTip_Traitement.SetToolTip(Me.CB_Mesure_Angle, "Draw the angle")
        Me.CB_Mesure_Angle.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(191, 14)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(54, 14)
        Me.Label56.TabIndex = 478
        Me.Label56.Text = "Line size:"
        Me.ToolTip_Traitement.SetToolTip(Me.Label56, "Stes the scale font size.")
        '
        'NUD_Measure_Line
        '
        Me.NUD_Measure_Line.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Measure_Line.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Measure_Line.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Measure_Line.Location = New System.Drawing.Point(246, 10)
        Me.NUD_Measure_Line.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Measure_Line.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Measure_Line.Name = "NUD_Measure_Line"
        Me.NUD_Measure_Line.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Measure_Line.TabIndex = 477
        Me.NUD_Measure_Line.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Measure_Line.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_Measure_FontSize
        '
        Me.NUD_Measure_FontSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Measure_FontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Measure_FontSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Measure_FontSize.Location = New System.Drawing.Point(130, 10)
        Me.NUD_Measure_FontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Measure_FontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Measure_FontSize.Name = "NUD_Measure_FontSize"
        Me.NUD_Measure_FontSize.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Measure_FontSize.TabIndex = 475
        Me.NUD_Measure_FontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Measure_FontSize.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(74, 14)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(54, 14)
        Me.Label58.TabIndex = 476
        Me.Label58.Text = "font size:"
        Me.ToolTip_Traitement.SetToolTip(Me.Label58, "Stes the scale font size.")
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(5, 15)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 14)
        Me.Label69.TabIndex = 466
        Me.Label69.Text = "Color: "
        '
        'Btn_Measure_Color
        '
        Me.Btn_Measure_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Measure_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Measure_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Measure_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Measure_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Measure_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Measure_Color.Location = New System.Drawing.Point(47, 11)
        Me.Btn_Measure_Color.Name = "Btn_Measure_Color"
        Me.Btn_Measure_Color.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Measure_Color.TabIndex = 421
        Me.Btn_Measure_Color.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label39.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label39.Location = New System.Drawing.Point(0, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(308, 19)
        Me.Label39.TabIndex = 109
        Me.Label39.Text = "Plotting Options"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label50)
        Me.Panel3.Controls.Add(Me.NUD_ScaleBar_LineSize)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.NUD_ScaleBar_FontSize)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.Btn_ScaleBar_Color)
        Me.Panel3.Location = New System.Drawing.Point(4, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(299, 38)
        Me.Panel3.TabIndex = 473
        Me.ToolTip_Traitement.SetToolTip(Me.Panel3, "Scale Bar settings")
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(191, 14)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(54, 14)
        Me.Label50.TabIndex = 474
        Me.Label50.Text = "Line size:"
        Me.ToolTip_Traitement.SetToolTip(Me.Label50, "Stes the scale font size.")
        '
        'NUD_ScaleBar_LineSize
        '
        Me.NUD_ScaleBar_LineSize.BackColor = System.Drawing.Color.DodgerBlue
    End Sub

End Class

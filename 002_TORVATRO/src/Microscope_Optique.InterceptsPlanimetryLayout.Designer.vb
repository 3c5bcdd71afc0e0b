Partial Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 19)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Hardness"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Panel_Interceptes
        '
        Me.Panel_Interceptes.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Interceptes.Controls.Add(Me.ChKB_Intercepts_Manuel)
        Me.Panel_Interceptes.Controls.Add(Me.RdB_Intercepts_Heyn_Abrams)
        Me.Panel_Interceptes.Controls.Add(Me.Label15)
        Me.Panel_Interceptes.Controls.Add(Me.Label14)
        Me.Panel_Interceptes.Controls.Add(Me.NUD_Intercepts_Snyder_Nb_ligne)
        Me.Panel_Interceptes.Controls.Add(Me.RdB_Intercepts_Snyder_Graff)
        Me.Panel_Interceptes.Controls.Add(Me.RdB_Intercepts_Heyn)
        Me.Panel_Interceptes.Controls.Add(Me.RdB_Intercepts_Hillard)
        Me.Panel_Interceptes.Controls.Add(Me.RdB_Intercepts_Abrams)
        Me.Panel_Interceptes.Controls.Add(Me.ChKB_Intercepts_Snyder_45)
        Me.Panel_Interceptes.Controls.Add(Me.ChKB_Intercepts_Snyder_135)
        Me.Panel_Interceptes.Controls.Add(Me.ChKB_Intercepts_Snyder_Hori)
        Me.Panel_Interceptes.Controls.Add(Me.ChKB_Intercepts_Snyder_Verti)
        Me.Panel_Interceptes.Controls.Add(Me.Btn_Analyse_Image_Intercepts)
        Me.Panel_Interceptes.Controls.Add(Me.Label33)
        Me.Panel_Interceptes.Controls.Add(Me.NUD_Intercepts_Diameter)
        Me.Panel_Interceptes.Controls.Add(Me.Label36)
        Me.Panel_Interceptes.Controls.Add(Me.NUD_Intercepts_X_center)
        Me.Panel_Interceptes.Controls.Add(Me.NUD_Intercepts_Y_center)
        Me.Panel_Interceptes.Controls.Add(Me.Label57)
        Me.Panel_Interceptes.Controls.Add(Me.Label59)
        Me.Panel_Interceptes.Controls.Add(Me.Label87)
        Me.Panel_Interceptes.Controls.Add(Me.Label19)
        Me.Panel_Interceptes.Controls.Add(Me.Label75)
        Me.Panel_Interceptes.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Interceptes.Name = "Panel_Interceptes"
        Me.Panel_Interceptes.Size = New System.Drawing.Size(300, 228)
        Me.Panel_Interceptes.TabIndex = 391
        '
        'ChKB_Intercepts_Manuel
        '
        Me.ChKB_Intercepts_Manuel.AutoSize = True
        Me.ChKB_Intercepts_Manuel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKB_Intercepts_Manuel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChKB_Intercepts_Manuel.Location = New System.Drawing.Point(11, 204)
        Me.ChKB_Intercepts_Manuel.Name = "ChKB_Intercepts_Manuel"
        Me.ChKB_Intercepts_Manuel.Size = New System.Drawing.Size(115, 19)
        Me.ChKB_Intercepts_Manuel.TabIndex = 423
        Me.ChKB_Intercepts_Manuel.Text = "Manual pointing"
        Me.ChKB_Intercepts_Manuel.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(19, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(238, 15)
        Me.Label15.TabIndex = 420
        Me.Label15.Text = "_________________________________"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(20, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 15)
        Me.Label14.TabIndex = 419
        Me.Label14.Text = "# lines:"
        '
        'NUD_Intercepts_Snyder_Nb_ligne
        '
        Me.NUD_Intercepts_Snyder_Nb_ligne.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Intercepts_Snyder_Nb_ligne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Intercepts_Snyder_Nb_ligne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Intercepts_Snyder_Nb_ligne.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Intercepts_Snyder_Nb_ligne.Location = New System.Drawing.Point(68, 106)
        Me.NUD_Intercepts_Snyder_Nb_ligne.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Intercepts_Snyder_Nb_ligne.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Intercepts_Snyder_Nb_ligne.Name = "NUD_Intercepts_Snyder_Nb_ligne"
        Me.NUD_Intercepts_Snyder_Nb_ligne.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Intercepts_Snyder_Nb_ligne.TabIndex = 418
        Me.NUD_Intercepts_Snyder_Nb_ligne.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Intercepts_Snyder_Nb_ligne.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ChKB_Intercepts_Snyder_45
        '
        Me.ChKB_Intercepts_Snyder_45.AutoSize = True
        Me.ChKB_Intercepts_Snyder_45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKB_Intercepts_Snyder_45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChKB_Intercepts_Snyder_45.Location = New System.Drawing.Point(214, 81)
        Me.ChKB_Intercepts_Snyder_45.Name = "ChKB_Intercepts_Snyder_45"
        Me.ChKB_Intercepts_Snyder_45.Size = New System.Drawing.Size(45, 19)
        Me.ChKB_Intercepts_Snyder_45.TabIndex = 411
        Me.ChKB_Intercepts_Snyder_45.Text = "45°"
        Me.ChKB_Intercepts_Snyder_45.UseVisualStyleBackColor = True
        '
        'ChKB_Intercepts_Snyder_135
        '
        Me.ChKB_Intercepts_Snyder_135.AutoSize = True
        Me.ChKB_Intercepts_Snyder_135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKB_Intercepts_Snyder_135.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChKB_Intercepts_Snyder_135.Location = New System.Drawing.Point(214, 109)
        Me.ChKB_Intercepts_Snyder_135.Name = "ChKB_Intercepts_Snyder_135"
        Me.ChKB_Intercepts_Snyder_135.Size = New System.Drawing.Size(52, 19)
        Me.ChKB_Intercepts_Snyder_135.TabIndex = 410
        Me.ChKB_Intercepts_Snyder_135.Text = "135°"
        Me.ChKB_Intercepts_Snyder_135.UseVisualStyleBackColor = True
        '
        'ChKB_Intercepts_Snyder_Hori
        '
        Me.ChKB_Intercepts_Snyder_Hori.AutoSize = True
        Me.ChKB_Intercepts_Snyder_Hori.Checked = True
        Me.ChKB_Intercepts_Snyder_Hori.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChKB_Intercepts_Snyder_Hori.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKB_Intercepts_Snyder_Hori.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChKB_Intercepts_Snyder_Hori.Location = New System.Drawing.Point(154, 81)
        Me.ChKB_Intercepts_Snyder_Hori.Name = "ChKB_Intercepts_Snyder_Hori"
        Me.ChKB_Intercepts_Snyder_Hori.Size = New System.Drawing.Size(52, 19)
        Me.ChKB_Intercepts_Snyder_Hori.TabIndex = 409
        Me.ChKB_Intercepts_Snyder_Hori.Text = "Hori."
        Me.ChKB_Intercepts_Snyder_Hori.UseVisualStyleBackColor = True
        '
        'ChKB_Intercepts_Snyder_Verti
        '
        Me.ChKB_Intercepts_Snyder_Verti.AutoSize = True
        Me.ChKB_Intercepts_Snyder_Verti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKB_Intercepts_Snyder_Verti.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChKB_Intercepts_Snyder_Verti.Location = New System.Drawing.Point(153, 110)
        Me.ChKB_Intercepts_Snyder_Verti.Name = "ChKB_Intercepts_Snyder_Verti"
        Me.ChKB_Intercepts_Snyder_Verti.Size = New System.Drawing.Size(50, 19)
        Me.ChKB_Intercepts_Snyder_Verti.TabIndex = 408
        Me.ChKB_Intercepts_Snyder_Verti.Text = "Vert."
        Me.ChKB_Intercepts_Snyder_Verti.UseVisualStyleBackColor = True
        '
        'Btn_Analyse_Image_Intercepts
        '
        Me.Btn_Analyse_Image_Intercepts.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Analyse_Image_Intercepts.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Analyse_Image_Intercepts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Analyse_Image_Intercepts.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Analyse_Image_Intercepts.FlatAppearance.BorderSize = 0
        Me.Btn_Analyse_Image_Intercepts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Analyse_Image_Intercepts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Analyse_Image_Intercepts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Analyse_Image_Intercepts.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Analyse_Image_Intercepts.Name = "Btn_Analyse_Image_Intercepts"
        Me.Btn_Analyse_Image_Intercepts.Size = New System.Drawing.Size(24, 209)
        Me.Btn_Analyse_Image_Intercepts.TabIndex = 407
        Me.Btn_Analyse_Image_Intercepts.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label33.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(300, 19)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Intercepts"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Intercepts_Diameter
        '
        Me.NUD_Intercepts_Diameter.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Intercepts_Diameter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Intercepts_Diameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Intercepts_Diameter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Intercepts_Diameter.Location = New System.Drawing.Point(188, 144)
        Me.NUD_Intercepts_Diameter.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Intercepts_Diameter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Intercepts_Diameter.Name = "NUD_Intercepts_Diameter"
        Me.NUD_Intercepts_Diameter.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Intercepts_Diameter.TabIndex = 380
        Me.NUD_Intercepts_Diameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Intercepts_Diameter.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(8, 145)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(107, 15)
        Me.Label36.TabIndex = 367
        Me.Label36.Text = "Size and  location:"
        '
        'NUD_Intercepts_X_center
        '
        Me.NUD_Intercepts_X_center.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Intercepts_X_center.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Intercepts_X_center.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Intercepts_X_center.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Intercepts_X_center.Location = New System.Drawing.Point(70, 170)
        Me.NUD_Intercepts_X_center.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Intercepts_X_center.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Intercepts_X_center.Name = "NUD_Intercepts_X_center"
        Me.NUD_Intercepts_X_center.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Intercepts_X_center.TabIndex = 378
        Me.NUD_Intercepts_X_center.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Intercepts_X_center.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_Intercepts_Y_center
        '
        Me.NUD_Intercepts_Y_center.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Intercepts_Y_center.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Intercepts_Y_center.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Intercepts_Y_center.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Intercepts_Y_center.Location = New System.Drawing.Point(188, 170)
        Me.NUD_Intercepts_Y_center.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Intercepts_Y_center.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Intercepts_Y_center.Name = "NUD_Intercepts_Y_center"
        Me.NUD_Intercepts_Y_center.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Intercepts_Y_center.TabIndex = 377
        Me.NUD_Intercepts_Y_center.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Intercepts_Y_center.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(147, 172)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(38, 14)
        Me.Label57.TabIndex = 375
        Me.Label57.Text = "Y loc.:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(143, 146)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(40, 14)
        Me.Label59.TabIndex = 374
        Me.Label59.Text = "Diam.:"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label87.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label87.Location = New System.Drawing.Point(22, 172)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(44, 14)
        Me.Label87.TabIndex = 373
        Me.Label87.Text = "X loca.:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(19, 121)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(238, 15)
        Me.Label19.TabIndex = 421
        Me.Label19.Text = "_________________________________"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label75.Location = New System.Drawing.Point(18, 184)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(238, 15)
        Me.Label75.TabIndex = 422
        Me.Label75.Text = "_________________________________"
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
        'Btn_Analyse_Image_Planimetrie
        '
        Me.Btn_Analyse_Image_Planimetrie.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Analyse_Image_Planimetrie.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Analyse_Image_Planimetrie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Analyse_Image_Planimetrie.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Analyse_Image_Planimetrie.FlatAppearance.BorderSize = 0
        Me.Btn_Analyse_Image_Planimetrie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Analyse_Image_Planimetrie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Analyse_Image_Planimetrie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Analyse_Image_Planimetrie.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Analyse_Image_Planimetrie.Name = "Btn_Analyse_Image_Planimetrie"
        Me.Btn_Analyse_Image_Planimetrie.Size = New System.Drawing.Size(24, 128)
        Me.Btn_Analyse_Image_Planimetrie.TabIndex = 408
        Me.Btn_Analyse_Image_Planimetrie.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(300, 19)
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "Planimetry"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(143, 85)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(38, 14)
        Me.Label52.TabIndex = 337
        Me.Label52.Text = "Y loc.:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(141, 57)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 14)
        Me.Label54.TabIndex = 375
        Me.Label54.Text = "Diam.:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(28, 85)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(38, 14)
        Me.Label61.TabIndex = 371
        Me.Label61.Text = "X loc.:"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(55, 113)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(129, 15)
        Me.Label62.TabIndex = 368
        Me.Label62.Text = "Exclude grains size < :"
        '
        'Panel_Results_Planimetrie
        '
        Me.Panel_Results_Planimetrie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Results_Planimetrie.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_Results_Planimetrie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Results_Planimetrie.Controls.Add(Me.CB_Black_Correction)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Btn_Planimetry_Export_Grain_List)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Btn_Planimetry_Add_Report)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Label133)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Panel14)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Label103)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Chart_Histo)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Label113)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Panel13)
        Me.Panel_Results_Planimetrie.Location = New System.Drawing.Point(3, 261)
        Me.Panel_Results_Planimetrie.Name = "Panel_Results_Planimetrie"
        Me.Panel_Results_Planimetrie.Size = New System.Drawing.Size(311, 321)
        Me.Panel_Results_Planimetrie.TabIndex = 431
        '
        'CB_Black_Correction
        '
        Me.CB_Black_Correction.AutoSize = True
        Me.CB_Black_Correction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Black_Correction.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Black_Correction.Location = New System.Drawing.Point(842, 287)
        Me.CB_Black_Correction.Name = "CB_Black_Correction"
        Me.CB_Black_Correction.Size = New System.Drawing.Size(74, 19)
        Me.CB_Black_Correction.TabIndex = 501
        Me.CB_Black_Correction.Text = "min/max"
        Me.CB_Black_Correction.UseVisualStyleBackColor = True
        Me.CB_Black_Correction.Visible = False
        '
        'Btn_Planimetry_Export_Grain_List
        '
        Me.Btn_Planimetry_Export_Grain_List.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Planimetry_Export_Grain_List.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Planimetry_Export_Grain_List.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Planimetry_Export_Grain_List.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Planimetry_Export_Grain_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Planimetry_Export_Grain_List.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Planimetry_Export_Grain_List.Location = New System.Drawing.Point(506, 268)
        Me.Btn_Planimetry_Export_Grain_List.Name = "Btn_Planimetry_Export_Grain_List"
        Me.Btn_Planimetry_Export_Grain_List.Size = New System.Drawing.Size(159, 38)
        Me.Btn_Planimetry_Export_Grain_List.TabIndex = 496
        Me.Btn_Planimetry_Export_Grain_List.Text = "Export Grain list"
        Me.Btn_Planimetry_Export_Grain_List.UseVisualStyleBackColor = False
        '
        'Btn_Planimetry_Add_Report
        '
        Me.Btn_Planimetry_Add_Report.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Planimetry_Add_Report.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Planimetry_Add_Report.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Planimetry_Add_Report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Planimetry_Add_Report.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Planimetry_Add_Report.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Planimetry_Add_Report.Location = New System.Drawing.Point(671, 268)
        Me.Btn_Planimetry_Add_Report.Name = "Btn_Planimetry_Add_Report"
        Me.Btn_Planimetry_Add_Report.Size = New System.Drawing.Size(159, 38)
        Me.Btn_Planimetry_Add_Report.TabIndex = 495
        Me.Btn_Planimetry_Add_Report.Text = "Add to report"
        Me.Btn_Planimetry_Add_Report.UseVisualStyleBackColor = False
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label133.Location = New System.Drawing.Point(515, 31)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(96, 15)
        Me.Label133.TabIndex = 494
        Me.Label133.Text = "Surface analysis"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label73)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Eqca)
        Me.Panel14.Controls.Add(Me.Label115)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Indice_G)
        Me.Panel14.Controls.Add(Me.Label134)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Average_Gr)
        Me.Panel14.Controls.Add(Me.Label114)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Equi_Surf)
        Me.Panel14.Controls.Add(Me.Label118)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Max_Gr)
        Me.Panel14.Controls.Add(Me.Label124)
        Me.Panel14.Controls.Add(Me.Label125)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_ecart_type)
        Me.Panel14.Controls.Add(Me.Label127)
        Me.Panel14.Controls.Add(Me.Label128)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Min_Gr)
        Me.Panel14.Controls.Add(Me.Label130)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Mean_Gr_Surf)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Nb_Grains)
        Me.Panel14.Location = New System.Drawing.Point(506, 40)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(324, 222)
        Me.Panel14.TabIndex = 493
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label73.Location = New System.Drawing.Point(33, 127)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(135, 15)
        Me.Label73.TabIndex = 500
        Me.Label73.Text = "Grain Diameter (EqCA):"
        '
        'Lbl_Surface_Eqca
        '
        Me.Lbl_Surface_Eqca.AutoSize = True
        Me.Lbl_Surface_Eqca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Eqca.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Eqca.Location = New System.Drawing.Point(171, 126)
        Me.Lbl_Surface_Eqca.Name = "Lbl_Surface_Eqca"
        Me.Lbl_Surface_Eqca.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Eqca.TabIndex = 499
        Me.Lbl_Surface_Eqca.Text = "whole image"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label115.Location = New System.Drawing.Point(113, 194)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(55, 15)
        Me.Label115.TabIndex = 498
        Me.Label115.Text = "G indice:"
        '
        'Lbl_Surface_Indice_G
        '
        Me.Lbl_Surface_Indice_G.AutoSize = True
        Me.Lbl_Surface_Indice_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Indice_G.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Indice_G.Location = New System.Drawing.Point(171, 194)
        Me.Lbl_Surface_Indice_G.Name = "Lbl_Surface_Indice_G"
        Me.Lbl_Surface_Indice_G.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Indice_G.TabIndex = 497
        Me.Lbl_Surface_Indice_G.Text = "whole image"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label134.Location = New System.Drawing.Point(29, 173)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(139, 15)
        Me.Label134.TabIndex = 496
        Me.Label134.Text = "Average Grain diameter:"
        '
        'Lbl_Surface_Average_Gr
        '
        Me.Lbl_Surface_Average_Gr.AutoSize = True
        Me.Lbl_Surface_Average_Gr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Average_Gr.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Average_Gr.Location = New System.Drawing.Point(171, 172)
        Me.Lbl_Surface_Average_Gr.Name = "Lbl_Surface_Average_Gr"
        Me.Lbl_Surface_Average_Gr.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Average_Gr.TabIndex = 495
        Me.Lbl_Surface_Average_Gr.Text = "whole image"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label114.Location = New System.Drawing.Point(16, 150)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(152, 15)
        Me.Label114.TabIndex = 494
        Me.Label114.Text = "Equivalent Grain diameter:"
        '
        'Lbl_Surface_Equi_Surf
        '
        Me.Lbl_Surface_Equi_Surf.AutoSize = True
        Me.Lbl_Surface_Equi_Surf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Equi_Surf.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Equi_Surf.Location = New System.Drawing.Point(171, 149)
        Me.Lbl_Surface_Equi_Surf.Name = "Lbl_Surface_Equi_Surf"
        Me.Lbl_Surface_Equi_Surf.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Equi_Surf.TabIndex = 493
        Me.Lbl_Surface_Equi_Surf.Text = "whole image"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label118.Location = New System.Drawing.Point(21, -16)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(65, 15)
        Me.Label118.TabIndex = 492
        Me.Label118.Text = "Planimetry"
        '
        'Lbl_Surface_Max_Gr
        '
        Me.Lbl_Surface_Max_Gr.AutoSize = True
        Me.Lbl_Surface_Max_Gr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Max_Gr.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Max_Gr.Location = New System.Drawing.Point(171, 80)
        Me.Lbl_Surface_Max_Gr.Name = "Lbl_Surface_Max_Gr"
        Me.Lbl_Surface_Max_Gr.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Max_Gr.TabIndex = 464
        Me.Lbl_Surface_Max_Gr.Text = "whole image"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label124.Location = New System.Drawing.Point(56, 104)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(112, 15)
        Me.Label124.TabIndex = 466
        Me.Label124.Text = "Standard deviation:"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label125.Location = New System.Drawing.Point(60, 81)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(108, 15)
        Me.Label125.TabIndex = 368
        Me.Label125.Text = "Max grain surface:"
        '
        'Lbl_Surface_ecart_type
        '
        Me.Lbl_Surface_ecart_type.AutoSize = True
        Me.Lbl_Surface_ecart_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_ecart_type.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_ecart_type.Location = New System.Drawing.Point(171, 103)
        Me.Lbl_Surface_ecart_type.Name = "Lbl_Surface_ecart_type"
        Me.Lbl_Surface_ecart_type.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_ecart_type.TabIndex = 465
        Me.Lbl_Surface_ecart_type.Text = "whole image"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label127.Location = New System.Drawing.Point(50, 35)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(118, 15)
        Me.Label127.TabIndex = 458
        Me.Label127.Text = "Mean Grain surface:"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label128.Location = New System.Drawing.Point(58, 58)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(110, 15)
        Me.Label128.TabIndex = 459
        Me.Label128.Text = "Min. Grain surface:"
        '
        'Lbl_Surface_Min_Gr
        '
        Me.Lbl_Surface_Min_Gr.AutoSize = True
        Me.Lbl_Surface_Min_Gr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Min_Gr.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Min_Gr.Location = New System.Drawing.Point(171, 57)
        Me.Lbl_Surface_Min_Gr.Name = "Lbl_Surface_Min_Gr"
        Me.Lbl_Surface_Min_Gr.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Min_Gr.TabIndex = 463
        Me.Lbl_Surface_Min_Gr.Text = "whole image"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label130.Location = New System.Drawing.Point(63, 12)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(105, 15)
        Me.Label130.TabIndex = 460
        Me.Label130.Text = "Number of grains:"
        '
        'Lbl_Surface_Mean_Gr_Surf
        '
        Me.Lbl_Surface_Mean_Gr_Surf.AutoSize = True
        Me.Lbl_Surface_Mean_Gr_Surf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Mean_Gr_Surf.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Mean_Gr_Surf.Location = New System.Drawing.Point(171, 34)
        Me.Lbl_Surface_Mean_Gr_Surf.Name = "Lbl_Surface_Mean_Gr_Surf"
        Me.Lbl_Surface_Mean_Gr_Surf.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Mean_Gr_Surf.TabIndex = 462
        Me.Lbl_Surface_Mean_Gr_Surf.Text = "whole image"
        '
        'Lbl_Surface_Nb_Grains
        '
        Me.Lbl_Surface_Nb_Grains.AutoSize = True
        Me.Lbl_Surface_Nb_Grains.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Nb_Grains.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Nb_Grains.Location = New System.Drawing.Point(171, 12)
        Me.Lbl_Surface_Nb_Grains.Name = "Lbl_Surface_Nb_Grains"
        Me.Lbl_Surface_Nb_Grains.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Nb_Grains.TabIndex = 461
        Me.Lbl_Surface_Nb_Grains.Text = "whole image"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label103.Location = New System.Drawing.Point(851, 30)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(65, 15)
        Me.Label103.TabIndex = 492
        Me.Label103.Text = "Planimetry"
        '
        'Chart_Histo
        '
        Me.Chart_Histo.BackColor = System.Drawing.Color.Transparent
        Me.Chart_Histo.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea6.AxisX.IsLabelAutoFit = False
        ChartArea6.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea6.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea6.AxisX.LineColor = System.Drawing.Color.White
        ChartArea6.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea6.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea6.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea6.AxisY.IsLabelAutoFit = False
        ChartArea6.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea6.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea6.AxisY.LabelStyle.Format = "0"
        ChartArea6.AxisY.LineColor = System.Drawing.Color.White
        ChartArea6.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea6.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea6.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea6.BackColor = System.Drawing.Color.Transparent
        ChartArea6.BorderColor = System.Drawing.Color.White
        ChartArea6.Name = "ChartArea1"
        Me.Chart_Histo.ChartAreas.Add(ChartArea6)
        Me.Chart_Histo.Location = New System.Drawing.Point(7, 27)
        Me.Chart_Histo.Name = "Chart_Histo"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series6.MarkerBorderColor = System.Drawing.Color.GreenYellow
        Series6.MarkerColor = System.Drawing.Color.GreenYellow
        Series6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series6.Name = "Series1"
        Me.Chart_Histo.Series.Add(Series6)
        Me.Chart_Histo.Size = New System.Drawing.Size(488, 278)
        Me.Chart_Histo.TabIndex = 457
        Me.Chart_Histo.Text = "Chart1"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label113.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label113.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label113.Location = New System.Drawing.Point(0, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(309, 19)
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "Planimetry"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label126)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_indice_G)
        Me.Panel13.Controls.Add(Me.Label104)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Grain_Average)
        Me.Panel13.Controls.Add(Me.Label102)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Grain_Size)
        Me.Panel13.Controls.Add(Me.Label116)
        Me.Panel13.Controls.Add(Me.Label117)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Grain_Equi)
        Me.Panel13.Controls.Add(Me.Label86)
        Me.Panel13.Controls.Add(Me.Label93)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Selected_Surface)
        Me.Panel13.Controls.Add(Me.Label101)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Nb_Grains)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Selected_Area)
        Me.Panel13.Location = New System.Drawing.Point(839, 40)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(312, 222)
        Me.Panel13.TabIndex = 481
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label126.Location = New System.Drawing.Point(115, 145)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(55, 15)
        Me.Label126.TabIndex = 496
        Me.Label126.Text = "G indice:"
        '
        'Lbl_Planimetrie_indice_G
        '
        Me.Lbl_Planimetrie_indice_G.AutoSize = True
        Me.Lbl_Planimetrie_indice_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_indice_G.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_indice_G.Location = New System.Drawing.Point(176, 145)
        Me.Lbl_Planimetrie_indice_G.Name = "Lbl_Planimetrie_indice_G"
        Me.Lbl_Planimetrie_indice_G.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_indice_G.TabIndex = 495
        Me.Lbl_Planimetrie_indice_G.Text = "whole image"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label104.Location = New System.Drawing.Point(31, 123)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(139, 15)
        Me.Label104.TabIndex = 494
        Me.Label104.Text = "Average Grain diameter:"
        '
        'Lbl_Planimetrie_Grain_Average
        '
        Me.Lbl_Planimetrie_Grain_Average.AutoSize = True
        Me.Lbl_Planimetrie_Grain_Average.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Grain_Average.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Grain_Average.Location = New System.Drawing.Point(176, 122)
        Me.Lbl_Planimetrie_Grain_Average.Name = "Lbl_Planimetrie_Grain_Average"
        Me.Lbl_Planimetrie_Grain_Average.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Grain_Average.TabIndex = 493
        Me.Lbl_Planimetrie_Grain_Average.Text = "whole image"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label102.Location = New System.Drawing.Point(21, -16)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(65, 15)
        Me.Label102.TabIndex = 492
        Me.Label102.Text = "Planimetry"
        '
        'Lbl_Planimetrie_Grain_Size
        '
        Me.Lbl_Planimetrie_Grain_Size.AutoSize = True
        Me.Lbl_Planimetrie_Grain_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Grain_Size.ForeColor = System.Drawing.Color.GreenYellow
    End Sub


End Class

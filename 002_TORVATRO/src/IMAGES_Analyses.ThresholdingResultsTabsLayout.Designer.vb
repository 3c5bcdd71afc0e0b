Partial Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Panel_Seuillage.Controls.Add(Label44)
        Panel_Seuillage.Controls.Add(NUD_Sauvola_Radius)
        Panel_Seuillage.Controls.Add(Label42)
        Panel_Seuillage.Controls.Add(Label43)
        Panel_Seuillage.Controls.Add(NUD_Sauvola_K)
        Panel_Seuillage.Controls.Add(NUD_Sauvola_R)
        Panel_Seuillage.Controls.Add(Label10)
        Panel_Seuillage.Controls.Add(Label11)
        Panel_Seuillage.Controls.Add(NUD_Niblack_K)
        Panel_Seuillage.Controls.Add(NUD_Niblack_C)
        Panel_Seuillage.Controls.Add(Label5)
        Panel_Seuillage.Controls.Add(Label3)
        Panel_Seuillage.Controls.Add(NUD_Bradlye_Size)
        Panel_Seuillage.Controls.Add(NUD_Bradley_Diff)
        Panel_Seuillage.Controls.Add(RdB_Seuillage_BradleyLocal)
        Panel_Seuillage.Controls.Add(RdB_Seuillage_Niblack)
        Panel_Seuillage.Controls.Add(Label78)
        Panel_Seuillage.Controls.Add(NUD_Binarisation_Threshold)
        Panel_Seuillage.Controls.Add(RdB_Seuillage_Otsu)
        Panel_Seuillage.Controls.Add(RdB_Seuillage_Sauvola)
        Panel_Seuillage.Controls.Add(RdB_Seuillage_SIS)
        Panel_Seuillage.Controls.Add(RdB_Seuillage)
        Panel_Seuillage.Controls.Add(Btn_Apply_Seuillage)
        Panel_Seuillage.Controls.Add(Label41)
        Panel_Seuillage.Location = New System.Drawing.Point(3, 264)
        Panel_Seuillage.Name = "Panel_Seuillage"
        Panel_Seuillage.Size = New System.Drawing.Size(300, 200)
        Panel_Seuillage.TabIndex = 391
        '
        'NUD_Binarisation_Threshold_Sup
        '
        NUD_Binarisation_Threshold_Sup.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Binarisation_Threshold_Sup.DecimalPlaces = 1
        NUD_Binarisation_Threshold_Sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Binarisation_Threshold_Sup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Binarisation_Threshold_Sup.Location = New System.Drawing.Point(175, 51)
        NUD_Binarisation_Threshold_Sup.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Binarisation_Threshold_Sup.Name = "NUD_Binarisation_Threshold_Sup"
        NUD_Binarisation_Threshold_Sup.Size = New System.Drawing.Size(92, 20)
        NUD_Binarisation_Threshold_Sup.TabIndex = 424
        NUD_Binarisation_Threshold_Sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Binarisation_Threshold_Sup, "used in case of upper/lower thresholding")
        NUD_Binarisation_Threshold_Sup.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Label44.Location = New System.Drawing.Point(152, 177)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(49, 15)
        Label44.TabIndex = 423
        Label44.Text = "Radius:"
        '
        'NUD_Sauvola_Radius
        '
        NUD_Sauvola_Radius.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Sauvola_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Sauvola_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Sauvola_Radius.Location = New System.Drawing.Point(205, 174)
        NUD_Sauvola_Radius.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Sauvola_Radius.Name = "NUD_Sauvola_Radius"
        NUD_Sauvola_Radius.Size = New System.Drawing.Size(61, 20)
        NUD_Sauvola_Radius.TabIndex = 422
        NUD_Sauvola_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Sauvola_Radius, "Radius in Sauvola's method" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value 15")
        NUD_Sauvola_Radius.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Label42.Location = New System.Drawing.Point(88, 153)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(17, 14)
        Label42.TabIndex = 421
        Label42.Text = "R:"
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Label43.Location = New System.Drawing.Point(184, 153)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(17, 14)
        Label43.TabIndex = 420
        Label43.Text = "K:"
        '
        'NUD_Sauvola_K
        '
        NUD_Sauvola_K.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Sauvola_K.DecimalPlaces = 2
        NUD_Sauvola_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Sauvola_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Sauvola_K.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Sauvola_K.Location = New System.Drawing.Point(205, 150)
        NUD_Sauvola_K.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Sauvola_K.Name = "NUD_Sauvola_K"
        NUD_Sauvola_K.Size = New System.Drawing.Size(61, 20)
        NUD_Sauvola_K.TabIndex = 419
        NUD_Sauvola_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Sauvola_K, "User definied parameter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value 0.2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "usual r" &
        "ange : 0.2 to 0.5")
        NUD_Sauvola_K.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'NUD_Sauvola_R
        '
        NUD_Sauvola_R.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Sauvola_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Sauvola_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Sauvola_R.Location = New System.Drawing.Point(108, 150)
        NUD_Sauvola_R.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Sauvola_R.Name = "NUD_Sauvola_R"
        NUD_Sauvola_R.Size = New System.Drawing.Size(59, 20)
        NUD_Sauvola_R.TabIndex = 418
        NUD_Sauvola_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Sauvola_R, "Sets the dynamic range of the standard deviation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value : 128")
        NUD_Sauvola_R.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Font = New System.Drawing.Font("Candara", 9.0!)
        Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Label10.Location = New System.Drawing.Point(88, 102)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(17, 14)
        Label10.TabIndex = 417
        Label10.Text = "C:"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Label11.Location = New System.Drawing.Point(184, 102)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(17, 14)
        Label11.TabIndex = 416
        Label11.Text = "K:"
        '
        'NUD_Niblack_K
        '
        NUD_Niblack_K.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Niblack_K.DecimalPlaces = 2
        NUD_Niblack_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Niblack_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Niblack_K.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Niblack_K.Location = New System.Drawing.Point(205, 99)
        NUD_Niblack_K.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Niblack_K.Name = "NUD_Niblack_K"
        NUD_Niblack_K.Size = New System.Drawing.Size(61, 20)
        NUD_Niblack_K.TabIndex = 415
        NUD_Niblack_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Niblack_K, "User definied parameter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value 0.2")
        NUD_Niblack_K.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'NUD_Niblack_C
        '
        NUD_Niblack_C.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Niblack_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Niblack_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Niblack_C.Location = New System.Drawing.Point(108, 99)
        NUD_Niblack_C.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Niblack_C.Name = "NUD_Niblack_C"
        NUD_Niblack_C.Size = New System.Drawing.Size(59, 20)
        NUD_Niblack_C.TabIndex = 414
        NUD_Niblack_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Niblack_C, "Sets the mean offset." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value : 0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Range 0 to 255")
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Label5.Location = New System.Drawing.Point(77, 128)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(28, 14)
        Label5.TabIndex = 413
        Label5.Text = "Diff:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Label3.Location = New System.Drawing.Point(171, 128)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(30, 14)
        Label3.TabIndex = 412
        Label3.Text = "Size:"
        '
        'NUD_Bradlye_Size
        '
        NUD_Bradlye_Size.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Bradlye_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Bradlye_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Bradlye_Size.Location = New System.Drawing.Point(205, 125)
        NUD_Bradlye_Size.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Bradlye_Size.Name = "NUD_Bradlye_Size"
        NUD_Bradlye_Size.Size = New System.Drawing.Size(61, 20)
        NUD_Bradlye_Size.TabIndex = 409
        NUD_Bradlye_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Bradlye_Size, "Size used to evaluate the mean value," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Th default value is 41, it sh" &
        "ould be odd.")
        NUD_Bradlye_Size.Value = New Decimal(New Integer() {41, 0, 0, 0})
        '
        'NUD_Bradley_Diff
        '
        NUD_Bradley_Diff.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Bradley_Diff.DecimalPlaces = 2
        NUD_Bradley_Diff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Bradley_Diff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Bradley_Diff.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_Bradley_Diff.Location = New System.Drawing.Point(108, 125)
        NUD_Bradley_Diff.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Bradley_Diff.Name = "NUD_Bradley_Diff"
        NUD_Bradley_Diff.Size = New System.Drawing.Size(59, 20)
        NUD_Bradley_Diff.TabIndex = 408
        NUD_Bradley_Diff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Bradley_Diff, "Brigthness difference limit between 2 pixels." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value : 0.15")
        NUD_Bradley_Diff.Value = New Decimal(New Integer() {15, 0, 0, 131072})
        '
        'RdB_Seuillage_BradleyLocal
        '
        RdB_Seuillage_BradleyLocal.AutoSize = True
        RdB_Seuillage_BradleyLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RdB_Seuillage_BradleyLocal.ForeColor = System.Drawing.Color.DodgerBlue
        RdB_Seuillage_BradleyLocal.Location = New System.Drawing.Point(9, 124)
        RdB_Seuillage_BradleyLocal.Name = "RdB_Seuillage_BradleyLocal"
        RdB_Seuillage_BradleyLocal.Size = New System.Drawing.Size(66, 19)
        RdB_Seuillage_BradleyLocal.TabIndex = 406
        RdB_Seuillage_BradleyLocal.Text = "Bradley"
        ToolTip_Traitement.SetToolTip(RdB_Seuillage_BradleyLocal, "Performs aa adaptative thresholding according to Bradley's work.")
        RdB_Seuillage_BradleyLocal.UseMnemonic = False
        RdB_Seuillage_BradleyLocal.UseVisualStyleBackColor = True
        '
        'RdB_Seuillage_Niblack
        '
        RdB_Seuillage_Niblack.AutoSize = True
        RdB_Seuillage_Niblack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RdB_Seuillage_Niblack.ForeColor = System.Drawing.Color.DodgerBlue
        RdB_Seuillage_Niblack.Location = New System.Drawing.Point(9, 100)
        RdB_Seuillage_Niblack.Name = "RdB_Seuillage_Niblack"
        RdB_Seuillage_Niblack.Size = New System.Drawing.Size(66, 19)
        RdB_Seuillage_Niblack.TabIndex = 405
        RdB_Seuillage_Niblack.Text = "Niblack"
        ToolTip_Traitement.SetToolTip(RdB_Seuillage_Niblack, "performs a local thresholding according to Niblack's work.")
        RdB_Seuillage_Niblack.UseMnemonic = False
        RdB_Seuillage_Niblack.UseVisualStyleBackColor = True
        '
        'NUD_Binarisation_Threshold
        '
        NUD_Binarisation_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Binarisation_Threshold.DecimalPlaces = 1
        NUD_Binarisation_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Binarisation_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Binarisation_Threshold.Location = New System.Drawing.Point(175, 27)
        NUD_Binarisation_Threshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        NUD_Binarisation_Threshold.Name = "NUD_Binarisation_Threshold"
        NUD_Binarisation_Threshold.Size = New System.Drawing.Size(92, 20)
        NUD_Binarisation_Threshold.TabIndex = 403
        NUD_Binarisation_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Binarisation_Threshold, "Above this value, the pixel is white below it is black")
        NUD_Binarisation_Threshold.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'RdB_Seuillage_Otsu
        '
        RdB_Seuillage_Otsu.AutoSize = True
        RdB_Seuillage_Otsu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RdB_Seuillage_Otsu.ForeColor = System.Drawing.Color.DodgerBlue
        RdB_Seuillage_Otsu.Location = New System.Drawing.Point(9, 76)
        RdB_Seuillage_Otsu.Name = "RdB_Seuillage_Otsu"
        RdB_Seuillage_Otsu.Size = New System.Drawing.Size(50, 19)
        RdB_Seuillage_Otsu.TabIndex = 402
        RdB_Seuillage_Otsu.Text = "Otsu"
        ToolTip_Traitement.SetToolTip(RdB_Seuillage_Otsu, "Performs a thresholding according to Otsu's work." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The threshold value is an outpu" &
        "t. ")
        RdB_Seuillage_Otsu.UseVisualStyleBackColor = True
        '
        'RdB_Seuillage_Sauvola
        '
        RdB_Seuillage_Sauvola.AutoSize = True
        RdB_Seuillage_Sauvola.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RdB_Seuillage_Sauvola.ForeColor = System.Drawing.Color.DodgerBlue
        RdB_Seuillage_Sauvola.Location = New System.Drawing.Point(9, 148)
        RdB_Seuillage_Sauvola.Name = "RdB_Seuillage_Sauvola"
        RdB_Seuillage_Sauvola.Size = New System.Drawing.Size(69, 19)
        RdB_Seuillage_Sauvola.TabIndex = 401
        RdB_Seuillage_Sauvola.Text = "Sauvola"
        ToolTip_Traitement.SetToolTip(RdB_Seuillage_Sauvola, "Performs thresholding according to Sauvola's work." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It is a local thresholding.")
        RdB_Seuillage_Sauvola.UseVisualStyleBackColor = True
        '
        'RdB_Seuillage_SIS
        '
        RdB_Seuillage_SIS.AutoSize = True
        RdB_Seuillage_SIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RdB_Seuillage_SIS.ForeColor = System.Drawing.Color.DodgerBlue
        RdB_Seuillage_SIS.Location = New System.Drawing.Point(9, 52)
        RdB_Seuillage_SIS.Name = "RdB_Seuillage_SIS"
        RdB_Seuillage_SIS.Size = New System.Drawing.Size(102, 19)
        RdB_Seuillage_SIS.TabIndex = 400
        RdB_Seuillage_SIS.Text = "Upper / Lower"
        ToolTip_Traitement.SetToolTip(RdB_Seuillage_SIS, "Performs a cumulatif thresholding.")
        RdB_Seuillage_SIS.UseVisualStyleBackColor = True
        '
        'RdB_Seuillage
        '
        RdB_Seuillage.AutoSize = True
        RdB_Seuillage.Checked = True
        RdB_Seuillage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RdB_Seuillage.ForeColor = System.Drawing.Color.DodgerBlue
        RdB_Seuillage.Location = New System.Drawing.Point(9, 28)
        RdB_Seuillage.Name = "RdB_Seuillage"
        RdB_Seuillage.Size = New System.Drawing.Size(64, 19)
        RdB_Seuillage.TabIndex = 399
        RdB_Seuillage.TabStop = True
        RdB_Seuillage.Text = "Simple"
        ToolTip_Traitement.SetToolTip(RdB_Seuillage, "Performs a simple thresholding using the entered value")
        RdB_Seuillage.UseVisualStyleBackColor = True
        '
        'Btn_Apply_Seuillage
        '
        Btn_Apply_Seuillage.BackColor = System.Drawing.Color.DodgerBlue
        Btn_Apply_Seuillage.BackgroundImage = My.Resources.Resources.play3_ghost
        Btn_Apply_Seuillage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Btn_Apply_Seuillage.Dock = System.Windows.Forms.DockStyle.Right
        Btn_Apply_Seuillage.FlatAppearance.BorderSize = 0
        Btn_Apply_Seuillage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Apply_Seuillage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Apply_Seuillage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Apply_Seuillage.Location = New System.Drawing.Point(276, 19)
        Btn_Apply_Seuillage.Name = "Btn_Apply_Seuillage"
        Btn_Apply_Seuillage.Size = New System.Drawing.Size(24, 181)
        Btn_Apply_Seuillage.TabIndex = 308
        ToolTip_Traitement.SetToolTip(Btn_Apply_Seuillage, "Apply  thresholding to the current  image")
        Btn_Apply_Seuillage.UseVisualStyleBackColor = False
        '
        'TAB_Analyses
        '
        TAB_Analyses.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Analyses.Controls.Add(Panel_Durete)
        TAB_Analyses.Controls.Add(Panel_Interceptes)
        TAB_Analyses.Controls.Add(Panel_Images_Comparaison)
        TAB_Analyses.Controls.Add(Panel_Planimetrie)
        TAB_Analyses.Location = New System.Drawing.Point(4, 22)
        TAB_Analyses.Margin = New System.Windows.Forms.Padding(0)
        TAB_Analyses.Name = "TAB_Analyses"
        TAB_Analyses.Size = New System.Drawing.Size(321, 740)
        TAB_Analyses.TabIndex = 3
        TAB_Analyses.Text = "Analysis"
        '
        'TAB_Miscellaneous
        '
        TAB_Miscellaneous.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Miscellaneous.Controls.Add(Panel_Generateur)
        TAB_Miscellaneous.Controls.Add(Panel_Miscellaneous)
        TAB_Miscellaneous.Location = New System.Drawing.Point(4, 22)
        TAB_Miscellaneous.Margin = New System.Windows.Forms.Padding(0)
        TAB_Miscellaneous.Name = "TAB_Miscellaneous"
        TAB_Miscellaneous.Size = New System.Drawing.Size(321, 740)
        TAB_Miscellaneous.TabIndex = 5
        TAB_Miscellaneous.Text = "Miscellaneous"
        '
        'Panel_cache
        '
        Panel_cache.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Panel_cache.Location = New System.Drawing.Point(140, 0)
        Panel_cache.Name = "Panel_cache"
        Panel_cache.Size = New System.Drawing.Size(320, 6)
        Panel_cache.TabIndex = 548
        '
        'Panel76
        '
        Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Panel76.Location = New System.Drawing.Point(140, 817)
        Panel76.Name = "Panel76"
        Panel76.Size = New System.Drawing.Size(305, 0)
        Panel76.TabIndex = 546
        '
        'Tab_Control_OPTI
        '
        Tab_Control_OPTI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Tab_Control_OPTI.Controls.Add(TAB_Sample)
        Tab_Control_OPTI.Controls.Add(TAB_Treatment)
        Tab_Control_OPTI.Controls.Add(TAB_Analyses)
        Tab_Control_OPTI.Controls.Add(TAB_Results)
        Tab_Control_OPTI.Controls.Add(TAB_Miscellaneous)
        Tab_Control_OPTI.ItemSize = New System.Drawing.Size(15, 18)
        Tab_Control_OPTI.Location = New System.Drawing.Point(137, 1)
        Tab_Control_OPTI.Margin = New System.Windows.Forms.Padding(0)
        Tab_Control_OPTI.Name = "Tab_Control_OPTI"
        Tab_Control_OPTI.SelectedIndex = 0
        Tab_Control_OPTI.Size = New System.Drawing.Size(329, 766)
        Tab_Control_OPTI.TabIndex = 545
        '
        'TAB_Results
        '
        TAB_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Results.Controls.Add(Panel_Results_Planimetrie)
        TAB_Results.Controls.Add(Panel_Results_Intercepts)
        TAB_Results.Controls.Add(Panel_Results_Image_Compare)
        TAB_Results.Location = New System.Drawing.Point(4, 22)
        TAB_Results.Margin = New System.Windows.Forms.Padding(0)
        TAB_Results.Name = "TAB_Results"
        TAB_Results.Size = New System.Drawing.Size(321, 740)
        TAB_Results.TabIndex = 4
        TAB_Results.Text = "Results"
        '
        'Panel_Results_Intercepts
        '
        Panel_Results_Intercepts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Panel_Results_Intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Panel_Results_Intercepts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel_Results_Intercepts.Controls.Add(Lbl_Intercepts_Grain_Diam)
        Panel_Results_Intercepts.Controls.Add(Btn_Intercept_Add_Report)
        Panel_Results_Intercepts.Controls.Add(Label66)
        Panel_Results_Intercepts.Controls.Add(Lbl_Intercepts_Indice_G)
        Panel_Results_Intercepts.Controls.Add(DataGridView_PoleFig)
        Panel_Results_Intercepts.Controls.Add(Label119)
        Panel_Results_Intercepts.Controls.Add(Lbl_Intercepts_Nl)
        Panel_Results_Intercepts.Controls.Add(Lbl_intersecpts_Length)
        Panel_Results_Intercepts.Controls.Add(PictureBox9)
        Panel_Results_Intercepts.Controls.Add(PictureBox8)
        Panel_Results_Intercepts.Controls.Add(PictureBox7)
        Panel_Results_Intercepts.Controls.Add(PictureBox6)
        Panel_Results_Intercepts.Controls.Add(PictureBox5)
        Panel_Results_Intercepts.Controls.Add(PictureBox4)
        Panel_Results_Intercepts.Controls.Add(PictureBox3)
        Panel_Results_Intercepts.Controls.Add(PictureBox2)
        Panel_Results_Intercepts.Controls.Add(Label91)
        Panel_Results_Intercepts.Location = New System.Drawing.Point(3, 3)
        Panel_Results_Intercepts.Name = "Panel_Results_Intercepts"
        Panel_Results_Intercepts.Size = New System.Drawing.Size(311, 252)
        Panel_Results_Intercepts.TabIndex = 429
        '
        'Lbl_Intercepts_Grain_Diam
        '
        Lbl_Intercepts_Grain_Diam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Intercepts_Grain_Diam.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_Intercepts_Grain_Diam.Location = New System.Drawing.Point(21, 173)
        Lbl_Intercepts_Grain_Diam.Name = "Lbl_Intercepts_Grain_Diam"
        Lbl_Intercepts_Grain_Diam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Lbl_Intercepts_Grain_Diam.Size = New System.Drawing.Size(110, 16)
        Lbl_Intercepts_Grain_Diam.TabIndex = 493
        Lbl_Intercepts_Grain_Diam.Text = "Grain dia.:"
        Lbl_Intercepts_Grain_Diam.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Btn_Intercept_Add_Report
        '
        Btn_Intercept_Add_Report.BackColor = System.Drawing.Color.DodgerBlue
        Btn_Intercept_Add_Report.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Btn_Intercept_Add_Report.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Btn_Intercept_Add_Report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Intercept_Add_Report.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Intercept_Add_Report.ForeColor = System.Drawing.Color.GhostWhite
        Btn_Intercept_Add_Report.Location = New System.Drawing.Point(1027, 173)
        Btn_Intercept_Add_Report.Name = "Btn_Intercept_Add_Report"
        Btn_Intercept_Add_Report.Size = New System.Drawing.Size(126, 38)
        Btn_Intercept_Add_Report.TabIndex = 492
        Btn_Intercept_Add_Report.Text = "Add to report"
        Btn_Intercept_Add_Report.UseVisualStyleBackColor = False
        Btn_Intercept_Add_Report.Visible = False
        '
        'Label66
        '
        Label66.AutoSize = True
        Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label66.ForeColor = System.Drawing.Color.GreenYellow
        Label66.Location = New System.Drawing.Point(1058, 58)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(53, 15)
        Label66.TabIndex = 491
        Label66.Text = "Sample:"
        Label66.Visible = False
        '
        'Lbl_Intercepts_Indice_G
        '
        Lbl_Intercepts_Indice_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Intercepts_Indice_G.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_Intercepts_Indice_G.Location = New System.Drawing.Point(21, 195)
        Lbl_Intercepts_Indice_G.Name = "Lbl_Intercepts_Indice_G"
        Lbl_Intercepts_Indice_G.Size = New System.Drawing.Size(110, 16)
        Lbl_Intercepts_Indice_G.TabIndex = 490
        Lbl_Intercepts_Indice_G.Text = "G:"
        Lbl_Intercepts_Indice_G.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGridView_PoleFig
        '
        DataGridView_PoleFig.AllowUserToAddRows = False
        DataGridView_PoleFig.AllowUserToDeleteRows = False
        DataGridView_PoleFig.AllowUserToResizeColumns = False
        DataGridView_PoleFig.AllowUserToResizeRows = False
        DataGridView_PoleFig.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridView_PoleFig.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridView_PoleFig.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridView_PoleFig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.GreenYellow
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_PoleFig.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        DataGridView_PoleFig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView_PoleFig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Column1, Column4, Column5, Column6, Column7, Column8, Column9, Column10})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView_PoleFig.DefaultCellStyle = DataGridViewCellStyle2
        DataGridView_PoleFig.EnableHeadersVisualStyles = False
        DataGridView_PoleFig.GridColor = System.Drawing.Color.White
        DataGridView_PoleFig.ImeMode = System.Windows.Forms.ImeMode.Off
        DataGridView_PoleFig.Location = New System.Drawing.Point(139, 83)
        DataGridView_PoleFig.Margin = New System.Windows.Forms.Padding(0)
        DataGridView_PoleFig.Name = "DataGridView_PoleFig"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_PoleFig.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridView_PoleFig.RowHeadersVisible = False
        DataGridView_PoleFig.RowHeadersWidth = 28
        DataGridView_PoleFig.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridView_PoleFig.RowsDefaultCellStyle = DataGridViewCellStyle4
        DataGridView_PoleFig.Size = New System.Drawing.Size(884, 157)
        DataGridView_PoleFig.TabIndex = 489
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column1.DefaultCellStyle = DataGridViewCellStyle5
        Column1.HeaderText = "Heyn"
        Column1.Name = "Column1"
        Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column1.Width = 110
        '
        'Column4
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column4.DefaultCellStyle = DataGridViewCellStyle6
        Column4.HeaderText = "Hillard"
        Column4.Name = "Column4"
        Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column4.Width = 110
        '
        'Column5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column5.DefaultCellStyle = DataGridViewCellStyle7
        Column5.HeaderText = "Abrams"
        Column5.Name = "Column5"
        Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column5.Width = 110
        '
        'Column6
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column6.DefaultCellStyle = DataGridViewCellStyle8
        Column6.HeaderText = "Heyn-Abrams"
        Column6.Name = "Column6"
        Column6.Width = 110
        '
        'Column7
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column7.DefaultCellStyle = DataGridViewCellStyle9
        Column7.HeaderText = "Snyder"
        Column7.Name = "Column7"
        Column7.Width = 110
        '
        'Column8
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column8.DefaultCellStyle = DataGridViewCellStyle10
        Column8.HeaderText = "Snyder"
        Column8.Name = "Column8"
        Column8.Width = 110
        '
        'Column9
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column9.DefaultCellStyle = DataGridViewCellStyle11
        Column9.HeaderText = "Snyder"
        Column9.Name = "Column9"
        Column9.Width = 110
        '
        'Column10
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Column10.DefaultCellStyle = DataGridViewCellStyle12
        Column10.HeaderText = "Snyder"
        Column10.Name = "Column10"
        Column10.Width = 110
        '
        'Label119
        '
        Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label119.ForeColor = System.Drawing.Color.DodgerBlue
        Label119.Location = New System.Drawing.Point(21, 107)
        Label119.Name = "Label119"
        Label119.Size = New System.Drawing.Size(110, 16)
        Label119.TabIndex = 486
        Label119.Text = "# intersect:"
        Label119.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Intercepts_Nl
        '
        Lbl_Intercepts_Nl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Intercepts_Nl.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_Intercepts_Nl.Location = New System.Drawing.Point(21, 151)
        Lbl_Intercepts_Nl.Name = "Lbl_Intercepts_Nl"
        Lbl_Intercepts_Nl.Size = New System.Drawing.Size(110, 16)
        Lbl_Intercepts_Nl.TabIndex = 488
        Lbl_Intercepts_Nl.Text = "Nl:"
        Lbl_Intercepts_Nl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_intersecpts_Length
        '
        Lbl_intersecpts_Length.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_intersecpts_Length.ForeColor = System.Drawing.Color.DodgerBlue
        Lbl_intersecpts_Length.Location = New System.Drawing.Point(21, 129)
        Lbl_intersecpts_Length.Name = "Lbl_intersecpts_Length"
        Lbl_intersecpts_Length.Size = New System.Drawing.Size(110, 16)
        Lbl_intersecpts_Length.TabIndex = 487
        Lbl_intersecpts_Length.Text = "Length:"
        Lbl_intersecpts_Length.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox9
        '
        PictureBox9.BackgroundImage = My.Resources.Resources.Intercep_heyn_abrams
        PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox9.Location = New System.Drawing.Point(497, 41)
        PictureBox9.Name = "PictureBox9"
        PictureBox9.Size = New System.Drawing.Size(32, 32)
        PictureBox9.TabIndex = 484
        PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        PictureBox8.BackgroundImage = My.Resources.Resources.Intercep_snyder_135
        PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox8.Location = New System.Drawing.Point(933, 41)
        PictureBox8.Name = "PictureBox8"
        PictureBox8.Size = New System.Drawing.Size(32, 32)
        PictureBox8.TabIndex = 483
        PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        PictureBox7.BackgroundImage = My.Resources.Resources.Intercep_snyder_45
        PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox7.Location = New System.Drawing.Point(824, 41)
        PictureBox7.Name = "PictureBox7"
        PictureBox7.Size = New System.Drawing.Size(32, 32)
        PictureBox7.TabIndex = 482
        PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        PictureBox6.BackgroundImage = My.Resources.Resources.Intercep_hillard
        PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox6.Location = New System.Drawing.Point(279, 41)
        PictureBox6.Name = "PictureBox6"
        PictureBox6.Size = New System.Drawing.Size(32, 32)
        PictureBox6.TabIndex = 481
        PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        PictureBox5.BackgroundImage = My.Resources.Resources.Intercep_abrams
        PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox5.Location = New System.Drawing.Point(388, 41)
        PictureBox5.Name = "PictureBox5"
        PictureBox5.Size = New System.Drawing.Size(32, 32)
        PictureBox5.TabIndex = 480
        PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        PictureBox4.BackgroundImage = My.Resources.Resources.Intercep_snyder_0
        PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox4.Location = New System.Drawing.Point(606, 41)
        PictureBox4.Name = "PictureBox4"
        PictureBox4.Size = New System.Drawing.Size(32, 32)
        PictureBox4.TabIndex = 479
        PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        PictureBox3.BackgroundImage = My.Resources.Resources.Intercep_snyder_90
        PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox3.Location = New System.Drawing.Point(715, 41)
        PictureBox3.Name = "PictureBox3"
        PictureBox3.Size = New System.Drawing.Size(32, 32)
        PictureBox3.TabIndex = 478
        PictureBox3.TabStop = False
        '
        'Panel_Results_Image_Compare
        '
        Panel_Results_Image_Compare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Panel_Results_Image_Compare.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Panel_Results_Image_Compare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel_Results_Image_Compare.Controls.Add(RadioButton10)
        Panel_Results_Image_Compare.Controls.Add(Label105)
        Panel_Results_Image_Compare.Controls.Add(NumericUpDown6)
        Panel_Results_Image_Compare.Controls.Add(PictBox_Image_Micro)
        Panel_Results_Image_Compare.Controls.Add(PictBox_Image_Type)
        Panel_Results_Image_Compare.Controls.Add(Label106)
        Panel_Results_Image_Compare.Controls.Add(NumericUpDown7)
        Panel_Results_Image_Compare.Controls.Add(NumericUpDown8)
        Panel_Results_Image_Compare.Controls.Add(NumericUpDown9)
        Panel_Results_Image_Compare.Controls.Add(Label107)
        Panel_Results_Image_Compare.Controls.Add(Label108)
        Panel_Results_Image_Compare.Controls.Add(Label109)
        Panel_Results_Image_Compare.Controls.Add(Label110)
        Panel_Results_Image_Compare.Controls.Add(Label111)
        Panel_Results_Image_Compare.Controls.Add(RadioButton11)
        Panel_Results_Image_Compare.Controls.Add(Label112)
        Panel_Results_Image_Compare.Enabled = False
        Panel_Results_Image_Compare.Location = New System.Drawing.Point(3, 588)
        Panel_Results_Image_Compare.Name = "Panel_Results_Image_Compare"
        Panel_Results_Image_Compare.Size = New System.Drawing.Size(311, 156)
        Panel_Results_Image_Compare.TabIndex = 430
        Panel_Results_Image_Compare.Visible = False
        '
        'RadioButton10
        '
        RadioButton10.AutoSize = True
        RadioButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton10.ForeColor = System.Drawing.Color.DodgerBlue
        RadioButton10.Location = New System.Drawing.Point(149, 24)
        RadioButton10.Name = "RadioButton10"
        RadioButton10.Size = New System.Drawing.Size(90, 19)
        RadioButton10.TabIndex = 381
        RadioButton10.TabStop = True
        RadioButton10.Text = "ASTM E112"
        RadioButton10.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Label105.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label105.Dock = System.Windows.Forms.DockStyle.Top
        Label105.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label105.ForeColor = System.Drawing.Color.GreenYellow
        Label105.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label105.Location = New System.Drawing.Point(0, 0)
        Label105.Name = "Label105"
        Label105.Size = New System.Drawing.Size(309, 19)
        Label105.TabIndex = 0
        Label105.Text = "Image comparison"
        '
        'NumericUpDown6
        '
        NumericUpDown6.BackColor = System.Drawing.Color.DodgerBlue
        NumericUpDown6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NumericUpDown6.DecimalPlaces = 3
        NumericUpDown6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NumericUpDown6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NumericUpDown6.Location = New System.Drawing.Point(66, 111)
        NumericUpDown6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        NumericUpDown6.Name = "NumericUpDown6"
        NumericUpDown6.Size = New System.Drawing.Size(71, 20)
        NumericUpDown6.TabIndex = 380
        NumericUpDown6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NumericUpDown6.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'PictBox_Image_Micro
        '
        PictBox_Image_Micro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        PictBox_Image_Micro.Location = New System.Drawing.Point(674, 34)
        PictBox_Image_Micro.Name = "PictBox_Image_Micro"
        PictBox_Image_Micro.Size = New System.Drawing.Size(100, 50)
        PictBox_Image_Micro.TabIndex = 427
        PictBox_Image_Micro.TabStop = False
        PictBox_Image_Micro.Visible = False
        '
        'PictBox_Image_Type
        '
        PictBox_Image_Type.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        PictBox_Image_Type.Location = New System.Drawing.Point(856, 34)
        PictBox_Image_Type.Name = "PictBox_Image_Type"
        PictBox_Image_Type.Size = New System.Drawing.Size(100, 50)
        PictBox_Image_Type.TabIndex = 428
        PictBox_Image_Type.TabStop = False
        PictBox_Image_Type.Visible = False
        '
        'Label106
        '
        Label106.AutoSize = True
        Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label106.ForeColor = System.Drawing.Color.DodgerBlue
        Label106.Location = New System.Drawing.Point(14, 25)
        Label106.Name = "Label106"
        Label106.Size = New System.Drawing.Size(41, 15)
        Label106.TabIndex = 367
        Label106.Text = "Norm:"
        '
        'NumericUpDown7
        '
        NumericUpDown7.BackColor = System.Drawing.Color.DodgerBlue
        NumericUpDown7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NumericUpDown7.DecimalPlaces = 3
        NumericUpDown7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NumericUpDown7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NumericUpDown7.Location = New System.Drawing.Point(172, 111)
        NumericUpDown7.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NumericUpDown7.Name = "NumericUpDown7"
        NumericUpDown7.Size = New System.Drawing.Size(78, 20)
        NumericUpDown7.TabIndex = 379
        NumericUpDown7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NumericUpDown7.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'NumericUpDown8
        '
        NumericUpDown8.BackColor = System.Drawing.Color.DodgerBlue
        NumericUpDown8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NumericUpDown8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NumericUpDown8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NumericUpDown8.Location = New System.Drawing.Point(78, 47)
        NumericUpDown8.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        NumericUpDown8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown8.Name = "NumericUpDown8"
        NumericUpDown8.Size = New System.Drawing.Size(42, 20)
        NumericUpDown8.TabIndex = 378
        NumericUpDown8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NumericUpDown8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown9
        '
        NumericUpDown9.BackColor = System.Drawing.Color.DodgerBlue
        NumericUpDown9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NumericUpDown9.DecimalPlaces = 3
        NumericUpDown9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NumericUpDown9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NumericUpDown9.Location = New System.Drawing.Point(172, 80)
        NumericUpDown9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        NumericUpDown9.Name = "NumericUpDown9"
        NumericUpDown9.Size = New System.Drawing.Size(78, 20)
        NumericUpDown9.TabIndex = 377
        NumericUpDown9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NumericUpDown9.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label107
        '
        Label107.AutoSize = True
        Label107.Font = New System.Drawing.Font("Candara", 9.0!)
        Label107.ForeColor = System.Drawing.Color.DodgerBlue
        Label107.Location = New System.Drawing.Point(143, 113)
        Label107.Name = "Label107"
        Label107.Size = New System.Drawing.Size(29, 14)
        Label107.TabIndex = 376
        Label107.Text = "Max"
        '
        'Label108
        '
        Label108.AutoSize = True
        Label108.Font = New System.Drawing.Font("Candara", 9.0!)
        Label108.ForeColor = System.Drawing.Color.DodgerBlue
        Label108.Location = New System.Drawing.Point(143, 82)
        Label108.Name = "Label108"
        Label108.Size = New System.Drawing.Size(29, 14)
        Label108.TabIndex = 375
        Label108.Text = "Max"
        '
        'Label109
        '
        Label109.AutoSize = True
        Label109.ForeColor = System.Drawing.Color.DodgerBlue
        Label109.Location = New System.Drawing.Point(39, 114)
        Label109.Name = "Label109"
        Label109.Size = New System.Drawing.Size(23, 13)
        Label109.TabIndex = 374
        Label109.Text = "min"
        '
        'Label110
        '
        Label110.AutoSize = True
        Label110.Font = New System.Drawing.Font("Candara", 9.0!)
        Label110.ForeColor = System.Drawing.Color.DodgerBlue
        Label110.Location = New System.Drawing.Point(15, 50)
        Label110.Name = "Label110"
        Label110.Size = New System.Drawing.Size(67, 14)
        Label110.TabIndex = 373
        Label110.Text = "Image type:"
        '
        'Label111
        '
        Label111.AutoSize = True
        Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label111.ForeColor = System.Drawing.Color.DodgerBlue
        Label111.Location = New System.Drawing.Point(15, 113)
        Label111.Name = "Label111"
        Label111.Size = New System.Drawing.Size(14, 15)
        Label111.TabIndex = 372
        Label111.Text = "g"
        '
        'RadioButton11
        '
        RadioButton11.AutoSize = True
        RadioButton11.Checked = True
        RadioButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton11.ForeColor = System.Drawing.Color.DodgerBlue
        RadioButton11.Location = New System.Drawing.Point(62, 24)
        RadioButton11.Name = "RadioButton11"
        RadioButton11.Size = New System.Drawing.Size(69, 19)
        RadioButton11.TabIndex = 365
        RadioButton11.TabStop = True
        RadioButton11.Text = "ISO 643"
        RadioButton11.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Label112.AutoSize = True
        Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label112.ForeColor = System.Drawing.Color.DodgerBlue
        Label112.Location = New System.Drawing.Point(4, 85)
        Label112.Name = "Label112"
        Label112.Size = New System.Drawing.Size(137, 15)
        Label112.TabIndex = 368
        Label112.Text = "Integration parameters :"
        '
        'Btn_menu_Sample
        '
        Btn_menu_Sample.FlatAppearance.BorderSize = 0
        Btn_menu_Sample.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Sample.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Sample.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Sample.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Sample.Location = New System.Drawing.Point(3, 3)
        Btn_menu_Sample.Name = "Btn_menu_Sample"
        Btn_menu_Sample.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Sample.TabIndex = 0
        Btn_menu_Sample.Text = "Sample"
        Btn_menu_Sample.UseVisualStyleBackColor = True
        '
        'Btn_menu_Treatement
        '
        Btn_menu_Treatement.FlatAppearance.BorderSize = 0
        Btn_menu_Treatement.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Treatement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Treatement.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Treatement.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Treatement.Location = New System.Drawing.Point(3, 149)
        Btn_menu_Treatement.Name = "Btn_menu_Treatement"
        Btn_menu_Treatement.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Treatement.TabIndex = 2
        Btn_menu_Treatement.Text = "Treatement"
        Btn_menu_Treatement.UseVisualStyleBackColor = True
        '
        'Btn_menu_Analysis
        '
        Btn_menu_Analysis.FlatAppearance.BorderSize = 0
        Btn_menu_Analysis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Analysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Analysis.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Analysis.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Analysis.Location = New System.Drawing.Point(3, 295)
        Btn_menu_Analysis.Name = "Btn_menu_Analysis"
        Btn_menu_Analysis.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Analysis.TabIndex = 3
        Btn_menu_Analysis.Text = "Analysis"
        Btn_menu_Analysis.UseVisualStyleBackColor = True
        '
        'Btn_menu_Results
        '
        Btn_menu_Results.FlatAppearance.BorderSize = 0
        Btn_menu_Results.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Results.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Results.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Results.Location = New System.Drawing.Point(3, 441)
        Btn_menu_Results.Name = "Btn_menu_Results"
        Btn_menu_Results.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Results.TabIndex = 4
        Btn_menu_Results.Text = "Results"
        Btn_menu_Results.UseVisualStyleBackColor = True
        '
        'Btn_menu_Miscellaneous
        '
        Btn_menu_Miscellaneous.FlatAppearance.BorderSize = 0
        Btn_menu_Miscellaneous.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Miscellaneous.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Miscellaneous.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Miscellaneous.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Miscellaneous.Location = New System.Drawing.Point(3, 587)
        Btn_menu_Miscellaneous.Name = "Btn_menu_Miscellaneous"
        Btn_menu_Miscellaneous.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Miscellaneous.TabIndex = 5
        Btn_menu_Miscellaneous.Text = "Miscellaneous"
        Btn_menu_Miscellaneous.UseVisualStyleBackColor = True
        '
        'Panel_TabControl_EBSD
        '
        Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Panel_TabControl_EBSD.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    End Sub

End Class

Partial Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        NUD_ScaleBar_LineSize.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_ScaleBar_LineSize.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_ScaleBar_LineSize.Location = New Point(245, 10)
        NUD_ScaleBar_LineSize.Maximum = New Decimal(New Integer() {20, 0, 0, Nothing})
        NUD_ScaleBar_LineSize.Minimum = New Decimal(New Integer() {1, 0, 0, Nothing})
        NUD_ScaleBar_LineSize.Name = "NUD_ScaleBar_LineSize"
        NUD_ScaleBar_LineSize.Size = New Size(48, 20)
        NUD_ScaleBar_LineSize.TabIndex = 473
        NUD_ScaleBar_LineSize.TextAlign = HorizontalAlignment.Center
        NUD_ScaleBar_LineSize.Value = New Decimal(New Integer() {3, 0, 0, Nothing})
        Label30.AutoSize = True
        Label30.BackColor = Color.Transparent
        Label30.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label30.ForeColor = Color.DodgerBlue
        Label30.Location = New Point(5, 14)
        Label30.Name = "Label30"
        Label30.Size = New Size(41, 14)
        Label30.TabIndex = 470
        Label30.Text = "Color: "
        ToolTip_Traitement.SetToolTip(Label30, "Sets the color of the scale bar")
        NUD_ScaleBar_FontSize.BackColor = Color.DodgerBlue
        NUD_ScaleBar_FontSize.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_ScaleBar_FontSize.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_ScaleBar_FontSize.Location = New Point(130, 10)
        NUD_ScaleBar_FontSize.Maximum = New Decimal(New Integer() {20, 0, 0, Nothing})
        NUD_ScaleBar_FontSize.Minimum = New Decimal(New Integer() {1, 0, 0, Nothing})
        NUD_ScaleBar_FontSize.Name = "NUD_ScaleBar_FontSize"
        NUD_ScaleBar_FontSize.Size = New Size(48, 20)
        NUD_ScaleBar_FontSize.TabIndex = 471
        NUD_ScaleBar_FontSize.TextAlign = HorizontalAlignment.Center
        NUD_ScaleBar_FontSize.Value = New Decimal(New Integer() {12, 0, 0, Nothing})
        Label40.AutoSize = True
        Label40.BackColor = Color.Transparent
        Label40.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label40.ForeColor = Color.DodgerBlue
        Label40.Location = New Point(74, 14)
        Label40.Name = "Label40"
        Label40.Size = New Size(54, 14)
        Label40.TabIndex = 472
        Label40.Text = "font size:"
        ToolTip_Traitement.SetToolTip(Label40, "Stes the scale font size.")
        Btn_ScaleBar_Color.BackColor = Color.GreenYellow
        Btn_ScaleBar_Color.BackgroundImageLayout = ImageLayout.Stretch
        Btn_ScaleBar_Color.FlatAppearance.BorderColor = Color.DimGray
        Btn_ScaleBar_Color.FlatStyle = FlatStyle.Flat
        Btn_ScaleBar_Color.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Btn_ScaleBar_Color.ForeColor = Color.GhostWhite
        Btn_ScaleBar_Color.Location = New Point(47, 10)
        Btn_ScaleBar_Color.Name = "Btn_ScaleBar_Color"
        Btn_ScaleBar_Color.Size = New Size(20, 20)
        Btn_ScaleBar_Color.TabIndex = 469
        Btn_ScaleBar_Color.UseVisualStyleBackColor = False
        Label16.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label16.Dock = DockStyle.Top
        Label16.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label16.ForeColor = Color.GreenYellow
        Label16.Location = New Point(0, 0)
        Label16.Name = "Label16"
        Label16.Size = New Size(307, 27)
        Label16.TabIndex = 0
        Label16.Text = "Generator"
        Label16.TextAlign = ContentAlignment.MiddleLeft
        Btn_Genere.BackColor = Color.DodgerBlue
        Btn_Genere.BackgroundImage = My.Resources.Resources.play3_ghost
        Btn_Genere.BackgroundImageLayout = ImageLayout.Zoom
        Btn_Genere.Dock = DockStyle.Right
        Btn_Genere.FlatAppearance.BorderSize = 0
        Btn_Genere.FlatStyle = FlatStyle.Flat
        Btn_Genere.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Btn_Genere.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Genere.Location = New Point(273, 0)
        Btn_Genere.Name = "Btn_Genere"
        Btn_Genere.Size = New Size(24, 154)
        Btn_Genere.TabIndex = 408
        Btn_Genere.UseVisualStyleBackColor = False
        Panel2.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Panel2.BorderStyle = BorderStyle.FixedSingle
        Panel2.Controls.Add(Btn_Genere)
        Panel2.Controls.Add(RdB_Genere_Voronoi)
        Panel2.Controls.Add(RdB_Genere_Voronoi_3D)
        Panel2.Controls.Add(RdB_Genere_Johnson_Mehl)
        Panel2.Controls.Add(NUD_Genere_Nb_Grains)
        Panel2.Controls.Add(Nud_Genere_Growth_Rate)
        Panel2.Controls.Add(Label71)
        Panel2.Controls.Add(Label100)
        Panel2.Controls.Add(Label84)
        Panel2.Controls.Add(NUD_Genere_NbPix_X)
        Panel2.Controls.Add(Label83)
        Panel2.Controls.Add(NUD_Genere_NbPix_Y)
        Panel2.Controls.Add(Label82)
        Panel2.Controls.Add(Label74)
        Panel2.Location = New Point(4, 28)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(299, 156)
        Panel2.TabIndex = 408
        RdB_Genere_Voronoi.AutoSize = True
        RdB_Genere_Voronoi.Checked = True
        RdB_Genere_Voronoi.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Genere_Voronoi.ForeColor = Color.DodgerBlue
        RdB_Genere_Voronoi.Location = New Point(4, 3)
        RdB_Genere_Voronoi.Name = "RdB_Genere_Voronoi"
        RdB_Genere_Voronoi.Size = New Size(67, 19)
        RdB_Genere_Voronoi.TabIndex = 365
        RdB_Genere_Voronoi.TabStop = True
        RdB_Genere_Voronoi.Text = "Voronoi"
        RdB_Genere_Voronoi.UseVisualStyleBackColor = True
        RdB_Genere_Voronoi_3D.AutoSize = True
        RdB_Genere_Voronoi_3D.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Genere_Voronoi_3D.ForeColor = Color.DodgerBlue
        RdB_Genere_Voronoi_3D.Location = New Point(75, 3)
        RdB_Genere_Voronoi_3D.Name = "RdB_Genere_Voronoi_3D"
        RdB_Genere_Voronoi_3D.Size = New Size(86, 19)
        RdB_Genere_Voronoi_3D.TabIndex = 381
        RdB_Genere_Voronoi_3D.TabStop = True
        RdB_Genere_Voronoi_3D.Text = "Voronoi 3D"
        RdB_Genere_Voronoi_3D.UseVisualStyleBackColor = True
        RdB_Genere_Johnson_Mehl.AutoSize = True
        RdB_Genere_Johnson_Mehl.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Genere_Johnson_Mehl.ForeColor = Color.DodgerBlue
        RdB_Genere_Johnson_Mehl.Location = New Point(166, 3)
        RdB_Genere_Johnson_Mehl.Name = "RdB_Genere_Johnson_Mehl"
        RdB_Genere_Johnson_Mehl.Size = New Size(104, 19)
        RdB_Genere_Johnson_Mehl.TabIndex = 366
        RdB_Genere_Johnson_Mehl.TabStop = True
        RdB_Genere_Johnson_Mehl.Text = "Johnson-Mehl"
        RdB_Genere_Johnson_Mehl.UseVisualStyleBackColor = True
        NUD_Genere_Nb_Grains.BackColor = Color.DodgerBlue
        NUD_Genere_Nb_Grains.BorderStyle = BorderStyle.FixedSingle
        NUD_Genere_Nb_Grains.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_Genere_Nb_Grains.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Genere_Nb_Grains.Location = New Point(64, 34)
        NUD_Genere_Nb_Grains.Maximum = New Decimal(New Integer() {4000, 0, 0, Nothing})
        NUD_Genere_Nb_Grains.Minimum = New Decimal(New Integer() {2, 0, 0, Nothing})
        NUD_Genere_Nb_Grains.Name = "NUD_Genere_Nb_Grains"
        NUD_Genere_Nb_Grains.Size = New Size(110, 20)
        NUD_Genere_Nb_Grains.TabIndex = 380
        NUD_Genere_Nb_Grains.TextAlign = HorizontalAlignment.Center
        NUD_Genere_Nb_Grains.Value = New Decimal(New Integer() {200, 0, 0, Nothing})
        Nud_Genere_Growth_Rate.BackColor = Color.DodgerBlue
        Nud_Genere_Growth_Rate.BorderStyle = BorderStyle.FixedSingle
        Nud_Genere_Growth_Rate.DecimalPlaces = 3
        Nud_Genere_Growth_Rate.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Nud_Genere_Growth_Rate.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Nud_Genere_Growth_Rate.Location = New Point(85, 119)
        Nud_Genere_Growth_Rate.Maximum = New Decimal(New Integer() {360, 0, 0, Nothing})
        Nud_Genere_Growth_Rate.Name = "Nud_Genere_Growth_Rate"
        Nud_Genere_Growth_Rate.Size = New Size(78, 20)
        Nud_Genere_Growth_Rate.TabIndex = 379
        Nud_Genere_Growth_Rate.TextAlign = HorizontalAlignment.Center
        Nud_Genere_Growth_Rate.Value = New Decimal(New Integer() {120, 0, 0, Nothing})
        Label71.AutoSize = True
        Label71.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label71.ForeColor = Color.DodgerBlue
        Label71.Location = New Point(174, 124)
        Label71.Name = "Label71"
        Label71.Size = New Size(74, 15)
        Label71.TabIndex = 367
        Label71.Text = "Parameters:"
        Label71.Visible = False
        Label100.AutoSize = True
        Label100.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label100.ForeColor = Color.DodgerBlue
        Label100.Location = New Point(1, 66)
        Label100.Name = "Label100"
        Label100.Size = New Size(75, 15)
        Label100.TabIndex = 368
        Label100.Text = "Image Size :"
        Label84.AutoSize = True
        Label84.Font = New Font("Candara", 9.0!)
        Label84.ForeColor = Color.DodgerBlue
        Label84.Location = New Point(12, 93)
        Label84.Name = "Label84"
        Label84.Size = New Size(42, 14)
        Label84.TabIndex = 373
        Label84.Text = "Width:"
        NUD_Genere_NbPix_X.BackColor = Color.DodgerBlue
        NUD_Genere_NbPix_X.BorderStyle = BorderStyle.FixedSingle
        NUD_Genere_NbPix_X.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_Genere_NbPix_X.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Genere_NbPix_X.Increment = New Decimal(New Integer() {10, 0, 0, Nothing})
        NUD_Genere_NbPix_X.Location = New Point(60, 90)
        NUD_Genere_NbPix_X.Maximum = New Decimal(New Integer() {4000, 0, 0, Nothing})
        NUD_Genere_NbPix_X.Minimum = New Decimal(New Integer() {16, 0, 0, Nothing})
        NUD_Genere_NbPix_X.Name = "NUD_Genere_NbPix_X"
        NUD_Genere_NbPix_X.Size = New Size(71, 20)
        NUD_Genere_NbPix_X.TabIndex = 378
        NUD_Genere_NbPix_X.TextAlign = HorizontalAlignment.Center
        NUD_Genere_NbPix_X.Value = New Decimal(New Integer() {1024, 0, 0, Nothing})
        Label83.AutoSize = True
        Label83.Font = New Font("Candara", 9.0!)
        Label83.ForeColor = Color.DodgerBlue
        Label83.Location = New Point(1, 36)
        Label83.Name = "Label83"
        Label83.Size = New Size(60, 14)
        Label83.TabIndex = 374
        Label83.Text = "Nb Grains:"
        NUD_Genere_NbPix_Y.BackColor = Color.DodgerBlue
        NUD_Genere_NbPix_Y.BorderStyle = BorderStyle.FixedSingle
        NUD_Genere_NbPix_Y.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_Genere_NbPix_Y.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Genere_NbPix_Y.Increment = New Decimal(New Integer() {10, 0, 0, Nothing})
        NUD_Genere_NbPix_Y.Location = New Point(184, 90)
        NUD_Genere_NbPix_Y.Maximum = New Decimal(New Integer() {4000, 0, 0, Nothing})
        NUD_Genere_NbPix_Y.Minimum = New Decimal(New Integer() {16, 0, 0, Nothing})
        NUD_Genere_NbPix_Y.Name = "NUD_Genere_NbPix_Y"
        NUD_Genere_NbPix_Y.Size = New Size(78, 20)
        NUD_Genere_NbPix_Y.TabIndex = 377
        NUD_Genere_NbPix_Y.TextAlign = HorizontalAlignment.Center
        NUD_Genere_NbPix_Y.Value = New Decimal(New Integer() {1024, 0, 0, Nothing})
        Label82.AutoSize = True
        Label82.Font = New Font("Candara", 9.0!)
        Label82.ForeColor = Color.DodgerBlue
        Label82.Location = New Point(137, 93)
        Label82.Name = "Label82"
        Label82.Size = New Size(44, 14)
        Label82.TabIndex = 375
        Label82.Text = "Height:"
        Label74.AutoSize = True
        Label74.Font = New Font("Candara", 9.0!)
        Label74.ForeColor = Color.DodgerBlue
        Label74.Location = New Point(13, 122)
        Label74.Name = "Label74"
        Label74.Size = New Size(71, 14)
        Label74.TabIndex = 376
        Label74.Text = "Growth rate:"
        Panel_Generateur.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Generateur.Controls.Add(Panel2)
        Panel_Generateur.Controls.Add(Label16)
        Panel_Generateur.Location = New Point(2, 339)
        Panel_Generateur.Name = "Panel_Generateur"
        Panel_Generateur.Size = New Size(307, 197)
        Panel_Generateur.TabIndex = 528
        PictureBox2.BackgroundImage = My.Resources.Resources.Intercep_heyn
        PictureBox2.BackgroundImageLayout = ImageLayout.Zoom
        PictureBox2.Location = New Point(170, 41)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(32, 32)
        PictureBox2.TabIndex = 477
        PictureBox2.TabStop = False
        TAB_Sample.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Sample.Controls.Add(Panel_Microscope)
        TAB_Sample.Controls.Add(Panel_User)
        TAB_Sample.Controls.Add(Panel_Crop)
        TAB_Sample.Controls.Add(Panel_Binning)
        TAB_Sample.Location = New Point(4, 22)
        TAB_Sample.Margin = New Padding(0)
        TAB_Sample.Name = "TAB_Sample"
        TAB_Sample.Size = New Size(321, 740)
        TAB_Sample.TabIndex = 0
        TAB_Sample.Text = "Sample"
        Panel_Microscope.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Microscope.Controls.Add(Btn_Microscope_Apply)
        Panel_Microscope.Controls.Add(ChkB_Microscope_Same)
        Panel_Microscope.Controls.Add(NUD_Microscope_Pix_Size_Y)
        Panel_Microscope.Controls.Add(Label27)
        Panel_Microscope.Controls.Add(NUD_Microscope_Pix_Size_X)
        Panel_Microscope.Controls.Add(Label22)
        Panel_Microscope.Controls.Add(Label89)
        Panel_Microscope.Location = New Point(3, 126)
        Panel_Microscope.Name = "Panel_Microscope"
        Panel_Microscope.Size = New Size(309, 97)
        Panel_Microscope.TabIndex = 529
        Btn_Microscope_Apply.BackColor = Color.DodgerBlue
        Btn_Microscope_Apply.BackgroundImage = My.Resources.Resources.play3_ghost
        Btn_Microscope_Apply.BackgroundImageLayout = ImageLayout.Zoom
        Btn_Microscope_Apply.Dock = DockStyle.Right
        Btn_Microscope_Apply.FlatAppearance.BorderSize = 0
        Btn_Microscope_Apply.FlatStyle = FlatStyle.Flat
        Btn_Microscope_Apply.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Btn_Microscope_Apply.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Microscope_Apply.Location = New Point(285, 19)
        Btn_Microscope_Apply.Name = "Btn_Microscope_Apply"
        Btn_Microscope_Apply.Size = New Size(24, 78)
        Btn_Microscope_Apply.TabIndex = 534
        ToolTip_Traitement.SetToolTip(Btn_Microscope_Apply, "Update the image settings")
        Btn_Microscope_Apply.UseVisualStyleBackColor = False
        ChkB_Microscope_Same.AutoSize = True
        ChkB_Microscope_Same.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ChkB_Microscope_Same.ForeColor = Color.DodgerBlue
        ChkB_Microscope_Same.Location = New Point(210, 62)
        ChkB_Microscope_Same.Name = "ChkB_Microscope_Same"
        ChkB_Microscope_Same.Size = New Size(59, 19)
        ChkB_Microscope_Same.TabIndex = 533
        ChkB_Microscope_Same.Text = "Same"
        ToolTip_Traitement.SetToolTip(ChkB_Microscope_Same, "Pixel size is the same in X and Y direction")
        ChkB_Microscope_Same.UseVisualStyleBackColor = True
        NUD_Microscope_Pix_Size_Y.BackColor = Color.DodgerBlue
        NUD_Microscope_Pix_Size_Y.DecimalPlaces = 3
        NUD_Microscope_Pix_Size_Y.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_Microscope_Pix_Size_Y.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Microscope_Pix_Size_Y.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Microscope_Pix_Size_Y.Location = New Point(108, 61)
        NUD_Microscope_Pix_Size_Y.Maximum = New Decimal(New Integer() {10, 0, 0, Nothing})
        NUD_Microscope_Pix_Size_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        NUD_Microscope_Pix_Size_Y.Name = "NUD_Microscope_Pix_Size_Y"
        NUD_Microscope_Pix_Size_Y.Size = New Size(92, 20)
        NUD_Microscope_Pix_Size_Y.TabIndex = 532
        NUD_Microscope_Pix_Size_Y.TextAlign = HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Microscope_Pix_Size_Y, "Pixel size in X direction (microns)")
        NUD_Microscope_Pix_Size_Y.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        Label27.AutoSize = True
        Label27.BackColor = Color.Transparent
        Label27.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label27.ForeColor = Color.DodgerBlue
        Label27.Location = New Point(40, 64)
        Label27.Name = "Label27"
        Label27.Size = New Size(65, 14)
        Label27.TabIndex = 531
        Label27.Text = "Pix. heigth:"
        NUD_Microscope_Pix_Size_X.BackColor = Color.DodgerBlue
        NUD_Microscope_Pix_Size_X.DecimalPlaces = 3
        NUD_Microscope_Pix_Size_X.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUD_Microscope_Pix_Size_X.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Microscope_Pix_Size_X.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Microscope_Pix_Size_X.Location = New Point(108, 35)
        NUD_Microscope_Pix_Size_X.Maximum = New Decimal(New Integer() {10, 0, 0, Nothing})
        NUD_Microscope_Pix_Size_X.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        NUD_Microscope_Pix_Size_X.Name = "NUD_Microscope_Pix_Size_X"
        NUD_Microscope_Pix_Size_X.Size = New Size(92, 20)
        NUD_Microscope_Pix_Size_X.TabIndex = 530
        NUD_Microscope_Pix_Size_X.TextAlign = HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_Microscope_Pix_Size_X, "Pixel size in X direction (microns)")
        NUD_Microscope_Pix_Size_X.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        Label22.AutoSize = True
        Label22.BackColor = Color.Transparent
        Label22.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label22.ForeColor = Color.DodgerBlue
        Label22.Location = New Point(43, 38)
        Label22.Name = "Label22"
        Label22.Size = New Size(62, 14)
        Label22.TabIndex = 529
        Label22.Text = "Pix. width:"
        Label89.AutoEllipsis = True
        Label89.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label89.Dock = DockStyle.Top
        Label89.FlatStyle = FlatStyle.Flat
        Label89.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label89.ForeColor = Color.GreenYellow
        Label89.Location = New Point(0, 0)
        Label89.Name = "Label89"
        Label89.Size = New Size(309, 19)
        Label89.TabIndex = 110
        Label89.Text = "Scale"
        Label89.TextAlign = ContentAlignment.MiddleLeft
        Panel_User.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_User.Controls.Add(Label13)
        Panel_User.Controls.Add(TB_Company)
        Panel_User.Controls.Add(Label21)
        Panel_User.Controls.Add(TB_SampleName)
        Panel_User.Controls.Add(TB_User_Name)
        Panel_User.Controls.Add(Label25)
        Panel_User.Controls.Add(Label26)
        Panel_User.Location = New Point(3, 3)
        Panel_User.Name = "Panel_User"
        Panel_User.Size = New Size(308, 117)
        Panel_User.TabIndex = 417
        Label13.AutoSize = True
        Label13.BackColor = Color.Transparent
        Label13.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label13.ForeColor = Color.DodgerBlue
        Label13.Location = New Point(5, 87)
        Label13.Name = "Label13"
        Label13.Size = New Size(53, 15)
        Label13.TabIndex = 525
        Label13.Text = "Sample:"
        TB_Company.BackColor = Color.DodgerBlue
        TB_Company.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TB_Company.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_Company.Location = New Point(61, 57)
        TB_Company.MaxLength = 140
        TB_Company.Name = "TB_Company"
        TB_Company.Size = New Size(242, 20)
        TB_Company.TabIndex = 526
        TB_Company.Text = "University name"
        Label21.AutoSize = True
        Label21.BackColor = Color.Transparent
        Label21.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label21.ForeColor = Color.DodgerBlue
        Label21.Location = New Point(22, 29)
        Label21.Name = "Label21"
        Label21.Size = New Size(36, 15)
        Label21.TabIndex = 525
        Label21.Text = "User:"
        TB_SampleName.BackColor = Color.DodgerBlue
        TB_SampleName.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TB_SampleName.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_SampleName.Location = New Point(61, 86)
        TB_SampleName.MaxLength = 140
        TB_SampleName.Name = "TB_SampleName"
        TB_SampleName.Size = New Size(242, 20)
        TB_SampleName.TabIndex = 524
        TB_SampleName.Text = "Sample name"
        TB_User_Name.BackColor = Color.DodgerBlue
        TB_User_Name.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TB_User_Name.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_User_Name.Location = New Point(61, 28)
        TB_User_Name.MaxLength = 140
        TB_User_Name.Name = "TB_User_Name"
        TB_User_Name.Size = New Size(242, 20)
        TB_User_Name.TabIndex = 524
        TB_User_Name.Text = "User name"
        Label25.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label25.Dock = DockStyle.Top
        Label25.FlatStyle = FlatStyle.Flat
        Label25.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label25.ForeColor = Color.GreenYellow
        Label25.Location = New Point(0, 0)
        Label25.Name = "Label25"
        Label25.Size = New Size(308, 19)
        Label25.TabIndex = 109
        Label25.Text = "User - Sample"
        Label25.TextAlign = ContentAlignment.MiddleLeft
        Label26.AutoSize = True
        Label26.BackColor = Color.Transparent
        Label26.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label26.ForeColor = Color.DodgerBlue
        Label26.Location = New Point(30, 58)
        Label26.Name = "Label26"
        Label26.Size = New Size(28, 15)
        Label26.TabIndex = 97
        Label26.Text = "Cie:"
        Panel_Crop.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Crop.Controls.Add(Btn_Crop)
        Panel_Crop.Controls.Add(Label1)
        Panel_Crop.Controls.Add(NUDY2)
        Panel_Crop.Controls.Add(NUDX2)
        Panel_Crop.Controls.Add(Label23)
        Panel_Crop.Controls.Add(Label29)
        Panel_Crop.Controls.Add(Label34)
        Panel_Crop.Controls.Add(NUDY1)
        Panel_Crop.Controls.Add(NUDX1)
        Panel_Crop.Controls.Add(Label35)
        Panel_Crop.Location = New Point(4, 295)
        Panel_Crop.Name = "Panel_Crop"
        Panel_Crop.Size = New Size(308, 91)
        Panel_Crop.TabIndex = 528
        Btn_Crop.BackColor = Color.DodgerBlue
        Btn_Crop.BackgroundImage = My.Resources.Resources.play3_ghost
        Btn_Crop.BackgroundImageLayout = ImageLayout.Zoom
        Btn_Crop.Dock = DockStyle.Right
        Btn_Crop.FlatAppearance.BorderColor = Color.DimGray
        Btn_Crop.FlatStyle = FlatStyle.Flat
        Btn_Crop.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Btn_Crop.ForeColor = Color.GhostWhite
        Btn_Crop.Location = New Point(284, 19)
        Btn_Crop.Name = "Btn_Crop"
        Btn_Crop.Size = New Size(24, 72)
        Btn_Crop.TabIndex = 6
        Btn_Crop.UseVisualStyleBackColor = False
        Label1.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label1.Dock = DockStyle.Top
        Label1.FlatStyle = FlatStyle.Flat
        Label1.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = Color.GreenYellow
        Label1.Location = New Point(0, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(308, 19)
        Label1.TabIndex = 42
        Label1.Text = "Crop"
        Label1.TextAlign = ContentAlignment.MiddleLeft
        NUDY2.BackColor = Color.DodgerBlue
        NUDY2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUDY2.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUDY2.Location = New Point(213, 30)
        NUDY2.Maximum = New Decimal(New Integer() {10000, 0, 0, Nothing})
        NUDY2.Minimum = New Decimal(New Integer() {1, 0, 0, Nothing})
        NUDY2.Name = "NUDY2"
        NUDY2.Size = New Size(50, 20)
        NUDY2.TabIndex = 15
        NUDY2.TextAlign = HorizontalAlignment.Center
        NUDY2.Value = New Decimal(New Integer() {472, 0, 0, Nothing})
        NUDX2.BackColor = Color.DodgerBlue
        NUDX2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUDX2.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUDX2.Location = New Point(84, 30)
        NUDX2.Maximum = New Decimal(New Integer() {10000, 0, 0, Nothing})
        NUDX2.Minimum = New Decimal(New Integer() {1, 0, 0, Nothing})
        NUDX2.Name = "NUDX2"
        NUDX2.Size = New Size(50, 20)
        NUDX2.TabIndex = 15
        NUDX2.TextAlign = HorizontalAlignment.Center
        NUDX2.Value = New Decimal(New Integer() {632, 0, 0, Nothing})
        Label23.AutoSize = True
        Label23.BackColor = Color.Transparent
        Label23.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label23.ForeColor = Color.DodgerBlue
        Label23.Location = New Point(36, 33)
        Label23.Name = "Label23"
        Label23.Size = New Size(42, 14)
        Label23.TabIndex = 45
        Label23.Text = "Width:"
        Label29.AutoSize = True
        Label29.BackColor = Color.Transparent
        Label29.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label29.ForeColor = Color.DodgerBlue
        Label29.Location = New Point(165, 33)
        Label29.Name = "Label29"
        Label29.Size = New Size(44, 14)
        Label29.TabIndex = 45
        Label29.Text = "Height:"
        Label34.AutoSize = True
        Label34.BackColor = Color.Transparent
        Label34.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label34.ForeColor = Color.DodgerBlue
        Label34.Location = New Point(13, 60)
        Label34.Name = "Label34"
        Label34.Size = New Size(65, 14)
        Label34.TabIndex = 45
        Label34.Text = "Location X:"
        NUDY1.BackColor = Color.DodgerBlue
        NUDY1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUDY1.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUDY1.Location = New Point(213, 57)
        NUDY1.Maximum = New Decimal(New Integer() {10000, 0, 0, Nothing})
        NUDY1.Name = "NUDY1"
        NUDY1.Size = New Size(50, 20)
        NUDY1.TabIndex = 15
        NUDY1.TextAlign = HorizontalAlignment.Center
        NUDY1.Value = New Decimal(New Integer() {8, 0, 0, Nothing})
        NUDX1.BackColor = Color.DodgerBlue
        NUDX1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        NUDX1.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUDX1.Location = New Point(84, 57)
        NUDX1.Maximum = New Decimal(New Integer() {10000, 0, 0, Nothing})
        NUDX1.Name = "NUDX1"
        NUDX1.Size = New Size(50, 20)
        NUDX1.TabIndex = 15
        NUDX1.TextAlign = HorizontalAlignment.Center
        NUDX1.Value = New Decimal(New Integer() {8, 0, 0, Nothing})
        Label35.AutoSize = True
        Label35.BackColor = Color.Transparent
        Label35.Font = New Font("Candara", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label35.ForeColor = Color.DodgerBlue
        Label35.Location = New Point(145, 60)
        Label35.Name = "Label35"
        Label35.Size = New Size(65, 14)
        Label35.TabIndex = 45
        Label35.Text = "Location Y:"
        Panel_Binning.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Binning.Controls.Add(RdB_Pre_Med)
        Panel_Binning.Controls.Add(RdB_Pre_Mean)
        Panel_Binning.Controls.Add(Btn_Binning_Apply)
        Panel_Binning.Controls.Add(RdB_Pre_Min)
        Panel_Binning.Controls.Add(RdB_Pre_Max)
        Panel_Binning.Controls.Add(Label18)
        Panel_Binning.Location = New Point(4, 229)
        Panel_Binning.Name = "Panel_Binning"
        Panel_Binning.Size = New Size(308, 60)
        Panel_Binning.TabIndex = 527
        RdB_Pre_Med.AutoSize = True
        RdB_Pre_Med.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Pre_Med.ForeColor = Color.DodgerBlue
        RdB_Pre_Med.Location = New Point(132, 30)
        RdB_Pre_Med.Name = "RdB_Pre_Med"
        RdB_Pre_Med.Size = New Size(67, 19)
        RdB_Pre_Med.TabIndex = 472
        RdB_Pre_Med.Text = "Median"
        RdB_Pre_Med.UseVisualStyleBackColor = True
        RdB_Pre_Mean.AutoSize = True
        RdB_Pre_Mean.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Pre_Mean.ForeColor = Color.DodgerBlue
        RdB_Pre_Mean.Location = New Point(210, 30)
        RdB_Pre_Mean.Name = "RdB_Pre_Mean"
        RdB_Pre_Mean.Size = New Size(57, 19)
        RdB_Pre_Mean.TabIndex = 471
        RdB_Pre_Mean.Text = "Mean"
        RdB_Pre_Mean.UseVisualStyleBackColor = True
        Btn_Binning_Apply.BackColor = Color.DodgerBlue
        Btn_Binning_Apply.BackgroundImage = My.Resources.Resources.play3_ghost
        Btn_Binning_Apply.BackgroundImageLayout = ImageLayout.Zoom
        Btn_Binning_Apply.Dock = DockStyle.Right
        Btn_Binning_Apply.FlatAppearance.BorderSize = 0
        Btn_Binning_Apply.FlatStyle = FlatStyle.Flat
        Btn_Binning_Apply.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Btn_Binning_Apply.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Binning_Apply.Location = New Point(284, 19)
        Btn_Binning_Apply.Name = "Btn_Binning_Apply"
        Btn_Binning_Apply.Size = New Size(24, 41)
        Btn_Binning_Apply.TabIndex = 423
        Btn_Binning_Apply.UseVisualStyleBackColor = False
        RdB_Pre_Min.AutoSize = True
        RdB_Pre_Min.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Pre_Min.ForeColor = Color.DodgerBlue
        RdB_Pre_Min.Location = New Point(15, 30)
        RdB_Pre_Min.Name = "RdB_Pre_Min"
        RdB_Pre_Min.Size = New Size(46, 19)
        RdB_Pre_Min.TabIndex = 470
        RdB_Pre_Min.Text = "Min"
        RdB_Pre_Min.UseVisualStyleBackColor = True
        RdB_Pre_Max.AutoSize = True
        RdB_Pre_Max.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Pre_Max.ForeColor = Color.DodgerBlue
        RdB_Pre_Max.Location = New Point(72, 30)
        RdB_Pre_Max.Name = "RdB_Pre_Max"
        RdB_Pre_Max.Size = New Size(49, 19)
        RdB_Pre_Max.TabIndex = 469
        RdB_Pre_Max.Text = "Max"
        RdB_Pre_Max.UseVisualStyleBackColor = True
        Label18.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label18.Dock = DockStyle.Top
        Label18.FlatStyle = FlatStyle.Flat
        Label18.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label18.ForeColor = Color.GreenYellow
        Label18.Location = New Point(0, 0)
        Label18.Name = "Label18"
        Label18.Size = New Size(308, 19)
        Label18.TabIndex = 109
        Label18.Text = "Binning"
        Label18.TextAlign = ContentAlignment.MiddleLeft
        TAB_Treatment.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Treatment.Controls.Add(Panel_Maths)
        TAB_Treatment.Controls.Add(Panel_Filtres)
        TAB_Treatment.Controls.Add(Panel_Morphologie)
        TAB_Treatment.Controls.Add(Panel_Seuillage)
        TAB_Treatment.Location = New Point(4, 22)
        TAB_Treatment.Margin = New Padding(0)
        TAB_Treatment.Name = "TAB_Treatment"
        TAB_Treatment.Size = New Size(321, 740)
        TAB_Treatment.TabIndex = 2
        TAB_Treatment.Text = "Treatment"
        Panel_Maths.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Maths.Controls.Add(NUD_ToGrau_B)
        Panel_Maths.Controls.Add(NUD_ToGrau_G)
        Panel_Maths.Controls.Add(NUD_ToGrau_R)
        Panel_Maths.Controls.Add(RdB_Maths_GrayScale)
        Panel_Maths.Controls.Add(Btn_Store_Image)
        Panel_Maths.Controls.Add(Btn_Maths_Apply)
        Panel_Maths.Controls.Add(RdB_Maths_Suivre)
        Panel_Maths.Controls.Add(Label45)
        Panel_Maths.Controls.Add(NumericUpDown3)
        Panel_Maths.Controls.Add(RdB_Maths_Merge)
        Panel_Maths.Controls.Add(RdB_Math_Invert)
        Panel_Maths.Controls.Add(Label46)
        Panel_Maths.Location = New Point(2, 619)
        Panel_Maths.Name = "Panel_Maths"
        Panel_Maths.Size = New Size(300, 116)
        Panel_Maths.TabIndex = 409
        NUD_ToGrau_B.BackColor = Color.DodgerBlue
        NUD_ToGrau_B.DecimalPlaces = 3
        NUD_ToGrau_B.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        NUD_ToGrau_B.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_ToGrau_B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_ToGrau_B.Location = New Point(209, 88)
        NUD_ToGrau_B.Maximum = New Decimal(New Integer() {1, 0, 0, Nothing})
        NUD_ToGrau_B.Name = "NUD_ToGrau_B"
        NUD_ToGrau_B.Size = New Size(60, 20)
        NUD_ToGrau_B.TabIndex = 413
        NUD_ToGrau_B.TextAlign = HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_ToGrau_B, "Coefficient applied to the blue channel in the color to grayscale transformation")
        NUD_ToGrau_B.Value = New Decimal(New Integer() {3333, 0, 0, 262144})
        NUD_ToGrau_G.BackColor = Color.DodgerBlue
        NUD_ToGrau_G.DecimalPlaces = 3
        NUD_ToGrau_G.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        NUD_ToGrau_G.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_ToGrau_G.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_ToGrau_G.Location = New Point(145, 88)
        NUD_ToGrau_G.Maximum = New Decimal(New Integer() {1, 0, 0, Nothing})
        NUD_ToGrau_G.Name = "NUD_ToGrau_G"
        NUD_ToGrau_G.Size = New Size(60, 20)
        NUD_ToGrau_G.TabIndex = 412
        NUD_ToGrau_G.TextAlign = HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_ToGrau_G, "Coefficient applied to the green channel in the color to grayscale transformation")
        NUD_ToGrau_G.Value = New Decimal(New Integer() {3333, 0, 0, 262144})
        NUD_ToGrau_R.BackColor = Color.DodgerBlue
        NUD_ToGrau_R.DecimalPlaces = 3
        NUD_ToGrau_R.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        NUD_ToGrau_R.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_ToGrau_R.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_ToGrau_R.Location = New Point(81, 88)
        NUD_ToGrau_R.Maximum = New Decimal(New Integer() {1, 0, 0, Nothing})
        NUD_ToGrau_R.Name = "NUD_ToGrau_R"
        NUD_ToGrau_R.Size = New Size(60, 20)
        NUD_ToGrau_R.TabIndex = 411
        NUD_ToGrau_R.TextAlign = HorizontalAlignment.Center
        ToolTip_Traitement.SetToolTip(NUD_ToGrau_R, "Coefficient applied to the red channel in the color to grayscale transformation")
        NUD_ToGrau_R.Value = New Decimal(New Integer() {3333, 0, 0, 262144})
        RdB_Maths_GrayScale.AutoSize = True
        RdB_Maths_GrayScale.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Maths_GrayScale.ForeColor = Color.DodgerBlue
        RdB_Maths_GrayScale.Location = New Point(9, 88)
        RdB_Maths_GrayScale.Name = "RdB_Maths_GrayScale"
        RdB_Maths_GrayScale.Size = New Size(67, 19)
        RdB_Maths_GrayScale.TabIndex = 410
        RdB_Maths_GrayScale.Text = "To Gray"
        RdB_Maths_GrayScale.UseVisualStyleBackColor = True
        Btn_Store_Image.BackColor = Color.DodgerBlue
        Btn_Store_Image.FlatAppearance.BorderSize = 0
        Btn_Store_Image.FlatStyle = FlatStyle.Flat
        Btn_Store_Image.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Btn_Store_Image.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Store_Image.Location = New Point(80, 53)
        Btn_Store_Image.Name = "Btn_Store_Image"
        Btn_Store_Image.Size = New Size(119, 26)
        Btn_Store_Image.TabIndex = 409
        Btn_Store_Image.Text = "Store Image (M+)"
        Btn_Store_Image.UseVisualStyleBackColor = False
        Btn_Maths_Apply.BackColor = Color.DodgerBlue
        Btn_Maths_Apply.BackgroundImage = My.Resources.Resources.play3_ghost
        Btn_Maths_Apply.BackgroundImageLayout = ImageLayout.Zoom
        Btn_Maths_Apply.Dock = DockStyle.Right
        Btn_Maths_Apply.FlatAppearance.BorderSize = 0
        Btn_Maths_Apply.FlatStyle = FlatStyle.Flat
        Btn_Maths_Apply.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Btn_Maths_Apply.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Maths_Apply.Location = New Point(276, 19)
        Btn_Maths_Apply.Name = "Btn_Maths_Apply"
        Btn_Maths_Apply.Size = New Size(24, 97)
        Btn_Maths_Apply.TabIndex = 407
        Btn_Maths_Apply.UseVisualStyleBackColor = False
        RdB_Maths_Suivre.AutoSize = True
        RdB_Maths_Suivre.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Maths_Suivre.ForeColor = Color.DodgerBlue
        RdB_Maths_Suivre.Location = New Point(168, 22)
        RdB_Maths_Suivre.Name = "RdB_Maths_Suivre"
        RdB_Maths_Suivre.Size = New Size(61, 19)
        RdB_Maths_Suivre.TabIndex = 406
        RdB_Maths_Suivre.Text = "Follow"
        RdB_Maths_Suivre.UseVisualStyleBackColor = True
        Label45.AutoSize = True
        Label45.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label45.ForeColor = Color.DodgerBlue
        Label45.Location = New Point(129, 54)
        Label45.Name = "Label45"
        Label45.Size = New Size(65, 15)
        Label45.TabIndex = 404
        Label45.Text = "Threshold:"
        Label45.Visible = False
        NumericUpDown3.BackColor = Color.DodgerBlue
        NumericUpDown3.DecimalPlaces = 1
        NumericUpDown3.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        NumericUpDown3.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NumericUpDown3.Location = New Point(197, 54)
        NumericUpDown3.Maximum = New Decimal(New Integer() {60000, 0, 0, Nothing})
        NumericUpDown3.Name = "NumericUpDown3"
        NumericUpDown3.Size = New Size(62, 20)
        NumericUpDown3.TabIndex = 403
        NumericUpDown3.TextAlign = HorizontalAlignment.Center
        NumericUpDown3.Value = New Decimal(New Integer() {10, 0, 0, Nothing})
        NumericUpDown3.Visible = False
        RdB_Maths_Merge.AutoSize = True
        RdB_Maths_Merge.Checked = True
        RdB_Maths_Merge.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Maths_Merge.ForeColor = Color.DodgerBlue
        RdB_Maths_Merge.Location = New Point(9, 57)
        RdB_Maths_Merge.Name = "RdB_Maths_Merge"
        RdB_Maths_Merge.Size = New Size(61, 19)
        RdB_Maths_Merge.TabIndex = 402
        RdB_Maths_Merge.TabStop = True
        RdB_Maths_Merge.Text = "Merge"
        RdB_Maths_Merge.UseVisualStyleBackColor = True
        RdB_Math_Invert.AutoSize = True
        RdB_Math_Invert.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        RdB_Math_Invert.ForeColor = Color.DodgerBlue
        RdB_Math_Invert.Location = New Point(9, 26)
        RdB_Math_Invert.Name = "RdB_Math_Invert"
        RdB_Math_Invert.Size = New Size(54, 19)
        RdB_Math_Invert.TabIndex = 400
        RdB_Math_Invert.Text = "Invert"
        RdB_Math_Invert.UseVisualStyleBackColor = True
        Label46.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label46.Dock = DockStyle.Top
        Label46.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label46.ForeColor = Color.GreenYellow
        Label46.Location = New Point(0, 0)
        Label46.Name = "Label46"
        Label46.Size = New Size(300, 19)
        Label46.TabIndex = 0
        Label46.Text = "Simple Maths"
        Label46.TextAlign = ContentAlignment.MiddleLeft
        Panel_Filtres.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Filtres.Controls.Add(RdB_Filter_Watershed)
        Panel_Filtres.Controls.Add(Label47)
        Panel_Filtres.Controls.Add(RdB_Filter_Kuwahara)
        Panel_Filtres.Controls.Add(RdB_Filter_Skeleton)
        Panel_Filtres.Controls.Add(RadioButton3)
        Panel_Filtres.Controls.Add(RdB_Filter_Kirsch)
        Panel_Filtres.Controls.Add(RdB_Filter_Median)
        Panel_Filtres.Controls.Add(RdB_Filter_Mean)
        Panel_Filtres.Controls.Add(RdB_Filter_Sobel)
        Panel_Filtres.Controls.Add(RdB_Filter_HigthPass)
        Panel_Filtres.Controls.Add(CmB_Filtering_LowPass)
        Panel_Filtres.Controls.Add(CmB_Filtering_HighPass)
        Panel_Filtres.Controls.Add(Btn_Apply_Filtrage)
        Panel_Filtres.Controls.Add(RdB_Blobs_Correction)
        Panel_Filtres.Controls.Add(NUD_Filter_Kuwahara_Kernel_Size)
        Panel_Filtres.Controls.Add(Label64)
        Panel_Filtres.Controls.Add(NUD_Filter_Blob_Size)
        Panel_Filtres.Controls.Add(RdB_Filter_Cany)
        Panel_Filtres.Controls.Add(RdB_Filter_Robinson)
        Panel_Filtres.Controls.Add(RdB_Filter_LowPass)
        Panel_Filtres.Controls.Add(CB_Filter_Blob_MaxMin)
        Panel_Filtres.Controls.Add(Label28)
        Panel_Filtres.Location = New Point(3, 3)
        Panel_Filtres.Name = "Panel_Filtres"
        Panel_Filtres.Size = New Size(300, 255)
        Panel_Filtres.TabIndex = 392
        Btn_Apply_Filtrage.BackColor = Color.DodgerBlue
        Btn_Apply_Filtrage.BackgroundImage = My.Resources.Resources.play3_ghost
        Btn_Apply_Filtrage.BackgroundImageLayout = ImageLayout.Zoom
        Btn_Apply_Filtrage.Dock = DockStyle.Right
        Btn_Apply_Filtrage.FlatAppearance.BorderSize = 0
        Btn_Apply_Filtrage.FlatStyle = FlatStyle.Flat
        Btn_Apply_Filtrage.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Btn_Apply_Filtrage.ForeColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Apply_Filtrage.Location = New Point(276, 19)
        Btn_Apply_Filtrage.Name = "Btn_Apply_Filtrage"
        Btn_Apply_Filtrage.Size = New Size(24, 236)
        Btn_Apply_Filtrage.TabIndex = 405
        ToolTip_Traitement.SetToolTip(Btn_Apply_Filtrage, "Apply Filtering to the current image")
        Btn_Apply_Filtrage.UseVisualStyleBackColor = False
        CB_Filter_Blob_MaxMin.AutoSize = True
        CB_Filter_Blob_MaxMin.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CB_Filter_Blob_MaxMin.ForeColor = Color.DodgerBlue
        CB_Filter_Blob_MaxMin.Location = New Point(180, 99)
        CB_Filter_Blob_MaxMin.Name = "CB_Filter_Blob_MaxMin"
        CB_Filter_Blob_MaxMin.Size = New Size(74, 19)
        CB_Filter_Blob_MaxMin.TabIndex = 395
        CB_Filter_Blob_MaxMin.Text = "min/max"
        CB_Filter_Blob_MaxMin.UseVisualStyleBackColor = True
        Label28.BackColor = Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label28.Dock = DockStyle.Top
        Label28.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label28.ForeColor = Color.GreenYellow
        Label28.Location = New Point(0, 0)
        Label28.Name = "Label28"
        Label28.Size = New Size(300, 19)
        Label28.TabIndex = 0
        Label28.Text = "Filtering"
        Label28.TextAlign = ContentAlignment.MiddleLeft
        Panel_Seuillage.BackColor = Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Seuillage.Controls.Add(NUD_Binarisation_Threshold_Sup)
    End Sub

End Class

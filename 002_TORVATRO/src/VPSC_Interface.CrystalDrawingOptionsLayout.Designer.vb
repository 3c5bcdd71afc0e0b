Partial Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VPSC_Interface))
        Me.NUD_rot_om.DecimalPlaces = 1
        Me.NUD_rot_om.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_om.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_om.Location = New System.Drawing.Point(271, 9)
        Me.NUD_rot_om.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_rot_om.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_rot_om.Name = "NUD_rot_om"
        Me.NUD_rot_om.Size = New System.Drawing.Size(71, 20)
        Me.NUD_rot_om.TabIndex = 519
        Me.NUD_rot_om.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_om.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'CB_from_disor
        '
        Me.CB_from_disor.AutoSize = True
        Me.CB_from_disor.BackColor = System.Drawing.Color.Transparent
        Me.CB_from_disor.Enabled = False
        Me.CB_from_disor.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_from_disor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_from_disor.Location = New System.Drawing.Point(270, 241)
        Me.CB_from_disor.Name = "CB_from_disor"
        Me.CB_from_disor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_from_disor.Size = New System.Drawing.Size(136, 19)
        Me.CB_from_disor.TabIndex = 559
        Me.CB_from_disor.Text = "From Disorientation"
        Me.CB_from_disor.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(133, 163)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(181, 18)
        Me.Label35.TabIndex = 557
        Me.Label35.Text = "Faces Color 2nd Orientation:"
        '
        'CB_add_second_orientation
        '
        Me.CB_add_second_orientation.AutoSize = True
        Me.CB_add_second_orientation.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_second_orientation.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_add_second_orientation.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_second_orientation.Location = New System.Drawing.Point(109, 345)
        Me.CB_add_second_orientation.Name = "CB_add_second_orientation"
        Me.CB_add_second_orientation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_add_second_orientation.Size = New System.Drawing.Size(159, 19)
        Me.CB_add_second_orientation.TabIndex = 558
        Me.CB_add_second_orientation.Text = "Add Second Orientation"
        Me.CB_add_second_orientation.UseVisualStyleBackColor = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(140, 135)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(174, 18)
        Me.Label36.TabIndex = 556
        Me.Label36.Text = "Faces Color 1st Orientation:"
        '
        'btn_color_face_or2
        '
        Me.btn_color_face_or2.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_color_face_or2.Location = New System.Drawing.Point(317, 161)
        Me.btn_color_face_or2.Name = "btn_color_face_or2"
        Me.btn_color_face_or2.Size = New System.Drawing.Size(84, 23)
        Me.btn_color_face_or2.TabIndex = 555
        Me.btn_color_face_or2.UseVisualStyleBackColor = False
        '
        'btn_color_face_or1
        '
        Me.btn_color_face_or1.BackColor = System.Drawing.Color.Black
        Me.btn_color_face_or1.Location = New System.Drawing.Point(317, 133)
        Me.btn_color_face_or1.Name = "btn_color_face_or1"
        Me.btn_color_face_or1.Size = New System.Drawing.Size(84, 23)
        Me.btn_color_face_or1.TabIndex = 555
        Me.btn_color_face_or1.UseVisualStyleBackColor = False
        '
        'CB_show_sample
        '
        Me.CB_show_sample.AutoSize = True
        Me.CB_show_sample.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_sample.Checked = True
        Me.CB_show_sample.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_sample.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_sample.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_sample.Location = New System.Drawing.Point(18, 106)
        Me.CB_show_sample.Name = "CB_show_sample"
        Me.CB_show_sample.Size = New System.Drawing.Size(111, 22)
        Me.CB_show_sample.TabIndex = 554
        Me.CB_show_sample.Text = "Show Sample"
        Me.CB_show_sample.UseVisualStyleBackColor = False
        '
        'CB_show_axes
        '
        Me.CB_show_axes.AutoSize = True
        Me.CB_show_axes.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_axes.Checked = True
        Me.CB_show_axes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_axes.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_axes.Location = New System.Drawing.Point(18, 82)
        Me.CB_show_axes.Name = "CB_show_axes"
        Me.CB_show_axes.Size = New System.Drawing.Size(96, 22)
        Me.CB_show_axes.TabIndex = 554
        Me.CB_show_axes.Text = "Show Axes"
        Me.CB_show_axes.UseVisualStyleBackColor = False
        '
        'NUD_faces_transparency
        '
        Me.NUD_faces_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_faces_transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_faces_transparency.DecimalPlaces = 2
        Me.NUD_faces_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_faces_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_faces_transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_faces_transparency.Location = New System.Drawing.Point(318, 108)
        Me.NUD_faces_transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_faces_transparency.Name = "NUD_faces_transparency"
        Me.NUD_faces_transparency.Size = New System.Drawing.Size(82, 20)
        Me.NUD_faces_transparency.TabIndex = 552
        Me.NUD_faces_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(181, 109)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(133, 18)
        Me.Label37.TabIndex = 553
        Me.Label37.Text = "Faces Transparency:"
        '
        'NUD_Atom_Transparency
        '
        Me.NUD_Atom_Transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Atom_Transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Atom_Transparency.DecimalPlaces = 2
        Me.NUD_Atom_Transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Atom_Transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Atom_Transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Atom_Transparency.Location = New System.Drawing.Point(318, 83)
        Me.NUD_Atom_Transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Atom_Transparency.Name = "NUD_Atom_Transparency"
        Me.NUD_Atom_Transparency.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Atom_Transparency.TabIndex = 552
        Me.NUD_Atom_Transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(176, 84)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(138, 18)
        Me.Label38.TabIndex = 553
        Me.Label38.Text = "Atoms Transparency:"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label80.Location = New System.Drawing.Point(0, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(419, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Drawing Options"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_showarrete
        '
        Me.CB_showarrete.AutoSize = True
        Me.CB_showarrete.BackColor = System.Drawing.Color.Transparent
        Me.CB_showarrete.Checked = True
        Me.CB_showarrete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showarrete.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showarrete.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showarrete.Location = New System.Drawing.Point(18, 34)
        Me.CB_showarrete.Name = "CB_showarrete"
        Me.CB_showarrete.Size = New System.Drawing.Size(103, 22)
        Me.CB_showarrete.TabIndex = 414
        Me.CB_showarrete.Text = "Show Edges"
        Me.CB_showarrete.UseVisualStyleBackColor = False
        '
        'CB_showface
        '
        Me.CB_showface.AutoSize = True
        Me.CB_showface.BackColor = System.Drawing.Color.Transparent
        Me.CB_showface.Checked = True
        Me.CB_showface.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showface.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showface.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showface.Location = New System.Drawing.Point(18, 58)
        Me.CB_showface.Name = "CB_showface"
        Me.CB_showface.Size = New System.Drawing.Size(100, 22)
        Me.CB_showface.TabIndex = 413
        Me.CB_showface.Text = "Show Faces"
        Me.CB_showface.UseVisualStyleBackColor = False
        '
        'CB_ShowAtoms
        '
        Me.CB_ShowAtoms.AutoSize = True
        Me.CB_ShowAtoms.BackColor = System.Drawing.Color.Transparent
        Me.CB_ShowAtoms.Checked = True
        Me.CB_ShowAtoms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ShowAtoms.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowAtoms.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowAtoms.Location = New System.Drawing.Point(115, 204)
        Me.CB_ShowAtoms.Name = "CB_ShowAtoms"
        Me.CB_ShowAtoms.Size = New System.Drawing.Size(105, 22)
        Me.CB_ShowAtoms.TabIndex = 530
        Me.CB_ShowAtoms.Text = "Show Atoms"
        Me.CB_ShowAtoms.UseVisualStyleBackColor = False
        Me.CB_ShowAtoms.Visible = False
        '
        'NUD_Taille_Atome
        '
        Me.NUD_Taille_Atome.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Taille_Atome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Taille_Atome.DecimalPlaces = 2
        Me.NUD_Taille_Atome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Taille_Atome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Taille_Atome.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Taille_Atome.Location = New System.Drawing.Point(318, 58)
        Me.NUD_Taille_Atome.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Taille_Atome.Name = "NUD_Taille_Atome"
        Me.NUD_Taille_Atome.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Taille_Atome.TabIndex = 523
        Me.NUD_Taille_Atome.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Taille_Atome.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(241, 59)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 18)
        Me.Label39.TabIndex = 524
        Me.Label39.Text = "Atom size:"
        '
        'CmB_Draw_Quality
        '
        Me.CmB_Draw_Quality.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Draw_Quality.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Draw_Quality.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Draw_Quality.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Draw_Quality.FormattingEnabled = True
        Me.CmB_Draw_Quality.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.CmB_Draw_Quality.Location = New System.Drawing.Point(319, 209)
        Me.CmB_Draw_Quality.Name = "CmB_Draw_Quality"
        Me.CmB_Draw_Quality.Size = New System.Drawing.Size(82, 21)
        Me.CmB_Draw_Quality.TabIndex = 525
        Me.CmB_Draw_Quality.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(226, 210)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 18)
        Me.Label40.TabIndex = 526
        Me.Label40.Text = "Draw quality:"
        Me.Label40.Visible = False
        '
        'NUD_Edges_Size
        '
        Me.NUD_Edges_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Edges_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Edges_Size.DecimalPlaces = 2
        Me.NUD_Edges_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Edges_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Edges_Size.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Location = New System.Drawing.Point(318, 33)
        Me.NUD_Edges_Size.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Edges_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Name = "NUD_Edges_Size"
        Me.NUD_Edges_Size.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Edges_Size.TabIndex = 527
        Me.NUD_Edges_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Edges_Size.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(243, 34)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(71, 18)
        Me.Label41.TabIndex = 528
        Me.Label41.Text = "Edge size:"
        '
        'Btn_SaveImage
        '
        Me.Btn_SaveImage.BackColor = System.Drawing.Color.Transparent
        Me.Btn_SaveImage.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_SaveImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_SaveImage.FlatAppearance.BorderSize = 0
        Me.Btn_SaveImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SaveImage.ForeColor = System.Drawing.Color.Violet
        Me.Btn_SaveImage.Location = New System.Drawing.Point(27, 166)
        Me.Btn_SaveImage.Name = "Btn_SaveImage"
        Me.Btn_SaveImage.Size = New System.Drawing.Size(60, 60)
        Me.Btn_SaveImage.TabIndex = 532
        Me.Btn_SaveImage.Text = " "
        Me.Btn_SaveImage.UseVisualStyleBackColor = False
        '
        'CB_Maille_Multiple
        '
        Me.CB_Maille_Multiple.AutoSize = True
        Me.CB_Maille_Multiple.BackColor = System.Drawing.Color.Transparent
        Me.CB_Maille_Multiple.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Maille_Multiple.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Maille_Multiple.Location = New System.Drawing.Point(18, 130)
        Me.CB_Maille_Multiple.Name = "CB_Maille_Multiple"
        Me.CB_Maille_Multiple.Size = New System.Drawing.Size(90, 22)
        Me.CB_Maille_Multiple.TabIndex = 529
        Me.CB_Maille_Multiple.Text = "Multi Cells"
        Me.CB_Maille_Multiple.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(24, 227)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 18)
        Me.Label42.TabIndex = 533
        Me.Label42.Text = "Snapshot"
        '
        'CB_movie
        '
        Me.CB_movie.AutoSize = True
        Me.CB_movie.Checked = True
        Me.CB_movie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_movie.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_movie.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_movie.Location = New System.Drawing.Point(532, 23)
        Me.CB_movie.Name = "CB_movie"
        Me.CB_movie.Size = New System.Drawing.Size(186, 19)
        Me.CB_movie.TabIndex = 565
        Me.CB_movie.Text = "Save Steps to create a movie"
        Me.CB_movie.UseVisualStyleBackColor = True
        Me.CB_movie.Visible = False
        '
        'PB_ini1
        '
        Me.PB_ini1.BackColor = System.Drawing.Color.Transparent
        Me.PB_ini1.Location = New System.Drawing.Point(931, 48)
        Me.PB_ini1.Name = "PB_ini1"
        Me.PB_ini1.Size = New System.Drawing.Size(33, 28)
        Me.PB_ini1.TabIndex = 557
        Me.PB_ini1.TabStop = False
        Me.PB_ini1.Visible = False
        '
        'PB_ini2
        '
        Me.PB_ini2.BackColor = System.Drawing.Color.Transparent
        Me.PB_ini2.Location = New System.Drawing.Point(970, 48)
        Me.PB_ini2.Name = "PB_ini2"
        Me.PB_ini2.Size = New System.Drawing.Size(34, 28)
        Me.PB_ini2.TabIndex = 558
        Me.PB_ini2.TabStop = False
        Me.PB_ini2.Visible = False
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label67.Location = New System.Drawing.Point(136, 20)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(243, 25)
        Me.Label67.TabIndex = 561
        Me.Label67.Text = "Module for Textures Simulations"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(7, 8)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(140, 47)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 560
        Me.PictureBox_torvatro.TabStop = False
        '
        'CB_stability
        '
        Me.CB_stability.AutoSize = True
        Me.CB_stability.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stability.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stability.Location = New System.Drawing.Point(177, 5)
        Me.CB_stability.Name = "CB_stability"
        Me.CB_stability.Size = New System.Drawing.Size(134, 19)
        Me.CB_stability.TabIndex = 563
        Me.CB_stability.Text = "Stability Calculation"
        Me.CB_stability.UseVisualStyleBackColor = True
        '
        'NUD_Stab_phi1_min
        '
        Me.NUD_Stab_phi1_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Stab_phi1_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Stab_phi1_min.DecimalPlaces = 1
        Me.NUD_Stab_phi1_min.Enabled = False
        Me.NUD_Stab_phi1_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Stab_phi1_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Stab_phi1_min.Location = New System.Drawing.Point(393, 4)
        Me.NUD_Stab_phi1_min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Stab_phi1_min.Name = "NUD_Stab_phi1_min"
        Me.NUD_Stab_phi1_min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Stab_phi1_min.TabIndex = 559
        Me.NUD_Stab_phi1_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Stab_phi0_min
        '
        Me.NUD_Stab_phi0_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Stab_phi0_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Stab_phi0_min.DecimalPlaces = 1
        Me.NUD_Stab_phi0_min.Enabled = False
        Me.NUD_Stab_phi0_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Stab_phi0_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Stab_phi0_min.Location = New System.Drawing.Point(488, 4)
        Me.NUD_Stab_phi0_min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Stab_phi0_min.Name = "NUD_Stab_phi0_min"
        Me.NUD_Stab_phi0_min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Stab_phi0_min.TabIndex = 560
        Me.NUD_Stab_phi0_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Stab_phi2_min
        '
        Me.NUD_Stab_phi2_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Stab_phi2_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Stab_phi2_min.DecimalPlaces = 1
        Me.NUD_Stab_phi2_min.Enabled = False
        Me.NUD_Stab_phi2_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Stab_phi2_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Stab_phi2_min.Location = New System.Drawing.Point(583, 4)
        Me.NUD_Stab_phi2_min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Stab_phi2_min.Name = "NUD_Stab_phi2_min"
        Me.NUD_Stab_phi2_min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Stab_phi2_min.TabIndex = 561
        Me.NUD_Stab_phi2_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Enabled = False
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label44.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(317, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(72, 19)
        Me.Label44.TabIndex = 558
        Me.Label44.Text = "f1, f, f2:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Stab_phi1_max
        '
        Me.NUD_Stab_phi1_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Stab_phi1_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Stab_phi1_max.DecimalPlaces = 1
        Me.NUD_Stab_phi1_max.Enabled = False
        Me.NUD_Stab_phi1_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Stab_phi1_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Stab_phi1_max.Location = New System.Drawing.Point(393, 28)
        Me.NUD_Stab_phi1_max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Stab_phi1_max.Name = "NUD_Stab_phi1_max"
        Me.NUD_Stab_phi1_max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Stab_phi1_max.TabIndex = 559
        Me.NUD_Stab_phi1_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Stab_phi1_max.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'NUD_Stab_phi0_max
        '
        Me.NUD_Stab_phi0_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Stab_phi0_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Stab_phi0_max.DecimalPlaces = 1
        Me.NUD_Stab_phi0_max.Enabled = False
        Me.NUD_Stab_phi0_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Stab_phi0_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Stab_phi0_max.Location = New System.Drawing.Point(488, 28)
        Me.NUD_Stab_phi0_max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Stab_phi0_max.Name = "NUD_Stab_phi0_max"
        Me.NUD_Stab_phi0_max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Stab_phi0_max.TabIndex = 560
        Me.NUD_Stab_phi0_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Stab_phi0_max.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_Stab_phi2_max
        '
        Me.NUD_Stab_phi2_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Stab_phi2_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Stab_phi2_max.DecimalPlaces = 1
        Me.NUD_Stab_phi2_max.Enabled = False
        Me.NUD_Stab_phi2_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Stab_phi2_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Stab_phi2_max.Location = New System.Drawing.Point(583, 28)
        Me.NUD_Stab_phi2_max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Stab_phi2_max.Name = "NUD_Stab_phi2_max"
        Me.NUD_Stab_phi2_max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Stab_phi2_max.TabIndex = 561
        Me.NUD_Stab_phi2_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Stab_phi2_max.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Enabled = False
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label45.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(317, 28)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 19)
        Me.Label45.TabIndex = 558
        Me.Label45.Text = "f1, f, f2:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Stab_Step
        '
        Me.NUD_Stab_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Stab_Step.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Stab_Step.DecimalPlaces = 1
        Me.NUD_Stab_Step.Enabled = False
        Me.NUD_Stab_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Stab_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Stab_Step.Location = New System.Drawing.Point(254, 30)
        Me.NUD_Stab_Step.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Stab_Step.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_Stab_Step.Name = "NUD_Stab_Step"
        Me.NUD_Stab_Step.Size = New System.Drawing.Size(51, 20)
        Me.NUD_Stab_Step.TabIndex = 559
        Me.NUD_Stab_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Stab_Step.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Enabled = False
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(185, 33)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(63, 15)
        Me.Label47.TabIndex = 555
        Me.Label47.Text = "Plot Every"
        '
        'Panel_vpsc_stability
        '
        Me.Panel_vpsc_stability.Controls.Add(Me.Label48)
        Me.Panel_vpsc_stability.Controls.Add(Me.btn_draw_stability)
        Me.Panel_vpsc_stability.Controls.Add(Me.Label47)
        Me.Panel_vpsc_stability.Controls.Add(Me.Label45)
        Me.Panel_vpsc_stability.Controls.Add(Me.Label44)
        Me.Panel_vpsc_stability.Controls.Add(Me.CB_stability)
        Me.Panel_vpsc_stability.Controls.Add(Me.NUD_Stab_phi2_max)
        Me.Panel_vpsc_stability.Controls.Add(Me.NUD_Stab_phi2_min)
        Me.Panel_vpsc_stability.Controls.Add(Me.RB_stab_rate_of_change)
        Me.Panel_vpsc_stability.Controls.Add(Me.NUD_Stab_phi0_max)
        Me.Panel_vpsc_stability.Controls.Add(Me.NUD_Stab_phi0_min)
        Me.Panel_vpsc_stability.Controls.Add(Me.RB_stab_stability_param)
        Me.Panel_vpsc_stability.Controls.Add(Me.NUD_Stab_phi1_max)
        Me.Panel_vpsc_stability.Controls.Add(Me.NUD_Stab_Step)
        Me.Panel_vpsc_stability.Controls.Add(Me.NUD_Stab_phi1_min)
        Me.Panel_vpsc_stability.Location = New System.Drawing.Point(485, 4)
        Me.Panel_vpsc_stability.Name = "Panel_vpsc_stability"
        Me.Panel_vpsc_stability.Size = New System.Drawing.Size(788, 57)
        Me.Panel_vpsc_stability.TabIndex = 564
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label48.Location = New System.Drawing.Point(7, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(163, 19)
        Me.Label48.TabIndex = 565
        Me.Label48.Text = "Stability (Rowan only)"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_draw_stability
        '
        Me.btn_draw_stability.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_draw_stability.FlatAppearance.BorderSize = 0
        Me.btn_draw_stability.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_draw_stability.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_draw_stability.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_draw_stability.Location = New System.Drawing.Point(685, 28)
        Me.btn_draw_stability.Name = "btn_draw_stability"
        Me.btn_draw_stability.Size = New System.Drawing.Size(90, 21)
        Me.btn_draw_stability.TabIndex = 564
        Me.btn_draw_stability.Text = "draw stability"
        Me.btn_draw_stability.UseVisualStyleBackColor = False
        Me.btn_draw_stability.Visible = False
        '
        'RB_stab_rate_of_change
        '
        Me.RB_stab_rate_of_change.AutoSize = True
        Me.RB_stab_rate_of_change.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_stab_rate_of_change.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_stab_rate_of_change.Location = New System.Drawing.Point(685, 19)
        Me.RB_stab_rate_of_change.Name = "RB_stab_rate_of_change"
        Me.RB_stab_rate_of_change.Size = New System.Drawing.Size(73, 19)
        Me.RB_stab_rate_of_change.TabIndex = 329
        Me.RB_stab_rate_of_change.Text = "plot rate"
        Me.RB_stab_rate_of_change.UseVisualStyleBackColor = True
        Me.RB_stab_rate_of_change.Visible = False
        '
        'RB_stab_stability_param
        '
        Me.RB_stab_stability_param.AutoSize = True
        Me.RB_stab_stability_param.Checked = True
        Me.RB_stab_stability_param.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_stab_stability_param.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_stab_stability_param.Location = New System.Drawing.Point(682, 7)
        Me.RB_stab_stability_param.Name = "RB_stab_stability_param"
        Me.RB_stab_stability_param.Size = New System.Drawing.Size(93, 19)
        Me.RB_stab_stability_param.TabIndex = 329
        Me.RB_stab_stability_param.TabStop = True
        Me.RB_stab_stability_param.Text = "plot stability"
        Me.RB_stab_stability_param.UseVisualStyleBackColor = True
        Me.RB_stab_stability_param.Visible = False
        '
        'VPSC_Interface
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1284, 711)
        Me.Controls.Add(Me.Panel_vpsc_stability)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Tab_Control_VPSC)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1300, 750)
        Me.MinimumSize = New System.Drawing.Size(1300, 750)
        Me.Name = "VPSC_Interface"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " - Textures Simulation"
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel_vel_grad_constant.ResumeLayout(False)
        Me.Panel_vel_grad_constant.PerformLayout()
        Me.Panel_vel_grad_tensor.ResumeLayout(False)
        Me.Panel_vel_grad_tensor.PerformLayout()
        Me.Panel_vel_grad_file.ResumeLayout(False)
        Me.Panel_vel_grad_file.PerformLayout()
        Me.Panel_VPSC.ResumeLayout(False)
        Me.Panel_VPSC.PerformLayout()
        CType(Me.NUD_mu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_alfa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_hardenning.ResumeLayout(False)
        Me.Panel_hardenning.PerformLayout()
        CType(Me.NUD_Bronk_Tausat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bronk_h0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bronk_ap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_amountshear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.Chart_Lankford, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_simu_evol.ResumeLayout(False)
        Me.Panel_simu_evol.PerformLayout()
        CType(Me.DataGridView_strain_stress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Lankford_results.ResumeLayout(False)
        Me.Panel_Lankford_results.PerformLayout()
        CType(Me.PB_lankford_eprouvette, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_Lankford, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_texture_evol.ResumeLayout(False)
        Me.Panel_texture_evol.PerformLayout()
        Me.Panel3D.ResumeLayout(False)
        Me.Panel3D.PerformLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sim1_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sim1_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sim1_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_activite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Taylor_PlasPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_strain_stress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Velocity_Gradient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_FDP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sim2_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sim2_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sim2_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_FDP2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_VPSC.ResumeLayout(False)
        Me.TP_PARAMETRES.ResumeLayout(False)
        Me.TP_PARAMETRES.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_single_orientation_texture.ResumeLayout(False)
        Me.Panel_single_orientation_texture.PerformLayout()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_random_texture.ResumeLayout(False)
        Me.Panel_random_texture.PerformLayout()
        CType(Me.NuD_generate_Random, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_load_texture.ResumeLayout(False)
        Me.Panel_load_texture.PerformLayout()
        Me.Panel_texture_ini.ResumeLayout(False)
        Me.Panel_texture_ini.PerformLayout()
        CType(Me.PB_exp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_exp2_l, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_exp2_h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_exp2_k, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_oneover_exp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_exp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_exp1_l, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_exp1_h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_exp1_k, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_RESULTS.ResumeLayout(False)
        Me.Panel_Yieldstress_results.ResumeLayout(False)
        CType(Me.DataGridView_Yieldstress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Yieldstress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Autre_bouton.ResumeLayout(False)
        Me.TP_Autre_bouton.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel_from_disor.ResumeLayout(False)
        Me.Panel_from_disor.PerformLayout()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_faces_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_ini1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_ini2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Stab_phi1_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Stab_phi0_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Stab_phi2_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Stab_phi1_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Stab_phi0_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Stab_phi2_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Stab_Step, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_vpsc_stability.ResumeLayout(False)
        Me.Panel_vpsc_stability.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

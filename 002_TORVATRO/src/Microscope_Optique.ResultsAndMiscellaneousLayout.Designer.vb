Partial Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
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
        Me.Lbl_Planimetrie_Grain_Size.Location = New System.Drawing.Point(176, 78)
        Me.Lbl_Planimetrie_Grain_Size.Name = "Lbl_Planimetrie_Grain_Size"
        Me.Lbl_Planimetrie_Grain_Size.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Grain_Size.TabIndex = 464
        Me.Lbl_Planimetrie_Grain_Size.Text = "whole image"
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label116.Location = New System.Drawing.Point(18, 101)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(152, 15)
        Me.Label116.TabIndex = 466
        Me.Label116.Text = "Equivalent Grain diameter:"
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label117.Location = New System.Drawing.Point(84, 13)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(86, 15)
        Me.Label117.TabIndex = 368
        Me.Label117.Text = "Selected Area:"
        Me.Lbl_Planimetrie_Grain_Equi.AutoSize = True
        Me.Lbl_Planimetrie_Grain_Equi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Grain_Equi.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Grain_Equi.Location = New System.Drawing.Point(176, 100)
        Me.Lbl_Planimetrie_Grain_Equi.Name = "Lbl_Planimetrie_Grain_Equi"
        Me.Lbl_Planimetrie_Grain_Equi.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Grain_Equi.TabIndex = 465
        Me.Lbl_Planimetrie_Grain_Equi.Text = "whole image"
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label86.Location = New System.Drawing.Point(40, 79)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(130, 15)
        Me.Label86.TabIndex = 458
        Me.Label86.Text = "Average Grain surface:"
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label93.Location = New System.Drawing.Point(69, 57)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(101, 15)
        Me.Label93.TabIndex = 459
        Me.Label93.Text = "Selected surface:"
        Me.Lbl_Planimetrie_Selected_Surface.AutoSize = True
        Me.Lbl_Planimetrie_Selected_Surface.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Selected_Surface.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Selected_Surface.Location = New System.Drawing.Point(176, 56)
        Me.Lbl_Planimetrie_Selected_Surface.Name = "Lbl_Planimetrie_Selected_Surface"
        Me.Lbl_Planimetrie_Selected_Surface.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Selected_Surface.TabIndex = 463
        Me.Lbl_Planimetrie_Selected_Surface.Text = "whole image"
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label101.Location = New System.Drawing.Point(65, 35)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(105, 15)
        Me.Label101.TabIndex = 460
        Me.Label101.Text = "Number of grains:"
        Me.Lbl_Planimetrie_Nb_Grains.AutoSize = True
        Me.Lbl_Planimetrie_Nb_Grains.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Nb_Grains.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Nb_Grains.Location = New System.Drawing.Point(176, 34)
        Me.Lbl_Planimetrie_Nb_Grains.Name = "Lbl_Planimetrie_Nb_Grains"
        Me.Lbl_Planimetrie_Nb_Grains.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Nb_Grains.TabIndex = 462
        Me.Lbl_Planimetrie_Nb_Grains.Text = "whole image"
        Me.Lbl_Planimetrie_Selected_Area.AutoSize = True
        Me.Lbl_Planimetrie_Selected_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Selected_Area.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Selected_Area.Location = New System.Drawing.Point(176, 12)
        Me.Lbl_Planimetrie_Selected_Area.Name = "Lbl_Planimetrie_Selected_Area"
        Me.Lbl_Planimetrie_Selected_Area.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Selected_Area.TabIndex = 461
        Me.Lbl_Planimetrie_Selected_Area.Text = "whole image"
        '
        'Panel_Results_Image_Compare
        '
        Me.Panel_Results_Image_Compare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Results_Image_Compare.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_Results_Image_Compare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Results_Image_Compare.Controls.Add(Me.RadioButton10)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label105)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.NumericUpDown6)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.PictBox_Image_Micro)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.PictBox_Image_Type)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label106)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.NumericUpDown7)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.NumericUpDown8)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.NumericUpDown9)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label107)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label108)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label109)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label110)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label111)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.RadioButton11)
        Me.Panel_Results_Image_Compare.Controls.Add(Me.Label112)
        Me.Panel_Results_Image_Compare.Enabled = False
        Me.Panel_Results_Image_Compare.Location = New System.Drawing.Point(3, 588)
        Me.Panel_Results_Image_Compare.Name = "Panel_Results_Image_Compare"
        Me.Panel_Results_Image_Compare.Size = New System.Drawing.Size(311, 156)
        Me.Panel_Results_Image_Compare.TabIndex = 430
        Me.Panel_Results_Image_Compare.Visible = False
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton10.Location = New System.Drawing.Point(149, 24)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(90, 19)
        Me.RadioButton10.TabIndex = 381
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "ASTM E112"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label105.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label105.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label105.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label105.Location = New System.Drawing.Point(0, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(309, 19)
        Me.Label105.TabIndex = 0
        Me.Label105.Text = "Image comparison"
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown6.DecimalPlaces = 3
        Me.NumericUpDown6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown6.Location = New System.Drawing.Point(66, 111)
        Me.NumericUpDown6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown6.TabIndex = 380
        Me.NumericUpDown6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown6.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'PictBox_Image_Micro
        '
        Me.PictBox_Image_Micro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PictBox_Image_Micro.Location = New System.Drawing.Point(674, 34)
        Me.PictBox_Image_Micro.Name = "PictBox_Image_Micro"
        Me.PictBox_Image_Micro.Size = New System.Drawing.Size(100, 50)
        Me.PictBox_Image_Micro.TabIndex = 427
        Me.PictBox_Image_Micro.TabStop = False
        Me.PictBox_Image_Micro.Visible = False
        '
        'PictBox_Image_Type
        '
        Me.PictBox_Image_Type.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PictBox_Image_Type.Location = New System.Drawing.Point(856, 34)
        Me.PictBox_Image_Type.Name = "PictBox_Image_Type"
        Me.PictBox_Image_Type.Size = New System.Drawing.Size(100, 50)
        Me.PictBox_Image_Type.TabIndex = 428
        Me.PictBox_Image_Type.TabStop = False
        Me.PictBox_Image_Type.Visible = False
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label106.Location = New System.Drawing.Point(14, 25)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(41, 15)
        Me.Label106.TabIndex = 367
        Me.Label106.Text = "Norm:"
        '
        'NumericUpDown7
        '
        Me.NumericUpDown7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown7.DecimalPlaces = 3
        Me.NumericUpDown7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown7.Location = New System.Drawing.Point(172, 111)
        Me.NumericUpDown7.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(78, 20)
        Me.NumericUpDown7.TabIndex = 379
        Me.NumericUpDown7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown7.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown8.Location = New System.Drawing.Point(78, 47)
        Me.NumericUpDown8.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUpDown8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown8.TabIndex = 378
        Me.NumericUpDown8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown9
        '
        Me.NumericUpDown9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown9.DecimalPlaces = 3
        Me.NumericUpDown9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown9.Location = New System.Drawing.Point(172, 80)
        Me.NumericUpDown9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Size = New System.Drawing.Size(78, 20)
        Me.NumericUpDown9.TabIndex = 377
        Me.NumericUpDown9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown9.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label107.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label107.Location = New System.Drawing.Point(143, 113)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(29, 14)
        Me.Label107.TabIndex = 376
        Me.Label107.Text = "Max"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label108.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label108.Location = New System.Drawing.Point(143, 82)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 14)
        Me.Label108.TabIndex = 375
        Me.Label108.Text = "Max"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label109.Location = New System.Drawing.Point(39, 114)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(23, 13)
        Me.Label109.TabIndex = 374
        Me.Label109.Text = "min"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label110.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label110.Location = New System.Drawing.Point(15, 50)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(67, 14)
        Me.Label110.TabIndex = 373
        Me.Label110.Text = "Image type:"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label111.Location = New System.Drawing.Point(15, 113)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(14, 15)
        Me.Label111.TabIndex = 372
        Me.Label111.Text = "g"
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Checked = True
        Me.RadioButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton11.Location = New System.Drawing.Point(62, 24)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(69, 19)
        Me.RadioButton11.TabIndex = 365
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "ISO 643"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label112.Location = New System.Drawing.Point(4, 85)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(137, 15)
        Me.Label112.TabIndex = 368
        Me.Label112.Text = "Integration parameters :"
        '
        'Panel_Results_Intercepts
        '
        Me.Panel_Results_Intercepts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Results_Intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_Results_Intercepts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Results_Intercepts.Controls.Add(Me.Lbl_Intercepts_Grain_Diam)
        Me.Panel_Results_Intercepts.Controls.Add(Me.Btn_Intercept_Add_Report)
        Me.Panel_Results_Intercepts.Controls.Add(Me.Label66)
        Me.Panel_Results_Intercepts.Controls.Add(Me.Lbl_Intercepts_Indice_G)
        Me.Panel_Results_Intercepts.Controls.Add(Me.DataGridView_PoleFig)
        Me.Panel_Results_Intercepts.Controls.Add(Me.Label119)
        Me.Panel_Results_Intercepts.Controls.Add(Me.Lbl_Intercepts_Nl)
        Me.Panel_Results_Intercepts.Controls.Add(Me.Lbl_intersecpts_Length)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox9)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox8)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox7)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox6)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox5)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox4)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox3)
        Me.Panel_Results_Intercepts.Controls.Add(Me.PictureBox2)
        Me.Panel_Results_Intercepts.Controls.Add(Me.Label91)
        Me.Panel_Results_Intercepts.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Results_Intercepts.Name = "Panel_Results_Intercepts"
        Me.Panel_Results_Intercepts.Size = New System.Drawing.Size(311, 252)
        Me.Panel_Results_Intercepts.TabIndex = 429
        '
        'Lbl_Intercepts_Grain_Diam
        '
        Me.Lbl_Intercepts_Grain_Diam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Intercepts_Grain_Diam.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Intercepts_Grain_Diam.Location = New System.Drawing.Point(21, 173)
        Me.Lbl_Intercepts_Grain_Diam.Name = "Lbl_Intercepts_Grain_Diam"
        Me.Lbl_Intercepts_Grain_Diam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Intercepts_Grain_Diam.Size = New System.Drawing.Size(110, 16)
        Me.Lbl_Intercepts_Grain_Diam.TabIndex = 493
        Me.Lbl_Intercepts_Grain_Diam.Text = "Grain dia.:"
        Me.Lbl_Intercepts_Grain_Diam.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Btn_Intercept_Add_Report
        '
        Me.Btn_Intercept_Add_Report.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Intercept_Add_Report.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Intercept_Add_Report.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Intercept_Add_Report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Intercept_Add_Report.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Intercept_Add_Report.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Intercept_Add_Report.Location = New System.Drawing.Point(1027, 173)
        Me.Btn_Intercept_Add_Report.Name = "Btn_Intercept_Add_Report"
        Me.Btn_Intercept_Add_Report.Size = New System.Drawing.Size(126, 38)
        Me.Btn_Intercept_Add_Report.TabIndex = 492
        Me.Btn_Intercept_Add_Report.Text = "Add to report"
        Me.Btn_Intercept_Add_Report.UseVisualStyleBackColor = False
        Me.Btn_Intercept_Add_Report.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label66.Location = New System.Drawing.Point(1058, 58)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(53, 15)
        Me.Label66.TabIndex = 491
        Me.Label66.Text = "Sample:"
        Me.Label66.Visible = False
        '
        'Lbl_Intercepts_Indice_G
        '
        Me.Lbl_Intercepts_Indice_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Intercepts_Indice_G.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Intercepts_Indice_G.Location = New System.Drawing.Point(21, 195)
        Me.Lbl_Intercepts_Indice_G.Name = "Lbl_Intercepts_Indice_G"
        Me.Lbl_Intercepts_Indice_G.Size = New System.Drawing.Size(110, 16)
        Me.Lbl_Intercepts_Indice_G.TabIndex = 490
        Me.Lbl_Intercepts_Indice_G.Text = "G:"
        Me.Lbl_Intercepts_Indice_G.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGridView_PoleFig
        '
        Me.DataGridView_PoleFig.AllowUserToAddRows = False
        Me.DataGridView_PoleFig.AllowUserToDeleteRows = False
        Me.DataGridView_PoleFig.AllowUserToResizeColumns = False
        Me.DataGridView_PoleFig.AllowUserToResizeRows = False
        Me.DataGridView_PoleFig.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView_PoleFig.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_PoleFig.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_PoleFig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.GreenYellow
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_PoleFig.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_PoleFig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_PoleFig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_PoleFig.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_PoleFig.EnableHeadersVisualStyles = False
        Me.DataGridView_PoleFig.GridColor = System.Drawing.Color.White
        Me.DataGridView_PoleFig.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView_PoleFig.Location = New System.Drawing.Point(139, 83)
        Me.DataGridView_PoleFig.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView_PoleFig.Name = "DataGridView_PoleFig"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_PoleFig.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_PoleFig.RowHeadersVisible = False
        Me.DataGridView_PoleFig.RowHeadersWidth = 28
        Me.DataGridView_PoleFig.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_PoleFig.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_PoleFig.Size = New System.Drawing.Size(884, 157)
        Me.DataGridView_PoleFig.TabIndex = 489
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "Heyn"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 110
        '
        'Column4
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column4.HeaderText = "Hillard"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 110
        '
        'Column5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column5.HeaderText = "Abrams"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 110
        '
        'Column6
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column6.HeaderText = "Heyn-Abrams"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 110
        '
        'Column7
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column7.HeaderText = "Snyder"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 110
        '
        'Column8
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column8.HeaderText = "Snyder"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 110
        '
        'Column9
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column9.HeaderText = "Snyder"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 110
        '
        'Column10
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column10.HeaderText = "Snyder"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 110
        '
        'Label119
        '
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label119.Location = New System.Drawing.Point(21, 107)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(110, 16)
        Me.Label119.TabIndex = 486
        Me.Label119.Text = "# intersect:"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Intercepts_Nl
        '
        Me.Lbl_Intercepts_Nl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Intercepts_Nl.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Intercepts_Nl.Location = New System.Drawing.Point(21, 151)
        Me.Lbl_Intercepts_Nl.Name = "Lbl_Intercepts_Nl"
        Me.Lbl_Intercepts_Nl.Size = New System.Drawing.Size(110, 16)
        Me.Lbl_Intercepts_Nl.TabIndex = 488
        Me.Lbl_Intercepts_Nl.Text = "Nl:"
        Me.Lbl_Intercepts_Nl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_intersecpts_Length
        '
        Me.Lbl_intersecpts_Length.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_intersecpts_Length.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_intersecpts_Length.Location = New System.Drawing.Point(21, 129)
        Me.Lbl_intersecpts_Length.Name = "Lbl_intersecpts_Length"
        Me.Lbl_intersecpts_Length.Size = New System.Drawing.Size(110, 16)
        Me.Lbl_intersecpts_Length.TabIndex = 487
        Me.Lbl_intersecpts_Length.Text = "Length:"
        Me.Lbl_intersecpts_Length.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = My.Resources.Resources.Intercep_heyn_abrams
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox9.Location = New System.Drawing.Point(497, 41)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox9.TabIndex = 484
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = My.Resources.Resources.Intercep_snyder_135
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox8.Location = New System.Drawing.Point(933, 41)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox8.TabIndex = 483
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.Intercep_snyder_45
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.Location = New System.Drawing.Point(824, 41)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.TabIndex = 482
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = My.Resources.Resources.Intercep_hillard
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox6.Location = New System.Drawing.Point(279, 41)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.TabIndex = 481
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.Intercep_abrams
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox5.Location = New System.Drawing.Point(388, 41)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.TabIndex = 480
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.Intercep_snyder_0
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.Location = New System.Drawing.Point(606, 41)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 479
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.Intercep_snyder_90
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Location = New System.Drawing.Point(715, 41)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 478
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.Intercep_heyn
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(170, 41)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 477
        Me.PictureBox2.TabStop = False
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
        'Panel_Generateur
        '
        Me.Panel_Generateur.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Generateur.Controls.Add(Me.Panel2)
        Me.Panel_Generateur.Controls.Add(Me.Label16)
        Me.Panel_Generateur.Location = New System.Drawing.Point(2, 339)
        Me.Panel_Generateur.Name = "Panel_Generateur"
        Me.Panel_Generateur.Size = New System.Drawing.Size(307, 197)
        Me.Panel_Generateur.TabIndex = 528
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Btn_Genere)
        Me.Panel2.Controls.Add(Me.RdB_Genere_Voronoi)
        Me.Panel2.Controls.Add(Me.RdB_Genere_Voronoi_3D)
        Me.Panel2.Controls.Add(Me.RdB_Genere_Johnson_Mehl)
        Me.Panel2.Controls.Add(Me.NUD_Genere_Nb_Grains)
        Me.Panel2.Controls.Add(Me.Nud_Genere_Growth_Rate)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Controls.Add(Me.Label100)
        Me.Panel2.Controls.Add(Me.Label84)
        Me.Panel2.Controls.Add(Me.NUD_Genere_NbPix_X)
        Me.Panel2.Controls.Add(Me.Label83)
        Me.Panel2.Controls.Add(Me.NUD_Genere_NbPix_Y)
        Me.Panel2.Controls.Add(Me.Label82)
        Me.Panel2.Controls.Add(Me.Label74)
        Me.Panel2.Location = New System.Drawing.Point(4, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(299, 156)
        Me.Panel2.TabIndex = 408
        '
        'Btn_Genere
        '
        Me.Btn_Genere.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Genere.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Genere.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Genere.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Genere.FlatAppearance.BorderSize = 0
        Me.Btn_Genere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Genere.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Genere.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Genere.Location = New System.Drawing.Point(273, 0)
        Me.Btn_Genere.Name = "Btn_Genere"
        Me.Btn_Genere.Size = New System.Drawing.Size(24, 154)
        Me.Btn_Genere.TabIndex = 408
        Me.Btn_Genere.UseVisualStyleBackColor = False
        '
        'RdB_Genere_Voronoi
        '
        Me.RdB_Genere_Voronoi.AutoSize = True
        Me.RdB_Genere_Voronoi.Checked = True
        Me.RdB_Genere_Voronoi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Genere_Voronoi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Genere_Voronoi.Location = New System.Drawing.Point(4, 3)
        Me.RdB_Genere_Voronoi.Name = "RdB_Genere_Voronoi"
        Me.RdB_Genere_Voronoi.Size = New System.Drawing.Size(67, 19)
        Me.RdB_Genere_Voronoi.TabIndex = 365
        Me.RdB_Genere_Voronoi.TabStop = True
        Me.RdB_Genere_Voronoi.Text = "Voronoi"
        Me.RdB_Genere_Voronoi.UseVisualStyleBackColor = True
        '
        'RdB_Genere_Voronoi_3D
        '
        Me.RdB_Genere_Voronoi_3D.AutoSize = True
        Me.RdB_Genere_Voronoi_3D.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Genere_Voronoi_3D.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Genere_Voronoi_3D.Location = New System.Drawing.Point(75, 3)
        Me.RdB_Genere_Voronoi_3D.Name = "RdB_Genere_Voronoi_3D"
        Me.RdB_Genere_Voronoi_3D.Size = New System.Drawing.Size(86, 19)
        Me.RdB_Genere_Voronoi_3D.TabIndex = 381
        Me.RdB_Genere_Voronoi_3D.TabStop = True
        Me.RdB_Genere_Voronoi_3D.Text = "Voronoi 3D"
        Me.RdB_Genere_Voronoi_3D.UseVisualStyleBackColor = True
        '
        'RdB_Genere_Johnson_Mehl
        '
        Me.RdB_Genere_Johnson_Mehl.AutoSize = True
        Me.RdB_Genere_Johnson_Mehl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Genere_Johnson_Mehl.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Genere_Johnson_Mehl.Location = New System.Drawing.Point(166, 3)
        Me.RdB_Genere_Johnson_Mehl.Name = "RdB_Genere_Johnson_Mehl"
        Me.RdB_Genere_Johnson_Mehl.Size = New System.Drawing.Size(104, 19)
        Me.RdB_Genere_Johnson_Mehl.TabIndex = 366
        Me.RdB_Genere_Johnson_Mehl.TabStop = True
        Me.RdB_Genere_Johnson_Mehl.Text = "Johnson-Mehl"
        Me.RdB_Genere_Johnson_Mehl.UseVisualStyleBackColor = True
        '
        'NUD_Genere_Nb_Grains
        '
        Me.NUD_Genere_Nb_Grains.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Genere_Nb_Grains.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Genere_Nb_Grains.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Genere_Nb_Grains.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Genere_Nb_Grains.Location = New System.Drawing.Point(64, 34)
        Me.NUD_Genere_Nb_Grains.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.NUD_Genere_Nb_Grains.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Genere_Nb_Grains.Name = "NUD_Genere_Nb_Grains"
        Me.NUD_Genere_Nb_Grains.Size = New System.Drawing.Size(110, 20)
        Me.NUD_Genere_Nb_Grains.TabIndex = 380
        Me.NUD_Genere_Nb_Grains.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Genere_Nb_Grains.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Nud_Genere_Growth_Rate
        '
        Me.Nud_Genere_Growth_Rate.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Genere_Growth_Rate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Genere_Growth_Rate.DecimalPlaces = 3
        Me.Nud_Genere_Growth_Rate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nud_Genere_Growth_Rate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Genere_Growth_Rate.Location = New System.Drawing.Point(85, 119)
        Me.Nud_Genere_Growth_Rate.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.Nud_Genere_Growth_Rate.Name = "Nud_Genere_Growth_Rate"
        Me.Nud_Genere_Growth_Rate.Size = New System.Drawing.Size(78, 20)
        Me.Nud_Genere_Growth_Rate.TabIndex = 379
        Me.Nud_Genere_Growth_Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Genere_Growth_Rate.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label71.Location = New System.Drawing.Point(174, 124)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(74, 15)
        Me.Label71.TabIndex = 367
        Me.Label71.Text = "Parameters:"
        Me.Label71.Visible = False
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label100.Location = New System.Drawing.Point(1, 66)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(75, 15)
        Me.Label100.TabIndex = 368
        Me.Label100.Text = "Image Size :"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label84.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label84.Location = New System.Drawing.Point(12, 93)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(42, 14)
        Me.Label84.TabIndex = 373
        Me.Label84.Text = "Width:"
        '
        'NUD_Genere_NbPix_X
        '
        Me.NUD_Genere_NbPix_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Genere_NbPix_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Genere_NbPix_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Genere_NbPix_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Genere_NbPix_X.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Genere_NbPix_X.Location = New System.Drawing.Point(60, 90)
        Me.NUD_Genere_NbPix_X.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.NUD_Genere_NbPix_X.Minimum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NUD_Genere_NbPix_X.Name = "NUD_Genere_NbPix_X"
        Me.NUD_Genere_NbPix_X.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Genere_NbPix_X.TabIndex = 378
        Me.NUD_Genere_NbPix_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Genere_NbPix_X.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label83.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label83.Location = New System.Drawing.Point(1, 36)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(60, 14)
        Me.Label83.TabIndex = 374
        Me.Label83.Text = "Nb Grains:"
        '
        'NUD_Genere_NbPix_Y
        '
        Me.NUD_Genere_NbPix_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Genere_NbPix_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Genere_NbPix_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Genere_NbPix_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Genere_NbPix_Y.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Genere_NbPix_Y.Location = New System.Drawing.Point(184, 90)
        Me.NUD_Genere_NbPix_Y.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.NUD_Genere_NbPix_Y.Minimum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NUD_Genere_NbPix_Y.Name = "NUD_Genere_NbPix_Y"
        Me.NUD_Genere_NbPix_Y.Size = New System.Drawing.Size(78, 20)
        Me.NUD_Genere_NbPix_Y.TabIndex = 377
        Me.NUD_Genere_NbPix_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Genere_NbPix_Y.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label82.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label82.Location = New System.Drawing.Point(137, 93)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(44, 14)
        Me.Label82.TabIndex = 375
        Me.Label82.Text = "Height:"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label74.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label74.Location = New System.Drawing.Point(13, 122)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(71, 14)
        Me.Label74.TabIndex = 376
        Me.Label74.Text = "Growth rate:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(307, 27)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Generator"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
    End Sub
End Class

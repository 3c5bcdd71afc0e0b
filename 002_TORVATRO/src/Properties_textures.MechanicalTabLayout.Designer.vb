Partial Class Properties_textures
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Properties_textures))
        Me.TP_Mechanical.Controls.Add(Me.TB_ML02)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML20)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML12)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML22)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML10)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML00)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML11)
        Me.TP_Mechanical.Location = New System.Drawing.Point(4, 25)
        Me.TP_Mechanical.Name = "TP_Mechanical"
        Me.TP_Mechanical.Size = New System.Drawing.Size(757, 456)
        Me.TP_Mechanical.TabIndex = 6
        Me.TP_Mechanical.Text = "Mechanical Properties"
        '
        'NUD_Y_ML
        '
        Me.NUD_Y_ML.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y_ML.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Y_ML.DecimalPlaces = 1
        Me.NUD_Y_ML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Y_ML.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_ML.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Y_ML.Location = New System.Drawing.Point(135, 181)
        Me.NUD_Y_ML.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Y_ML.Name = "NUD_Y_ML"
        Me.NUD_Y_ML.Size = New System.Drawing.Size(59, 20)
        Me.NUD_Y_ML.TabIndex = 527
        Me.NUD_Y_ML.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_X_ML
        '
        Me.NUD_X_ML.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_ML.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_X_ML.DecimalPlaces = 1
        Me.NUD_X_ML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_X_ML.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_ML.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_X_ML.Location = New System.Drawing.Point(135, 154)
        Me.NUD_X_ML.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_X_ML.Name = "NUD_X_ML"
        Me.NUD_X_ML.Size = New System.Drawing.Size(59, 20)
        Me.NUD_X_ML.TabIndex = 528
        Me.NUD_X_ML.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(29, 180)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(101, 15)
        Me.Label23.TabIndex = 525
        Me.Label23.Text = "Elevation (0-90°):"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(29, 156)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 15)
        Me.Label32.TabIndex = 526
        Me.Label32.Text = "Azimuth (0-360°):"
        '
        'DirMag_ML
        '
        Me.DirMag_ML.BackColor = System.Drawing.Color.DodgerBlue
        Me.DirMag_ML.FlatAppearance.BorderSize = 0
        Me.DirMag_ML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DirMag_ML.ForeColor = System.Drawing.Color.GhostWhite
        Me.DirMag_ML.Location = New System.Drawing.Point(205, 154)
        Me.DirMag_ML.Name = "DirMag_ML"
        Me.DirMag_ML.Size = New System.Drawing.Size(103, 48)
        Me.DirMag_ML.TabIndex = 524
        Me.DirMag_ML.Text = "Eval Magnitude"
        Me.DirMag_ML.UseVisualStyleBackColor = False
        '
        'CB_Every_Dir_ML
        '
        Me.CB_Every_Dir_ML.AutoSize = True
        Me.CB_Every_Dir_ML.BackColor = System.Drawing.Color.Transparent
        Me.CB_Every_Dir_ML.Checked = True
        Me.CB_Every_Dir_ML.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Every_Dir_ML.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Every_Dir_ML.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Every_Dir_ML.Location = New System.Drawing.Point(451, 171)
        Me.CB_Every_Dir_ML.Name = "CB_Every_Dir_ML"
        Me.CB_Every_Dir_ML.Size = New System.Drawing.Size(193, 19)
        Me.CB_Every_Dir_ML.TabIndex = 522
        Me.CB_Every_Dir_ML.Text = "Plot as generalized pole figure"
        Me.CB_Every_Dir_ML.UseVisualStyleBackColor = False
        '
        'lbl_dirmag_ML
        '
        Me.lbl_dirmag_ML.AutoSize = True
        Me.lbl_dirmag_ML.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dirmag_ML.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_dirmag_ML.Location = New System.Drawing.Point(319, 172)
        Me.lbl_dirmag_ML.Name = "lbl_dirmag_ML"
        Me.lbl_dirmag_ML.Size = New System.Drawing.Size(12, 15)
        Me.lbl_dirmag_ML.TabIndex = 523
        Me.lbl_dirmag_ML.Text = "-"
        '
        'GroupBoxML
        '
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_01)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_00)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_02)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_10)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_11)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_12)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_20)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_21)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_22)
        Me.GroupBoxML.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxML.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxML.Location = New System.Drawing.Point(293, 36)
        Me.GroupBoxML.Name = "GroupBoxML"
        Me.GroupBoxML.Size = New System.Drawing.Size(178, 95)
        Me.GroupBoxML.TabIndex = 433
        Me.GroupBoxML.TabStop = False
        Me.GroupBoxML.Text = " Polycrystal "
        Me.GroupBoxML.Visible = False
        '
        'lbl_ML_01
        '
        Me.lbl_ML_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_01.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_ML_01.Name = "lbl_ML_01"
        Me.lbl_ML_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_01.TabIndex = 334
        Me.lbl_ML_01.Text = "150.12345678"
        Me.lbl_ML_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_00
        '
        Me.lbl_ML_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_00.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_ML_00.Name = "lbl_ML_00"
        Me.lbl_ML_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_00.TabIndex = 333
        Me.lbl_ML_00.Text = "150.12345678"
        Me.lbl_ML_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_02
        '
        Me.lbl_ML_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_02.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_ML_02.Name = "lbl_ML_02"
        Me.lbl_ML_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_02.TabIndex = 335
        Me.lbl_ML_02.Text = "150.12345678"
        Me.lbl_ML_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_10
        '
        Me.lbl_ML_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_10.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_ML_10.Name = "lbl_ML_10"
        Me.lbl_ML_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_10.TabIndex = 336
        Me.lbl_ML_10.Text = "150.12345678"
        Me.lbl_ML_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_11
        '
        Me.lbl_ML_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_11.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_ML_11.Name = "lbl_ML_11"
        Me.lbl_ML_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_11.TabIndex = 337
        Me.lbl_ML_11.Text = "150.12345678"
        Me.lbl_ML_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_12
        '
        Me.lbl_ML_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_12.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_ML_12.Name = "lbl_ML_12"
        Me.lbl_ML_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_12.TabIndex = 338
        Me.lbl_ML_12.Text = "150.12345678"
        Me.lbl_ML_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_20
        '
        Me.lbl_ML_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_20.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_ML_20.Name = "lbl_ML_20"
        Me.lbl_ML_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_20.TabIndex = 339
        Me.lbl_ML_20.Text = "150.12345678"
        Me.lbl_ML_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_21
        '
        Me.lbl_ML_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_21.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_ML_21.Name = "lbl_ML_21"
        Me.lbl_ML_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_21.TabIndex = 340
        Me.lbl_ML_21.Text = "150.12345678"
        Me.lbl_ML_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_22
        '
        Me.lbl_ML_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_22.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_ML_22.Name = "lbl_ML_22"
        Me.lbl_ML_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_22.TabIndex = 341
        Me.lbl_ML_22.Text = "150.12345678"
        Me.lbl_ML_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Honeydew
        Me.Label56.Location = New System.Drawing.Point(30, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(225, 15)
        Me.Label56.TabIndex = 432
        Me.Label56.Text = "Mechanical Loss Coefficients (tan delta)"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_ML01
        '
        Me.TB_ML01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML01.Location = New System.Drawing.Point(111, 55)
        Me.TB_ML01.Name = "TB_ML01"
        Me.TB_ML01.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML01.TabIndex = 390
        Me.TB_ML01.Text = "0"
        Me.TB_ML01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML21
        '
        Me.TB_ML21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML21.Location = New System.Drawing.Point(111, 97)
        Me.TB_ML21.Name = "TB_ML21"
        Me.TB_ML21.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML21.TabIndex = 387
        Me.TB_ML21.Text = "0"
        Me.TB_ML21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML02
        '
        Me.TB_ML02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML02.Location = New System.Drawing.Point(164, 55)
        Me.TB_ML02.Name = "TB_ML02"
        Me.TB_ML02.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML02.TabIndex = 388
        Me.TB_ML02.Text = "0"
        Me.TB_ML02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML20
        '
        Me.TB_ML20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML20.Location = New System.Drawing.Point(58, 97)
        Me.TB_ML20.Name = "TB_ML20"
        Me.TB_ML20.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML20.TabIndex = 385
        Me.TB_ML20.Text = "0"
        Me.TB_ML20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML12
        '
        Me.TB_ML12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML12.Location = New System.Drawing.Point(164, 76)
        Me.TB_ML12.Name = "TB_ML12"
        Me.TB_ML12.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML12.TabIndex = 389
        Me.TB_ML12.Text = "0"
        Me.TB_ML12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML22
        '
        Me.TB_ML22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML22.Location = New System.Drawing.Point(164, 97)
        Me.TB_ML22.Name = "TB_ML22"
        Me.TB_ML22.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML22.TabIndex = 386
        Me.TB_ML22.Text = "1"
        Me.TB_ML22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML10
        '
        Me.TB_ML10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML10.Location = New System.Drawing.Point(58, 76)
        Me.TB_ML10.Name = "TB_ML10"
        Me.TB_ML10.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML10.TabIndex = 384
        Me.TB_ML10.Text = "0"
        Me.TB_ML10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML00
        '
        Me.TB_ML00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML00.Location = New System.Drawing.Point(58, 55)
        Me.TB_ML00.Name = "TB_ML00"
        Me.TB_ML00.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML00.TabIndex = 383
        Me.TB_ML00.Text = "1"
        Me.TB_ML00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML11
        '
        Me.TB_ML11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML11.Location = New System.Drawing.Point(111, 76)
        Me.TB_ML11.Name = "TB_ML11"
        Me.TB_ML11.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML11.TabIndex = 391
        Me.TB_ML11.Text = "1"
        Me.TB_ML11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_prop
        '
        Me.Btn_prop.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_prop.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_prop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_prop.FlatAppearance.BorderSize = 0
        Me.Btn_prop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_prop.ForeColor = System.Drawing.Color.White
        Me.Btn_prop.Location = New System.Drawing.Point(1055, 119)
        Me.Btn_prop.Name = "Btn_prop"
        Me.Btn_prop.Size = New System.Drawing.Size(36, 467)
        Me.Btn_prop.TabIndex = 453
        Me.Btn_prop.UseVisualStyleBackColor = False
        '
        'btn_edit
        '
        Me.btn_edit.BackColor = System.Drawing.Color.Transparent
        Me.btn_edit.BackgroundImage = My.Resources.Resources.folder_plus_bleu
        Me.btn_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_edit.FlatAppearance.BorderSize = 0
        Me.btn_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_edit.ForeColor = System.Drawing.Color.White
        Me.btn_edit.Location = New System.Drawing.Point(195, 148)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(45, 45)
        Me.btn_edit.TabIndex = 468
        Me.btn_edit.UseVisualStyleBackColor = False
        '
        'CB_Material
        '
        Me.CB_Material.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Material.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Material.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Material.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Material.FormattingEnabled = True
        Me.CB_Material.Location = New System.Drawing.Point(13, 32)
        Me.CB_Material.Name = "CB_Material"
        Me.CB_Material.Size = New System.Drawing.Size(227, 21)
        Me.CB_Material.TabIndex = 463
        Me.CB_Material.Text = "Materials"
        '
        'lbl_data1
        '
        Me.lbl_data1.AutoSize = True
        Me.lbl_data1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_data1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_data1.Location = New System.Drawing.Point(193, 17)
        Me.lbl_data1.Name = "lbl_data1"
        Me.lbl_data1.Size = New System.Drawing.Size(454, 15)
        Me.lbl_data1.TabIndex = 471
        Me.lbl_data1.Text = "Please load the data, an ODF, an orientations list, an EBSD or a EBSD 3D (*h5ate" &
    "x)"
        '
        'btn_data_prop
        '
        Me.btn_data_prop.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_data_prop.FlatAppearance.BorderSize = 0
        Me.btn_data_prop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data_prop.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_data_prop.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_data_prop.Location = New System.Drawing.Point(9, 12)
        Me.btn_data_prop.Name = "btn_data_prop"
        Me.btn_data_prop.Size = New System.Drawing.Size(92, 24)
        Me.btn_data_prop.TabIndex = 470
        Me.btn_data_prop.Text = "Load Data"
        Me.btn_data_prop.UseVisualStyleBackColor = False
        '
        'Panel88
        '
        Me.Panel88.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel88.Controls.Add(Me.NUD_Isotropic_Part_properties)
        Me.Panel88.Controls.Add(Me.CB_Sample_Sym_properties)
        Me.Panel88.Controls.Add(Me.Label382)
        Me.Panel88.Controls.Add(Me.NUD_Gauss_properties)
        Me.Panel88.Controls.Add(Me.NUD_Box_properties)
        Me.Panel88.Controls.Add(Me.NUD_rang_pair_properties)
        Me.Panel88.Controls.Add(Me.Label384)
        Me.Panel88.Controls.Add(Me.Label385)
        Me.Panel88.Controls.Add(Me.CB_method_properties)
        Me.Panel88.Controls.Add(Me.Label386)
        Me.Panel88.Controls.Add(Me.Label387)
        Me.Panel88.Controls.Add(Me.Label388)
        Me.Panel88.Controls.Add(Me.Label389)
        Me.Panel88.Controls.Add(Me.NUD_rang_impair_properties)
        Me.Panel88.Controls.Add(Me.Label390)
        Me.Panel88.Location = New System.Drawing.Point(9, 260)
        Me.Panel88.Name = "Panel88"
        Me.Panel88.Size = New System.Drawing.Size(270, 263)
        Me.Panel88.TabIndex = 499
        '
        'NUD_Isotropic_Part_properties
        '
        Me.NUD_Isotropic_Part_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Isotropic_Part_properties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Isotropic_Part_properties.DecimalPlaces = 2
        Me.NUD_Isotropic_Part_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Isotropic_Part_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Isotropic_Part_properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Isotropic_Part_properties.Location = New System.Drawing.Point(127, 220)
        Me.NUD_Isotropic_Part_properties.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Isotropic_Part_properties.Name = "NUD_Isotropic_Part_properties"
        Me.NUD_Isotropic_Part_properties.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Isotropic_Part_properties.TabIndex = 141
        Me.NUD_Isotropic_Part_properties.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Sample_Sym_properties
        '
        Me.CB_Sample_Sym_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sample_Sym_properties.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Sample_Sym_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sample_Sym_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Sample_Sym_properties.FormattingEnabled = True
        Me.CB_Sample_Sym_properties.Items.AddRange(New Object() {"Triclinic", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic", "Axisymmetric / Z"})
        Me.CB_Sample_Sym_properties.Location = New System.Drawing.Point(127, 32)
        Me.CB_Sample_Sym_properties.Name = "CB_Sample_Sym_properties"
        Me.CB_Sample_Sym_properties.Size = New System.Drawing.Size(111, 21)
        Me.CB_Sample_Sym_properties.TabIndex = 136
        '
        'Label382
        '
        Me.Label382.AutoSize = True
        Me.Label382.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label382.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label382.Location = New System.Drawing.Point(15, 34)
        Me.Label382.Name = "Label382"
        Me.Label382.Size = New System.Drawing.Size(108, 15)
        Me.Label382.TabIndex = 123
        Me.Label382.Text = "Sample symmetry:"
        '
        'NUD_Gauss_properties
        '
        Me.NUD_Gauss_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gauss_properties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gauss_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gauss_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gauss_properties.Location = New System.Drawing.Point(127, 189)
        Me.NUD_Gauss_properties.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Gauss_properties.Name = "NUD_Gauss_properties"
        Me.NUD_Gauss_properties.Size = New System.Drawing.Size(52, 20)
        Me.NUD_Gauss_properties.TabIndex = 133
        Me.NUD_Gauss_properties.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gauss_properties.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_Box_properties
        '
        Me.NUD_Box_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Box_properties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Box_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Box_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Box_properties.Location = New System.Drawing.Point(127, 96)
        Me.NUD_Box_properties.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Box_properties.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Box_properties.Name = "NUD_Box_properties"
        Me.NUD_Box_properties.Size = New System.Drawing.Size(51, 20)
        Me.NUD_Box_properties.TabIndex = 132
        Me.NUD_Box_properties.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Box_properties.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_rang_pair_properties
        '
        Me.NUD_rang_pair_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_pair_properties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_pair_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_pair_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_pair_properties.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_pair_properties.Location = New System.Drawing.Point(127, 127)
        Me.NUD_rang_pair_properties.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang_pair_properties.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang_pair_properties.Name = "NUD_rang_pair_properties"
        Me.NUD_rang_pair_properties.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_pair_properties.TabIndex = 135
        Me.NUD_rang_pair_properties.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_pair_properties.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label384
        '
        Me.Label384.AutoSize = True
        Me.Label384.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label384.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label384.Location = New System.Drawing.Point(5, 127)
        Me.Label384.Name = "Label384"
        Me.Label384.Size = New System.Drawing.Size(118, 15)
        Me.Label384.TabIndex = 126
        Me.Label384.Text = "Development EVEN:"
        '
        'Label385
        '
        Me.Label385.AutoSize = True
        Me.Label385.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label385.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label385.Location = New System.Drawing.Point(7, 65)
        Me.Label385.Name = "Label385"
        Me.Label385.Size = New System.Drawing.Size(116, 15)
        Me.Label385.TabIndex = 125
        Me.Label385.Text = "Calculation Method:"
        '
        'CB_method_properties
        '
        Me.CB_method_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_method_properties.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_method_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_method_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_method_properties.FormattingEnabled = True
        Me.CB_method_properties.Items.AddRange(New Object() {"Boxing + C-coefficients", "C-coefficients", "Direct Method"})
        Me.CB_method_properties.Location = New System.Drawing.Point(127, 64)
        Me.CB_method_properties.Name = "CB_method_properties"
        Me.CB_method_properties.Size = New System.Drawing.Size(130, 21)
        Me.CB_method_properties.TabIndex = 137
        '
        'Label386
        '
        Me.Label386.AutoSize = True
        Me.Label386.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label386.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label386.Location = New System.Drawing.Point(13, 189)
        Me.Label386.Name = "Label386"
        Me.Label386.Size = New System.Drawing.Size(110, 15)
        Me.Label386.TabIndex = 127
        Me.Label386.Text = "Gaussian width (°):"
        '
        'Label387
        '
        Me.Label387.AutoSize = True
        Me.Label387.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label387.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label387.Location = New System.Drawing.Point(7, 96)
        Me.Label387.Name = "Label387"
        Me.Label387.Size = New System.Drawing.Size(116, 15)
        Me.Label387.TabIndex = 124
        Me.Label387.Text = "Boxes size (1 - 15°):"
        '
        'Label388
        '
        Me.Label388.AutoSize = True
        Me.Label388.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label388.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label388.Location = New System.Drawing.Point(42, 220)
        Me.Label388.Name = "Label388"
        Me.Label388.Size = New System.Drawing.Size(81, 15)
        Me.Label388.TabIndex = 129
        Me.Label388.Text = "Isotropic Part:"
        '
        'Label389
        '
        Me.Label389.AutoSize = True
        Me.Label389.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label389.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label389.Location = New System.Drawing.Point(10, 158)
        Me.Label389.Name = "Label389"
        Me.Label389.Size = New System.Drawing.Size(113, 15)
        Me.Label389.TabIndex = 128
        Me.Label389.Text = "Development ODD:"
        '
        'NUD_rang_impair_properties
        '
        Me.NUD_rang_impair_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_impair_properties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_impair_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_impair_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_impair_properties.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_impair_properties.Location = New System.Drawing.Point(127, 158)
        Me.NUD_rang_impair_properties.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rang_impair_properties.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_rang_impair_properties.Name = "NUD_rang_impair_properties"
        Me.NUD_rang_impair_properties.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_impair_properties.TabIndex = 131
        Me.NUD_rang_impair_properties.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_impair_properties.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'Label390
        '
        Me.Label390.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label390.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label390.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label390.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label390.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label390.Location = New System.Drawing.Point(0, 0)
        Me.Label390.Name = "Label390"
        Me.Label390.Size = New System.Drawing.Size(270, 19)
        Me.Label390.TabIndex = 42
        Me.Label390.Text = "Texture Options"
        Me.Label390.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.Label21)
        Me.Panel6.Controls.Add(Me.NUD_phase_properties)
        Me.Panel6.Controls.Add(Me.Label50)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.CB_Material)
        Me.Panel6.Controls.Add(Me.btn_refresh)
        Me.Panel6.Controls.Add(Me.btn_edit)
        Me.Panel6.Location = New System.Drawing.Point(9, 51)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(270, 203)
        Me.Panel6.TabIndex = 500
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(95, 163)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 15)
        Me.Label22.TabIndex = 473
        Me.Label22.Text = "Open Directory"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(10, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(247, 50)
        Me.Label21.TabIndex = 472
        Me.Label21.Text = "To add a material, copy an existing material (*.xml ) file located in the ""materi" &
    "als"" folder in the install directory of TORVATRO."
        '
        'NUD_phase_properties
        '
        Me.NUD_phase_properties.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_properties.Enabled = False
        Me.NUD_phase_properties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_properties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_properties.Location = New System.Drawing.Point(187, 65)
        Me.NUD_phase_properties.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_properties.Name = "NUD_phase_properties"
        Me.NUD_phase_properties.Size = New System.Drawing.Size(53, 20)
        Me.NUD_phase_properties.TabIndex = 470
        Me.NUD_phase_properties.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_properties.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(141, 67)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 15)
        Me.Label50.TabIndex = 471
        Me.Label50.Text = "Phase:"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(270, 19)
        Me.Label41.TabIndex = 42
        Me.Label41.Text = "Material"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog_properties
        '
        Me.OpenFileDialog_properties.FileName = "OpenFileDialog1"
        '
        'CB_Mprop
        '
        Me.CB_Mprop.AutoSize = True
        Me.CB_Mprop.BackColor = System.Drawing.Color.Transparent
        Me.CB_Mprop.Checked = True
        Me.CB_Mprop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Mprop.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Mprop.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Mprop.Location = New System.Drawing.Point(831, 51)
        Me.CB_Mprop.Name = "CB_Mprop"
        Me.CB_Mprop.Size = New System.Drawing.Size(120, 19)
        Me.CB_Mprop.TabIndex = 503
        Me.CB_Mprop.Text = "Mechanical Prop."
        Me.CB_Mprop.UseVisualStyleBackColor = False
        '
        'CB_Tprop
        '
        Me.CB_Tprop.AutoSize = True
        Me.CB_Tprop.BackColor = System.Drawing.Color.Transparent
        Me.CB_Tprop.Checked = True
        Me.CB_Tprop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Tprop.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Tprop.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Tprop.Location = New System.Drawing.Point(610, 51)
        Me.CB_Tprop.Name = "CB_Tprop"
        Me.CB_Tprop.Size = New System.Drawing.Size(104, 19)
        Me.CB_Tprop.TabIndex = 504
        Me.CB_Tprop.Text = "Thermal Prop."
        Me.CB_Tprop.UseVisualStyleBackColor = False
        '
        'CB_Eprop
        '
        Me.CB_Eprop.AutoSize = True
        Me.CB_Eprop.BackColor = System.Drawing.Color.Transparent
        Me.CB_Eprop.Checked = True
        Me.CB_Eprop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Eprop.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Eprop.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Eprop.Location = New System.Drawing.Point(718, 51)
        Me.CB_Eprop.Name = "CB_Eprop"
        Me.CB_Eprop.Size = New System.Drawing.Size(109, 19)
        Me.CB_Eprop.TabIndex = 501
        Me.CB_Eprop.Text = "Electrical Prop."
        Me.CB_Eprop.UseVisualStyleBackColor = False
        '
        'CB_E
        '
        Me.CB_E.AutoSize = True
        Me.CB_E.BackColor = System.Drawing.Color.Transparent
        Me.CB_E.Checked = True
        Me.CB_E.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_E.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_E.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_E.Location = New System.Drawing.Point(495, 51)
        Me.CB_E.Name = "CB_E"
        Me.CB_E.Size = New System.Drawing.Size(111, 19)
        Me.CB_E.TabIndex = 502
        Me.CB_E.Text = "Elastic Stiffness"
        Me.CB_E.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Elastic)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Thermal)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Electrical)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Mechanical)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(286, 74)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(776, 40)
        Me.FlowLayoutPanel10.TabIndex = 549
        '
        'Btn_menu_Elastic
        '
        Me.Btn_menu_Elastic.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Elastic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Elastic.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Elastic.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Elastic.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Elastic.Name = "Btn_menu_Elastic"
        Me.Btn_menu_Elastic.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Elastic.TabIndex = 0
        Me.Btn_menu_Elastic.Text = "Elastic Stiffness"
        Me.Btn_menu_Elastic.UseVisualStyleBackColor = True
        '
        'Btn_menu_Thermal
        '
        Me.Btn_menu_Thermal.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Thermal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Thermal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Thermal.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Thermal.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Thermal.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_Thermal.Name = "Btn_menu_Thermal"
        Me.Btn_menu_Thermal.Size = New System.Drawing.Size(126, 27)
        Me.Btn_menu_Thermal.TabIndex = 4
        Me.Btn_menu_Thermal.Text = "Thermal Properties"
        Me.Btn_menu_Thermal.UseVisualStyleBackColor = True
        '
        'Btn_menu_Electrical
        '
        Me.Btn_menu_Electrical.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Electrical.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Electrical.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Electrical.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Electrical.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Electrical.Location = New System.Drawing.Point(296, 3)
        Me.Btn_menu_Electrical.Name = "Btn_menu_Electrical"
        Me.Btn_menu_Electrical.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Electrical.TabIndex = 5
        Me.Btn_menu_Electrical.Text = "Electrical Properties"
        Me.Btn_menu_Electrical.UseVisualStyleBackColor = True
        '
        'Btn_menu_Mechanical
        '
        Me.Btn_menu_Mechanical.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Mechanical.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Mechanical.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Mechanical.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Mechanical.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Mechanical.Location = New System.Drawing.Point(436, 3)
        Me.Btn_menu_Mechanical.Name = "Btn_menu_Mechanical"
        Me.Btn_menu_Mechanical.Size = New System.Drawing.Size(138, 27)
        Me.Btn_menu_Mechanical.TabIndex = 6
        Me.Btn_menu_Mechanical.Text = "Mechanical Properties"
        Me.Btn_menu_Mechanical.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(288, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(202, 15)
        Me.Label3.TabIndex = 550
        Me.Label3.Text = "Choose what you want to calculate:"
        '
        'Panel83
        '
        Me.Panel83.Location = New System.Drawing.Point(285, 95)
        Me.Panel83.Name = "Panel83"
        Me.Panel83.Size = New System.Drawing.Size(10, 492)
        Me.Panel83.TabIndex = 551
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(1043, 89)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 501)
        Me.Panel1.TabIndex = 552
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(281, 582)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(772, 10)
        Me.Panel2.TabIndex = 553
        '
        'Combo_dataset_type
        '
        Me.Combo_dataset_type.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_dataset_type.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_dataset_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_dataset_type.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_dataset_type.FormattingEnabled = True
        Me.Combo_dataset_type.Items.AddRange(New Object() {"CLMN", "ORLI", "EBSD", "E_3D"})
        Me.Combo_dataset_type.Location = New System.Drawing.Point(108, 13)
        Me.Combo_dataset_type.Name = "Combo_dataset_type"
        Me.Combo_dataset_type.Size = New System.Drawing.Size(77, 21)
        Me.Combo_dataset_type.TabIndex = 554
        '
        'Properties_textures
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1095, 595)
        Me.Controls.Add(Me.Combo_dataset_type)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Btn_prop)
        Me.Controls.Add(Me.Panel83)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CB_Mprop)
        Me.Controls.Add(Me.CB_Tprop)
        Me.Controls.Add(Me.CB_Eprop)
        Me.Controls.Add(Me.CB_E)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel88)
        Me.Controls.Add(Me.lbl_data1)
        Me.Controls.Add(Me.btn_data_prop)
        Me.Controls.Add(Me.Tab_Control_PROP_SIM)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Properties_textures"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Properties"
        Me.Tab_Control_PROP_SIM.ResumeLayout(False)
        Me.TP_Elastic.ResumeLayout(False)
        Me.TP_Elastic.PerformLayout()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxVoigt.ResumeLayout(False)
        Me.GroupBoxHill.ResumeLayout(False)
        Me.GroupBoxReuss.ResumeLayout(False)
        Me.TP_Thermal.ResumeLayout(False)
        Me.TP_Thermal.PerformLayout()
        CType(Me.NUD_Y_TC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_TC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y_TE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_TE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTC.ResumeLayout(False)
        Me.GroupBoxAlpha.ResumeLayout(False)
        Me.TP_Electrical.ResumeLayout(False)
        Me.TP_Electrical.PerformLayout()
        CType(Me.NUD_Y_PE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_PE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y_ER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_ER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPE.ResumeLayout(False)
        Me.GroupBoxER.ResumeLayout(False)
        Me.TP_Mechanical.ResumeLayout(False)
        Me.TP_Mechanical.PerformLayout()
        CType(Me.NUD_Y_ML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_ML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxML.ResumeLayout(False)
        Me.Panel88.ResumeLayout(False)
        Me.Panel88.PerformLayout()
        CType(Me.NUD_Isotropic_Part_properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Gauss_properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Box_properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_pair_properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_impair_properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_phase_properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    <DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Lbl_Planimetrie_Grain_Average.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Lbl_Planimetrie_Grain_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Grain_Size.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Grain_Size.Location = New System.Drawing.Point(176, 78)
        Me.Lbl_Planimetrie_Grain_Size.Name = "Lbl_Planimetrie_Grain_Size"
        Me.Lbl_Planimetrie_Grain_Size.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Grain_Size.TabIndex = 464
        Me.Lbl_Planimetrie_Grain_Size.Text = "whole image"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label116.Location = New System.Drawing.Point(18, 101)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(152, 15)
        Me.Label116.TabIndex = 466
        Me.Label116.Text = "Equivalent Grain diameter:"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label117.Location = New System.Drawing.Point(84, 13)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(86, 15)
        Me.Label117.TabIndex = 368
        Me.Label117.Text = "Selected Area:"
        '
        'Lbl_Planimetrie_Grain_Equi
        '
        Me.Lbl_Planimetrie_Grain_Equi.AutoSize = True
        Me.Lbl_Planimetrie_Grain_Equi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Grain_Equi.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Grain_Equi.Location = New System.Drawing.Point(176, 100)
        Me.Lbl_Planimetrie_Grain_Equi.Name = "Lbl_Planimetrie_Grain_Equi"
        Me.Lbl_Planimetrie_Grain_Equi.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Grain_Equi.TabIndex = 465
        Me.Lbl_Planimetrie_Grain_Equi.Text = "whole image"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label86.Location = New System.Drawing.Point(40, 79)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(130, 15)
        Me.Label86.TabIndex = 458
        Me.Label86.Text = "Average Grain surface:"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label93.Location = New System.Drawing.Point(69, 57)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(101, 15)
        Me.Label93.TabIndex = 459
        Me.Label93.Text = "Selected surface:"
        '
        'Lbl_Planimetrie_Selected_Surface
        '
        Me.Lbl_Planimetrie_Selected_Surface.AutoSize = True
        Me.Lbl_Planimetrie_Selected_Surface.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Selected_Surface.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Selected_Surface.Location = New System.Drawing.Point(176, 56)
        Me.Lbl_Planimetrie_Selected_Surface.Name = "Lbl_Planimetrie_Selected_Surface"
        Me.Lbl_Planimetrie_Selected_Surface.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Selected_Surface.TabIndex = 463
        Me.Lbl_Planimetrie_Selected_Surface.Text = "whole image"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label101.Location = New System.Drawing.Point(65, 35)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(105, 15)
        Me.Label101.TabIndex = 460
        Me.Label101.Text = "Number of grains:"
        '
        'Lbl_Planimetrie_Nb_Grains
        '
        Me.Lbl_Planimetrie_Nb_Grains.AutoSize = True
        Me.Lbl_Planimetrie_Nb_Grains.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Nb_Grains.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Nb_Grains.Location = New System.Drawing.Point(176, 34)
        Me.Lbl_Planimetrie_Nb_Grains.Name = "Lbl_Planimetrie_Nb_Grains"
        Me.Lbl_Planimetrie_Nb_Grains.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Nb_Grains.TabIndex = 462
        Me.Lbl_Planimetrie_Nb_Grains.Text = "whole image"
        '
        'Lbl_Planimetrie_Selected_Area
        '
        Me.Lbl_Planimetrie_Selected_Area.AutoSize = True
        Me.Lbl_Planimetrie_Selected_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_Selected_Area.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_Selected_Area.Location = New System.Drawing.Point(176, 12)
        Me.Lbl_Planimetrie_Selected_Area.Name = "Lbl_Planimetrie_Selected_Area"
        Me.Lbl_Planimetrie_Selected_Area.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_Selected_Area.TabIndex = 461
        Me.Lbl_Planimetrie_Selected_Area.Text = "whole image"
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
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(55, 113)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(129, 15)
        Me.Label62.TabIndex = 368
        Me.Label62.Text = "Exclude grains size < :"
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
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label72.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label72.Location = New System.Drawing.Point(5, 149)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(39, 14)
        Me.Label72.TabIndex = 418
        Me.Label72.Text = "Blobs:"
        Me.ToolTip_Hardness.SetToolTip(Me.Label72, "Hardness ")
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
        'NUD_Durete_mini_size
        '
        Me.NUD_Durete_mini_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Durete_mini_size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Durete_mini_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Durete_mini_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Durete_mini_size.Location = New System.Drawing.Point(191, 147)
        Me.NUD_Durete_mini_size.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Durete_mini_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Durete_mini_size.Name = "NUD_Durete_mini_size"
        Me.NUD_Durete_mini_size.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Durete_mini_size.TabIndex = 415
        Me.NUD_Durete_mini_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Durete_mini_size, "Minnimum size of the blobs (pixels).")
        Me.NUD_Durete_mini_size.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_Durete_maxi_size
        '
        Me.NUD_Durete_maxi_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Durete_maxi_size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Durete_maxi_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Durete_maxi_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Durete_maxi_size.Location = New System.Drawing.Point(79, 147)
        Me.NUD_Durete_maxi_size.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Durete_maxi_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Durete_maxi_size.Name = "NUD_Durete_maxi_size"
        Me.NUD_Durete_maxi_size.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Durete_maxi_size.TabIndex = 414
        Me.NUD_Durete_maxi_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Durete_maxi_size, "Maximum size of the blobs (pixels).")
        Me.NUD_Durete_maxi_size.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'NUD_Diam_Brinell
        '
        Me.NUD_Diam_Brinell.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Diam_Brinell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Diam_Brinell.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Diam_Brinell.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Diam_Brinell.Location = New System.Drawing.Point(83, 77)
        Me.NUD_Diam_Brinell.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Diam_Brinell.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Diam_Brinell.Name = "NUD_Diam_Brinell"
        Me.NUD_Diam_Brinell.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Diam_Brinell.TabIndex = 413
        Me.NUD_Diam_Brinell.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Diam_Brinell, "Diameter of the Brinell indenter (mm).")
        Me.NUD_Diam_Brinell.Value = New Decimal(New Integer() {2, 0, 0, 0})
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
        'NUD_Charge_Durete
        '
        Me.NUD_Charge_Durete.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Charge_Durete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Charge_Durete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Charge_Durete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Charge_Durete.Location = New System.Drawing.Point(83, 51)
        Me.NUD_Charge_Durete.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Charge_Durete.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Charge_Durete.Name = "NUD_Charge_Durete"
        Me.NUD_Charge_Durete.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Charge_Durete.TabIndex = 411
        Me.NUD_Charge_Durete.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Charge_Durete, "Force used (N).")
        Me.NUD_Charge_Durete.Value = New Decimal(New Integer() {2943, 0, 0, 65536})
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
        'RdB_Knoop
        '
        Me.RdB_Knoop.AutoSize = True
        Me.RdB_Knoop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Knoop.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Knoop.Location = New System.Drawing.Point(185, 25)
        Me.RdB_Knoop.Name = "RdB_Knoop"
        Me.RdB_Knoop.Size = New System.Drawing.Size(61, 19)
        Me.RdB_Knoop.TabIndex = 409
        Me.RdB_Knoop.Text = "Knoop"
        Me.ToolTip_Hardness.SetToolTip(Me.RdB_Knoop, "Select Knoop hardness.")
        Me.RdB_Knoop.UseVisualStyleBackColor = True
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
        'RdB_Vickers
        '
        Me.RdB_Vickers.AutoSize = True
        Me.RdB_Vickers.Checked = True
        Me.RdB_Vickers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Vickers.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Vickers.Location = New System.Drawing.Point(9, 25)
        Me.RdB_Vickers.Name = "RdB_Vickers"
        Me.RdB_Vickers.Size = New System.Drawing.Size(64, 19)
        Me.RdB_Vickers.TabIndex = 381
        Me.RdB_Vickers.TabStop = True
        Me.RdB_Vickers.Text = "Vickers"
        Me.ToolTip_Hardness.SetToolTip(Me.RdB_Vickers, "Select Vickers hardness.")
        Me.RdB_Vickers.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 19)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Hardness"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Lg_Durete_X
        '
        Me.NUD_Lg_Durete_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Lg_Durete_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Lg_Durete_X.DecimalPlaces = 3
        Me.NUD_Lg_Durete_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Lg_Durete_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Lg_Durete_X.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Lg_Durete_X.Location = New System.Drawing.Point(191, 51)
        Me.NUD_Lg_Durete_X.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Lg_Durete_X.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Lg_Durete_X.Name = "NUD_Lg_Durete_X"
        Me.NUD_Lg_Durete_X.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Lg_Durete_X.TabIndex = 377
        Me.NUD_Lg_Durete_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Lg_Durete_X, "Length of the diagonal or diameter (mm).")
        Me.NUD_Lg_Durete_X.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Lbl_Lg_Durete_X
        '
        Me.Lbl_Lg_Durete_X.AutoSize = True
        Me.Lbl_Lg_Durete_X.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Lbl_Lg_Durete_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Lg_Durete_X.Location = New System.Drawing.Point(148, 54)
        Me.Lbl_Lg_Durete_X.Name = "Lbl_Lg_Durete_X"
        Me.Lbl_Lg_Durete_X.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Lg_Durete_X.TabIndex = 375
        Me.Lbl_Lg_Durete_X.Text = "Diam.:"
        Me.ToolTip_Hardness.SetToolTip(Me.Lbl_Lg_Durete_X, "Enter the diagonal or diameter (mm)")
        '
        'RdB_Brinell
        '
        Me.RdB_Brinell.AutoSize = True
        Me.RdB_Brinell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Brinell.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Brinell.Location = New System.Drawing.Point(99, 25)
        Me.RdB_Brinell.Name = "RdB_Brinell"
        Me.RdB_Brinell.Size = New System.Drawing.Size(60, 19)
        Me.RdB_Brinell.TabIndex = 365
        Me.RdB_Brinell.Text = "Brinell"
        Me.ToolTip_Hardness.SetToolTip(Me.RdB_Brinell, "Select Brinell hardness.")
        Me.RdB_Brinell.UseVisualStyleBackColor = True
        '
        'Lbl_Result_Durete
        '
        Me.Lbl_Result_Durete.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Lbl_Result_Durete.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Result_Durete.Location = New System.Drawing.Point(7, 103)
        Me.Lbl_Result_Durete.Name = "Lbl_Result_Durete"
        Me.Lbl_Result_Durete.Size = New System.Drawing.Size(259, 41)
        Me.Lbl_Result_Durete.TabIndex = 371
        Me.Lbl_Result_Durete.Text = "Hardness:"
        Me.ToolTip_Hardness.SetToolTip(Me.Lbl_Result_Durete, "Hardness ")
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ChKB_Intercepts_Snyder_45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ChKB_Intercepts_Snyder_135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ChKB_Intercepts_Snyder_Hori.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ChKB_Intercepts_Snyder_Verti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label75.Location = New System.Drawing.Point(18, 184)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(238, 15)
        Me.Label75.TabIndex = 422
        Me.Label75.Text = "_________________________________"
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
        'RdB_Intercepts_Heyn_Abrams
        '
        Me.RdB_Intercepts_Heyn_Abrams.AutoSize = True
        Me.RdB_Intercepts_Heyn_Abrams.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Intercepts_Heyn_Abrams.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Intercepts_Heyn_Abrams.Location = New System.Drawing.Point(13, 44)
        Me.RdB_Intercepts_Heyn_Abrams.Name = "RdB_Intercepts_Heyn_Abrams"
        Me.RdB_Intercepts_Heyn_Abrams.Size = New System.Drawing.Size(99, 19)
        Me.RdB_Intercepts_Heyn_Abrams.TabIndex = 416
        Me.RdB_Intercepts_Heyn_Abrams.Text = "Heyn-Abrams"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Intercepts_Heyn_Abrams, "Counts the grains in the whole image.")
        Me.RdB_Intercepts_Heyn_Abrams.UseVisualStyleBackColor = True
        '
        'RdB_Intercepts_Snyder_Graff
        '
        Me.RdB_Intercepts_Snyder_Graff.AutoSize = True
        Me.RdB_Intercepts_Snyder_Graff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Intercepts_Snyder_Graff.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Intercepts_Snyder_Graff.Location = New System.Drawing.Point(13, 80)
        Me.RdB_Intercepts_Snyder_Graff.Name = "RdB_Intercepts_Snyder_Graff"
        Me.RdB_Intercepts_Snyder_Graff.Size = New System.Drawing.Size(96, 19)
        Me.RdB_Intercepts_Snyder_Graff.TabIndex = 417
        Me.RdB_Intercepts_Snyder_Graff.Text = "Snyder-Graff:"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Intercepts_Snyder_Graff, "Counts the grains in the whole image.")
        Me.RdB_Intercepts_Snyder_Graff.UseVisualStyleBackColor = True
        '
        'RdB_Intercepts_Heyn
        '
        Me.RdB_Intercepts_Heyn.AutoSize = True
        Me.RdB_Intercepts_Heyn.Checked = True
        Me.RdB_Intercepts_Heyn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Intercepts_Heyn.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Intercepts_Heyn.Location = New System.Drawing.Point(13, 22)
        Me.RdB_Intercepts_Heyn.Name = "RdB_Intercepts_Heyn"
        Me.RdB_Intercepts_Heyn.Size = New System.Drawing.Size(53, 19)
        Me.RdB_Intercepts_Heyn.TabIndex = 415
        Me.RdB_Intercepts_Heyn.TabStop = True
        Me.RdB_Intercepts_Heyn.Text = "Heyn"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Intercepts_Heyn, "Counts the grains in the whole image.")
        Me.RdB_Intercepts_Heyn.UseVisualStyleBackColor = True
        '
        'RdB_Intercepts_Hillard
        '
        Me.RdB_Intercepts_Hillard.AutoSize = True
        Me.RdB_Intercepts_Hillard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Intercepts_Hillard.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Intercepts_Hillard.Location = New System.Drawing.Point(106, 22)
        Me.RdB_Intercepts_Hillard.Name = "RdB_Intercepts_Hillard"
        Me.RdB_Intercepts_Hillard.Size = New System.Drawing.Size(61, 19)
        Me.RdB_Intercepts_Hillard.TabIndex = 413
        Me.RdB_Intercepts_Hillard.Text = "Hillard"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Intercepts_Hillard, "Counts the grains in the whole image.")
        Me.RdB_Intercepts_Hillard.UseVisualStyleBackColor = True
        '
        'RdB_Intercepts_Abrams
        '
        Me.RdB_Intercepts_Abrams.AutoSize = True
        Me.RdB_Intercepts_Abrams.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Intercepts_Abrams.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Intercepts_Abrams.Location = New System.Drawing.Point(192, 22)
        Me.RdB_Intercepts_Abrams.Name = "RdB_Intercepts_Abrams"
        Me.RdB_Intercepts_Abrams.Size = New System.Drawing.Size(67, 19)
        Me.RdB_Intercepts_Abrams.TabIndex = 412
        Me.RdB_Intercepts_Abrams.Text = "Abrams"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Intercepts_Abrams, "Counts the grains in the whole image.")
        Me.RdB_Intercepts_Abrams.UseVisualStyleBackColor = True
        '
        'RdB_Filter_Watershed
        '
        Me.RdB_Filter_Watershed.AutoSize = True
        Me.RdB_Filter_Watershed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_Kuwahara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_Skeleton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_Kirsch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_Median.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_Mean.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_Sobel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_HigthPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Blobs_Correction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(88, 101)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(32, 15)
        Me.Label64.TabIndex = 401
        Me.Label64.Text = "size:"
        '
        'RdB_Filter_Cany
        '
        Me.RdB_Filter_Cany.AutoSize = True
        Me.RdB_Filter_Cany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_Robinson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Filter_LowPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Filter_LowPass.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Filter_LowPass.Location = New System.Drawing.Point(9, 176)
        Me.RdB_Filter_LowPass.Name = "RdB_Filter_LowPass"
        Me.RdB_Filter_LowPass.Size = New System.Drawing.Size(81, 19)
        Me.RdB_Filter_LowPass.TabIndex = 397
        Me.RdB_Filter_LowPass.Text = "Low Pass:"
        Me.RdB_Filter_LowPass.UseVisualStyleBackColor = True
        '
        'RdB_Openning_Bottom_Hat
        '
        Me.RdB_Openning_Bottom_Hat.AutoSize = True
        Me.RdB_Openning_Bottom_Hat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.RdB_Morpho_Connect_Compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class

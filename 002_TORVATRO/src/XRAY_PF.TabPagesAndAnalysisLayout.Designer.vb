Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XRAY_PF))
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Label202.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label202.Dock = System.Windows.Forms.DockStyle.Top
        Label202.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label202.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label202.ForeColor = System.Drawing.Color.GreenYellow
        Label202.Location = New System.Drawing.Point(0, 0)
        Label202.Name = "Label202"
        Label202.Size = New System.Drawing.Size(270, 19)
        Label202.TabIndex = 42
        Label202.Text = "Phi/Khi Plotting Options"
        Label202.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_WRP
        '
        RB_WRP.AutoSize = True
        RB_WRP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RB_WRP.ForeColor = System.Drawing.Color.DodgerBlue
        RB_WRP.Location = New System.Drawing.Point(211, 30)
        RB_WRP.Name = "RB_WRP"
        RB_WRP.Size = New System.Drawing.Size(52, 19)
        RB_WRP.TabIndex = 119
        RB_WRP.Text = "WRP"
        RB_WRP.UseVisualStyleBackColor = True
        '
        'RB_INTENS
        '
        RB_INTENS.AutoSize = True
        RB_INTENS.Checked = True
        RB_INTENS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RB_INTENS.ForeColor = System.Drawing.Color.DodgerBlue
        RB_INTENS.Location = New System.Drawing.Point(9, 30)
        RB_INTENS.Name = "RB_INTENS"
        RB_INTENS.Size = New System.Drawing.Size(74, 19)
        RB_INTENS.TabIndex = 119
        RB_INTENS.TabStop = True
        RB_INTENS.Text = "Intensity"
        RB_INTENS.UseVisualStyleBackColor = True
        '
        'RB_BkGd
        '
        RB_BkGd.AutoSize = True
        RB_BkGd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RB_BkGd.ForeColor = System.Drawing.Color.DodgerBlue
        RB_BkGd.Location = New System.Drawing.Point(153, 30)
        RB_BkGd.Name = "RB_BkGd"
        RB_BkGd.Size = New System.Drawing.Size(54, 19)
        RB_BkGd.TabIndex = 119
        RB_BkGd.Text = "BkGd"
        RB_BkGd.UseVisualStyleBackColor = True
        '
        'RB_FWHM
        '
        RB_FWHM.AutoSize = True
        RB_FWHM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RB_FWHM.ForeColor = System.Drawing.Color.DodgerBlue
        RB_FWHM.Location = New System.Drawing.Point(87, 30)
        RB_FWHM.Name = "RB_FWHM"
        RB_FWHM.Size = New System.Drawing.Size(62, 19)
        RB_FWHM.TabIndex = 119
        RB_FWHM.Text = "FWHM"
        RB_FWHM.UseVisualStyleBackColor = True
        '
        'RB_SHAPE
        '
        RB_SHAPE.AutoSize = True
        RB_SHAPE.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RB_SHAPE.ForeColor = System.Drawing.Color.DodgerBlue
        RB_SHAPE.Location = New System.Drawing.Point(9, 54)
        RB_SHAPE.Name = "RB_SHAPE"
        RB_SHAPE.Size = New System.Drawing.Size(71, 19)
        RB_SHAPE.TabIndex = 119
        RB_SHAPE.Text = "Shape F."
        RB_SHAPE.UseVisualStyleBackColor = True
        '
        'Panel58
        '
        Panel58.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel58.Controls.Add(RB_symbol)
        Panel58.Controls.Add(Label221)
        Panel58.Controls.Add(RB_letter)
        Panel58.Controls.Add(Label205)
        Panel58.Controls.Add(RB_Points)
        Panel58.Controls.Add(NUD_compsize)
        Panel58.Location = New System.Drawing.Point(3, 518)
        Panel58.Name = "Panel58"
        Panel58.Size = New System.Drawing.Size(270, 83)
        Panel58.TabIndex = 384
        '
        'Label221
        '
        Label221.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label221.Dock = System.Windows.Forms.DockStyle.Top
        Label221.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label221.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label221.ForeColor = System.Drawing.Color.GreenYellow
        Label221.Location = New System.Drawing.Point(0, 0)
        Label221.Name = "Label221"
        Label221.Size = New System.Drawing.Size(270, 19)
        Label221.TabIndex = 42
        Label221.Text = "Components"
        Label221.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label205
        '
        Label205.AutoSize = True
        Label205.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label205.ForeColor = System.Drawing.Color.DodgerBlue
        Label205.Location = New System.Drawing.Point(8, 27)
        Label205.Name = "Label205"
        Label205.Size = New System.Drawing.Size(106, 15)
        Label205.TabIndex = 130
        Label205.Text = "Components Size:"
        '
        'Panel59
        '
        Panel59.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel59.Controls.Add(NUD_taille_wulf)
        Panel59.Controls.Add(Label222)
        Panel59.Controls.Add(Label210)
        Panel59.Controls.Add(TB_Wulfax1)
        Panel59.Controls.Add(Label211)
        Panel59.Controls.Add(TB_Wulfax2)
        Panel59.Controls.Add(TB_Wulfrot)
        Panel59.Controls.Add(TB_Wulfax3)
        Panel59.Controls.Add(Label212)
        Panel59.Location = New System.Drawing.Point(3, 607)
        Panel59.Name = "Panel59"
        Panel59.Size = New System.Drawing.Size(270, 100)
        Panel59.TabIndex = 384
        '
        'Label222
        '
        Label222.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label222.Dock = System.Windows.Forms.DockStyle.Top
        Label222.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label222.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label222.ForeColor = System.Drawing.Color.GreenYellow
        Label222.Location = New System.Drawing.Point(0, 0)
        Label222.Name = "Label222"
        Label222.Size = New System.Drawing.Size(270, 19)
        Label222.TabIndex = 42
        Label222.Text = "Wulff"
        Label222.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label210
        '
        Label210.AutoSize = True
        Label210.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label210.ForeColor = System.Drawing.Color.DodgerBlue
        Label210.Location = New System.Drawing.Point(12, 32)
        Label210.Name = "Label210"
        Label210.Size = New System.Drawing.Size(36, 15)
        Label210.TabIndex = 326
        Label210.Text = "Line :"
        '
        'Label211
        '
        Label211.AutoSize = True
        Label211.BackColor = System.Drawing.Color.Transparent
        Label211.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label211.ForeColor = System.Drawing.Color.DodgerBlue
        Label211.Location = New System.Drawing.Point(104, 34)
        Label211.Name = "Label211"
        Label211.Size = New System.Drawing.Size(109, 15)
        Label211.TabIndex = 323
        Label211.Text = "Rotation Angle (°):"
        '
        'Label212
        '
        Label212.AutoSize = True
        Label212.BackColor = System.Drawing.Color.Transparent
        Label212.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label212.ForeColor = System.Drawing.Color.DodgerBlue
        Label212.Location = New System.Drawing.Point(35, 65)
        Label212.Name = "Label212"
        Label212.Size = New System.Drawing.Size(128, 15)
        Label212.TabIndex = 321
        Label212.Text = "Sample Rotation Axis:"
        '
        'Panel60
        '
        Panel60.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel60.Controls.Add(CB_Exp_circle)
        Panel60.Controls.Add(CB_Exp_Isolines)
        Panel60.Controls.Add(CB_Exp_Filled)
        Panel60.Controls.Add(CB_All_Same_Level)
        Panel60.Controls.Add(CB_Normalise)
        Panel60.Controls.Add(Label223)
        Panel60.Controls.Add(Btn_ADPlevel)
        Panel60.Controls.Add(Label216)
        Panel60.Controls.Add(NUD_minlevel)
        Panel60.Controls.Add(NUD_maxlevel)
        Panel60.Location = New System.Drawing.Point(3, 121)
        Panel60.Name = "Panel60"
        Panel60.Size = New System.Drawing.Size(270, 126)
        Panel60.TabIndex = 384
        '
        'Label223
        '
        Label223.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label223.Dock = System.Windows.Forms.DockStyle.Top
        Label223.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label223.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label223.ForeColor = System.Drawing.Color.GreenYellow
        Label223.Location = New System.Drawing.Point(0, 0)
        Label223.Name = "Label223"
        Label223.Size = New System.Drawing.Size(270, 19)
        Label223.TabIndex = 42
        Label223.Text = "For Experimental P.F."
        Label223.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label216
        '
        Label216.AutoSize = True
        Label216.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label216.ForeColor = System.Drawing.Color.DodgerBlue
        Label216.Location = New System.Drawing.Point(23, 48)
        Label216.Name = "Label216"
        Label216.Size = New System.Drawing.Size(96, 15)
        Label216.TabIndex = 333
        Label216.Text = "Range min/max:"
        '
        'Panel57
        '
        Panel57.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel57.Controls.Add(Label1)
        Panel57.Controls.Add(btn_colorbar_PoleFig_Levels)
        Panel57.Controls.Add(NUD_LineThick)
        Panel57.Controls.Add(Label220)
        Panel57.Controls.Add(btn_colorbar_EXP_PoleFig)
        Panel57.Controls.Add(CB_evol)
        Panel57.Controls.Add(Label215)
        Panel57.Controls.Add(Label209)
        Panel57.Controls.Add(Label207)
        Panel57.Controls.Add(NUD_nblevel)
        Panel57.Controls.Add(Label208)
        Panel57.Location = New System.Drawing.Point(3, 253)
        Panel57.Name = "Panel57"
        Panel57.Size = New System.Drawing.Size(270, 139)
        Panel57.TabIndex = 385
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Label1.Location = New System.Drawing.Point(5, 89)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(76, 15)
        Label1.TabIndex = 386
        Label1.Text = "Color Levels:"
        '
        'Label220
        '
        Label220.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label220.Dock = System.Windows.Forms.DockStyle.Top
        Label220.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label220.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label220.ForeColor = System.Drawing.Color.GreenYellow
        Label220.Location = New System.Drawing.Point(0, 0)
        Label220.Name = "Label220"
        Label220.Size = New System.Drawing.Size(270, 19)
        Label220.TabIndex = 42
        Label220.Text = "Isolines"
        Label220.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label215
        '
        Label215.AutoSize = True
        Label215.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label215.ForeColor = System.Drawing.Color.DodgerBlue
        Label215.Location = New System.Drawing.Point(7, 113)
        Label215.Name = "Label215"
        Label215.Size = New System.Drawing.Size(55, 15)
        Label215.TabIndex = 236
        Label215.Text = "Color fill:"
        '
        'Label209
        '
        Label209.AutoSize = True
        Label209.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label209.ForeColor = System.Drawing.Color.DodgerBlue
        Label209.Location = New System.Drawing.Point(6, 31)
        Label209.Name = "Label209"
        Label209.Size = New System.Drawing.Size(91, 15)
        Label209.TabIndex = 235
        Label209.Text = "Nb. of isoliness:"
        '
        'Label207
        '
        Label207.AutoSize = True
        Label207.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label207.ForeColor = System.Drawing.Color.DodgerBlue
        Label207.Location = New System.Drawing.Point(162, 31)
        Label207.Name = "Label207"
        Label207.Size = New System.Drawing.Size(63, 15)
        Label207.TabIndex = 315
        Label207.Text = "Thickness:"
        '
        'Label208
        '
        Label208.AutoSize = True
        Label208.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label208.ForeColor = System.Drawing.Color.DodgerBlue
        Label208.Location = New System.Drawing.Point(6, 61)
        Label208.Name = "Label208"
        Label208.Size = New System.Drawing.Size(36, 15)
        Label208.TabIndex = 230
        Label208.Text = "Evol.:"
        '
        'Panel55
        '
        Panel55.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel55.Controls.Add(CB_west)
        Panel55.Controls.Add(CB_north)
        Panel55.Controls.Add(TB_lbl_Y)
        Panel55.Controls.Add(TB_lbl_X)
        Panel55.Controls.Add(NUD_Font_Size)
        Panel55.Controls.Add(Label49)
        Panel55.Controls.Add(Label204)
        Panel55.Controls.Add(Label217)
        Panel55.Controls.Add(NUD_inc)
        Panel55.Controls.Add(RBtn_Equal_Area)
        Panel55.Controls.Add(NUD_azi)
        Panel55.Controls.Add(RBtn_Stereo)
        Panel55.Controls.Add(Label218)
        Panel55.Location = New System.Drawing.Point(3, 3)
        Panel55.Name = "Panel55"
        Panel55.Size = New System.Drawing.Size(270, 112)
        Panel55.TabIndex = 383
        '
        'CB_west
        '
        CB_west.AutoSize = True
        CB_west.Checked = True
        CB_west.CheckState = System.Windows.Forms.CheckState.Checked
        CB_west.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_west.ForeColor = System.Drawing.Color.DodgerBlue
        CB_west.Location = New System.Drawing.Point(51, 89)
        CB_west.Name = "CB_west"
        CB_west.Size = New System.Drawing.Size(53, 19)
        CB_west.TabIndex = 334
        CB_west.Text = "West"
        CB_west.UseVisualStyleBackColor = True
        '
        'CB_north
        '
        CB_north.AutoSize = True
        CB_north.Checked = True
        CB_north.CheckState = System.Windows.Forms.CheckState.Checked
        CB_north.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_north.ForeColor = System.Drawing.Color.DodgerBlue
        CB_north.Location = New System.Drawing.Point(51, 66)
        CB_north.Name = "CB_north"
        CB_north.Size = New System.Drawing.Size(56, 19)
        CB_north.TabIndex = 333
        CB_north.Text = "North"
        CB_north.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Label49.Location = New System.Drawing.Point(145, 76)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(64, 15)
        Label49.TabIndex = 237
        Label49.Text = "Font Size :"
        '
        'Label204
        '
        Label204.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label204.Dock = System.Windows.Forms.DockStyle.Top
        Label204.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label204.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label204.ForeColor = System.Drawing.Color.GreenYellow
        Label204.Location = New System.Drawing.Point(0, 0)
        Label204.Name = "Label204"
        Label204.Size = New System.Drawing.Size(270, 19)
        Label204.TabIndex = 42
        Label204.Text = "Plotting Parameters"
        Label204.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label217
        '
        Label217.AutoSize = True
        Label217.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label217.ForeColor = System.Drawing.Color.DodgerBlue
        Label217.Location = New System.Drawing.Point(101, 50)
        Label217.Name = "Label217"
        Label217.Size = New System.Drawing.Size(111, 15)
        Label217.TabIndex = 135
        Label217.Text = "Inclination step (°):"
        '
        'NUD_inc
        '
        NUD_inc.BackColor = System.Drawing.Color.DodgerBlue
        NUD_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_inc.DecimalPlaces = 1
        NUD_inc.Enabled = False
        NUD_inc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_inc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_inc.Location = New System.Drawing.Point(215, 50)
        NUD_inc.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        NUD_inc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_inc.Name = "NUD_inc"
        NUD_inc.Size = New System.Drawing.Size(47, 20)
        NUD_inc.TabIndex = 139
        NUD_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_inc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_azi
        '
        NUD_azi.BackColor = System.Drawing.Color.DodgerBlue
        NUD_azi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_azi.DecimalPlaces = 1
        NUD_azi.Enabled = False
        NUD_azi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_azi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_azi.Location = New System.Drawing.Point(215, 24)
        NUD_azi.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        NUD_azi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_azi.Name = "NUD_azi"
        NUD_azi.Size = New System.Drawing.Size(47, 20)
        NUD_azi.TabIndex = 138
        NUD_azi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_azi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label218
        '
        Label218.AutoSize = True
        Label218.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label218.ForeColor = System.Drawing.Color.DodgerBlue
        Label218.Location = New System.Drawing.Point(113, 24)
        Label218.Name = "Label218"
        Label218.Size = New System.Drawing.Size(100, 15)
        Label218.TabIndex = 134
        Label218.Text = "Azimuth step (°):"
        '
        'RichTxtBox_Parameters
        '
        RichTxtBox_Parameters.Location = New System.Drawing.Point(149, 488)
        RichTxtBox_Parameters.Name = "RichTxtBox_Parameters"
        RichTxtBox_Parameters.Size = New System.Drawing.Size(77, 24)
        RichTxtBox_Parameters.TabIndex = 429
        RichTxtBox_Parameters.Text = "(x + 1)"
        RichTxtBox_Parameters.Visible = False
        '
        'Label51
        '
        Label51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label51.AutoSize = True
        Label51.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Label51.Location = New System.Drawing.Point(149, 744)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(59, 15)
        Label51.TabIndex = 428
        Label51.Text = "Save ODF"
        Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label51.Visible = False
        '
        'lbl_Tindex
        '
        lbl_Tindex.AutoSize = True
        lbl_Tindex.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_Tindex.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_Tindex.Location = New System.Drawing.Point(39, 64)
        lbl_Tindex.Name = "lbl_Tindex"
        lbl_Tindex.Size = New System.Drawing.Size(134, 19)
        lbl_Tindex.TabIndex = 357
        lbl_Tindex.Text = "Texture Index: 15.5"
        lbl_Tindex.Visible = False
        '
        'lbl_fgmin
        '
        lbl_fgmin.AutoSize = True
        lbl_fgmin.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_fgmin.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_fgmin.Location = New System.Drawing.Point(39, 36)
        lbl_fgmin.Name = "lbl_fgmin"
        lbl_fgmin.Size = New System.Drawing.Size(171, 19)
        lbl_fgmin.TabIndex = 356
        lbl_fgmin.Text = "Minimum Intensity: 15.5"
        lbl_fgmin.Visible = False
        '
        'lbl_fgmax
        '
        lbl_fgmax.AutoSize = True
        lbl_fgmax.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_fgmax.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_fgmax.Location = New System.Drawing.Point(39, 9)
        lbl_fgmax.Name = "lbl_fgmax"
        lbl_fgmax.Size = New System.Drawing.Size(174, 19)
        lbl_fgmax.TabIndex = 355
        lbl_fgmax.Text = "Maximum Intensity: 15.5"
        lbl_fgmax.Visible = False
        '
        'Chart2
        '
        Chart2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Chart2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Chart2.BorderlineColor = System.Drawing.Color.Transparent
        Chart2.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Chart2.BorderlineWidth = 2
        ChartArea5.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea5.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisX2.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisX2.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY.IsLabelAutoFit = False
        ChartArea5.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MajorGrid.Enabled = False
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY2.IsLabelAutoFit = False
        ChartArea5.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY2.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY2.MajorGrid.Enabled = False
        ChartArea5.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea5.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY2.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea5.BorderColor = System.Drawing.Color.DodgerBlue
        ChartArea5.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea5.Name = "ChartArea1"
        Chart2.ChartAreas.Add(ChartArea5)
        Chart2.Location = New System.Drawing.Point(9, 89)
        Chart2.Name = "Chart2"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series5.MarkerBorderWidth = 5
        Series5.Name = "Series1"
        Chart2.Series.Add(Series5)
        Chart2.Size = New System.Drawing.Size(260, 273)
        Chart2.TabIndex = 354
        Chart2.Text = "Chart2"
        Chart2.Visible = False
        '
        'lbl_res10
        '
        lbl_res10.AutoSize = True
        lbl_res10.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res10.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res10.Location = New System.Drawing.Point(5, 623)
        lbl_res10.Name = "lbl_res10"
        lbl_res10.Size = New System.Drawing.Size(70, 14)
        lbl_res10.TabIndex = 352
        lbl_res10.Text = "Coloring:"
        lbl_res10.Visible = False
        '
        'lbl_res09
        '
        lbl_res09.AutoSize = True
        lbl_res09.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res09.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res09.Location = New System.Drawing.Point(5, 600)
        lbl_res09.Name = "lbl_res09"
        lbl_res09.Size = New System.Drawing.Size(70, 14)
        lbl_res09.TabIndex = 351
        lbl_res09.Text = "Coloring:"
        lbl_res09.Visible = False
        '
        'lbl_res08
        '
        lbl_res08.AutoSize = True
        lbl_res08.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res08.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res08.Location = New System.Drawing.Point(5, 577)
        lbl_res08.Name = "lbl_res08"
        lbl_res08.Size = New System.Drawing.Size(70, 14)
        lbl_res08.TabIndex = 350
        lbl_res08.Text = "Coloring:"
        lbl_res08.Visible = False
        '
        'lbl_res03
        '
        lbl_res03.AutoSize = True
        lbl_res03.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res03.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res03.Location = New System.Drawing.Point(5, 462)
        lbl_res03.Name = "lbl_res03"
        lbl_res03.Size = New System.Drawing.Size(70, 14)
        lbl_res03.TabIndex = 345
        lbl_res03.Text = "Coloring:"
        lbl_res03.Visible = False
        '
        'lbl_res07
        '
        lbl_res07.AutoSize = True
        lbl_res07.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res07.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res07.Location = New System.Drawing.Point(5, 554)
        lbl_res07.Name = "lbl_res07"
        lbl_res07.Size = New System.Drawing.Size(70, 14)
        lbl_res07.TabIndex = 349
        lbl_res07.Text = "Coloring:"
        lbl_res07.Visible = False
        '
        'lbl_res01
        '
        lbl_res01.AutoSize = True
        lbl_res01.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res01.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res01.Location = New System.Drawing.Point(5, 416)
        lbl_res01.Name = "lbl_res01"
        lbl_res01.Size = New System.Drawing.Size(70, 14)
        lbl_res01.TabIndex = 343
        lbl_res01.Text = "Coloring:"
        lbl_res01.Visible = False
        '
        'lbl_res06
        '
        lbl_res06.AutoSize = True
        lbl_res06.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res06.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res06.Location = New System.Drawing.Point(5, 531)
        lbl_res06.Name = "lbl_res06"
        lbl_res06.Size = New System.Drawing.Size(70, 14)
        lbl_res06.TabIndex = 348
        lbl_res06.Text = "Coloring:"
        lbl_res06.Visible = False
        '
        'lbl_res02
        '
        lbl_res02.AutoSize = True
        lbl_res02.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res02.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res02.Location = New System.Drawing.Point(5, 439)
        lbl_res02.Name = "lbl_res02"
        lbl_res02.Size = New System.Drawing.Size(70, 14)
        lbl_res02.TabIndex = 344
        lbl_res02.Text = "Coloring:"
        lbl_res02.Visible = False
        '
        'lbl_res05
        '
        lbl_res05.AutoSize = True
        lbl_res05.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res05.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res05.Location = New System.Drawing.Point(5, 508)
        lbl_res05.Name = "lbl_res05"
        lbl_res05.Size = New System.Drawing.Size(70, 14)
        lbl_res05.TabIndex = 347
        lbl_res05.Text = "Coloring:"
        lbl_res05.Visible = False
        '
        'lbl_res04
        '
        lbl_res04.AutoSize = True
        lbl_res04.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_res04.ForeColor = System.Drawing.Color.GhostWhite
        lbl_res04.Location = New System.Drawing.Point(5, 485)
        lbl_res04.Name = "lbl_res04"
        lbl_res04.Size = New System.Drawing.Size(70, 14)
        lbl_res04.TabIndex = 346
        lbl_res04.Text = "Coloring:"
        lbl_res04.Visible = False
        '
        'Btn_Save_CLMN_1
        '
        Btn_Save_CLMN_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Btn_Save_CLMN_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Btn_Save_CLMN_1.BackgroundImage = CType(resources.GetObject("Btn_Save_CLMN_1.BackgroundImage"), System.Drawing.Image)
        Btn_Save_CLMN_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Btn_Save_CLMN_1.FlatAppearance.BorderSize = 0
        Btn_Save_CLMN_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Save_CLMN_1.ForeColor = System.Drawing.Color.White
        Btn_Save_CLMN_1.Location = New System.Drawing.Point(214, 723)
        Btn_Save_CLMN_1.Name = "Btn_Save_CLMN_1"
        Btn_Save_CLMN_1.Size = New System.Drawing.Size(55, 55)
        Btn_Save_CLMN_1.TabIndex = 427
        Btn_Save_CLMN_1.UseVisualStyleBackColor = False
        Btn_Save_CLMN_1.Visible = False
        '
        'Panel_TabControl_EBSD
        '
        Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Panel_TabControl_EBSD.Controls.Add(Panel84)
        Panel_TabControl_EBSD.Controls.Add(FlowLayoutPanel10)
        Panel_TabControl_EBSD.Controls.Add(Panel81)
        Panel_TabControl_EBSD.Controls.Add(Tab_Control_XRAY)
        Panel_TabControl_EBSD.Controls.Add(Panel76)
        Panel_TabControl_EBSD.Controls.Add(Panel78)
        Panel_TabControl_EBSD.Location = New System.Drawing.Point(0, 3)
        Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Panel_TabControl_EBSD.Size = New System.Drawing.Size(423, 815)
        Panel_TabControl_EBSD.TabIndex = 551
        '
        'Panel84
        '
        Panel84.Location = New System.Drawing.Point(445, 1)
        Panel84.Name = "Panel84"
        Panel84.Size = New System.Drawing.Size(6, 3000)
        Panel84.TabIndex = 549
        '
        'FlowLayoutPanel10
        '
        FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        FlowLayoutPanel10.Controls.Add(Btn_menu_Corrections)
        FlowLayoutPanel10.Controls.Add(Btn_menu_ADVCorrections)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Analyze)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Plotting)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Results)
        FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        FlowLayoutPanel10.Size = New System.Drawing.Size(140, 817)
        FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_Corrections
        '
        Btn_menu_Corrections.FlatAppearance.BorderSize = 0
        Btn_menu_Corrections.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Corrections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Corrections.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Corrections.ForeColor = System.Drawing.Color.GreenYellow
        Btn_menu_Corrections.Location = New System.Drawing.Point(3, 3)
        Btn_menu_Corrections.Name = "Btn_menu_Corrections"
        Btn_menu_Corrections.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Corrections.TabIndex = 0
        Btn_menu_Corrections.Text = "Corrections" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Background" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Defocusing"
        Btn_menu_Corrections.UseVisualStyleBackColor = True
        '
        'Btn_menu_ADVCorrections
        '
        Btn_menu_ADVCorrections.FlatAppearance.BorderSize = 0
        Btn_menu_ADVCorrections.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_ADVCorrections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_ADVCorrections.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_ADVCorrections.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_ADVCorrections.Location = New System.Drawing.Point(3, 149)
        Btn_menu_ADVCorrections.Name = "Btn_menu_ADVCorrections"
        Btn_menu_ADVCorrections.Size = New System.Drawing.Size(134, 140)
        Btn_menu_ADVCorrections.TabIndex = 1
        Btn_menu_ADVCorrections.Text = "Advanced" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Corrections"
        Btn_menu_ADVCorrections.UseVisualStyleBackColor = True
        '
        'Btn_menu_Analyze
        '
        Btn_menu_Analyze.FlatAppearance.BorderSize = 0
        Btn_menu_Analyze.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Analyze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Analyze.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Analyze.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Analyze.Location = New System.Drawing.Point(3, 295)
        Btn_menu_Analyze.Name = "Btn_menu_Analyze"
        Btn_menu_Analyze.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Analyze.TabIndex = 2
        Btn_menu_Analyze.Text = "Analysis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Btn_menu_Analyze.UseVisualStyleBackColor = True
        '
        'Btn_menu_Plotting
        '
        Btn_menu_Plotting.FlatAppearance.BorderSize = 0
        Btn_menu_Plotting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Plotting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Plotting.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Plotting.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Plotting.Location = New System.Drawing.Point(3, 441)
        Btn_menu_Plotting.Name = "Btn_menu_Plotting"
        Btn_menu_Plotting.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Plotting.TabIndex = 3
        Btn_menu_Plotting.Text = "Plotting" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Btn_menu_Plotting.UseVisualStyleBackColor = True
        '
        'Btn_menu_Results
        '
        Btn_menu_Results.FlatAppearance.BorderSize = 0
        Btn_menu_Results.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Results.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Results.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Results.Location = New System.Drawing.Point(3, 587)
        Btn_menu_Results.Name = "Btn_menu_Results"
        Btn_menu_Results.Size = New System.Drawing.Size(134, 140)
        Btn_menu_Results.TabIndex = 4
        Btn_menu_Results.Text = "Results"
        Btn_menu_Results.UseVisualStyleBackColor = True
        '
        'Panel81
        '
        Panel81.Controls.Add(Panel83)
        Panel81.Location = New System.Drawing.Point(140, 0)
        Panel81.Name = "Panel81"
        Panel81.Size = New System.Drawing.Size(310, 6)
        Panel81.TabIndex = 548
        '
        'Panel83
        '
        Panel83.Location = New System.Drawing.Point(0, 0)
        Panel83.Name = "Panel83"
        Panel83.Size = New System.Drawing.Size(310, 6)
        Panel83.TabIndex = 549
        '
        'Tab_Control_XRAY
        '
        Tab_Control_XRAY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Tab_Control_XRAY.Controls.Add(TAB_Corrections)
        Tab_Control_XRAY.Controls.Add(TAB_ADVCorrections)
        Tab_Control_XRAY.Controls.Add(TAB_Analyze)
        Tab_Control_XRAY.Controls.Add(TAB_Plotting)
        Tab_Control_XRAY.Controls.Add(TAB_Results)
        Tab_Control_XRAY.ItemSize = New System.Drawing.Size(15, 18)
        Tab_Control_XRAY.Location = New System.Drawing.Point(137, 1)
        Tab_Control_XRAY.Margin = New System.Windows.Forms.Padding(0)
        Tab_Control_XRAY.Name = "Tab_Control_XRAY"
        Tab_Control_XRAY.SelectedIndex = 0
        Tab_Control_XRAY.Size = New System.Drawing.Size(291, 821)
        Tab_Control_XRAY.TabIndex = 545
        '
        'TAB_Corrections
        '
        TAB_Corrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Corrections.Controls.Add(Label292)
        TAB_Corrections.Controls.Add(Panel47)
        TAB_Corrections.Controls.Add(Btn_Save_CLMN_3)
        TAB_Corrections.Controls.Add(btn_apply_cor)
        TAB_Corrections.Controls.Add(Panel48)
        TAB_Corrections.Controls.Add(panel_bgd)
        TAB_Corrections.Controls.Add(Panel_defoc)
        TAB_Corrections.Location = New System.Drawing.Point(4, 22)
        TAB_Corrections.Margin = New System.Windows.Forms.Padding(0)
        TAB_Corrections.Name = "TAB_Corrections"
        TAB_Corrections.Size = New System.Drawing.Size(283, 795)
        TAB_Corrections.TabIndex = 0
        TAB_Corrections.Text = "Corrections"
        '
        'TAB_ADVCorrections
        '
        TAB_ADVCorrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_ADVCorrections.Controls.Add(FlowLayoutPanel6)
        TAB_ADVCorrections.Location = New System.Drawing.Point(4, 22)
        TAB_ADVCorrections.Margin = New System.Windows.Forms.Padding(0)
        TAB_ADVCorrections.Name = "TAB_ADVCorrections"
        TAB_ADVCorrections.Size = New System.Drawing.Size(283, 795)
        TAB_ADVCorrections.TabIndex = 1
        TAB_ADVCorrections.Text = "Advanced Corr."
        '
        'TAB_Analyze
        '
        TAB_Analyze.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Analyze.Controls.Add(Panel1)
        TAB_Analyze.Controls.Add(Panel50)
        TAB_Analyze.Controls.Add(Label291)
        TAB_Analyze.Controls.Add(Btn_Save_CLMN_2)
        TAB_Analyze.Controls.Add(Panel54)
        TAB_Analyze.Controls.Add(Panel51)
        TAB_Analyze.Controls.Add(Panel52)
        TAB_Analyze.Location = New System.Drawing.Point(4, 22)
        TAB_Analyze.Margin = New System.Windows.Forms.Padding(0)
        TAB_Analyze.Name = "TAB_Analyze"
        TAB_Analyze.Size = New System.Drawing.Size(283, 795)
        TAB_Analyze.TabIndex = 2
        TAB_Analyze.Text = "Analyze"
        '
        'TAB_Plotting
        '
        TAB_Plotting.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TAB_Plotting.Controls.Add(Panel61)
        TAB_Plotting.Controls.Add(Panel55)
        TAB_Plotting.Controls.Add(Panel53)
        TAB_Plotting.Controls.Add(Panel57)
        TAB_Plotting.Controls.Add(Panel58)
        TAB_Plotting.Controls.Add(Panel60)
        TAB_Plotting.Controls.Add(Panel59)
        TAB_Plotting.Location = New System.Drawing.Point(4, 22)
        TAB_Plotting.Margin = New System.Windows.Forms.Padding(0)
        TAB_Plotting.Name = "TAB_Plotting"
        TAB_Plotting.Size = New System.Drawing.Size(283, 795)
        TAB_Plotting.TabIndex = 3
        TAB_Plotting.Text = "Plotting"
        '
        'TAB_Results
        '
        TAB_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    End Sub

End Class

Imports Flee
Imports Accord.Math
Imports Accord.Statistics.Analysis
Imports System.Math
Imports NationalInstruments.DAQmx
Imports NationalInstruments

Imports System.ComponentModel

Partial Class PROFILES
    Inherits System.Windows.Forms.Form

    ''NOTE: The following procedure is required by the Windows Form Designer
    ''It can be modified using the Windows Form Designer.  
    ''Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Me.btn_fitbgd.Text = "Fit Bgd"
        Me.btn_fitbgd.UseVisualStyleBackColor = False
        '
        'Btn_Autobgd
        '
        Me.Btn_Autobgd.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Autobgd.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Autobgd.FlatAppearance.BorderSize = 0
        Me.Btn_Autobgd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Autobgd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Autobgd.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Autobgd.Location = New System.Drawing.Point(172, 3)
        Me.Btn_Autobgd.Name = "Btn_Autobgd"
        Me.Btn_Autobgd.Size = New System.Drawing.Size(87, 31)
        Me.Btn_Autobgd.TabIndex = 375
        Me.Btn_Autobgd.Text = "Find Auto"
        Me.Btn_Autobgd.UseVisualStyleBackColor = False
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label260.Location = New System.Drawing.Point(4, 199)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(114, 15)
        Me.Label260.TabIndex = 366
        Me.Label260.Text = "Polynomial Degree:"
        '
        'pan_bg_2
        '
        Me.pan_bg_2.Controls.Add(Me.Label271)
        Me.pan_bg_2.Controls.Add(Me.NUD_bgd_end_2)
        Me.pan_bg_2.Controls.Add(Me.Label272)
        Me.pan_bg_2.Controls.Add(Me.NUD_bgd_sta_2)
        Me.pan_bg_2.Location = New System.Drawing.Point(32, 101)
        Me.pan_bg_2.Name = "pan_bg_2"
        Me.pan_bg_2.Size = New System.Drawing.Size(200, 25)
        Me.pan_bg_2.TabIndex = 371
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label271.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label271.Location = New System.Drawing.Point(3, 6)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(16, 15)
        Me.Label271.TabIndex = 319
        Me.Label271.Text = "3:"
        '
        'NUD_bgd_end_2
        '
        Me.NUD_bgd_end_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_end_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_end_2.DecimalPlaces = 1
        Me.NUD_bgd_end_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_end_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_end_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_end_2.Location = New System.Drawing.Point(127, 2)
        Me.NUD_bgd_end_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_end_2.Name = "NUD_bgd_end_2"
        Me.NUD_bgd_end_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_end_2.TabIndex = 311
        Me.NUD_bgd_end_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bgd_end_2.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label272.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label272.Location = New System.Drawing.Point(82, 3)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(41, 16)
        Me.Label272.TabIndex = 312
        Me.Label272.Text = "< 2q <"
        '
        'NUD_bgd_sta_2
        '
        Me.NUD_bgd_sta_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_sta_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_sta_2.DecimalPlaces = 1
        Me.NUD_bgd_sta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_sta_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_sta_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_sta_2.Location = New System.Drawing.Point(24, 2)
        Me.NUD_bgd_sta_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_sta_2.Name = "NUD_bgd_sta_2"
        Me.NUD_bgd_sta_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_sta_2.TabIndex = 311
        Me.NUD_bgd_sta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label261.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label261.Location = New System.Drawing.Point(46, 10)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(68, 15)
        Me.Label261.TabIndex = 365
        Me.Label261.Text = "# Intervals:"
        '
        'pan_bg_1
        '
        Me.pan_bg_1.Controls.Add(Me.Label269)
        Me.pan_bg_1.Controls.Add(Me.NUD_bgd_end_1)
        Me.pan_bg_1.Controls.Add(Me.Label270)
        Me.pan_bg_1.Controls.Add(Me.NUD_bgd_sta_1)
        Me.pan_bg_1.Location = New System.Drawing.Point(32, 73)
        Me.pan_bg_1.Name = "pan_bg_1"
        Me.pan_bg_1.Size = New System.Drawing.Size(200, 25)
        Me.pan_bg_1.TabIndex = 370
        '
        'Label269
        '
        Me.Label269.AutoSize = True
        Me.Label269.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label269.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label269.Location = New System.Drawing.Point(3, 6)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(16, 15)
        Me.Label269.TabIndex = 313
        Me.Label269.Text = "2:"
        '
        'NUD_bgd_end_1
        '
        Me.NUD_bgd_end_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_end_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_end_1.DecimalPlaces = 1
        Me.NUD_bgd_end_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_end_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_end_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_end_1.Location = New System.Drawing.Point(127, 2)
        Me.NUD_bgd_end_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_end_1.Name = "NUD_bgd_end_1"
        Me.NUD_bgd_end_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_end_1.TabIndex = 311
        Me.NUD_bgd_end_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bgd_end_1.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label270
        '
        Me.Label270.AutoSize = True
        Me.Label270.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label270.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label270.Location = New System.Drawing.Point(82, 4)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(41, 16)
        Me.Label270.TabIndex = 312
        Me.Label270.Text = "< 2q <"
        '
        'NUD_bgd_sta_1
        '
        Me.NUD_bgd_sta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_sta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_sta_1.DecimalPlaces = 1
        Me.NUD_bgd_sta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_sta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_sta_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_sta_1.Location = New System.Drawing.Point(24, 2)
        Me.NUD_bgd_sta_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_sta_1.Name = "NUD_bgd_sta_1"
        Me.NUD_bgd_sta_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_sta_1.TabIndex = 311
        Me.NUD_bgd_sta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pan_bg_4
        '
        Me.pan_bg_4.Controls.Add(Me.Label262)
        Me.pan_bg_4.Controls.Add(Me.NUD_bgd_end_4)
        Me.pan_bg_4.Controls.Add(Me.Label263)
        Me.pan_bg_4.Controls.Add(Me.NUD_bgd_sta_4)
        Me.pan_bg_4.Location = New System.Drawing.Point(32, 157)
        Me.pan_bg_4.Name = "pan_bg_4"
        Me.pan_bg_4.Size = New System.Drawing.Size(200, 25)
        Me.pan_bg_4.TabIndex = 373
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label262.Location = New System.Drawing.Point(3, 6)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(16, 15)
        Me.Label262.TabIndex = 337
        Me.Label262.Text = "5:"
        '
        'NUD_bgd_end_4
        '
        Me.NUD_bgd_end_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_end_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_end_4.DecimalPlaces = 1
        Me.NUD_bgd_end_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_end_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_end_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_end_4.Location = New System.Drawing.Point(127, 2)
        Me.NUD_bgd_end_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_end_4.Name = "NUD_bgd_end_4"
        Me.NUD_bgd_end_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_end_4.TabIndex = 311
        Me.NUD_bgd_end_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bgd_end_4.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label263.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label263.Location = New System.Drawing.Point(82, 3)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(41, 16)
        Me.Label263.TabIndex = 312
        Me.Label263.Text = "< 2q <"
        '
        'NUD_bgd_sta_4
        '
        Me.NUD_bgd_sta_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_sta_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_sta_4.DecimalPlaces = 1
        Me.NUD_bgd_sta_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_sta_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_sta_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_sta_4.Location = New System.Drawing.Point(24, 2)
        Me.NUD_bgd_sta_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_sta_4.Name = "NUD_bgd_sta_4"
        Me.NUD_bgd_sta_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_sta_4.TabIndex = 311
        Me.NUD_bgd_sta_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pan_bg_3
        '
        Me.pan_bg_3.Controls.Add(Me.Label267)
        Me.pan_bg_3.Controls.Add(Me.NUD_bgd_end_3)
        Me.pan_bg_3.Controls.Add(Me.Label268)
        Me.pan_bg_3.Controls.Add(Me.NUD_bgd_sta_3)
        Me.pan_bg_3.Location = New System.Drawing.Point(32, 129)
        Me.pan_bg_3.Name = "pan_bg_3"
        Me.pan_bg_3.Size = New System.Drawing.Size(200, 25)
        Me.pan_bg_3.TabIndex = 372
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label267.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label267.Location = New System.Drawing.Point(3, 6)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(17, 15)
        Me.Label267.TabIndex = 331
        Me.Label267.Text = "4:"
        '
        'NUD_bgd_end_3
        '
        Me.NUD_bgd_end_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_end_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_end_3.DecimalPlaces = 1
        Me.NUD_bgd_end_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_end_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_end_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_end_3.Location = New System.Drawing.Point(127, 2)
        Me.NUD_bgd_end_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_end_3.Name = "NUD_bgd_end_3"
        Me.NUD_bgd_end_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_end_3.TabIndex = 311
        Me.NUD_bgd_end_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bgd_end_3.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label268.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label268.Location = New System.Drawing.Point(82, 3)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(41, 16)
        Me.Label268.TabIndex = 312
        Me.Label268.Text = "< 2q <"
        '
        'NUD_bgd_sta_3
        '
        Me.NUD_bgd_sta_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_sta_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_sta_3.DecimalPlaces = 1
        Me.NUD_bgd_sta_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_sta_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_sta_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_sta_3.Location = New System.Drawing.Point(24, 2)
        Me.NUD_bgd_sta_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_sta_3.Name = "NUD_bgd_sta_3"
        Me.NUD_bgd_sta_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_sta_3.TabIndex = 311
        Me.NUD_bgd_sta_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_degree
        '
        Me.NUD_degree.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_degree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_degree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_degree.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_degree.Location = New System.Drawing.Point(122, 197)
        Me.NUD_degree.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_degree.Name = "NUD_degree"
        Me.NUD_degree.Size = New System.Drawing.Size(40, 20)
        Me.NUD_degree.TabIndex = 368
        Me.NUD_degree.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_degree.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'pan_bg_0
        '
        Me.pan_bg_0.Controls.Add(Me.Label264)
        Me.pan_bg_0.Controls.Add(Me.NUD_bgd_end_0)
        Me.pan_bg_0.Controls.Add(Me.Label265)
        Me.pan_bg_0.Controls.Add(Me.Label266)
        Me.pan_bg_0.Controls.Add(Me.NUD_bgd_sta_0)
        Me.pan_bg_0.Location = New System.Drawing.Point(32, 45)
        Me.pan_bg_0.Name = "pan_bg_0"
        Me.pan_bg_0.Size = New System.Drawing.Size(200, 25)
        Me.pan_bg_0.TabIndex = 369
        '
        'Label264
        '
        Me.Label264.AutoSize = True
        Me.Label264.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label264.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label264.Location = New System.Drawing.Point(3, 6)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(15, 15)
        Me.Label264.TabIndex = 314
        Me.Label264.Text = "1:"
        '
        'NUD_bgd_end_0
        '
        Me.NUD_bgd_end_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_end_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_end_0.DecimalPlaces = 1
        Me.NUD_bgd_end_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_end_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_end_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_end_0.Location = New System.Drawing.Point(127, 2)
        Me.NUD_bgd_end_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_end_0.Name = "NUD_bgd_end_0"
        Me.NUD_bgd_end_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_end_0.TabIndex = 311
        Me.NUD_bgd_end_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bgd_end_0.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label265.Location = New System.Drawing.Point(82, 3)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(41, 16)
        Me.Label265.TabIndex = 312
        Me.Label265.Text = "< 2q <"
        '
        'Label266
        '
        Me.Label266.AutoSize = True
        Me.Label266.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label266.ForeColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.Label266.Location = New System.Drawing.Point(82, 4)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(41, 16)
        Me.Label266.TabIndex = 312
        Me.Label266.Text = "< 2q <"
        '
        'NUD_bgd_sta_0
        '
        Me.NUD_bgd_sta_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bgd_sta_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bgd_sta_0.DecimalPlaces = 1
        Me.NUD_bgd_sta_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bgd_sta_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bgd_sta_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_bgd_sta_0.Location = New System.Drawing.Point(24, 2)
        Me.NUD_bgd_sta_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bgd_sta_0.Name = "NUD_bgd_sta_0"
        Me.NUD_bgd_sta_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bgd_sta_0.TabIndex = 311
        Me.NUD_bgd_sta_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_interval_bgd
        '
        Me.NUD_interval_bgd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_interval_bgd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_interval_bgd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_interval_bgd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_interval_bgd.Location = New System.Drawing.Point(118, 10)
        Me.NUD_interval_bgd.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_interval_bgd.Name = "NUD_interval_bgd"
        Me.NUD_interval_bgd.Size = New System.Drawing.Size(40, 20)
        Me.NUD_interval_bgd.TabIndex = 367
        Me.NUD_interval_bgd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_interval_bgd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_Prof_BKG
        '
        Me.Lbl_Prof_BKG.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Prof_BKG.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Prof_BKG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Prof_BKG.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Prof_BKG.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Prof_BKG.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Prof_BKG.Name = "Lbl_Prof_BKG"
        Me.Lbl_Prof_BKG.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_Prof_BKG.TabIndex = 42
        Me.Lbl_Prof_BKG.Text = "Background"
        Me.Lbl_Prof_BKG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_bgd
        '
        Me.CB_bgd.AutoSize = True
        Me.CB_bgd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_bgd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_bgd.Location = New System.Drawing.Point(11, 28)
        Me.CB_bgd.Name = "CB_bgd"
        Me.CB_bgd.Size = New System.Drawing.Size(141, 19)
        Me.CB_bgd.TabIndex = 320
        Me.CB_bgd.Text = "Remove Background"
        Me.CB_bgd.UseVisualStyleBackColor = True
        '
        'Panel_Prof_K_alpha_2
        '
        Me.Panel_Prof_K_alpha_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.RB_Prof_Likelihood)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.Button7)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.Button10)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.Label347)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.NUD_Prof_smooth_fit_ratio)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.ComboBox3)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.Label348)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.RB_Prof_Rachinger)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.Lbl_PROF_K_alpha_2)
        Me.Panel_Prof_K_alpha_2.Controls.Add(Me.Label350)
        Me.Panel_Prof_K_alpha_2.Location = New System.Drawing.Point(3, 580)
        Me.Panel_Prof_K_alpha_2.Name = "Panel_Prof_K_alpha_2"
        Me.Panel_Prof_K_alpha_2.Size = New System.Drawing.Size(280, 119)
        Me.Panel_Prof_K_alpha_2.TabIndex = 407
        Me.Panel_Prof_K_alpha_2.Visible = False
        '
        'RB_Prof_Likelihood
        '
        Me.RB_Prof_Likelihood.AutoSize = True
        Me.RB_Prof_Likelihood.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Prof_Likelihood.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Prof_Likelihood.Location = New System.Drawing.Point(127, 31)
        Me.RB_Prof_Likelihood.Name = "RB_Prof_Likelihood"
        Me.RB_Prof_Likelihood.Size = New System.Drawing.Size(143, 19)
        Me.RB_Prof_Likelihood.TabIndex = 375
        Me.RB_Prof_Likelihood.Text = "Likelihood smoothing"
        Me.RB_Prof_Likelihood.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button7.Location = New System.Drawing.Point(143, 156)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(67, 22)
        Me.Button7.TabIndex = 373
        Me.Button7.Text = "Load"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button10.Location = New System.Drawing.Point(23, 155)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(63, 23)
        Me.Button10.TabIndex = 372
        Me.Button10.Text = "Save"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Label347
        '
        Me.Label347.AutoSize = True
        Me.Label347.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label347.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label347.Location = New System.Drawing.Point(38, 91)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(102, 15)
        Me.Label347.TabIndex = 360
        Me.Label347.Text = "smooth / fit ratio:"
        '
        'NUD_Prof_smooth_fit_ratio
        '
        Me.NUD_Prof_smooth_fit_ratio.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Prof_smooth_fit_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Prof_smooth_fit_ratio.DecimalPlaces = 2
        Me.NUD_Prof_smooth_fit_ratio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Prof_smooth_fit_ratio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Prof_smooth_fit_ratio.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Prof_smooth_fit_ratio.Location = New System.Drawing.Point(144, 88)
        Me.NUD_Prof_smooth_fit_ratio.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Prof_smooth_fit_ratio.Name = "NUD_Prof_smooth_fit_ratio"
        Me.NUD_Prof_smooth_fit_ratio.Size = New System.Drawing.Size(58, 20)
        Me.NUD_Prof_smooth_fit_ratio.TabIndex = 361
        Me.NUD_Prof_smooth_fit_ratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Prof_smooth_fit_ratio.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Dichotomy", "Levenberg-Marquardt", "Simplex - Wrp low", "Simplex - 2 Stages", "Simplex - Wrp"})
        Me.ComboBox3.Location = New System.Drawing.Point(144, 57)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox3.TabIndex = 321
        Me.ComboBox3.Visible = False
        '
        'Label348
        '
        Me.Label348.AutoSize = True
        Me.Label348.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label348.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label348.Location = New System.Drawing.Point(10, 60)
        Me.Label348.Name = "Label348"
        Me.Label348.Size = New System.Drawing.Size(133, 15)
        Me.Label348.TabIndex = 320
        Me.Label348.Text = "Minimization Strategy:"
        Me.Label348.Visible = False
        '
        'RB_Prof_Rachinger
        '
        Me.RB_Prof_Rachinger.AutoSize = True
        Me.RB_Prof_Rachinger.Checked = True
        Me.RB_Prof_Rachinger.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Prof_Rachinger.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Prof_Rachinger.Location = New System.Drawing.Point(15, 31)
        Me.RB_Prof_Rachinger.Name = "RB_Prof_Rachinger"
        Me.RB_Prof_Rachinger.Size = New System.Drawing.Size(81, 19)
        Me.RB_Prof_Rachinger.TabIndex = 140
        Me.RB_Prof_Rachinger.TabStop = True
        Me.RB_Prof_Rachinger.Text = "Rachinger"
        Me.RB_Prof_Rachinger.UseVisualStyleBackColor = True
        '
        'Lbl_PROF_K_alpha_2
        '
        Me.Lbl_PROF_K_alpha_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_K_alpha_2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_K_alpha_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_K_alpha_2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_K_alpha_2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_K_alpha_2.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_K_alpha_2.Name = "Lbl_PROF_K_alpha_2"
        Me.Lbl_PROF_K_alpha_2.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_K_alpha_2.TabIndex = 42
        Me.Lbl_PROF_K_alpha_2.Text = "Strip K_alpha 2"
        Me.Lbl_PROF_K_alpha_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label350
        '
        Me.Label350.AutoSize = True
        Me.Label350.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label350.ForeColor = System.Drawing.Color.Honeydew
        Me.Label350.Location = New System.Drawing.Point(45, 191)
        Me.Label350.Name = "Label350"
        Me.Label350.Size = New System.Drawing.Size(19, 15)
        Me.Label350.TabIndex = 371
        Me.Label350.Text = "W"
        Me.Label350.Visible = False
        '
        'Panel_Prof_Lorentz
        '
        Me.Panel_Prof_Lorentz.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_Lorentz.Controls.Add(Me.CB_Prof_Lorentz)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.RadioButton1)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.Button1)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.Button2)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.Label252)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.ComboBox1)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.Label257)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.RadioButton2)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.RadioButton3)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.Lbl_PROF_Lorentz)
        Me.Panel_Prof_Lorentz.Controls.Add(Me.Label343)
        Me.Panel_Prof_Lorentz.Location = New System.Drawing.Point(3, 705)
        Me.Panel_Prof_Lorentz.Name = "Panel_Prof_Lorentz"
        Me.Panel_Prof_Lorentz.Size = New System.Drawing.Size(280, 57)
        Me.Panel_Prof_Lorentz.TabIndex = 405
        Me.Panel_Prof_Lorentz.Visible = False
        '
        'CB_Prof_Lorentz
        '
        Me.CB_Prof_Lorentz.AutoSize = True
        Me.CB_Prof_Lorentz.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prof_Lorentz.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prof_Lorentz.Location = New System.Drawing.Point(11, 29)
        Me.CB_Prof_Lorentz.Name = "CB_Prof_Lorentz"
        Me.CB_Prof_Lorentz.Size = New System.Drawing.Size(165, 19)
        Me.CB_Prof_Lorentz.TabIndex = 376
        Me.CB_Prof_Lorentz.Text = "Apply Lorentz Correction"
        Me.CB_Prof_Lorentz.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton1.Location = New System.Drawing.Point(15, 118)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(115, 19)
        Me.RadioButton1.TabIndex = 375
        Me.RadioButton1.Text = "Use Mean Guess"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(143, 212)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 22)
        Me.Button1.TabIndex = 373
        Me.Button1.Text = "Load"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button2.Location = New System.Drawing.Point(23, 211)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 23)
        Me.Button2.TabIndex = 372
        Me.Button2.Text = "Save"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label252.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label252.Location = New System.Drawing.Point(45, 181)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(98, 15)
        Me.Label252.TabIndex = 360
        Me.Label252.Text = "Peaks Min Value:"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Dichotomy", "Levenberg-Marquardt", "Simplex - Wrp low", "Simplex - 2 Stages", "Simplex - Wrp"})
        Me.ComboBox1.Location = New System.Drawing.Point(144, 147)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox1.TabIndex = 321
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label257.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label257.Location = New System.Drawing.Point(10, 148)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(133, 15)
        Me.Label257.TabIndex = 320
        Me.Label257.Text = "Minimization Strategy:"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton2.Location = New System.Drawing.Point(15, 95)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(131, 19)
        Me.RadioButton2.TabIndex = 141
        Me.RadioButton2.Text = "Use Previous Guess"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton3.Location = New System.Drawing.Point(15, 72)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(123, 19)
        Me.RadioButton3.TabIndex = 140
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Keep Initial Guess"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Lbl_PROF_Lorentz
        '
        Me.Lbl_PROF_Lorentz.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Lorentz.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Lorentz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Lorentz.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Lorentz.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Lorentz.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Lorentz.Name = "Lbl_PROF_Lorentz"
        Me.Lbl_PROF_Lorentz.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Lorentz.TabIndex = 42
        Me.Lbl_PROF_Lorentz.Text = "Lorentz polarization correction"
        Me.Lbl_PROF_Lorentz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label343
        '
        Me.Label343.AutoSize = True
        Me.Label343.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label343.ForeColor = System.Drawing.Color.Honeydew
        Me.Label343.Location = New System.Drawing.Point(45, 247)
        Me.Label343.Name = "Label343"
        Me.Label343.Size = New System.Drawing.Size(19, 15)
        Me.Label343.TabIndex = 371
        Me.Label343.Text = "W"
        '
        'Panel_Prof_Absorption
        '
        Me.Panel_Prof_Absorption.Controls.Add(Me.CB_Prof_Absorption)
        Me.Panel_Prof_Absorption.Controls.Add(Me.RadioButton4)
        Me.Panel_Prof_Absorption.Controls.Add(Me.Button4)
        Me.Panel_Prof_Absorption.Controls.Add(Me.Button5)
        Me.Panel_Prof_Absorption.Controls.Add(Me.Label344)
        Me.Panel_Prof_Absorption.Controls.Add(Me.NumericUpDown2)
        Me.Panel_Prof_Absorption.Controls.Add(Me.ComboBox2)
        Me.Panel_Prof_Absorption.Controls.Add(Me.Label345)
        Me.Panel_Prof_Absorption.Controls.Add(Me.RadioButton5)
        Me.Panel_Prof_Absorption.Controls.Add(Me.RadioButton6)
        Me.Panel_Prof_Absorption.Controls.Add(Me.Lbl_PROF_Absorption)
        Me.Panel_Prof_Absorption.Controls.Add(Me.Label346)
        Me.Panel_Prof_Absorption.Location = New System.Drawing.Point(289, 3)
        Me.Panel_Prof_Absorption.Name = "Panel_Prof_Absorption"
        Me.Panel_Prof_Absorption.Size = New System.Drawing.Size(280, 60)
        Me.Panel_Prof_Absorption.TabIndex = 406
        Me.Panel_Prof_Absorption.Visible = False
        '
        'CB_Prof_Absorption
        '
        Me.CB_Prof_Absorption.AutoSize = True
        Me.CB_Prof_Absorption.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_Prof_Absorption.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prof_Absorption.Location = New System.Drawing.Point(11, 29)
        Me.CB_Prof_Absorption.Name = "CB_Prof_Absorption"
        Me.CB_Prof_Absorption.Size = New System.Drawing.Size(180, 19)
        Me.CB_Prof_Absorption.TabIndex = 376
        Me.CB_Prof_Absorption.Text = "Apply absorption correction"
        Me.CB_Prof_Absorption.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CB_Prof_Absorption.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton4.Location = New System.Drawing.Point(15, 118)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(115, 19)
        Me.RadioButton4.TabIndex = 375
        Me.RadioButton4.Text = "Use Mean Guess"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button4.Location = New System.Drawing.Point(143, 212)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(67, 22)
        Me.Button4.TabIndex = 373
        Me.Button4.Text = "Load"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button5.Location = New System.Drawing.Point(23, 211)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(63, 23)
        Me.Button5.TabIndex = 372
        Me.Button5.Text = "Save"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label344
        '
        Me.Label344.AutoSize = True
        Me.Label344.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label344.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label344.Location = New System.Drawing.Point(45, 181)
        Me.Label344.Name = "Label344"
        Me.Label344.Size = New System.Drawing.Size(98, 15)
        Me.Label344.TabIndex = 360
        Me.Label344.Text = "Peaks Min Value:"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown2.Location = New System.Drawing.Point(144, 180)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(58, 20)
        Me.NumericUpDown2.TabIndex = 361
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Dichotomy", "Levenberg-Marquardt", "Simplex - Wrp low", "Simplex - 2 Stages", "Simplex - Wrp"})
        Me.ComboBox2.Location = New System.Drawing.Point(144, 147)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox2.TabIndex = 321
        '
        'Label345
        '
        Me.Label345.AutoSize = True
        Me.Label345.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label345.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label345.Location = New System.Drawing.Point(10, 148)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(133, 15)
        Me.Label345.TabIndex = 320
        Me.Label345.Text = "Minimization Strategy:"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton5.Location = New System.Drawing.Point(15, 95)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(131, 19)
        Me.RadioButton5.TabIndex = 141
        Me.RadioButton5.Text = "Use Previous Guess"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton6.Location = New System.Drawing.Point(15, 72)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(123, 19)
        Me.RadioButton6.TabIndex = 140
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Keep Initial Guess"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Lbl_PROF_Absorption
        '
        Me.Lbl_PROF_Absorption.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Lbl_PROF_Absorption.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Absorption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Absorption.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Absorption.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_PROF_Absorption.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Absorption.Name = "Lbl_PROF_Absorption"
        Me.Lbl_PROF_Absorption.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Absorption.TabIndex = 42
        Me.Lbl_PROF_Absorption.Text = "Absorption correction"
        Me.Lbl_PROF_Absorption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label346
        '
        Me.Label346.AutoSize = True
        Me.Label346.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label346.ForeColor = System.Drawing.Color.Honeydew
        Me.Label346.Location = New System.Drawing.Point(45, 247)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(19, 15)
        Me.Label346.TabIndex = 371
        Me.Label346.Text = "W"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_Prof_calmet)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_Prof_Integration_options)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_Prof_calculation_options)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_GOF)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_Austenite)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_Strain)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel76)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(292, 816)
        Me.FlowLayoutPanel3.TabIndex = 407
        '
        'Panel_Prof_calmet
        '
        Me.Panel_Prof_calmet.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_calmet.Controls.Add(Me.RB_third)
        Me.Panel_Prof_calmet.Controls.Add(Me.RB_fittinf)
        Me.Panel_Prof_calmet.Controls.Add(Me.RB_Integration)
        Me.Panel_Prof_calmet.Controls.Add(Me.Label_Prof_CalMet)
        Me.Panel_Prof_calmet.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Prof_calmet.Name = "Panel_Prof_calmet"
        Me.Panel_Prof_calmet.Size = New System.Drawing.Size(280, 49)
        Me.Panel_Prof_calmet.TabIndex = 403
        '
        'RB_third
        '
        Me.RB_third.AutoSize = True
        Me.RB_third.Enabled = False
        Me.RB_third.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_third.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_third.Location = New System.Drawing.Point(62, 21)
        Me.RB_third.Name = "RB_third"
        Me.RB_third.Size = New System.Drawing.Size(125, 19)
        Me.RB_third.TabIndex = 142
        Me.RB_third.Text = "The Third Method"
        Me.RB_third.UseVisualStyleBackColor = True
        Me.RB_third.Visible = False
        '
        'RB_fittinf
        '
        Me.RB_fittinf.AutoSize = True
        Me.RB_fittinf.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_fittinf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_fittinf.Location = New System.Drawing.Point(173, 23)
        Me.RB_fittinf.Name = "RB_fittinf"
        Me.RB_fittinf.Size = New System.Drawing.Size(61, 19)
        Me.RB_fittinf.TabIndex = 141
        Me.RB_fittinf.Text = "Fitting"
        Me.RB_fittinf.UseVisualStyleBackColor = True
        '
        'RB_Integration
        '
        Me.RB_Integration.AutoSize = True
        Me.RB_Integration.Checked = True
        Me.RB_Integration.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Integration.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Integration.Location = New System.Drawing.Point(25, 23)
        Me.RB_Integration.Name = "RB_Integration"
        Me.RB_Integration.Size = New System.Drawing.Size(88, 19)
        Me.RB_Integration.TabIndex = 140
        Me.RB_Integration.TabStop = True
        Me.RB_Integration.Text = "Integration"
        Me.RB_Integration.UseVisualStyleBackColor = True
        '
        'Label_Prof_CalMet
        '
        Me.Label_Prof_CalMet.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Prof_CalMet.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Prof_CalMet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Prof_CalMet.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Prof_CalMet.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Prof_CalMet.Location = New System.Drawing.Point(0, 0)
        Me.Label_Prof_CalMet.Name = "Label_Prof_CalMet"
        Me.Label_Prof_CalMet.Size = New System.Drawing.Size(280, 19)
        Me.Label_Prof_CalMet.TabIndex = 42
        Me.Label_Prof_CalMet.Text = "Calculation Method"
        Me.Label_Prof_CalMet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Prof_Integration_options
        '
        Me.Panel_Prof_Integration_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_Integration_options.Controls.Add(Me.NUD_Integration_Pas_Phi)
        Me.Panel_Prof_Integration_options.Controls.Add(Me.Label7)
        Me.Panel_Prof_Integration_options.Controls.Add(Me.NUD_Integration_Pas_Khi)
        Me.Panel_Prof_Integration_options.Controls.Add(Me.Label9)
        Me.Panel_Prof_Integration_options.Controls.Add(Me.RB_Integration_Regular_Grid)
        Me.Panel_Prof_Integration_options.Controls.Add(Me.RB_Integration_CRM)
        Me.Panel_Prof_Integration_options.Controls.Add(Me.Label_Prof_Integration_Options)
        Me.Panel_Prof_Integration_options.Location = New System.Drawing.Point(3, 58)
        Me.Panel_Prof_Integration_options.Name = "Panel_Prof_Integration_options"
        Me.Panel_Prof_Integration_options.Size = New System.Drawing.Size(280, 82)
        Me.Panel_Prof_Integration_options.TabIndex = 410
        '
        'NUD_Integration_Pas_Phi
        '
        Me.NUD_Integration_Pas_Phi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Integration_Pas_Phi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Integration_Pas_Phi.DecimalPlaces = 2
        Me.NUD_Integration_Pas_Phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Integration_Pas_Phi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Integration_Pas_Phi.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Integration_Pas_Phi.Location = New System.Drawing.Point(211, 54)
        Me.NUD_Integration_Pas_Phi.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Integration_Pas_Phi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Integration_Pas_Phi.Name = "NUD_Integration_Pas_Phi"
        Me.NUD_Integration_Pas_Phi.Size = New System.Drawing.Size(58, 20)
        Me.NUD_Integration_Pas_Phi.TabIndex = 379
        Me.NUD_Integration_Pas_Phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Integration_Pas_Phi.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(152, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 15)
        Me.Label7.TabIndex = 377
        Me.Label7.Text = "Khi step:"
        '
        'NUD_Integration_Pas_Khi
        '
        Me.NUD_Integration_Pas_Khi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Integration_Pas_Khi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Integration_Pas_Khi.DecimalPlaces = 2
        Me.NUD_Integration_Pas_Khi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Integration_Pas_Khi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Integration_Pas_Khi.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Integration_Pas_Khi.Location = New System.Drawing.Point(211, 29)
        Me.NUD_Integration_Pas_Khi.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Integration_Pas_Khi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Integration_Pas_Khi.Name = "NUD_Integration_Pas_Khi"
        Me.NUD_Integration_Pas_Khi.Size = New System.Drawing.Size(58, 20)
        Me.NUD_Integration_Pas_Khi.TabIndex = 361
        Me.NUD_Integration_Pas_Khi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Integration_Pas_Khi.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(151, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 15)
        Me.Label9.TabIndex = 320
        Me.Label9.Text = "Phi step:"
        '
        'RB_Integration_Regular_Grid
        '
        Me.RB_Integration_Regular_Grid.AutoSize = True
        Me.RB_Integration_Regular_Grid.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Integration_Regular_Grid.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Integration_Regular_Grid.Location = New System.Drawing.Point(15, 53)
        Me.RB_Integration_Regular_Grid.Name = "RB_Integration_Regular_Grid"
        Me.RB_Integration_Regular_Grid.Size = New System.Drawing.Size(115, 19)
        Me.RB_Integration_Regular_Grid.TabIndex = 141
    End Sub

End Class

Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'RBtn_show_PF_COR
        '
        Me.RBtn_show_PF_COR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_show_PF_COR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_show_PF_COR.Location = New System.Drawing.Point(417, 196)
        Me.RBtn_show_PF_COR.Name = "RBtn_show_PF_COR"
        Me.RBtn_show_PF_COR.Size = New System.Drawing.Size(102, 19)
        Me.RBtn_show_PF_COR.TabIndex = 490
        Me.RBtn_show_PF_COR.Text = "Corrected P.F."
        Me.RBtn_show_PF_COR.UseVisualStyleBackColor = True
        '
        'btn_show_PF_REC
        '
        Me.btn_show_PF_REC.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_show_PF_REC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_show_PF_REC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_show_PF_REC.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_show_PF_REC.Location = New System.Drawing.Point(536, 175)
        Me.btn_show_PF_REC.Name = "btn_show_PF_REC"
        Me.btn_show_PF_REC.Size = New System.Drawing.Size(99, 40)
        Me.btn_show_PF_REC.TabIndex = 488
        Me.btn_show_PF_REC.Text = "Show Calculated P.F."
        Me.btn_show_PF_REC.UseVisualStyleBackColor = False
        Me.btn_show_PF_REC.Visible = False
        '
        'btn_show_PF_COR
        '
        Me.btn_show_PF_COR.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_show_PF_COR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_show_PF_COR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_show_PF_COR.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_show_PF_COR.Location = New System.Drawing.Point(428, 175)
        Me.btn_show_PF_COR.Name = "btn_show_PF_COR"
        Me.btn_show_PF_COR.Size = New System.Drawing.Size(99, 40)
        Me.btn_show_PF_COR.TabIndex = 487
        Me.btn_show_PF_COR.Text = "Show Corrected P.F."
        Me.btn_show_PF_COR.UseVisualStyleBackColor = False
        Me.btn_show_PF_COR.Visible = False
        '
        'btn_show_PF_RAW
        '
        Me.btn_show_PF_RAW.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_show_PF_RAW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_show_PF_RAW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_show_PF_RAW.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_show_PF_RAW.Location = New System.Drawing.Point(321, 175)
        Me.btn_show_PF_RAW.Name = "btn_show_PF_RAW"
        Me.btn_show_PF_RAW.Size = New System.Drawing.Size(99, 40)
        Me.btn_show_PF_RAW.TabIndex = 487
        Me.btn_show_PF_RAW.Text = "Show Raw P.F."
        Me.btn_show_PF_RAW.UseVisualStyleBackColor = False
        Me.btn_show_PF_RAW.Visible = False
        '
        'RBtn_show_PF_RAW
        '
        Me.RBtn_show_PF_RAW.AutoSize = True
        Me.RBtn_show_PF_RAW.Checked = True
        Me.RBtn_show_PF_RAW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_show_PF_RAW.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_show_PF_RAW.Location = New System.Drawing.Point(328, 196)
        Me.RBtn_show_PF_RAW.Name = "RBtn_show_PF_RAW"
        Me.RBtn_show_PF_RAW.Size = New System.Drawing.Size(74, 19)
        Me.RBtn_show_PF_RAW.TabIndex = 489
        Me.RBtn_show_PF_RAW.TabStop = True
        Me.RBtn_show_PF_RAW.Text = "Raw P.F."
        Me.RBtn_show_PF_RAW.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label94.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label94.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label94.Location = New System.Drawing.Point(0, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(661, 39)
        Me.Label94.TabIndex = 42
        Me.Label94.Text = "ODF Calculation Parameters"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel48
        '
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel48.Controls.Add(Me.Label17)
        Me.Panel48.Controls.Add(Me.Label14)
        Me.Panel48.Controls.Add(Me.Label4)
        Me.Panel48.Controls.Add(Me.NUD_Rotation_Phi2)
        Me.Panel48.Controls.Add(Me.NUD_Rotation_PHI)
        Me.Panel48.Controls.Add(Me.NUD_Rotation_Phi1)
        Me.Panel48.Controls.Add(Me.btn_detect_rotZ)
        Me.Panel48.Controls.Add(Me.NUD_Rotation_Z)
        Me.Panel48.Controls.Add(Me.Label7)
        Me.Panel48.Controls.Add(Me.CB_SampleSym)
        Me.Panel48.Controls.Add(Me.Label182)
        Me.Panel48.Controls.Add(Me.Label187)
        Me.Panel48.Location = New System.Drawing.Point(321, 44)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(337, 127)
        Me.Panel48.TabIndex = 468
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(119, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 20)
        Me.Label17.TabIndex = 494
        Me.Label17.Text = "j:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(214, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 20)
        Me.Label14.TabIndex = 493
        Me.Label14.Text = "j2:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(15, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 20)
        Me.Label4.TabIndex = 492
        Me.Label4.Text = "j1:"
        '
        'NUD_Rotation_Phi2
        '
        Me.NUD_Rotation_Phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rotation_Phi2.DecimalPlaces = 1
        Me.NUD_Rotation_Phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rotation_Phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rotation_Phi2.Location = New System.Drawing.Point(248, 91)
        Me.NUD_Rotation_Phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Rotation_Phi2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_Rotation_Phi2.Name = "NUD_Rotation_Phi2"
        Me.NUD_Rotation_Phi2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Rotation_Phi2.TabIndex = 491
        Me.NUD_Rotation_Phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Rotation_PHI
        '
        Me.NUD_Rotation_PHI.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rotation_PHI.DecimalPlaces = 1
        Me.NUD_Rotation_PHI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rotation_PHI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rotation_PHI.Location = New System.Drawing.Point(147, 91)
        Me.NUD_Rotation_PHI.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Rotation_PHI.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_Rotation_PHI.Name = "NUD_Rotation_PHI"
        Me.NUD_Rotation_PHI.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Rotation_PHI.TabIndex = 490
        Me.NUD_Rotation_PHI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Rotation_Phi1
        '
        Me.NUD_Rotation_Phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rotation_Phi1.DecimalPlaces = 1
        Me.NUD_Rotation_Phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rotation_Phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rotation_Phi1.Location = New System.Drawing.Point(48, 91)
        Me.NUD_Rotation_Phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Rotation_Phi1.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_Rotation_Phi1.Name = "NUD_Rotation_Phi1"
        Me.NUD_Rotation_Phi1.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Rotation_Phi1.TabIndex = 489
        Me.NUD_Rotation_Phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_detect_rotZ
        '
        Me.btn_detect_rotZ.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_detect_rotZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_detect_rotZ.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_detect_rotZ.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_detect_rotZ.Location = New System.Drawing.Point(213, 61)
        Me.btn_detect_rotZ.Name = "btn_detect_rotZ"
        Me.btn_detect_rotZ.Size = New System.Drawing.Size(95, 21)
        Me.btn_detect_rotZ.TabIndex = 488
        Me.btn_detect_rotZ.Text = "Detect Rotation"
        Me.btn_detect_rotZ.UseVisualStyleBackColor = False
        '
        'NUD_Rotation_Z
        '
        Me.NUD_Rotation_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rotation_Z.DecimalPlaces = 1
        Me.NUD_Rotation_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rotation_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rotation_Z.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Rotation_Z.Location = New System.Drawing.Point(147, 62)
        Me.NUD_Rotation_Z.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Rotation_Z.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NUD_Rotation_Z.Name = "NUD_Rotation_Z"
        Me.NUD_Rotation_Z.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Rotation_Z.TabIndex = 355
        Me.NUD_Rotation_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(72, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 15)
        Me.Label7.TabIndex = 354
        Me.Label7.Text = "Z rotation :"
        '
        'CB_SampleSym
        '
        Me.CB_SampleSym.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_SampleSym.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_SampleSym.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CB_SampleSym.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_SampleSym.FormattingEnabled = True
        Me.CB_SampleSym.Items.AddRange(New Object() {"None", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic", "Axisymmetric / Z"})
        Me.CB_SampleSym.Location = New System.Drawing.Point(147, 31)
        Me.CB_SampleSym.Name = "CB_SampleSym"
        Me.CB_SampleSym.Size = New System.Drawing.Size(160, 21)
        Me.CB_SampleSym.TabIndex = 106
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label182.Location = New System.Drawing.Point(30, 32)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(110, 15)
        Me.Label182.TabIndex = 105
        Me.Label182.Text = "Sample symmetry:"
        '
        'Label187
        '
        Me.Label187.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label187.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label187.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label187.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label187.Location = New System.Drawing.Point(0, 0)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(335, 19)
        Me.Label187.TabIndex = 42
        Me.Label187.Text = "Miscellaneous"
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel50
        '
        Me.Panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel50.Controls.Add(Me.NUD_Isotropic_Part)
        Me.Panel50.Controls.Add(Me.Label194)
        Me.Panel50.Controls.Add(Me.Label199)
        Me.Panel50.Controls.Add(Me.NUD_rang1b)
        Me.Panel50.Controls.Add(Me.NUD_rang1a)
        Me.Panel50.Controls.Add(Me.NUD_rang2)
        Me.Panel50.Controls.Add(Me.NUD_MaxDecli)
        Me.Panel50.Controls.Add(Me.Label198)
        Me.Panel50.Controls.Add(Me.Label195)
        Me.Panel50.Controls.Add(Me.Label197)
        Me.Panel50.Controls.Add(Me.Label196)
        Me.Panel50.Location = New System.Drawing.Point(3, 44)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(314, 177)
        Me.Panel50.TabIndex = 469
        '
        'NUD_Isotropic_Part
        '
        Me.NUD_Isotropic_Part.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Isotropic_Part.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Isotropic_Part.DecimalPlaces = 2
        Me.NUD_Isotropic_Part.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Isotropic_Part.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Isotropic_Part.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Isotropic_Part.Location = New System.Drawing.Point(200, 33)
        Me.NUD_Isotropic_Part.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Isotropic_Part.Name = "NUD_Isotropic_Part"
        Me.NUD_Isotropic_Part.Size = New System.Drawing.Size(68, 20)
        Me.NUD_Isotropic_Part.TabIndex = 107
        Me.NUD_Isotropic_Part.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label194.Location = New System.Drawing.Point(25, 90)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(171, 15)
        Me.Label194.TabIndex = 106
        Me.Label194.Text = "Development EVEN positivity:"
        '
        'Label199
        '
        Me.Label199.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label199.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label199.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label199.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label199.Location = New System.Drawing.Point(0, 0)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(312, 19)
        Me.Label199.TabIndex = 42
        Me.Label199.Text = "General Options"
        Me.Label199.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_rang1b
        '
        Me.NUD_rang1b.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang1b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang1b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang1b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang1b.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang1b.Location = New System.Drawing.Point(200, 89)
        Me.NUD_rang1b.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang1b.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang1b.Name = "NUD_rang1b"
        Me.NUD_rang1b.Size = New System.Drawing.Size(68, 20)
        Me.NUD_rang1b.TabIndex = 104
        Me.NUD_rang1b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang1b.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'NUD_rang1a
        '
        Me.NUD_rang1a.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang1a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang1a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang1a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang1a.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang1a.Location = New System.Drawing.Point(200, 61)
        Me.NUD_rang1a.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang1a.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang1a.Name = "NUD_rang1a"
        Me.NUD_rang1a.Size = New System.Drawing.Size(68, 20)
        Me.NUD_rang1a.TabIndex = 103
        Me.NUD_rang1a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang1a.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'NUD_rang2
        '
        Me.NUD_rang2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang2.Location = New System.Drawing.Point(200, 117)
        Me.NUD_rang2.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rang2.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_rang2.Name = "NUD_rang2"
        Me.NUD_rang2.Size = New System.Drawing.Size(68, 20)
        Me.NUD_rang2.TabIndex = 103
        Me.NUD_rang2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang2.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'NUD_MaxDecli
        '
        Me.NUD_MaxDecli.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxDecli.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_MaxDecli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxDecli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxDecli.Location = New System.Drawing.Point(200, 145)
        Me.NUD_MaxDecli.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_MaxDecli.Name = "NUD_MaxDecli"
        Me.NUD_MaxDecli.Size = New System.Drawing.Size(68, 20)
        Me.NUD_MaxDecli.TabIndex = 103
        Me.NUD_MaxDecli.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxDecli.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label198.Location = New System.Drawing.Point(78, 118)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(113, 15)
        Me.Label198.TabIndex = 97
        Me.Label198.Text = "Development ODD:"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label195.Location = New System.Drawing.Point(53, 146)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(138, 15)
        Me.Label195.TabIndex = 97
        Me.Label195.Text = "Maximum Tilt Angle (°):"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label197.Location = New System.Drawing.Point(110, 35)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(85, 15)
        Me.Label197.TabIndex = 97
        Me.Label197.Text = "Isotropic Part:"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label196.Location = New System.Drawing.Point(41, 62)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(151, 15)
        Me.Label196.TabIndex = 97
        Me.Label196.Text = "Development EVEN initial:"
        '
        'Tab_ODF
        '
        Me.Tab_ODF.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_ODF.Controls.Add(Me.Panel6)
        Me.Tab_ODF.Location = New System.Drawing.Point(4, 22)
        Me.Tab_ODF.Name = "Tab_ODF"
        Me.Tab_ODF.Size = New System.Drawing.Size(672, 665)
        Me.Tab_ODF.TabIndex = 5
        Me.Tab_ODF.Text = "Vol. Fractions"
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.ListView_Components)
        Me.Panel6.Controls.Add(Me.btn_load_components)
        Me.Panel6.Controls.Add(Me.lbl_components)
        Me.Panel6.Controls.Add(Me.Label76)
        Me.Panel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(4, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(665, 656)
        Me.Panel6.TabIndex = 524
        '
        'ListView_Components
        '
        Me.ListView_Components.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView_Components.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_Components.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_Components.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView_Components.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_Components.HideSelection = False
        Me.ListView_Components.Location = New System.Drawing.Point(9, 84)
        Me.ListView_Components.MultiSelect = False
        Me.ListView_Components.Name = "ListView_Components"
        Me.ListView_Components.Size = New System.Drawing.Size(625, 567)
        Me.ListView_Components.TabIndex = 487
        Me.ListView_Components.UseCompatibleStateImageBehavior = False
        Me.ListView_Components.View = System.Windows.Forms.View.List
        '
        'btn_load_components
        '
        Me.btn_load_components.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_components.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_components.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_components.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_components.Location = New System.Drawing.Point(10, 48)
        Me.btn_load_components.Name = "btn_load_components"
        Me.btn_load_components.Size = New System.Drawing.Size(125, 29)
        Me.btn_load_components.TabIndex = 486
        Me.btn_load_components.Text = "Load Components"
        Me.btn_load_components.UseVisualStyleBackColor = False
        '
        'lbl_components
        '
        Me.lbl_components.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_components.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_components.Location = New System.Drawing.Point(141, 46)
        Me.lbl_components.Name = "lbl_components"
        Me.lbl_components.Size = New System.Drawing.Size(492, 32)
        Me.lbl_components.TabIndex = 485
        Me.lbl_components.Text = "Load Data File"
        Me.lbl_components.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label76.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label76.Location = New System.Drawing.Point(0, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(663, 39)
        Me.Label76.TabIndex = 42
        Me.Label76.Text = "Components"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tab_PF
        '
        Me.Tab_PF.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_PF.Controls.Add(Me.Panel15)
        Me.Tab_PF.Location = New System.Drawing.Point(4, 22)
        Me.Tab_PF.Name = "Tab_PF"
        Me.Tab_PF.Size = New System.Drawing.Size(672, 665)
        Me.Tab_PF.TabIndex = 6
        Me.Tab_PF.Text = "Pole Figures"
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Panel_PlotOptions_ODF)
        Me.Panel15.Controls.Add(Me.Label77)
        Me.Panel15.Controls.Add(Me.Panel13)
        Me.Panel15.Controls.Add(Me.Panel_Pole_Fig)
        Me.Panel15.Controls.Add(Me.Panel19)
        Me.Panel15.Controls.Add(Me.Panel22)
        Me.Panel15.Controls.Add(Me.Panel10)
        Me.Panel15.Location = New System.Drawing.Point(4, 6)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(665, 656)
        Me.Panel15.TabIndex = 524
        '
        'Panel_PlotOptions_ODF
        '
        Me.Panel_PlotOptions_ODF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label40)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Lbl_Panel_Isolines)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel8)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label31)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label35)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel80)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel_levels)
        Me.Panel_PlotOptions_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_PlotOptions_ODF.Location = New System.Drawing.Point(3, 225)
        Me.Panel_PlotOptions_ODF.Name = "Panel_PlotOptions_ODF"
        Me.Panel_PlotOptions_ODF.Size = New System.Drawing.Size(314, 419)
        Me.Panel_PlotOptions_ODF.TabIndex = 399
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label40.Location = New System.Drawing.Point(12, 95)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 15)
        Me.Label40.TabIndex = 469
        Me.Label40.Text = "Plotting Range"
        '
        'Lbl_Panel_Isolines
        '
        Me.Lbl_Panel_Isolines.AutoSize = True
        Me.Lbl_Panel_Isolines.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Panel_Isolines.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_Isolines.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Panel_Isolines.Location = New System.Drawing.Point(12, 229)
        Me.Lbl_Panel_Isolines.Name = "Lbl_Panel_Isolines"
        Me.Lbl_Panel_Isolines.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_Panel_Isolines.TabIndex = 469
        Me.Lbl_Panel_Isolines.Text = "Isolines Options"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Btn_ADPlevel)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.Label11)
        Me.Panel8.Controls.Add(Me.Label43)
        Me.Panel8.Controls.Add(Me.CB_Own_Intensity)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Controls.Add(Me.CB_evol_Textures)
        Me.Panel8.Controls.Add(Me.NUD_Increment)
        Me.Panel8.Controls.Add(Me.NUD_minlevel)
        Me.Panel8.Controls.Add(Me.NUD_maxlevel)
        Me.Panel8.Location = New System.Drawing.Point(5, 104)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(301, 123)
        Me.Panel8.TabIndex = 468
        '
        'Btn_ADPlevel
        '
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(166, 41)
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(103, 50)
        Me.Btn_ADPlevel.TabIndex = 348
        Me.Btn_ADPlevel.Text = "Adapt levels"
        Me.Btn_ADPlevel.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(9, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 232
        Me.Label12.Text = "min:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(132, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 15)
        Me.Label11.TabIndex = 231
        Me.Label11.Text = "max:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(10, 43)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 15)
        Me.Label43.TabIndex = 230
        Me.Label43.Text = "Evolution:"
        '
        'CB_Own_Intensity
        '
        Me.CB_Own_Intensity.AutoSize = True
        Me.CB_Own_Intensity.BackColor = System.Drawing.Color.Transparent
        Me.CB_Own_Intensity.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Own_Intensity.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Own_Intensity.Location = New System.Drawing.Point(9, 97)
        Me.CB_Own_Intensity.Name = "CB_Own_Intensity"
        Me.CB_Own_Intensity.Size = New System.Drawing.Size(252, 19)
        Me.CB_Own_Intensity.TabIndex = 346
        Me.CB_Own_Intensity.Text = "Plot Pole figures with their own Min/Max"
        Me.CB_Own_Intensity.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(8, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 15)
        Me.Label13.TabIndex = 315
        Me.Label13.Text = "Increment:"
        '
        'CB_evol_Textures
        '
        Me.CB_evol_Textures.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol_Textures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol_Textures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol_Textures.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol_Textures.FormattingEnabled = True
        Me.CB_evol_Textures.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.CB_evol_Textures.Location = New System.Drawing.Point(76, 42)
        Me.CB_evol_Textures.Name = "CB_evol_Textures"
        Me.CB_evol_Textures.Size = New System.Drawing.Size(76, 21)
        Me.CB_evol_Textures.TabIndex = 237
        '
        'NUD_Increment
        '
        Me.NUD_Increment.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Increment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Increment.DecimalPlaces = 2
        Me.NUD_Increment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Increment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Increment.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Increment.Location = New System.Drawing.Point(77, 70)
        Me.NUD_Increment.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_Increment.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_Increment.Name = "NUD_Increment"
        Me.NUD_Increment.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Increment.TabIndex = 316
        Me.NUD_Increment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Increment.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_minlevel
        '
        Me.NUD_minlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel.DecimalPlaces = 2
        Me.NUD_minlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel.Location = New System.Drawing.Point(46, 12)
        Me.NUD_minlevel.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_minlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel.Name = "NUD_minlevel"
        Me.NUD_minlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_minlevel.TabIndex = 316
        Me.NUD_minlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_minlevel.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'NUD_maxlevel
        '
        Me.NUD_maxlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_maxlevel.DecimalPlaces = 2
        Me.NUD_maxlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_maxlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxlevel.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel.Location = New System.Drawing.Point(171, 12)
        Me.NUD_maxlevel.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_maxlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel.Name = "NUD_maxlevel"
        Me.NUD_maxlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_maxlevel.TabIndex = 316
        Me.NUD_maxlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_maxlevel.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label31.Location = New System.Drawing.Point(12, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(107, 15)
        Me.Label31.TabIndex = 467
        Me.Label31.Text = "Coloring and Style"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label35.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label35.Location = New System.Drawing.Point(0, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(312, 19)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Plotting Options"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel80
        '
        Me.Panel80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel80.Controls.Add(Me.btn_colorbar_PoleFig)
        Me.Panel80.Controls.Add(Me.Label5)
        Me.Panel80.Controls.Add(Me.CB_circle)
        Me.Panel80.Controls.Add(Me.CB_Isolines)
        Me.Panel80.Controls.Add(Me.CB_Filled)
        Me.Panel80.Location = New System.Drawing.Point(5, 29)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(301, 64)
        Me.Panel80.TabIndex = 466
        '
        'btn_colorbar_PoleFig
        '
        Me.btn_colorbar_PoleFig.Location = New System.Drawing.Point(64, 36)
        Me.btn_colorbar_PoleFig.Name = "btn_colorbar_PoleFig"
        Me.btn_colorbar_PoleFig.Size = New System.Drawing.Size(229, 19)
        Me.btn_colorbar_PoleFig.TabIndex = 311
        Me.btn_colorbar_PoleFig.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(5, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 15)
        Me.Label5.TabIndex = 236
        Me.Label5.Text = "Colorbar:"
        '
        'CB_circle
        '
        Me.CB_circle.AutoSize = True
        Me.CB_circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_circle.Location = New System.Drawing.Point(145, 12)
        Me.CB_circle.Name = "CB_circle"
        Me.CB_circle.Size = New System.Drawing.Size(63, 19)
        Me.CB_circle.TabIndex = 139
        Me.CB_circle.Text = "Circles"
        Me.CB_circle.UseVisualStyleBackColor = True
        '
        'CB_Isolines
        '
        Me.CB_Isolines.AutoSize = True
        Me.CB_Isolines.Checked = True
        Me.CB_Isolines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Isolines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Isolines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Isolines.Location = New System.Drawing.Point(73, 12)
        Me.CB_Isolines.Name = "CB_Isolines"
        Me.CB_Isolines.Size = New System.Drawing.Size(68, 19)
        Me.CB_Isolines.TabIndex = 139
        Me.CB_Isolines.Text = "Isolines"
        Me.CB_Isolines.UseVisualStyleBackColor = True
        '
        'CB_Filled
        '
        Me.CB_Filled.AutoSize = True
        Me.CB_Filled.Checked = True
        Me.CB_Filled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Filled.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Filled.Location = New System.Drawing.Point(13, 12)
        Me.CB_Filled.Name = "CB_Filled"
        Me.CB_Filled.Size = New System.Drawing.Size(56, 19)
        Me.CB_Filled.TabIndex = 139
        Me.CB_Filled.Text = "Filled"
        Me.CB_Filled.UseVisualStyleBackColor = True
        '
        'Panel_levels
        '
        Me.Panel_levels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_levels.Controls.Add(Me.TextBox8)
        Me.Panel_levels.Controls.Add(Me.btn_colorbar_PoleFig_Levels)
        Me.Panel_levels.Controls.Add(Me.Button2)
        Me.Panel_levels.Controls.Add(Me.Button11)
        Me.Panel_levels.Controls.Add(Me.TextBox9)
        Me.Panel_levels.Controls.Add(Me.lbl_8)
        Me.Panel_levels.Controls.Add(Me.TextBox5)
        Me.Panel_levels.Controls.Add(Me.lbl_9)
        Me.Panel_levels.Controls.Add(Me.Button10)
        Me.Panel_levels.Controls.Add(Me.lbl_10)
        Me.Panel_levels.Controls.Add(Me.lbl_3)
        Me.Panel_levels.Controls.Add(Me.Button12)
        Me.Panel_levels.Controls.Add(Me.NUD_nblevel)
        Me.Panel_levels.Controls.Add(Me.TextBox10)
        Me.Panel_levels.Controls.Add(Me.TextBox7)
        Me.Panel_levels.Controls.Add(Me.TextBox3)
        Me.Panel_levels.Controls.Add(Me.TextBox2)
        Me.Panel_levels.Controls.Add(Me.lbl_7)
        Me.Panel_levels.Controls.Add(Me.TextBox1)
        Me.Panel_levels.Controls.Add(Me.Button9)
        Me.Panel_levels.Controls.Add(Me.Button4)
        Me.Panel_levels.Controls.Add(Me.TextBox4)
        Me.Panel_levels.Controls.Add(Me.Button1)
        Me.Panel_levels.Controls.Add(Me.NUD_LineThick)
        Me.Panel_levels.Controls.Add(Me.lbl_11)
        Me.Panel_levels.Controls.Add(Me.Button6)
        Me.Panel_levels.Controls.Add(Me.TextBox11)
        Me.Panel_levels.Controls.Add(Me.TextBox6)
        Me.Panel_levels.Controls.Add(Me.Button3)
        Me.Panel_levels.Controls.Add(Me.lbl_2)
        Me.Panel_levels.Controls.Add(Me.Label44)
        Me.Panel_levels.Controls.Add(Me.lbl_4)
        Me.Panel_levels.Controls.Add(Me.Button7)
        Me.Panel_levels.Controls.Add(Me.Button8)
        Me.Panel_levels.Controls.Add(Me.Label10)
        Me.Panel_levels.Controls.Add(Me.lbl_5)
        Me.Panel_levels.Controls.Add(Me.lbl_12)
        Me.Panel_levels.Controls.Add(Me.lbl_1)
        Me.Panel_levels.Controls.Add(Me.Button5)
        Me.Panel_levels.Controls.Add(Me.Label16)
        Me.Panel_levels.Controls.Add(Me.TextBox12)
        Me.Panel_levels.Controls.Add(Me.lbl_6)
        Me.Panel_levels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_levels.Location = New System.Drawing.Point(6, 238)
        Me.Panel_levels.Name = "Panel_levels"
        Me.Panel_levels.Size = New System.Drawing.Size(300, 172)
        Me.Panel_levels.TabIndex = 468
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox8.Location = New System.Drawing.Point(117, 118)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(45, 20)
        Me.TextBox8.TabIndex = 250
        Me.TextBox8.Text = "5"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_colorbar_PoleFig_Levels
        '
        Me.btn_colorbar_PoleFig_Levels.Location = New System.Drawing.Point(67, 145)
        Me.btn_colorbar_PoleFig_Levels.Name = "btn_colorbar_PoleFig_Levels"
        Me.btn_colorbar_PoleFig_Levels.Size = New System.Drawing.Size(218, 19)
        Me.btn_colorbar_PoleFig_Levels.TabIndex = 348
        Me.btn_colorbar_PoleFig_Levels.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(71, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 20)
        Me.Button2.TabIndex = 241
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Silver
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(265, 92)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(20, 20)
        Me.Button11.TabIndex = 305
        Me.Button11.UseVisualStyleBackColor = False
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox9.Location = New System.Drawing.Point(217, 40)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(45, 20)
        Me.TextBox9.TabIndex = 244
        Me.TextBox9.Text = "5"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_8
        '
        Me.lbl_8.AutoSize = True
        Me.lbl_8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_8.Location = New System.Drawing.Point(100, 122)
        Me.lbl_8.Name = "lbl_8"
        Me.lbl_8.Size = New System.Drawing.Size(16, 13)
        Me.lbl_8.TabIndex = 278
        Me.lbl_8.Text = "8:"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox5.Location = New System.Drawing.Point(117, 40)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(45, 20)
        Me.TextBox5.TabIndex = 259
        Me.TextBox5.Text = "5"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_9
        '
        Me.lbl_9.AutoSize = True
        Me.lbl_9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_9.Location = New System.Drawing.Point(200, 44)
        Me.lbl_9.Name = "lbl_9"
        Me.lbl_9.Size = New System.Drawing.Size(16, 13)
        Me.lbl_9.TabIndex = 277
        Me.lbl_9.Text = "9:"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(265, 66)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(20, 20)
        Me.Button10.TabIndex = 304
        Me.Button10.UseVisualStyleBackColor = False
        '
        'lbl_10
        '
        Me.lbl_10.AutoSize = True
        Me.lbl_10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_10.Location = New System.Drawing.Point(194, 70)
        Me.lbl_10.Name = "lbl_10"
        Me.lbl_10.Size = New System.Drawing.Size(22, 13)
        Me.lbl_10.TabIndex = 284
        Me.lbl_10.Text = "10:"
        '
        'lbl_3
        '
        Me.lbl_3.AutoSize = True
        Me.lbl_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3.Location = New System.Drawing.Point(6, 96)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New System.Drawing.Size(16, 13)
        Me.lbl_3.TabIndex = 240
        Me.lbl_3.Text = "3:"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Silver
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Location = New System.Drawing.Point(265, 118)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(20, 20)
        Me.Button12.TabIndex = 296
        Me.Button12.UseVisualStyleBackColor = False
        '
        'NUD_nblevel
        '
        Me.NUD_nblevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel.Location = New System.Drawing.Point(118, 11)
        Me.NUD_nblevel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_nblevel.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_nblevel.Name = "NUD_nblevel"
        Me.NUD_nblevel.Size = New System.Drawing.Size(47, 20)
        Me.NUD_nblevel.TabIndex = 236
        Me.NUD_nblevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nblevel.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox10.Location = New System.Drawing.Point(217, 66)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(45, 20)
        Me.TextBox10.TabIndex = 245
        Me.TextBox10.Text = "5"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox7.Location = New System.Drawing.Point(117, 92)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(45, 20)
        Me.TextBox7.TabIndex = 249
        Me.TextBox7.Text = "5"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(23, 92)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(45, 20)
        Me.TextBox3.TabIndex = 242
        Me.TextBox3.Text = "5"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(23, 66)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(45, 20)
        Me.TextBox2.TabIndex = 239
        Me.TextBox2.Text = "5"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_7
        '
        Me.lbl_7.AutoSize = True
        Me.lbl_7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_7.Location = New System.Drawing.Point(100, 96)
        Me.lbl_7.Name = "lbl_7"
        Me.lbl_7.Size = New System.Drawing.Size(16, 13)
        Me.lbl_7.TabIndex = 279
        Me.lbl_7.Text = "7:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(23, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(45, 20)
        Me.TextBox1.TabIndex = 229
        Me.TextBox1.Text = "5"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Silver
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(265, 40)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(20, 20)
        Me.Button9.TabIndex = 303
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(71, 118)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(20, 20)
        Me.Button4.TabIndex = 299
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(23, 118)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(45, 20)
        Me.TextBox4.TabIndex = 252
        Me.TextBox4.Text = "5"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
    End Sub
End Class

Partial Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form


    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide de Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'Label75
        '
        Me.Label75.Size = New System.Drawing.Size(465, 19)
        Me.Label75.TabIndex = 42
        Me.Label75.Text = "Control Mode"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.CB_stress_23)
        Me.Panel23.Controls.Add(Me.CB_stress_13)
        Me.Panel23.Controls.Add(Me.NUD_stress_23)
        Me.Panel23.Controls.Add(Me.NUD_stress_13)
        Me.Panel23.Controls.Add(Me.CB_stress_12)
        Me.Panel23.Controls.Add(Me.Label38)
        Me.Panel23.Controls.Add(Me.NUD_stress_12)
        Me.Panel23.Controls.Add(Me.CB_stress_33)
        Me.Panel23.Controls.Add(Me.NUD_stress_22)
        Me.Panel23.Controls.Add(Me.CB_stress_22)
        Me.Panel23.Controls.Add(Me.NUD_stress_11)
        Me.Panel23.Controls.Add(Me.CB_stress_11)
        Me.Panel23.Controls.Add(Me.NUD_stress_33)
        Me.Panel23.Location = New System.Drawing.Point(3, 321)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(468, 116)
        Me.Panel23.TabIndex = 508
        '
        'CB_stress_23
        '
        Me.CB_stress_23.AutoSize = True
        Me.CB_stress_23.Checked = True
        Me.CB_stress_23.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_23.Location = New System.Drawing.Point(303, 59)
        Me.CB_stress_23.Name = "CB_stress_23"
        Me.CB_stress_23.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_23.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_23.TabIndex = 499
        Me.CB_stress_23.Text = "23"
        Me.CB_stress_23.UseVisualStyleBackColor = True
        '
        'CB_stress_13
        '
        Me.CB_stress_13.AutoSize = True
        Me.CB_stress_13.Checked = True
        Me.CB_stress_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_13.Location = New System.Drawing.Point(303, 33)
        Me.CB_stress_13.Name = "CB_stress_13"
        Me.CB_stress_13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_13.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_13.TabIndex = 499
        Me.CB_stress_13.Text = "13"
        Me.CB_stress_13.UseVisualStyleBackColor = True
        '
        'NUD_stress_23
        '
        Me.NUD_stress_23.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_23.DecimalPlaces = 2
        Me.NUD_stress_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_23.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_23.Location = New System.Drawing.Point(348, 58)
        Me.NUD_stress_23.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_23.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_23.Name = "NUD_stress_23"
        Me.NUD_stress_23.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_23.TabIndex = 498
        Me.NUD_stress_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_stress_13
        '
        Me.NUD_stress_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_13.DecimalPlaces = 2
        Me.NUD_stress_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_13.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_13.Location = New System.Drawing.Point(348, 33)
        Me.NUD_stress_13.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_13.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_13.Name = "NUD_stress_13"
        Me.NUD_stress_13.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_13.TabIndex = 498
        Me.NUD_stress_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_12
        '
        Me.CB_stress_12.AutoSize = True
        Me.CB_stress_12.Checked = True
        Me.CB_stress_12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_12.Location = New System.Drawing.Point(156, 33)
        Me.CB_stress_12.Name = "CB_stress_12"
        Me.CB_stress_12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_12.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_12.TabIndex = 495
        Me.CB_stress_12.Text = "12"
        Me.CB_stress_12.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label38.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(466, 19)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "Values of imposed Cauchy stress (MPa/s):"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_stress_12
        '
        Me.NUD_stress_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_12.DecimalPlaces = 2
        Me.NUD_stress_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_12.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_12.Location = New System.Drawing.Point(200, 32)
        Me.NUD_stress_12.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_12.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_12.Name = "NUD_stress_12"
        Me.NUD_stress_12.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_12.TabIndex = 413
        Me.NUD_stress_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_33
        '
        Me.CB_stress_33.AutoSize = True
        Me.CB_stress_33.Checked = True
        Me.CB_stress_33.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_33.Location = New System.Drawing.Point(303, 85)
        Me.CB_stress_33.Name = "CB_stress_33"
        Me.CB_stress_33.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_33.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_33.TabIndex = 495
        Me.CB_stress_33.Text = "33"
        Me.CB_stress_33.UseVisualStyleBackColor = True
        '
        'NUD_stress_22
        '
        Me.NUD_stress_22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_22.DecimalPlaces = 2
        Me.NUD_stress_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_22.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_22.Location = New System.Drawing.Point(200, 58)
        Me.NUD_stress_22.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_22.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_22.Name = "NUD_stress_22"
        Me.NUD_stress_22.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_22.TabIndex = 412
        Me.NUD_stress_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_22
        '
        Me.CB_stress_22.AutoSize = True
        Me.CB_stress_22.Checked = True
        Me.CB_stress_22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_22.Location = New System.Drawing.Point(156, 59)
        Me.CB_stress_22.Name = "CB_stress_22"
        Me.CB_stress_22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_22.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_22.TabIndex = 495
        Me.CB_stress_22.Text = "22"
        Me.CB_stress_22.UseVisualStyleBackColor = True
        '
        'NUD_stress_11
        '
        Me.NUD_stress_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_11.DecimalPlaces = 2
        Me.NUD_stress_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_11.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_11.Location = New System.Drawing.Point(55, 32)
        Me.NUD_stress_11.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_11.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_11.Name = "NUD_stress_11"
        Me.NUD_stress_11.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_11.TabIndex = 415
        Me.NUD_stress_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_11
        '
        Me.CB_stress_11.AutoSize = True
        Me.CB_stress_11.Checked = True
        Me.CB_stress_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_11.Location = New System.Drawing.Point(10, 33)
        Me.CB_stress_11.Name = "CB_stress_11"
        Me.CB_stress_11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_11.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_11.TabIndex = 495
        Me.CB_stress_11.Text = "11"
        Me.CB_stress_11.UseVisualStyleBackColor = True
        '
        'NUD_stress_33
        '
        Me.NUD_stress_33.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_33.DecimalPlaces = 2
        Me.NUD_stress_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_33.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_33.Location = New System.Drawing.Point(348, 84)
        Me.NUD_stress_33.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_33.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_33.Name = "NUD_stress_33"
        Me.NUD_stress_33.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_33.TabIndex = 416
        Me.NUD_stress_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CB_strain_21)
        Me.Panel1.Controls.Add(Me.CB_strain_12)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.CB_strain_31)
        Me.Panel1.Controls.Add(Me.CB_strain_13)
        Me.Panel1.Controls.Add(Me.NUD_strain_23)
        Me.Panel1.Controls.Add(Me.CB_strain_23)
        Me.Panel1.Controls.Add(Me.NUD_strain_32)
        Me.Panel1.Controls.Add(Me.CB_strain_32)
        Me.Panel1.Controls.Add(Me.NUD_strain_21)
        Me.Panel1.Controls.Add(Me.NUD_strain_12)
        Me.Panel1.Controls.Add(Me.CB_strain_33)
        Me.Panel1.Controls.Add(Me.NUD_strain_22)
        Me.Panel1.Controls.Add(Me.CB_strain_22)
        Me.Panel1.Controls.Add(Me.NUD_strain_11)
        Me.Panel1.Controls.Add(Me.CB_strain_11)
        Me.Panel1.Controls.Add(Me.NUD_strain_31)
        Me.Panel1.Controls.Add(Me.NUD_strain_13)
        Me.Panel1.Controls.Add(Me.NUD_strain_33)
        Me.Panel1.Location = New System.Drawing.Point(4, 199)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(467, 116)
        Me.Panel1.TabIndex = 507
        '
        'CB_strain_21
        '
        Me.CB_strain_21.AutoSize = True
        Me.CB_strain_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_21.Location = New System.Drawing.Point(10, 58)
        Me.CB_strain_21.Name = "CB_strain_21"
        Me.CB_strain_21.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_21.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_21.TabIndex = 495
        Me.CB_strain_21.Text = "21"
        Me.CB_strain_21.UseVisualStyleBackColor = True
        '
        'CB_strain_12
        '
        Me.CB_strain_12.AutoSize = True
        Me.CB_strain_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_12.Location = New System.Drawing.Point(156, 32)
        Me.CB_strain_12.Name = "CB_strain_12"
        Me.CB_strain_12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_12.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_12.TabIndex = 495
        Me.CB_strain_12.Text = "12"
        Me.CB_strain_12.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(465, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Values of imposed velocity gradient (/s):"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_strain_31
        '
        Me.CB_strain_31.AutoSize = True
        Me.CB_strain_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_31.Location = New System.Drawing.Point(10, 84)
        Me.CB_strain_31.Name = "CB_strain_31"
        Me.CB_strain_31.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_31.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_31.TabIndex = 495
        Me.CB_strain_31.Text = "31"
        Me.CB_strain_31.UseVisualStyleBackColor = True
        '
        'CB_strain_13
        '
        Me.CB_strain_13.AutoSize = True
        Me.CB_strain_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_13.Location = New System.Drawing.Point(303, 32)
        Me.CB_strain_13.Name = "CB_strain_13"
        Me.CB_strain_13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_13.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_13.TabIndex = 495
        Me.CB_strain_13.Text = "13"
        Me.CB_strain_13.UseVisualStyleBackColor = True
        '
        'NUD_strain_23
        '
        Me.NUD_strain_23.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_23.DecimalPlaces = 5
        Me.NUD_strain_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_23.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_23.Location = New System.Drawing.Point(348, 58)
        Me.NUD_strain_23.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_23.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_23.Name = "NUD_strain_23"
        Me.NUD_strain_23.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_23.TabIndex = 411
        Me.NUD_strain_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_strain_23
        '
        Me.CB_strain_23.AutoSize = True
        Me.CB_strain_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_23.Location = New System.Drawing.Point(303, 58)
        Me.CB_strain_23.Name = "CB_strain_23"
        Me.CB_strain_23.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_23.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_23.TabIndex = 495
        Me.CB_strain_23.Text = "23"
        Me.CB_strain_23.UseVisualStyleBackColor = True
        '
        'NUD_strain_32
        '
        Me.NUD_strain_32.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_32.DecimalPlaces = 5
        Me.NUD_strain_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_32.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_32.Location = New System.Drawing.Point(200, 84)
        Me.NUD_strain_32.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_32.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_32.Name = "NUD_strain_32"
        Me.NUD_strain_32.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_32.TabIndex = 411
        Me.NUD_strain_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_strain_32
        '
        Me.CB_strain_32.AutoSize = True
        Me.CB_strain_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_32.Location = New System.Drawing.Point(155, 84)
        Me.CB_strain_32.Name = "CB_strain_32"
        Me.CB_strain_32.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_32.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_32.TabIndex = 495
        Me.CB_strain_32.Text = "32"
        Me.CB_strain_32.UseVisualStyleBackColor = True
        '
        'NUD_strain_21
        '
        Me.NUD_strain_21.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_21.DecimalPlaces = 5
        Me.NUD_strain_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_21.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_21.Location = New System.Drawing.Point(55, 58)
        Me.NUD_strain_21.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_21.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_21.Name = "NUD_strain_21"
        Me.NUD_strain_21.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_21.TabIndex = 413
        Me.NUD_strain_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_strain_12
        '
        Me.NUD_strain_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_12.DecimalPlaces = 5
        Me.NUD_strain_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_12.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_12.Location = New System.Drawing.Point(200, 32)
        Me.NUD_strain_12.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_12.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_12.Name = "NUD_strain_12"
        Me.NUD_strain_12.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_12.TabIndex = 413
        Me.NUD_strain_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_strain_33
        '
        Me.CB_strain_33.AutoSize = True
        Me.CB_strain_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_33.Location = New System.Drawing.Point(303, 84)
        Me.CB_strain_33.Name = "CB_strain_33"
        Me.CB_strain_33.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_33.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_33.TabIndex = 495
        Me.CB_strain_33.Text = "33"
        Me.CB_strain_33.UseVisualStyleBackColor = True
        '
        'NUD_strain_22
        '
        Me.NUD_strain_22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_22.DecimalPlaces = 5
        Me.NUD_strain_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_22.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_22.Location = New System.Drawing.Point(200, 58)
        Me.NUD_strain_22.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_22.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_22.Name = "NUD_strain_22"
        Me.NUD_strain_22.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_22.TabIndex = 412
        Me.NUD_strain_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_strain_22
        '
        Me.CB_strain_22.AutoSize = True
        Me.CB_strain_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_22.Location = New System.Drawing.Point(156, 58)
        Me.CB_strain_22.Name = "CB_strain_22"
        Me.CB_strain_22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_22.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_22.TabIndex = 495
        Me.CB_strain_22.Text = "22"
        Me.CB_strain_22.UseVisualStyleBackColor = True
        '
        'NUD_strain_11
        '
        Me.NUD_strain_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_11.DecimalPlaces = 5
        Me.NUD_strain_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_11.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_11.Location = New System.Drawing.Point(55, 32)
        Me.NUD_strain_11.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_11.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_11.Name = "NUD_strain_11"
        Me.NUD_strain_11.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_11.TabIndex = 415
        Me.NUD_strain_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_strain_11
        '
        Me.CB_strain_11.AutoSize = True
        Me.CB_strain_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_11.Location = New System.Drawing.Point(10, 32)
        Me.CB_strain_11.Name = "CB_strain_11"
        Me.CB_strain_11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_11.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_11.TabIndex = 495
        Me.CB_strain_11.Text = "11"
        Me.CB_strain_11.UseVisualStyleBackColor = True
        '
        'NUD_strain_31
        '
        Me.NUD_strain_31.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_31.DecimalPlaces = 5
        Me.NUD_strain_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_31.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_31.Location = New System.Drawing.Point(55, 84)
        Me.NUD_strain_31.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_31.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_31.Name = "NUD_strain_31"
        Me.NUD_strain_31.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_31.TabIndex = 414
        Me.NUD_strain_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_strain_13
        '
        Me.NUD_strain_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_13.DecimalPlaces = 5
        Me.NUD_strain_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_13.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_13.Location = New System.Drawing.Point(348, 32)
        Me.NUD_strain_13.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_13.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_13.Name = "NUD_strain_13"
        Me.NUD_strain_13.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_13.TabIndex = 414
        Me.NUD_strain_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_strain_33
        '
        Me.NUD_strain_33.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_33.DecimalPlaces = 5
        Me.NUD_strain_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_33.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_33.Location = New System.Drawing.Point(348, 84)
        Me.NUD_strain_33.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_33.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_33.Name = "NUD_strain_33"
        Me.NUD_strain_33.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_33.TabIndex = 416
        Me.NUD_strain_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label77.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label77.Location = New System.Drawing.Point(0, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(474, 39)
        Me.Label77.TabIndex = 42
        Me.Label77.Text = "Loading"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.NUD_courant_number)
        Me.Panel17.Controls.Add(Me.Label49)
        Me.Panel17.Controls.Add(Me.NUD_epsMachine)
        Me.Panel17.Controls.Add(Me.Label33)
        Me.Panel17.Controls.Add(Me.Label89)
        Me.Panel17.Controls.Add(Me.NUD_nbitermax)
        Me.Panel17.Controls.Add(Me.Label78)
        Me.Panel17.Controls.Add(Me.Label79)
        Me.Panel17.Controls.Add(Me.NUD_err)
        Me.Panel17.Location = New System.Drawing.Point(2, 454)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(477, 191)
        Me.Panel17.TabIndex = 562
        '
        'NUD_courant_number
        '
        Me.NUD_courant_number.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_courant_number.DecimalPlaces = 2
        Me.NUD_courant_number.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_courant_number.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_courant_number.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_courant_number.Location = New System.Drawing.Point(133, 132)
        Me.NUD_courant_number.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_courant_number.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_courant_number.Name = "NUD_courant_number"
        Me.NUD_courant_number.Size = New System.Drawing.Size(82, 20)
        Me.NUD_courant_number.TabIndex = 530
        Me.NUD_courant_number.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_courant_number.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(26, 137)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(103, 15)
        Me.Label49.TabIndex = 531
        Me.Label49.Text = "Courant Number:"
        '
        'NUD_epsMachine
        '
        Me.NUD_epsMachine.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_epsMachine.DecimalPlaces = 5
        Me.NUD_epsMachine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_epsMachine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_epsMachine.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_epsMachine.Location = New System.Drawing.Point(133, 158)
        Me.NUD_epsMachine.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_epsMachine.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_epsMachine.Name = "NUD_epsMachine"
        Me.NUD_epsMachine.Size = New System.Drawing.Size(82, 20)
        Me.NUD_epsMachine.TabIndex = 496
        Me.NUD_epsMachine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_epsMachine.Value = New Decimal(New Integer() {1, 0, 0, 327680})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(30, 161)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 15)
        Me.Label33.TabIndex = 497
        Me.Label33.Text = "Epsilon Machine:"
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label89.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label89.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label89.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label89.Location = New System.Drawing.Point(0, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(475, 39)
        Me.Label89.TabIndex = 42
        Me.Label89.Text = "Simulation Parameters"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_nbitermax
        '
        Me.NUD_nbitermax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbitermax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_nbitermax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbitermax.Location = New System.Drawing.Point(133, 55)
        Me.NUD_nbitermax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_nbitermax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbitermax.Name = "NUD_nbitermax"
        Me.NUD_nbitermax.Size = New System.Drawing.Size(82, 20)
        Me.NUD_nbitermax.TabIndex = 528
        Me.NUD_nbitermax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbitermax.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label78.Location = New System.Drawing.Point(90, 84)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(39, 15)
        Me.Label78.TabIndex = 529
        Me.Label78.Text = "Error:"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label79.Location = New System.Drawing.Point(16, 58)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(113, 15)
        Me.Label79.TabIndex = 529
        Me.Label79.Text = "Max Nb. Iterations:"
        '
        'NUD_err
        '
        Me.NUD_err.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_err.DecimalPlaces = 5
        Me.NUD_err.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_err.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_err.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NUD_err.Location = New System.Drawing.Point(133, 81)
        Me.NUD_err.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_err.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_err.Name = "NUD_err"
        Me.NUD_err.Size = New System.Drawing.Size(82, 20)
        Me.NUD_err.TabIndex = 528
        Me.NUD_err.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_err.Value = New Decimal(New Integer() {1, 0, 0, 262144})
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.CB_Gaz_phase)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.lbl_phase_name)
        Me.Panel10.Controls.Add(Me.Label_lasym)
        Me.Panel10.Controls.Add(Me.Panel21)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Controls.Add(Me.Panel12)
        Me.Panel10.Controls.Add(Me.Label70)
        Me.Panel10.Controls.Add(Me.TreeView_phase_list)
        Me.Panel10.Controls.Add(Me.btn_apply_phase)
        Me.Panel10.Controls.Add(Me.NUD_phase_material)
        Me.Panel10.Controls.Add(Me.Label54)
        Me.Panel10.Location = New System.Drawing.Point(3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(843, 652)
        Me.Panel10.TabIndex = 526
        '
        'CB_Gaz_phase
        '
        Me.CB_Gaz_phase.AutoSize = True
        Me.CB_Gaz_phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Gaz_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Gaz_phase.Location = New System.Drawing.Point(12, 121)
        Me.CB_Gaz_phase.Name = "CB_Gaz_phase"
        Me.CB_Gaz_phase.Size = New System.Drawing.Size(160, 19)
        Me.CB_Gaz_phase.TabIndex = 511
        Me.CB_Gaz_phase.Text = "This phasis is a gas-phase"
        Me.CB_Gaz_phase.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(4, 183)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 15)
        Me.Label9.TabIndex = 510
        Me.Label9.Text = "Phases in your material:"
        '
        'lbl_phase_name
        '
        Me.lbl_phase_name.AutoSize = True
        Me.lbl_phase_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phase_name.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_name.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_name.Location = New System.Drawing.Point(244, 89)
        Me.lbl_phase_name.Name = "lbl_phase_name"
        Me.lbl_phase_name.Size = New System.Drawing.Size(73, 15)
        Me.lbl_phase_name.TabIndex = 509
        Me.lbl_phase_name.Text = "Phase name"
        '
        'Label_lasym
        '
        Me.Label_lasym.AutoSize = True
        Me.Label_lasym.BackColor = System.Drawing.Color.Transparent
        Me.Label_lasym.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_lasym.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_lasym.Location = New System.Drawing.Point(244, 106)
        Me.Label_lasym.Name = "Label_lasym"
        Me.Label_lasym.Size = New System.Drawing.Size(47, 15)
        Me.Label_lasym.TabIndex = 487
        Me.Label_lasym.Text = """Cubic"""
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.Label21)
        Me.Panel21.Controls.Add(Me.Panel3)
        Me.Panel21.Location = New System.Drawing.Point(431, 43)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(406, 614)
        Me.Panel21.TabIndex = 508
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(404, 19)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Plastic Properties"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label99)
        Me.Panel3.Controls.Add(Me.Label98)
        Me.Panel3.Controls.Add(Me.NUD_thet1)
        Me.Panel3.Controls.Add(Me.NUD_shmod)
        Me.Panel3.Controls.Add(Me.NUD_Burgers)
        Me.Panel3.Controls.Add(Me.Label97)
        Me.Panel3.Controls.Add(Me.NUD_eta)
        Me.Panel3.Controls.Add(Me.Label96)
        Me.Panel3.Controls.Add(Me.NUD_thet0)
        Me.Panel3.Controls.Add(Me.Label95)
        Me.Panel3.Controls.Add(Me.Label93)
        Me.Panel3.Controls.Add(Me.Label92)
        Me.Panel3.Controls.Add(Me.NUD_tau1x)
        Me.Panel3.Controls.Add(Me.Label91)
        Me.Panel3.Controls.Add(Me.NUD_tau0xb)
        Me.Panel3.Controls.Add(Me.Label90)
        Me.Panel3.Controls.Add(Me.NUD_gamma0)
        Me.Panel3.Controls.Add(Me.Label88)
        Me.Panel3.Controls.Add(Me.NUD_strainrate_sens)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.btn_Add)
        Me.Panel3.Controls.Add(Me.btn_load_plasticity)
        Me.Panel3.Controls.Add(Me.btn_remove)
        Me.Panel3.Controls.Add(Me.CB_isectwx)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.CB_Ideal)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Controls.Add(Me.nud_q4)
        Me.Panel3.Controls.Add(Me.nud_q3)
        Me.Panel3.Controls.Add(Me.nud_q2)
        Me.Panel3.Controls.Add(Me.nud_q1)
        Me.Panel3.Controls.Add(Me.Label58)
        Me.Panel3.Controls.Add(Me.NUD_strength)
        Me.Panel3.Controls.Add(Me.Label71)
        Me.Panel3.Controls.Add(Me.Label72)
        Me.Panel3.Location = New System.Drawing.Point(6, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(394, 584)
        Me.Panel3.TabIndex = 559
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label99.Location = New System.Drawing.Point(9, 27)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(373, 52)
        Me.Label99.TabIndex = 517
        Me.Label99.Text = "Fill the parameter of your slip system family, then clic on the ""add"" button to a" &
    "dd it in the list. You can also load a list of slip system families from your pr" &
    "evious runs."
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label98.Location = New System.Drawing.Point(9, 86)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(273, 28)
        Me.Label98.TabIndex = 516
        Me.Label98.Text = "Load Plasticity file from my previous simulations"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_thet1
        '
        Me.NUD_thet1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_thet1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_thet1.DecimalPlaces = 2
        Me.NUD_thet1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_thet1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_thet1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_thet1.Location = New System.Drawing.Point(260, 234)
        Me.NUD_thet1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_thet1.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_thet1.Name = "NUD_thet1"
        Me.NUD_thet1.Size = New System.Drawing.Size(64, 20)
        Me.NUD_thet1.TabIndex = 487
        Me.NUD_thet1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_thet1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_shmod
        '
        Me.NUD_shmod.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_shmod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_shmod.DecimalPlaces = 2
        Me.NUD_shmod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_shmod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_shmod.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_shmod.Location = New System.Drawing.Point(181, 336)
        Me.NUD_shmod.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_shmod.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_shmod.Name = "NUD_shmod"
        Me.NUD_shmod.Size = New System.Drawing.Size(64, 20)
        Me.NUD_shmod.TabIndex = 487
        Me.NUD_shmod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_shmod.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Burgers
        '
        Me.NUD_Burgers.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Burgers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Burgers.DecimalPlaces = 2
        Me.NUD_Burgers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Burgers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Burgers.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Burgers.Location = New System.Drawing.Point(102, 336)
        Me.NUD_Burgers.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Burgers.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Burgers.Name = "NUD_Burgers"
        Me.NUD_Burgers.Size = New System.Drawing.Size(64, 20)
        Me.NUD_Burgers.TabIndex = 487
        Me.NUD_Burgers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Burgers.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(190, 316)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(47, 15)
        Me.Label97.TabIndex = 486
        Me.Label97.Text = "shmod:"
        '
        'NUD_eta
        '
        Me.NUD_eta.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_eta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_eta.DecimalPlaces = 2
        Me.NUD_eta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_eta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_eta.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_eta.Location = New System.Drawing.Point(23, 336)
        Me.NUD_eta.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_eta.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_eta.Name = "NUD_eta"
        Me.NUD_eta.Size = New System.Drawing.Size(64, 20)
        Me.NUD_eta.TabIndex = 487
        Me.NUD_eta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_eta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label96.Location = New System.Drawing.Point(107, 316)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(54, 15)
        Me.Label96.TabIndex = 486
        Me.Label96.Text = "Burgers:"
        '
        'NUD_thet0
        '
        Me.NUD_thet0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_thet0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_thet0.DecimalPlaces = 2
        Me.NUD_thet0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_thet0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_thet0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_thet0.Location = New System.Drawing.Point(181, 234)
        Me.NUD_thet0.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_thet0.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_thet0.Name = "NUD_thet0"
        Me.NUD_thet0.Size = New System.Drawing.Size(64, 20)
        Me.NUD_thet0.TabIndex = 487
        Me.NUD_thet0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_thet0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label95.Location = New System.Drawing.Point(41, 316)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(28, 15)
        Me.Label95.TabIndex = 486
        Me.Label95.Text = "eta:"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label93.Location = New System.Drawing.Point(273, 214)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(39, 15)
        Me.Label93.TabIndex = 486
        Me.Label93.Text = "thet1:"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label92.Location = New System.Drawing.Point(193, 215)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(41, 15)
        Me.Label92.TabIndex = 486
        Me.Label92.Text = "thet0:"
        '
        'NUD_tau1x
        '
        Me.NUD_tau1x.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_tau1x.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_tau1x.DecimalPlaces = 2
        Me.NUD_tau1x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_tau1x.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tau1x.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_tau1x.Location = New System.Drawing.Point(102, 234)
        Me.NUD_tau1x.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_tau1x.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_tau1x.Name = "NUD_tau1x"
        Me.NUD_tau1x.Size = New System.Drawing.Size(64, 20)
        Me.NUD_tau1x.TabIndex = 485
        Me.NUD_tau1x.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_tau1x.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label91.Location = New System.Drawing.Point(96, 214)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(77, 15)
        Me.Label91.TabIndex = 484
        Me.Label91.Text = "tau1x [MPa]:"
        '
        'NUD_tau0xb
        '
        Me.NUD_tau0xb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_tau0xb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_tau0xb.DecimalPlaces = 2
        Me.NUD_tau0xb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_tau0xb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tau0xb.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_tau0xb.Location = New System.Drawing.Point(23, 234)
        Me.NUD_tau0xb.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_tau0xb.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_tau0xb.Name = "NUD_tau0xb"
        Me.NUD_tau0xb.Size = New System.Drawing.Size(64, 20)
        Me.NUD_tau0xb.TabIndex = 483
        Me.NUD_tau0xb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_tau0xb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label90.Location = New System.Drawing.Point(12, 214)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(86, 15)
        Me.Label90.TabIndex = 482
        Me.Label90.Text = "tau0xb [MPa]:"
        '
        'NUD_gamma0
        '
        Me.NUD_gamma0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamma0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamma0.DecimalPlaces = 3
        Me.NUD_gamma0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamma0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamma0.Location = New System.Drawing.Point(206, 181)
        Me.NUD_gamma0.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_gamma0.Name = "NUD_gamma0"
        Me.NUD_gamma0.Size = New System.Drawing.Size(64, 20)
        Me.NUD_gamma0.TabIndex = 481
        Me.NUD_gamma0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_gamma0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label88.Location = New System.Drawing.Point(115, 182)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(85, 15)
        Me.Label88.TabIndex = 480
        Me.Label88.Text = "Gamma0 (1/s):"
        '
        'NUD_strainrate_sens
        '
        Me.NUD_strainrate_sens.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strainrate_sens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_strainrate_sens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_strainrate_sens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strainrate_sens.Location = New System.Drawing.Point(206, 129)
        Me.NUD_strainrate_sens.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_strainrate_sens.Name = "NUD_strainrate_sens"
        Me.NUD_strainrate_sens.Size = New System.Drawing.Size(64, 20)
        Me.NUD_strainrate_sens.TabIndex = 481
        Me.NUD_strainrate_sens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_strainrate_sens.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.DodgerBlue
    End Sub

End Class

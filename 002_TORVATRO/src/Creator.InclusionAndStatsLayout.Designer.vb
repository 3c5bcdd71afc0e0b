Partial Class Creator
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Panel_gr3.Controls.Add(Me.NUD_Tricrystal_phi2_Gr3)
        Me.Panel_gr3.Controls.Add(Me.NUD_Tricrystal_phi1_Gr3)
        Me.Panel_gr3.Location = New System.Drawing.Point(255, 116)
        Me.Panel_gr3.Name = "Panel_gr3"
        Me.Panel_gr3.Size = New System.Drawing.Size(77, 138)
        Me.Panel_gr3.TabIndex = 572
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label28.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label28.Location = New System.Drawing.Point(11, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 15)
        Me.Label28.TabIndex = 536
        Me.Label28.Text = "Grain 3"
        '
        'NUD_Tricrystal_phi0_Gr3
        '
        Me.NUD_Tricrystal_phi0_Gr3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi0_Gr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi0_Gr3.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi0_Gr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi0_Gr3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi0_Gr3.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi0_Gr3.Location = New System.Drawing.Point(3, 55)
        Me.NUD_Tricrystal_phi0_Gr3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi0_Gr3.Name = "NUD_Tricrystal_phi0_Gr3"
        Me.NUD_Tricrystal_phi0_Gr3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi0_Gr3.TabIndex = 543
        Me.NUD_Tricrystal_phi0_Gr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi0_Gr3.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'nud_phase_gr3
        '
        Me.nud_phase_gr3.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_phase_gr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_phase_gr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_phase_gr3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_phase_gr3.Location = New System.Drawing.Point(3, 108)
        Me.nud_phase_gr3.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nud_phase_gr3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_phase_gr3.Name = "nud_phase_gr3"
        Me.nud_phase_gr3.Size = New System.Drawing.Size(63, 20)
        Me.nud_phase_gr3.TabIndex = 538
        Me.nud_phase_gr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_phase_gr3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Tricrystal_phi2_Gr3
        '
        Me.NUD_Tricrystal_phi2_Gr3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi2_Gr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi2_Gr3.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi2_Gr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi2_Gr3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi2_Gr3.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi2_Gr3.Location = New System.Drawing.Point(3, 82)
        Me.NUD_Tricrystal_phi2_Gr3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi2_Gr3.Name = "NUD_Tricrystal_phi2_Gr3"
        Me.NUD_Tricrystal_phi2_Gr3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi2_Gr3.TabIndex = 538
        Me.NUD_Tricrystal_phi2_Gr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi2_Gr3.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_Tricrystal_phi1_Gr3
        '
        Me.NUD_Tricrystal_phi1_Gr3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi1_Gr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi1_Gr3.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi1_Gr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi1_Gr3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi1_Gr3.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi1_Gr3.Location = New System.Drawing.Point(3, 28)
        Me.NUD_Tricrystal_phi1_Gr3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi1_Gr3.Name = "NUD_Tricrystal_phi1_Gr3"
        Me.NUD_Tricrystal_phi1_Gr3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi1_Gr3.TabIndex = 537
        Me.NUD_Tricrystal_phi1_Gr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi1_Gr3.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Panel_gr2
        '
        Me.Panel_gr2.Controls.Add(Me.Label27)
        Me.Panel_gr2.Controls.Add(Me.NUD_Tricrystal_phi0_Gr2)
        Me.Panel_gr2.Controls.Add(Me.nud_phase_gr2)
        Me.Panel_gr2.Controls.Add(Me.NUD_Tricrystal_phi2_Gr2)
        Me.Panel_gr2.Controls.Add(Me.NUD_Tricrystal_phi1_Gr2)
        Me.Panel_gr2.Location = New System.Drawing.Point(186, 116)
        Me.Panel_gr2.Name = "Panel_gr2"
        Me.Panel_gr2.Size = New System.Drawing.Size(70, 138)
        Me.Panel_gr2.TabIndex = 571
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(11, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 15)
        Me.Label27.TabIndex = 536
        Me.Label27.Text = "Grain 2"
        '
        'NUD_Tricrystal_phi0_Gr2
        '
        Me.NUD_Tricrystal_phi0_Gr2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi0_Gr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi0_Gr2.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi0_Gr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi0_Gr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi0_Gr2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi0_Gr2.Location = New System.Drawing.Point(3, 55)
        Me.NUD_Tricrystal_phi0_Gr2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi0_Gr2.Name = "NUD_Tricrystal_phi0_Gr2"
        Me.NUD_Tricrystal_phi0_Gr2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi0_Gr2.TabIndex = 542
        Me.NUD_Tricrystal_phi0_Gr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi0_Gr2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'nud_phase_gr2
        '
        Me.nud_phase_gr2.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_phase_gr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_phase_gr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_phase_gr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_phase_gr2.Location = New System.Drawing.Point(3, 108)
        Me.nud_phase_gr2.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nud_phase_gr2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_phase_gr2.Name = "nud_phase_gr2"
        Me.nud_phase_gr2.Size = New System.Drawing.Size(63, 20)
        Me.nud_phase_gr2.TabIndex = 541
        Me.nud_phase_gr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_phase_gr2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Tricrystal_phi2_Gr2
        '
        Me.NUD_Tricrystal_phi2_Gr2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi2_Gr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi2_Gr2.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi2_Gr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi2_Gr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi2_Gr2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi2_Gr2.Location = New System.Drawing.Point(3, 82)
        Me.NUD_Tricrystal_phi2_Gr2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi2_Gr2.Name = "NUD_Tricrystal_phi2_Gr2"
        Me.NUD_Tricrystal_phi2_Gr2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi2_Gr2.TabIndex = 541
        Me.NUD_Tricrystal_phi2_Gr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi2_Gr2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_Tricrystal_phi1_Gr2
        '
        Me.NUD_Tricrystal_phi1_Gr2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi1_Gr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi1_Gr2.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi1_Gr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi1_Gr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi1_Gr2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi1_Gr2.Location = New System.Drawing.Point(3, 28)
        Me.NUD_Tricrystal_phi1_Gr2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi1_Gr2.Name = "NUD_Tricrystal_phi1_Gr2"
        Me.NUD_Tricrystal_phi1_Gr2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi1_Gr2.TabIndex = 540
        Me.NUD_Tricrystal_phi1_Gr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi1_Gr2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'btn_tricrystal
        '
        Me.btn_tricrystal.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_tricrystal.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_tricrystal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tricrystal.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_tricrystal.FlatAppearance.BorderSize = 0
        Me.btn_tricrystal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tricrystal.ForeColor = System.Drawing.Color.White
        Me.btn_tricrystal.Location = New System.Drawing.Point(389, 0)
        Me.btn_tricrystal.Name = "btn_tricrystal"
        Me.btn_tricrystal.Size = New System.Drawing.Size(25, 362)
        Me.btn_tricrystal.TabIndex = 546
        Me.btn_tricrystal.Text = " "
        Me.btn_tricrystal.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label6.Location = New System.Drawing.Point(129, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 15)
        Me.Label6.TabIndex = 536
        Me.Label6.Text = "Grain 1"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(78, 147)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 15)
        Me.Label29.TabIndex = 535
        Me.Label29.Text = "phi_1:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(90, 174)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 15)
        Me.Label25.TabIndex = 535
        Me.Label25.Text = "phi:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(125, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, 15)
        Me.Label30.TabIndex = 534
        Me.Label30.Text = "Boundary inclination:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(75, 227)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(42, 15)
        Me.Label37.TabIndex = 534
        Me.Label37.Text = "phase:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(77, 201)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 15)
        Me.Label26.TabIndex = 534
        Me.Label26.Text = "phi_2:"
        '
        'NUD_Inclination
        '
        Me.NUD_Inclination.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Inclination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Inclination.DecimalPlaces = 1
        Me.NUD_Inclination.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Inclination.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Inclination.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Inclination.Location = New System.Drawing.Point(254, 76)
        Me.NUD_Inclination.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Inclination.Name = "NUD_Inclination"
        Me.NUD_Inclination.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Inclination.TabIndex = 545
        Me.NUD_Inclination.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nud_phase_gr1
        '
        Me.nud_phase_gr1.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_phase_gr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_phase_gr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_phase_gr1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_phase_gr1.Location = New System.Drawing.Point(120, 224)
        Me.nud_phase_gr1.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nud_phase_gr1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_phase_gr1.Name = "nud_phase_gr1"
        Me.nud_phase_gr1.Size = New System.Drawing.Size(63, 20)
        Me.nud_phase_gr1.TabIndex = 545
        Me.nud_phase_gr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_phase_gr1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Tricrystal_phi2_Gr1
        '
        Me.NUD_Tricrystal_phi2_Gr1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi2_Gr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi2_Gr1.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi2_Gr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi2_Gr1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi2_Gr1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi2_Gr1.Location = New System.Drawing.Point(120, 198)
        Me.NUD_Tricrystal_phi2_Gr1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi2_Gr1.Name = "NUD_Tricrystal_phi2_Gr1"
        Me.NUD_Tricrystal_phi2_Gr1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi2_Gr1.TabIndex = 545
        Me.NUD_Tricrystal_phi2_Gr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi2_Gr1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_Tricrystal_phi0_Gr1
        '
        Me.NUD_Tricrystal_phi0_Gr1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi0_Gr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi0_Gr1.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi0_Gr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi0_Gr1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi0_Gr1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi0_Gr1.Location = New System.Drawing.Point(120, 171)
        Me.NUD_Tricrystal_phi0_Gr1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi0_Gr1.Name = "NUD_Tricrystal_phi0_Gr1"
        Me.NUD_Tricrystal_phi0_Gr1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi0_Gr1.TabIndex = 544
        Me.NUD_Tricrystal_phi0_Gr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi0_Gr1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_Tricrystal_phi1_Gr1
        '
        Me.NUD_Tricrystal_phi1_Gr1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tricrystal_phi1_Gr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Tricrystal_phi1_Gr1.DecimalPlaces = 2
        Me.NUD_Tricrystal_phi1_Gr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tricrystal_phi1_Gr1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tricrystal_phi1_Gr1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Tricrystal_phi1_Gr1.Location = New System.Drawing.Point(120, 144)
        Me.NUD_Tricrystal_phi1_Gr1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tricrystal_phi1_Gr1.Name = "NUD_Tricrystal_phi1_Gr1"
        Me.NUD_Tricrystal_phi1_Gr1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Tricrystal_phi1_Gr1.TabIndex = 539
        Me.NUD_Tricrystal_phi1_Gr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tricrystal_phi1_Gr1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'RB_tricristal
        '
        Me.RB_tricristal.AutoSize = True
        Me.RB_tricristal.BackColor = System.Drawing.Color.Transparent
        Me.RB_tricristal.Checked = True
        Me.RB_tricristal.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_tricristal.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_tricristal.Location = New System.Drawing.Point(247, 41)
        Me.RB_tricristal.Name = "RB_tricristal"
        Me.RB_tricristal.Size = New System.Drawing.Size(75, 19)
        Me.RB_tricristal.TabIndex = 532
        Me.RB_tricristal.TabStop = True
        Me.RB_tricristal.Text = "Tricrystal"
        Me.RB_tricristal.UseVisualStyleBackColor = False
        '
        'RB_Monocrystal
        '
        Me.RB_Monocrystal.AutoSize = True
        Me.RB_Monocrystal.BackColor = System.Drawing.Color.Transparent
        Me.RB_Monocrystal.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Monocrystal.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Monocrystal.Location = New System.Drawing.Point(63, 41)
        Me.RB_Monocrystal.Name = "RB_Monocrystal"
        Me.RB_Monocrystal.Size = New System.Drawing.Size(98, 19)
        Me.RB_Monocrystal.TabIndex = 533
        Me.RB_Monocrystal.Text = "Single crystal"
        Me.RB_Monocrystal.UseVisualStyleBackColor = False
        '
        'RB_bicristal
        '
        Me.RB_bicristal.AutoSize = True
        Me.RB_bicristal.BackColor = System.Drawing.Color.Transparent
        Me.RB_bicristal.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_bicristal.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_bicristal.Location = New System.Drawing.Point(168, 41)
        Me.RB_bicristal.Name = "RB_bicristal"
        Me.RB_bicristal.Size = New System.Drawing.Size(72, 19)
        Me.RB_bicristal.TabIndex = 533
        Me.RB_bicristal.Text = "Bicrystal"
        Me.RB_bicristal.UseVisualStyleBackColor = False
        '
        'Tab_inc
        '
        Me.Tab_inc.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_inc.Controls.Add(Me.Label71)
        Me.Tab_inc.Controls.Add(Me.NUD_Inc_SF)
        Me.Tab_inc.Controls.Add(Me.Label67)
        Me.Tab_inc.Controls.Add(Me.Label68)
        Me.Tab_inc.Controls.Add(Me.NUD_Incl_aspect)
        Me.Tab_inc.Controls.Add(Me.NUD_Incl_inclination)
        Me.Tab_inc.Controls.Add(Me.Label69)
        Me.Tab_inc.Controls.Add(Me.Panel12)
        Me.Tab_inc.Controls.Add(Me.Label61)
        Me.Tab_inc.Controls.Add(Me.Label62)
        Me.Tab_inc.Controls.Add(Me.Label63)
        Me.Tab_inc.Controls.Add(Me.Label65)
        Me.Tab_inc.Controls.Add(Me.Label66)
        Me.Tab_inc.Controls.Add(Me.NUD_Incl_phase)
        Me.Tab_inc.Controls.Add(Me.NUD_Incl_phi2)
        Me.Tab_inc.Controls.Add(Me.NUD_Incl_phi0)
        Me.Tab_inc.Controls.Add(Me.NUD_Incl_phi1)
        Me.Tab_inc.Controls.Add(Me.btn_inclusion)
        Me.Tab_inc.Location = New System.Drawing.Point(4, 22)
        Me.Tab_inc.Name = "Tab_inc"
        Me.Tab_inc.Size = New System.Drawing.Size(414, 362)
        Me.Tab_inc.TabIndex = 3
        Me.Tab_inc.Text = "Inclusion"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label71.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label71.Location = New System.Drawing.Point(54, 170)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(81, 15)
        Me.Label71.TabIndex = 610
        Me.Label71.Text = "Surface Frac.:"
        '
        'NUD_Inc_SF
        '
        Me.NUD_Inc_SF.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Inc_SF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Inc_SF.DecimalPlaces = 2
        Me.NUD_Inc_SF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Inc_SF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Inc_SF.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Inc_SF.Location = New System.Drawing.Point(140, 168)
        Me.NUD_Inc_SF.Maximum = New Decimal(New Integer() {1349359562, -2101015007, 425765197, 1835008})
        Me.NUD_Inc_SF.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Inc_SF.Name = "NUD_Inc_SF"
        Me.NUD_Inc_SF.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Inc_SF.TabIndex = 611
        Me.NUD_Inc_SF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Inc_SF.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(57, 196)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(77, 15)
        Me.Label67.TabIndex = 608
        Me.Label67.Text = "Aspect ratio:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(66, 223)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(68, 15)
        Me.Label68.TabIndex = 609
        Me.Label68.Text = "Inclination:"
        '
        'NUD_Incl_aspect
        '
        Me.NUD_Incl_aspect.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_aspect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_aspect.DecimalPlaces = 1
        Me.NUD_Incl_aspect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_aspect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_aspect.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Incl_aspect.Location = New System.Drawing.Point(140, 195)
        Me.NUD_Incl_aspect.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Incl_aspect.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Incl_aspect.Name = "NUD_Incl_aspect"
        Me.NUD_Incl_aspect.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_aspect.TabIndex = 604
        Me.NUD_Incl_aspect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Incl_aspect.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Incl_inclination
        '
        Me.NUD_Incl_inclination.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_inclination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_inclination.DecimalPlaces = 1
        Me.NUD_Incl_inclination.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_inclination.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_inclination.Location = New System.Drawing.Point(140, 222)
        Me.NUD_Incl_inclination.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Incl_inclination.Name = "NUD_Incl_inclination"
        Me.NUD_Incl_inclination.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_inclination.TabIndex = 602
        Me.NUD_Incl_inclination.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Honeydew
        Me.Label69.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label69.Location = New System.Drawing.Point(66, 264)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(269, 15)
        Me.Label69.TabIndex = 600
        Me.Label69.Text = "(Set the parameters in the ""microstructure"" tab)"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label54)
        Me.Panel12.Controls.Add(Me.NUD_mat_phi0)
        Me.Panel12.Controls.Add(Me.NUD_mat_phase)
        Me.Panel12.Controls.Add(Me.NUD_mat_phi2)
        Me.Panel12.Controls.Add(Me.NUD_mat_phi1)
        Me.Panel12.Location = New System.Drawing.Point(206, 33)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(70, 138)
        Me.Panel12.TabIndex = 598
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(11, 8)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(44, 15)
        Me.Label54.TabIndex = 536
        Me.Label54.Text = "Matrix"
        '
        'NUD_mat_phi0
        '
        Me.NUD_mat_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mat_phi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_mat_phi0.DecimalPlaces = 2
        Me.NUD_mat_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_mat_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mat_phi0.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_mat_phi0.Location = New System.Drawing.Point(3, 55)
        Me.NUD_mat_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_mat_phi0.Name = "NUD_mat_phi0"
        Me.NUD_mat_phi0.Size = New System.Drawing.Size(63, 20)
        Me.NUD_mat_phi0.TabIndex = 542
        Me.NUD_mat_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mat_phi0.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_mat_phase
        '
        Me.NUD_mat_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mat_phase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_mat_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_mat_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mat_phase.Location = New System.Drawing.Point(3, 108)
        Me.NUD_mat_phase.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_mat_phase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_mat_phase.Name = "NUD_mat_phase"
        Me.NUD_mat_phase.Size = New System.Drawing.Size(63, 20)
        Me.NUD_mat_phase.TabIndex = 541
        Me.NUD_mat_phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mat_phase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_mat_phi2
        '
        Me.NUD_mat_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mat_phi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_mat_phi2.DecimalPlaces = 2
        Me.NUD_mat_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_mat_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mat_phi2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_mat_phi2.Location = New System.Drawing.Point(3, 82)
        Me.NUD_mat_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_mat_phi2.Name = "NUD_mat_phi2"
        Me.NUD_mat_phi2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_mat_phi2.TabIndex = 541
        Me.NUD_mat_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mat_phi2.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_mat_phi1
        '
        Me.NUD_mat_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mat_phi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_mat_phi1.DecimalPlaces = 2
        Me.NUD_mat_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_mat_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mat_phi1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_mat_phi1.Location = New System.Drawing.Point(3, 28)
        Me.NUD_mat_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_mat_phi1.Name = "NUD_mat_phi1"
        Me.NUD_mat_phi1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_mat_phi1.TabIndex = 540
        Me.NUD_mat_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mat_phi1.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label61.ForeColor = System.Drawing.Color.Honeydew
        Me.Label61.Location = New System.Drawing.Point(144, 41)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(56, 15)
        Me.Label61.TabIndex = 581
        Me.Label61.Text = "Inclusion"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(98, 64)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(39, 15)
        Me.Label62.TabIndex = 579
        Me.Label62.Text = "phi_1:"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(110, 91)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(27, 15)
        Me.Label63.TabIndex = 580
        Me.Label63.Text = "phi:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(95, 144)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(42, 15)
        Me.Label65.TabIndex = 578
        Me.Label65.Text = "phase:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(97, 118)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(40, 15)
        Me.Label66.TabIndex = 576
        Me.Label66.Text = "phi_2:"
        '
        'NUD_Incl_phase
        '
        Me.NUD_Incl_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_phase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_phase.Location = New System.Drawing.Point(140, 141)
        Me.NUD_Incl_phase.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_Incl_phase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Incl_phase.Name = "NUD_Incl_phase"
        Me.NUD_Incl_phase.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_phase.TabIndex = 585
        Me.NUD_Incl_phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Incl_phase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Incl_phi2
        '
        Me.NUD_Incl_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_phi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_phi2.DecimalPlaces = 2
        Me.NUD_Incl_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_phi2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Incl_phi2.Location = New System.Drawing.Point(140, 115)
        Me.NUD_Incl_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Incl_phi2.Name = "NUD_Incl_phi2"
        Me.NUD_Incl_phi2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_phi2.TabIndex = 584
        Me.NUD_Incl_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Incl_phi2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_Incl_phi0
        '
        Me.NUD_Incl_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_phi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_phi0.DecimalPlaces = 2
        Me.NUD_Incl_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_phi0.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Incl_phi0.Location = New System.Drawing.Point(140, 88)
        Me.NUD_Incl_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Incl_phi0.Name = "NUD_Incl_phi0"
        Me.NUD_Incl_phi0.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_phi0.TabIndex = 583
        Me.NUD_Incl_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Incl_phi0.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_Incl_phi1
        '
        Me.NUD_Incl_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_phi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_phi1.DecimalPlaces = 2
        Me.NUD_Incl_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_phi1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Incl_phi1.Location = New System.Drawing.Point(140, 61)
        Me.NUD_Incl_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Incl_phi1.Name = "NUD_Incl_phi1"
        Me.NUD_Incl_phi1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_phi1.TabIndex = 582
        Me.NUD_Incl_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Incl_phi1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'btn_inclusion
        '
        Me.btn_inclusion.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_inclusion.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_inclusion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_inclusion.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_inclusion.FlatAppearance.BorderSize = 0
        Me.btn_inclusion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_inclusion.ForeColor = System.Drawing.Color.White
        Me.btn_inclusion.Location = New System.Drawing.Point(389, 0)
        Me.btn_inclusion.Name = "btn_inclusion"
        Me.btn_inclusion.Size = New System.Drawing.Size(25, 362)
        Me.btn_inclusion.TabIndex = 550
        Me.btn_inclusion.Text = " "
        Me.btn_inclusion.UseVisualStyleBackColor = False
        '
        'Btn_Save_micgen
        '
        Me.Btn_Save_micgen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Save_micgen.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Save_micgen.BackgroundImage = My.Resources.Resources.floppy_disk_white
        Me.Btn_Save_micgen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Save_micgen.FlatAppearance.BorderSize = 0
        Me.Btn_Save_micgen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Save_micgen.ForeColor = System.Drawing.Color.White
        Me.Btn_Save_micgen.Location = New System.Drawing.Point(1189, 586)
        Me.Btn_Save_micgen.Name = "Btn_Save_micgen"
        Me.Btn_Save_micgen.Size = New System.Drawing.Size(81, 77)
        Me.Btn_Save_micgen.TabIndex = 527
        Me.Btn_Save_micgen.UseVisualStyleBackColor = False
        Me.Btn_Save_micgen.Visible = False
        '
        'Panel_stats
        '
        Me.Panel_stats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_stats.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_stats.Controls.Add(Me.NUD_Min)
        Me.Panel_stats.Controls.Add(Me.Button1)
        Me.Panel_stats.Controls.Add(Me.RB_volfrac)
        Me.Panel_stats.Controls.Add(Me.RB_NBfrac)
        Me.Panel_stats.Controls.Add(Me.NUD_classes)
        Me.Panel_stats.Controls.Add(Me.CB_minmax)
        Me.Panel_stats.Controls.Add(Me.NUD_Max)
        Me.Panel_stats.Controls.Add(Me.CB_line)
        Me.Panel_stats.Controls.Add(Me.CB_Classes)
        Me.Panel_stats.Controls.Add(Me.lbl_moy_abs)
        Me.Panel_stats.Controls.Add(Me.lbl_moy)
        Me.Panel_stats.Controls.Add(Me.Label9)
        Me.Panel_stats.Controls.Add(Me.lbl_Ngrains)
        Me.Panel_stats.Controls.Add(Me.Chart1)
        Me.Panel_stats.Controls.Add(Me.lbl_AvGrSize)
        Me.Panel_stats.Location = New System.Drawing.Point(919, 6)
        Me.Panel_stats.Name = "Panel_stats"
        Me.Panel_stats.Size = New System.Drawing.Size(352, 575)
        Me.Panel_stats.TabIndex = 525
        Me.Panel_stats.Visible = False
        '
        'NUD_Min
        '
        Me.NUD_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Min.DecimalPlaces = 5
        Me.NUD_Min.Enabled = False
        Me.NUD_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_Min.Location = New System.Drawing.Point(97, 515)
        Me.NUD_Min.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Min.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Min.Name = "NUD_Min"
        Me.NUD_Min.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Min.TabIndex = 533
        Me.NUD_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Min.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button1.BackgroundImage = My.Resources.Resources.help
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(186, 543)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 25)
        Me.Button1.TabIndex = 529
        Me.Button1.UseVisualStyleBackColor = False
        '
        'RB_volfrac
        '
        Me.RB_volfrac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_volfrac.AutoSize = True
        Me.RB_volfrac.BackColor = System.Drawing.Color.Transparent
        Me.RB_volfrac.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_volfrac.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_volfrac.Location = New System.Drawing.Point(81, 546)
        Me.RB_volfrac.Name = "RB_volfrac"
        Me.RB_volfrac.Size = New System.Drawing.Size(99, 19)
        Me.RB_volfrac.TabIndex = 530
        Me.RB_volfrac.Text = "Area Fraction"
        Me.RB_volfrac.UseVisualStyleBackColor = False
        '
        'RB_NBfrac
        '
        Me.RB_NBfrac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_NBfrac.AutoSize = True
        Me.RB_NBfrac.BackColor = System.Drawing.Color.Transparent
        Me.RB_NBfrac.Checked = True
        Me.RB_NBfrac.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_NBfrac.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_NBfrac.Location = New System.Drawing.Point(8, 546)
        Me.RB_NBfrac.Name = "RB_NBfrac"
        Me.RB_NBfrac.Size = New System.Drawing.Size(74, 19)
        Me.RB_NBfrac.TabIndex = 531
        Me.RB_NBfrac.TabStop = True
        Me.RB_NBfrac.Text = "Number "
        Me.RB_NBfrac.UseVisualStyleBackColor = False
        '
        'NUD_classes
        '
        Me.NUD_classes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_classes.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_classes.Enabled = False
        Me.NUD_classes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_classes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_classes.Location = New System.Drawing.Point(141, 487)
        Me.NUD_classes.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_classes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_classes.Name = "NUD_classes"
        Me.NUD_classes.Size = New System.Drawing.Size(62, 20)
        Me.NUD_classes.TabIndex = 532
        Me.NUD_classes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_classes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_minmax
        '
        Me.CB_minmax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_minmax.AutoSize = True
        Me.CB_minmax.BackColor = System.Drawing.Color.Transparent
        Me.CB_minmax.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_minmax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_minmax.Location = New System.Drawing.Point(8, 517)
        Me.CB_minmax.Name = "CB_minmax"
        Me.CB_minmax.Size = New System.Drawing.Size(83, 19)
        Me.CB_minmax.TabIndex = 535
        Me.CB_minmax.Text = "Min / Max:"
        Me.CB_minmax.UseVisualStyleBackColor = False
        '
        'NUD_Max
        '
        Me.NUD_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Max.DecimalPlaces = 5
        Me.NUD_Max.Enabled = False
        Me.NUD_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_Max.Location = New System.Drawing.Point(202, 515)
        Me.NUD_Max.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Max.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Max.Name = "NUD_Max"
        Me.NUD_Max.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Max.TabIndex = 534
        Me.NUD_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Max.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_line
        '
        Me.CB_line.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_line.AutoSize = True
        Me.CB_line.BackColor = System.Drawing.Color.Transparent
        Me.CB_line.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_line.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_line.Location = New System.Drawing.Point(233, 547)
        Me.CB_line.Name = "CB_line"
        Me.CB_line.Size = New System.Drawing.Size(49, 19)
        Me.CB_line.TabIndex = 537
        Me.CB_line.Text = "Line"
        Me.CB_line.UseVisualStyleBackColor = False
        '
        'CB_Classes
        '
        Me.CB_Classes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_Classes.AutoSize = True
        Me.CB_Classes.BackColor = System.Drawing.Color.Transparent
        Me.CB_Classes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Classes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Classes.Location = New System.Drawing.Point(8, 489)
        Me.CB_Classes.Name = "CB_Classes"
        Me.CB_Classes.Size = New System.Drawing.Size(130, 19)
        Me.CB_Classes.TabIndex = 538
        Me.CB_Classes.Text = "Number of Classes:"
        Me.CB_Classes.UseVisualStyleBackColor = False
        '
        'lbl_moy_abs
        '
        Me.lbl_moy_abs.AutoSize = True
        Me.lbl_moy_abs.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_moy_abs.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_moy_abs.Location = New System.Drawing.Point(110, 25)
        Me.lbl_moy_abs.Name = "lbl_moy_abs"
        Me.lbl_moy_abs.Size = New System.Drawing.Size(237, 14)
        Me.lbl_moy_abs.TabIndex = 528
        Me.lbl_moy_abs.Text = "Moyenne: 45.252 - Standart Deviation: 12.125"
        Me.lbl_moy_abs.Visible = False
        '
        'lbl_moy
        '
        Me.lbl_moy.AutoSize = True
        Me.lbl_moy.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_moy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_moy.Location = New System.Drawing.Point(110, 44)
        Me.lbl_moy.Name = "lbl_moy"
        Me.lbl_moy.Size = New System.Drawing.Size(237, 14)
        Me.lbl_moy.TabIndex = 527
        Me.lbl_moy.Text = "Moyenne: 45.252 - Standart Deviation: 12.125"
        Me.lbl_moy.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(352, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Statistics"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Ngrains
        '
        Me.lbl_Ngrains.AutoSize = True
        Me.lbl_Ngrains.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_Ngrains.Location = New System.Drawing.Point(7, 25)
        Me.lbl_Ngrains.Name = "lbl_Ngrains"
        Me.lbl_Ngrains.Size = New System.Drawing.Size(87, 13)
        Me.lbl_Ngrains.TabIndex = 19
        Me.lbl_Ngrains.Text = "Number of grains"
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 12
        ChartArea3.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisX.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea3.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisY.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea3.BackColor = System.Drawing.Color.Transparent
        ChartArea3.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea3.BorderColor = System.Drawing.Color.Transparent
        ChartArea3.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Me.Chart1.Location = New System.Drawing.Point(3, 61)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(347, 418)
        Me.Chart1.TabIndex = 526
        Me.Chart1.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Me.Chart1.Titles.Add(Title2)
        Me.Chart1.Visible = False
        '
        'lbl_AvGrSize
        '
        Me.lbl_AvGrSize.AutoSize = True
        Me.lbl_AvGrSize.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_AvGrSize.Location = New System.Drawing.Point(7, 42)
        Me.lbl_AvGrSize.Name = "lbl_AvGrSize"
        Me.lbl_AvGrSize.Size = New System.Drawing.Size(98, 13)
        Me.lbl_AvGrSize.TabIndex = 18
        Me.lbl_AvGrSize.Text = "Average Grain Size"
        '
        'btn_selectnodes
        '
        Me.btn_selectnodes.Location = New System.Drawing.Point(929, 587)
        Me.btn_selectnodes.Name = "btn_selectnodes"
        Me.btn_selectnodes.Size = New System.Drawing.Size(75, 23)
        Me.btn_selectnodes.TabIndex = 5
        Me.btn_selectnodes.Text = "Select Nodes"
        Me.btn_selectnodes.UseVisualStyleBackColor = True
        Me.btn_selectnodes.Visible = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Label7)
        Me.Panel11.Controls.Add(Me.NUD_NbpixY)
        Me.Panel11.Controls.Add(Me.NUD_stepsize)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.NUD_NbpixX)
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Controls.Add(Me.Label2)
        Me.Panel11.Location = New System.Drawing.Point(4, 4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(404, 59)
        Me.Panel11.TabIndex = 523
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(404, 19)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Map"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_NbpixY
        '
        Me.NUD_NbpixY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_NbpixY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_NbpixY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_NbpixY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_NbpixY.Location = New System.Drawing.Point(162, 28)
        Me.NUD_NbpixY.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NUD_NbpixY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NbpixY.Name = "NUD_NbpixY"
        Me.NUD_NbpixY.Size = New System.Drawing.Size(53, 20)
    End Sub

End Class

Partial Class Indexation
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.PB_CHECK_CALIBRATION.Size = New System.Drawing.Size(20, 20)
        Me.PB_CHECK_CALIBRATION.TabIndex = 523
        Me.PB_CHECK_CALIBRATION.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label22)
        Me.Panel11.Controls.Add(Me.NUD_PCY_Min)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.NUD_PCX_Min)
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Controls.Add(Me.NUD_DD_Step)
        Me.Panel11.Controls.Add(Me.NUD_PCX_Max)
        Me.Panel11.Controls.Add(Me.NUD_DD_Max)
        Me.Panel11.Controls.Add(Me.Label8)
        Me.Panel11.Controls.Add(Me.NUD_DD_Min)
        Me.Panel11.Controls.Add(Me.NUD_PCX_step)
        Me.Panel11.Controls.Add(Me.Label9)
        Me.Panel11.Controls.Add(Me.Label7)
        Me.Panel11.Controls.Add(Me.NUD_PCY_step)
        Me.Panel11.Controls.Add(Me.NUD_PCY_Max)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Location = New System.Drawing.Point(446, 46)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(315, 128)
        Me.Panel11.TabIndex = 516
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(313, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Calibration Ranges"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_PCY_Min
        '
        Me.NUD_PCY_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY_Min.DecimalPlaces = 2
        Me.NUD_PCY_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCY_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY_Min.Location = New System.Drawing.Point(71, 70)
        Me.NUD_PCY_Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCY_Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCY_Min.Name = "NUD_PCY_Min"
        Me.NUD_PCY_Min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PCY_Min.TabIndex = 442
        Me.NUD_PCY_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(29, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 15)
        Me.Label5.TabIndex = 437
        Me.Label5.Text = "PC. X"
        '
        'NUD_PCX_Min
        '
        Me.NUD_PCX_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX_Min.DecimalPlaces = 2
        Me.NUD_PCX_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCX_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX_Min.Location = New System.Drawing.Point(71, 44)
        Me.NUD_PCX_Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCX_Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCX_Min.Name = "NUD_PCX_Min"
        Me.NUD_PCX_Min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PCX_Min.TabIndex = 438
        Me.NUD_PCX_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(29, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 15)
        Me.Label1.TabIndex = 439
        Me.Label1.Text = "PC. Y"
        '
        'NUD_DD_Step
        '
        Me.NUD_DD_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD_Step.DecimalPlaces = 2
        Me.NUD_DD_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD_Step.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NUD_DD_Step.Location = New System.Drawing.Point(208, 96)
        Me.NUD_DD_Step.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_DD_Step.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_DD_Step.Name = "NUD_DD_Step"
        Me.NUD_DD_Step.Size = New System.Drawing.Size(61, 20)
        Me.NUD_DD_Step.TabIndex = 448
        Me.NUD_DD_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD_Step.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_PCX_Max
        '
        Me.NUD_PCX_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX_Max.DecimalPlaces = 2
        Me.NUD_PCX_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCX_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX_Max.Location = New System.Drawing.Point(139, 44)
        Me.NUD_PCX_Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCX_Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCX_Max.Name = "NUD_PCX_Max"
        Me.NUD_PCX_Max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCX_Max.TabIndex = 440
        Me.NUD_PCX_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCX_Max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_DD_Max
        '
        Me.NUD_DD_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD_Max.DecimalPlaces = 2
        Me.NUD_DD_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD_Max.Location = New System.Drawing.Point(139, 96)
        Me.NUD_DD_Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_DD_Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_DD_Max.Name = "NUD_DD_Max"
        Me.NUD_DD_Max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_DD_Max.TabIndex = 448
        Me.NUD_DD_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD_Max.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(85, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 15)
        Me.Label8.TabIndex = 441
        Me.Label8.Text = "Min"
        '
        'NUD_DD_Min
        '
        Me.NUD_DD_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD_Min.DecimalPlaces = 2
        Me.NUD_DD_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD_Min.Location = New System.Drawing.Point(71, 96)
        Me.NUD_DD_Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_DD_Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_DD_Min.Name = "NUD_DD_Min"
        Me.NUD_DD_Min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_DD_Min.TabIndex = 446
        Me.NUD_DD_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD_Min.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'NUD_PCX_step
        '
        Me.NUD_PCX_step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX_step.DecimalPlaces = 2
        Me.NUD_PCX_step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCX_step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX_step.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PCX_step.Location = New System.Drawing.Point(208, 44)
        Me.NUD_PCX_step.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCX_step.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCX_step.Name = "NUD_PCX_step"
        Me.NUD_PCX_step.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCX_step.TabIndex = 440
        Me.NUD_PCX_step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCX_step.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(216, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 15)
        Me.Label9.TabIndex = 445
        Me.Label9.Text = "Steps"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(40, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 443
        Me.Label7.Text = "DD"
        '
        'NUD_PCY_step
        '
        Me.NUD_PCY_step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY_step.DecimalPlaces = 2
        Me.NUD_PCY_step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCY_step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY_step.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PCY_step.Location = New System.Drawing.Point(208, 70)
        Me.NUD_PCY_step.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCY_step.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCY_step.Name = "NUD_PCY_step"
        Me.NUD_PCY_step.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCY_step.TabIndex = 444
        Me.NUD_PCY_step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCY_step.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_PCY_Max
        '
        Me.NUD_PCY_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY_Max.DecimalPlaces = 2
        Me.NUD_PCY_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCY_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY_Max.Location = New System.Drawing.Point(139, 70)
        Me.NUD_PCY_Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCY_Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCY_Max.Name = "NUD_PCY_Max"
        Me.NUD_PCY_Max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCY_Max.TabIndex = 444
        Me.NUD_PCY_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCY_Max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(149, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 445
        Me.Label12.Text = "Max"
        '
        'Panel_res_calib
        '
        Me.Panel_res_calib.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_res_calib.Controls.Add(Me.lbl_totalprog)
        Me.Panel_res_calib.Controls.Add(Me.Label49)
        Me.Panel_res_calib.Controls.Add(Me.lbl_dd_sol)
        Me.Panel_res_calib.Controls.Add(Me.lbl_pcy_sol)
        Me.Panel_res_calib.Controls.Add(Me.lbl_pcx_sol)
        Me.Panel_res_calib.Controls.Add(Me.Label29)
        Me.Panel_res_calib.Controls.Add(Me.lbl_solution_calib)
        Me.Panel_res_calib.Controls.Add(Me.Label_DD)
        Me.Panel_res_calib.Controls.Add(Me.Chart1)
        Me.Panel_res_calib.Controls.Add(Me.Label_pcY)
        Me.Panel_res_calib.Controls.Add(Me.Label_pcX)
        Me.Panel_res_calib.Location = New System.Drawing.Point(446, 181)
        Me.Panel_res_calib.Name = "Panel_res_calib"
        Me.Panel_res_calib.Size = New System.Drawing.Size(315, 431)
        Me.Panel_res_calib.TabIndex = 517
        Me.Panel_res_calib.Visible = False
        '
        'lbl_totalprog
        '
        Me.lbl_totalprog.AutoSize = True
        Me.lbl_totalprog.BackColor = System.Drawing.Color.Transparent
        Me.lbl_totalprog.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_totalprog.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_totalprog.Location = New System.Drawing.Point(84, 357)
        Me.lbl_totalprog.Name = "lbl_totalprog"
        Me.lbl_totalprog.Size = New System.Drawing.Size(59, 18)
        Me.lbl_totalprog.TabIndex = 450
        Me.lbl_totalprog.Text = "Solution"
        Me.lbl_totalprog.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(48, 230)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(55, 18)
        Me.Label49.TabIndex = 454
        Me.Label49.Text = "Current"
        '
        'lbl_dd_sol
        '
        Me.lbl_dd_sol.AutoSize = True
        Me.lbl_dd_sol.BackColor = System.Drawing.Color.Transparent
        Me.lbl_dd_sol.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dd_sol.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_dd_sol.Location = New System.Drawing.Point(167, 318)
        Me.lbl_dd_sol.Name = "lbl_dd_sol"
        Me.lbl_dd_sol.Size = New System.Drawing.Size(42, 18)
        Me.lbl_dd_sol.TabIndex = 451
        Me.lbl_dd_sol.Text = "DD  ="
        '
        'lbl_pcy_sol
        '
        Me.lbl_pcy_sol.AutoSize = True
        Me.lbl_pcy_sol.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pcy_sol.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pcy_sol.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_pcy_sol.Location = New System.Drawing.Point(159, 291)
        Me.lbl_pcy_sol.Name = "lbl_pcy_sol"
        Me.lbl_pcy_sol.Size = New System.Drawing.Size(50, 18)
        Me.lbl_pcy_sol.TabIndex = 452
        Me.lbl_pcy_sol.Text = "PC. Y ="
        '
        'lbl_pcx_sol
        '
        Me.lbl_pcx_sol.AutoSize = True
        Me.lbl_pcx_sol.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pcx_sol.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pcx_sol.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_pcx_sol.Location = New System.Drawing.Point(159, 265)
        Me.lbl_pcx_sol.Name = "lbl_pcx_sol"
        Me.lbl_pcx_sol.Size = New System.Drawing.Size(53, 18)
        Me.lbl_pcx_sol.TabIndex = 453
        Me.lbl_pcx_sol.Text = "PC. X = "
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label29.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(313, 19)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Results"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_solution_calib
        '
        Me.lbl_solution_calib.AutoSize = True
        Me.lbl_solution_calib.BackColor = System.Drawing.Color.Transparent
        Me.lbl_solution_calib.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_solution_calib.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_solution_calib.Location = New System.Drawing.Point(182, 230)
        Me.lbl_solution_calib.Name = "lbl_solution_calib"
        Me.lbl_solution_calib.Size = New System.Drawing.Size(59, 18)
        Me.lbl_solution_calib.TabIndex = 449
        Me.lbl_solution_calib.Text = "Solution"
        '
        'Label_DD
        '
        Me.Label_DD.AutoSize = True
        Me.Label_DD.BackColor = System.Drawing.Color.Transparent
        Me.Label_DD.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_DD.Location = New System.Drawing.Point(41, 318)
        Me.Label_DD.Name = "Label_DD"
        Me.Label_DD.Size = New System.Drawing.Size(42, 18)
        Me.Label_DD.TabIndex = 449
        Me.Label_DD.Text = "DD  ="
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea2.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorGrid.Enabled = False
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY2.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY2.MajorGrid.Enabled = False
        ChartArea2.AxisY2.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(4, 26)
        Me.Chart1.Name = "Chart1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(302, 196)
        Me.Chart1.TabIndex = 450
        Me.Chart1.Text = "Chart1"
        '
        'Label_pcY
        '
        Me.Label_pcY.AutoSize = True
        Me.Label_pcY.BackColor = System.Drawing.Color.Transparent
        Me.Label_pcY.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_pcY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_pcY.Location = New System.Drawing.Point(33, 291)
        Me.Label_pcY.Name = "Label_pcY"
        Me.Label_pcY.Size = New System.Drawing.Size(50, 18)
        Me.Label_pcY.TabIndex = 449
        Me.Label_pcY.Text = "PC. Y ="
        '
        'Label_pcX
        '
        Me.Label_pcX.AutoSize = True
        Me.Label_pcX.BackColor = System.Drawing.Color.Transparent
        Me.Label_pcX.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_pcX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_pcX.Location = New System.Drawing.Point(33, 265)
        Me.Label_pcX.Name = "Label_pcX"
        Me.Label_pcX.Size = New System.Drawing.Size(53, 18)
        Me.Label_pcX.TabIndex = 449
        Me.Label_pcX.Text = "PC. X = "
        '
        'btn_abort2
        '
        Me.btn_abort2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_abort2.FlatAppearance.BorderSize = 0
        Me.btn_abort2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abort2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_abort2.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_abort2.Location = New System.Drawing.Point(364, 197)
        Me.btn_abort2.Name = "btn_abort2"
        Me.btn_abort2.Size = New System.Drawing.Size(76, 35)
        Me.btn_abort2.TabIndex = 518
        Me.btn_abort2.Text = "Abort"
        Me.btn_abort2.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label24.Location = New System.Drawing.Point(171, 170)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 19)
        Me.Label24.TabIndex = 519
        Me.Label24.Text = "-"
        '
        'lbl_CHECK_CALIBRATION
        '
        Me.lbl_CHECK_CALIBRATION.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_CALIBRATION.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_CALIBRATION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_CALIBRATION.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_CALIBRATION.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_CALIBRATION.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_CALIBRATION.Name = "lbl_CHECK_CALIBRATION"
        Me.lbl_CHECK_CALIBRATION.Size = New System.Drawing.Size(772, 39)
        Me.lbl_CHECK_CALIBRATION.TabIndex = 42
        Me.lbl_CHECK_CALIBRATION.Text = "Step 4 - Calibration"
        Me.lbl_CHECK_CALIBRATION.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Load_Pattern_Calib
        '
        Me.Btn_Load_Pattern_Calib.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Load_Pattern_Calib.FlatAppearance.BorderSize = 0
        Me.Btn_Load_Pattern_Calib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Load_Pattern_Calib.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Btn_Load_Pattern_Calib.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Load_Pattern_Calib.Location = New System.Drawing.Point(5, 197)
        Me.Btn_Load_Pattern_Calib.Name = "Btn_Load_Pattern_Calib"
        Me.Btn_Load_Pattern_Calib.Size = New System.Drawing.Size(353, 35)
        Me.Btn_Load_Pattern_Calib.TabIndex = 515
        Me.Btn_Load_Pattern_Calib.Text = " Launch Calibration"
        Me.Btn_Load_Pattern_Calib.UseVisualStyleBackColor = False
        '
        'PB_Pattern_Calib
        '
        Me.PB_Pattern_Calib.BackColor = System.Drawing.Color.Transparent
        Me.PB_Pattern_Calib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_Pattern_Calib.Location = New System.Drawing.Point(5, 238)
        Me.PB_Pattern_Calib.Name = "PB_Pattern_Calib"
        Me.PB_Pattern_Calib.Size = New System.Drawing.Size(435, 374)
        Me.PB_Pattern_Calib.TabIndex = 512
        Me.PB_Pattern_Calib.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.NUD_PC_X)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.NUD_Nb_bande)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.NUD_PC_Y)
        Me.Panel1.Controls.Add(Me.NUD_DD)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(642, 59)
        Me.Panel1.TabIndex = 500
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(640, 19)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Bands and Geometry"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_PC_X
        '
        Me.NUD_PC_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PC_X.DecimalPlaces = 2
        Me.NUD_PC_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PC_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PC_X.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PC_X.Location = New System.Drawing.Point(165, 29)
        Me.NUD_PC_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PC_X.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PC_X.Name = "NUD_PC_X"
        Me.NUD_PC_X.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PC_X.TabIndex = 463
        Me.NUD_PC_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PC_X.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(9, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 15)
        Me.Label15.TabIndex = 468
        Me.Label15.Text = "# Bands:"
        '
        'NUD_Nb_bande
        '
        Me.NUD_Nb_bande.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nb_bande.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Nb_bande.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nb_bande.Location = New System.Drawing.Point(65, 29)
        Me.NUD_Nb_bande.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Nb_bande.Name = "NUD_Nb_bande"
        Me.NUD_Nb_bande.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Nb_bande.TabIndex = 469
        Me.NUD_Nb_bande.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nb_bande.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(346, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(168, 15)
        Me.Label27.TabIndex = 467
        Me.Label27.Text = "Sample to Detector distance:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(125, 31)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 15)
        Me.Label26.TabIndex = 462
        Me.Label26.Text = "PC. X:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(233, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 15)
        Me.Label25.TabIndex = 464
        Me.Label25.Text = "PC. Y:"
        '
        'NUD_PC_Y
        '
        Me.NUD_PC_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PC_Y.DecimalPlaces = 2
        Me.NUD_PC_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PC_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PC_Y.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PC_Y.Location = New System.Drawing.Point(271, 29)
        Me.NUD_PC_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PC_Y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PC_Y.Name = "NUD_PC_Y"
        Me.NUD_PC_Y.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PC_Y.TabIndex = 465
        Me.NUD_PC_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PC_Y.Value = New Decimal(New Integer() {42, 0, 0, 0})
        '
        'NUD_DD
        '
        Me.NUD_DD.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD.DecimalPlaces = 2
        Me.NUD_DD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_DD.Location = New System.Drawing.Point(517, 29)
        Me.NUD_DD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_DD.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_DD.Name = "NUD_DD"
        Me.NUD_DD.Size = New System.Drawing.Size(73, 20)
        Me.NUD_DD.TabIndex = 466
        Me.NUD_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD.Value = New Decimal(New Integer() {165, 0, 0, 65536})
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label31)
        Me.Panel14.Controls.Add(Me.Label32)
        Me.Panel14.Controls.Add(Me.Label33)
        Me.Panel14.Controls.Add(Me.Label34)
        Me.Panel14.Controls.Add(Me.Label35)
        Me.Panel14.Controls.Add(Me.NUD_Y_max)
        Me.Panel14.Controls.Add(Me.NUD_X_min)
        Me.Panel14.Controls.Add(Me.NUD_X_max)
        Me.Panel14.Controls.Add(Me.NUD_Y_min)
        Me.Panel14.Location = New System.Drawing.Point(3, 68)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(642, 59)
        Me.Panel14.TabIndex = 499
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label31.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(640, 19)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "Map Area"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(378, 31)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 15)
        Me.Label32.TabIndex = 482
        Me.Label32.Text = "Y max"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(131, 31)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(41, 15)
        Me.Label33.TabIndex = 482
        Me.Label33.Text = "X max"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(269, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 15)
        Me.Label34.TabIndex = 482
        Me.Label34.Text = "Y min"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(21, 31)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 15)
        Me.Label35.TabIndex = 482
        Me.Label35.Text = "X min"
        '
        'NUD_Y_max
        '
        Me.NUD_Y_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_max.Location = New System.Drawing.Point(425, 28)
        Me.NUD_Y_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Y_max.Name = "NUD_Y_max"
        Me.NUD_Y_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Y_max.TabIndex = 465
        Me.NUD_Y_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y_max.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_X_min
        '
        Me.NUD_X_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_min.Location = New System.Drawing.Point(65, 28)
        Me.NUD_X_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_X_min.Name = "NUD_X_min"
        Me.NUD_X_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_X_min.TabIndex = 462
        Me.NUD_X_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X_min.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_X_max
        '
        Me.NUD_X_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_max.Location = New System.Drawing.Point(178, 28)
        Me.NUD_X_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_X_max.Name = "NUD_X_max"
        Me.NUD_X_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_X_max.TabIndex = 463
        Me.NUD_X_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X_max.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_Y_min
        '
        Me.NUD_Y_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_min.Location = New System.Drawing.Point(312, 28)
        Me.NUD_Y_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Y_min.Name = "NUD_Y_min"
        Me.NUD_Y_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Y_min.TabIndex = 464
        Me.NUD_Y_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y_min.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'CB_torvatro_kiku_file
        '
        Me.CB_torvatro_kiku_file.AutoSize = True
        Me.CB_torvatro_kiku_file.Checked = True
        Me.CB_torvatro_kiku_file.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_torvatro_kiku_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_torvatro_kiku_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_torvatro_kiku_file.Location = New System.Drawing.Point(659, 41)
        Me.CB_torvatro_kiku_file.Name = "CB_torvatro_kiku_file"
        Me.CB_torvatro_kiku_file.Size = New System.Drawing.Size(181, 20)
        Me.CB_torvatro_kiku_file.TabIndex = 493
        Me.CB_torvatro_kiku_file.Text = "Include pattern in result file"
        Me.CB_torvatro_kiku_file.UseVisualStyleBackColor = True
        '
        'Label_temps
        '
        Me.Label_temps.AutoSize = True
        Me.Label_temps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_temps.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_temps.Location = New System.Drawing.Point(658, 597)
        Me.Label_temps.Name = "Label_temps"
        Me.Label_temps.Size = New System.Drawing.Size(51, 19)
        Me.Label_temps.TabIndex = 493
        Me.Label_temps.Text = "Time : "
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.RB_IPF_Z)
        Me.Panel12.Controls.Add(Me.RB_IPF_Y)
        Me.Panel12.Controls.Add(Me.RB_IPF_X)
        Me.Panel12.Location = New System.Drawing.Point(3, 614)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(173, 24)
        Me.Panel12.TabIndex = 482
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(7, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 18)
        Me.Label2.TabIndex = 458
        Me.Label2.Text = "I.P.F."
        '
        'RB_IPF_Z
        '
        Me.RB_IPF_Z.AutoSize = True
        Me.RB_IPF_Z.Checked = True
        Me.RB_IPF_Z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_Z.Location = New System.Drawing.Point(129, 3)
        Me.RB_IPF_Z.Name = "RB_IPF_Z"
        Me.RB_IPF_Z.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_Z.TabIndex = 457
        Me.RB_IPF_Z.TabStop = True
        Me.RB_IPF_Z.Text = "Z"
        Me.RB_IPF_Z.UseVisualStyleBackColor = True
        '
        'RB_IPF_Y
        '
        Me.RB_IPF_Y.AutoSize = True
        Me.RB_IPF_Y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_Y.Location = New System.Drawing.Point(91, 3)
        Me.RB_IPF_Y.Name = "RB_IPF_Y"
        Me.RB_IPF_Y.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_Y.TabIndex = 457
        Me.RB_IPF_Y.Text = "Y"
        Me.RB_IPF_Y.UseVisualStyleBackColor = True
        '
        'RB_IPF_X
        '
        Me.RB_IPF_X.AutoSize = True
        Me.RB_IPF_X.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_X.Location = New System.Drawing.Point(52, 3)
        Me.RB_IPF_X.Name = "RB_IPF_X"
        Me.RB_IPF_X.Size = New System.Drawing.Size(33, 19)
        Me.RB_IPF_X.TabIndex = 457
        Me.RB_IPF_X.Text = "X"
        Me.RB_IPF_X.UseVisualStyleBackColor = True
        '
        'lbl_mapsize
        '
        Me.lbl_mapsize.BackColor = System.Drawing.Color.Transparent
        Me.lbl_mapsize.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mapsize.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_mapsize.Location = New System.Drawing.Point(182, 617)
        Me.lbl_mapsize.Name = "lbl_mapsize"
        Me.lbl_mapsize.Size = New System.Drawing.Size(420, 19)
        Me.lbl_mapsize.TabIndex = 481
        Me.lbl_mapsize.Text = "Map Size : 500 x 500 px | 500 x 500 µm"
        '
        'lbl_indexation_rate
        '
        Me.lbl_indexation_rate.BackColor = System.Drawing.Color.Transparent
        Me.lbl_indexation_rate.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_indexation_rate.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_indexation_rate.Location = New System.Drawing.Point(655, 572)
        Me.lbl_indexation_rate.Name = "lbl_indexation_rate"
        Me.lbl_indexation_rate.Size = New System.Drawing.Size(375, 19)
        Me.lbl_indexation_rate.TabIndex = 480
        Me.lbl_indexation_rate.Text = "Indexation Rate :"
        Me.lbl_indexation_rate.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(659, 404)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 15)
        Me.Label10.TabIndex = 479
        Me.Label10.Text = "Band Slope"
        Me.Label10.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(659, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 15)
        Me.Label6.TabIndex = 478
        Me.Label6.Text = "Band Contrast"
        Me.Label6.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(659, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 15)
        Me.Label11.TabIndex = 477
        Me.Label11.Text = "Phases"
        '
        'btn_advanced
        '
        Me.btn_advanced.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_advanced.FlatAppearance.BorderSize = 0
        Me.btn_advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_advanced.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_advanced.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_advanced.Location = New System.Drawing.Point(898, 43)
        Me.btn_advanced.Name = "btn_advanced"
        Me.btn_advanced.Size = New System.Drawing.Size(132, 32)
        Me.btn_advanced.TabIndex = 474
        Me.btn_advanced.Text = "Advanced Options"
        Me.btn_advanced.UseVisualStyleBackColor = False
        Me.btn_advanced.Visible = False
        '
        'btn_abort
        '
        Me.btn_abort.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_abort.FlatAppearance.BorderSize = 0
        Me.btn_abort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abort.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_abort.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_abort.Location = New System.Drawing.Point(954, 3)
        Me.btn_abort.Name = "btn_abort"
        Me.btn_abort.Size = New System.Drawing.Size(76, 35)
        Me.btn_abort.TabIndex = 475
        Me.btn_abort.Text = "Abort"
        Me.btn_abort.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.GreenYellow
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(659, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(289, 35)
        Me.Button1.TabIndex = 476
        Me.Button1.Text = "4 - Index Map"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PB_Carto
        '
        Me.PB_Carto.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_Carto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Carto.Location = New System.Drawing.Point(3, 134)
        Me.PB_Carto.Margin = New System.Windows.Forms.Padding(0)
        Me.PB_Carto.Name = "PB_Carto"
        Me.PB_Carto.Size = New System.Drawing.Size(642, 477)
        Me.PB_Carto.TabIndex = 494
        Me.PB_Carto.TabStop = False
        '
        'PB_MAD
        '
        Me.PB_MAD.BackColor = System.Drawing.Color.Transparent
        Me.PB_MAD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_MAD.Location = New System.Drawing.Point(659, 422)
        Me.PB_MAD.Name = "PB_MAD"
        Me.PB_MAD.Size = New System.Drawing.Size(371, 145)
        Me.PB_MAD.TabIndex = 473
        Me.PB_MAD.TabStop = False
        '
        'PB_BC
        '
        Me.PB_BC.BackColor = System.Drawing.Color.Transparent
        Me.PB_BC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_BC.Location = New System.Drawing.Point(659, 256)
        Me.PB_BC.Name = "PB_BC"
        Me.PB_BC.Size = New System.Drawing.Size(371, 145)
        Me.PB_BC.TabIndex = 472
        Me.PB_BC.TabStop = False
        '
        'PB_phase_map
        '
        Me.PB_phase_map.BackColor = System.Drawing.Color.Transparent
        Me.PB_phase_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_phase_map.Location = New System.Drawing.Point(659, 90)
        Me.PB_phase_map.Name = "PB_phase_map"
        Me.PB_phase_map.Size = New System.Drawing.Size(371, 145)
        Me.PB_phase_map.TabIndex = 471
        Me.PB_phase_map.TabStop = False
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label77)
        Me.Panel24.Controls.Add(Me.PB_FSD_mode_spot)
        Me.Panel24.Location = New System.Drawing.Point(440, 3)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(597, 283)
        Me.Panel24.TabIndex = 527
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label77.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label77.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label77.Location = New System.Drawing.Point(0, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(595, 19)
        Me.Label77.TabIndex = 42
        Me.Label77.Text = "Virtual FSD"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_FSD_mode_spot
        '
        Me.PB_FSD_mode_spot.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_FSD_mode_spot.BackColor = System.Drawing.Color.Transparent
        Me.PB_FSD_mode_spot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_FSD_mode_spot.Location = New System.Drawing.Point(4, 22)
        Me.PB_FSD_mode_spot.Name = "PB_FSD_mode_spot"
        Me.PB_FSD_mode_spot.Size = New System.Drawing.Size(588, 256)
        Me.PB_FSD_mode_spot.TabIndex = 526
        Me.PB_FSD_mode_spot.TabStop = False
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label28)
        Me.Panel13.Controls.Add(Me.Label30)
        Me.Panel13.Controls.Add(Me.Nud_Numero_Kiku)
        Me.Panel13.Controls.Add(Me.test_indextation)
        Me.Panel13.Location = New System.Drawing.Point(9, 36)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(424, 108)
        Me.Panel13.TabIndex = 500
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(422, 19)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Indexation Test"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(16, 37)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 15)
        Me.Label30.TabIndex = 482
        Me.Label30.Text = "Kiku num."
        '
        'Nud_Numero_Kiku
        '
        Me.Nud_Numero_Kiku.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Numero_Kiku.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nud_Numero_Kiku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Numero_Kiku.Location = New System.Drawing.Point(84, 36)
        Me.Nud_Numero_Kiku.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Nud_Numero_Kiku.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Numero_Kiku.Name = "Nud_Numero_Kiku"
        Me.Nud_Numero_Kiku.Size = New System.Drawing.Size(60, 20)
        Me.Nud_Numero_Kiku.TabIndex = 483
        Me.Nud_Numero_Kiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Numero_Kiku.Value = New Decimal(New Integer() {1182, 0, 0, 0})
        '
        'test_indextation
        '
        Me.test_indextation.BackColor = System.Drawing.Color.DodgerBlue
        Me.test_indextation.FlatAppearance.BorderSize = 0
        Me.test_indextation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.test_indextation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.test_indextation.ForeColor = System.Drawing.Color.GhostWhite
        Me.test_indextation.Location = New System.Drawing.Point(166, 27)
        Me.test_indextation.Name = "test_indextation"
        Me.test_indextation.Size = New System.Drawing.Size(251, 73)
        Me.test_indextation.TabIndex = 481
        Me.test_indextation.Text = "indextation"
        Me.test_indextation.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Label47)
        Me.Panel18.Controls.Add(Me.PB_kiku_corr)
        Me.Panel18.Location = New System.Drawing.Point(8, 150)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(425, 446)
        Me.Panel18.TabIndex = 495
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(423, 19)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Patterns"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_kiku_corr
        '
        Me.PB_kiku_corr.BackColor = System.Drawing.Color.Transparent
        Me.PB_kiku_corr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_kiku_corr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_kiku_corr.Location = New System.Drawing.Point(3, 23)
        Me.PB_kiku_corr.Name = "PB_kiku_corr"
        Me.PB_kiku_corr.Size = New System.Drawing.Size(415, 415)
        Me.PB_kiku_corr.TabIndex = 484
        Me.PB_kiku_corr.TabStop = False
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Label48)
        Me.Panel19.Controls.Add(Me.PB_Hough_Filtre)
        Me.Panel19.Controls.Add(Me.PB_Hough)
        Me.Panel19.Controls.Add(Me.PB_Hough_Remove)
        Me.Panel19.Location = New System.Drawing.Point(439, 292)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(597, 348)
        Me.Panel19.TabIndex = 494
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(595, 19)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "Radon Transform"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_Hough_Filtre
        '
        Me.PB_Hough_Filtre.BackColor = System.Drawing.Color.Transparent
        Me.PB_Hough_Filtre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Hough_Filtre.Location = New System.Drawing.Point(4, 22)
        Me.PB_Hough_Filtre.Name = "PB_Hough_Filtre"
        Me.PB_Hough_Filtre.Size = New System.Drawing.Size(588, 148)

    End Sub

End Class

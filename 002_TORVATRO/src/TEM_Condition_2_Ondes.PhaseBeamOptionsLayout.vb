Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports PureHDF
Imports System.Numerics

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.Label77.Size = New System.Drawing.Size(96, 18)
        Me.Label77.TabIndex = 649
        Me.Label77.Text = "Magnification:"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Exposure_Time
        '
        Me.NUD_Exposure_Time.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Exposure_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Exposure_Time.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Exposure_Time.Location = New System.Drawing.Point(216, 123)
        Me.NUD_Exposure_Time.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Exposure_Time.Name = "NUD_Exposure_Time"
        Me.NUD_Exposure_Time.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Exposure_Time.TabIndex = 648
        Me.NUD_Exposure_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Exposure_Time.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NUD_Exposure_Time.Visible = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(43, 58)
        Me.Label64.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(132, 15)
        Me.Label64.TabIndex = 643
        Me.Label64.Text = "Magnification Effective:"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label64, "Lens setting determining scale of diffraction pattern")
        '
        'NUD_Beam_Magnification
        '
        Me.NUD_Beam_Magnification.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Beam_Magnification.DecimalPlaces = 1
        Me.NUD_Beam_Magnification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Beam_Magnification.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Beam_Magnification.Location = New System.Drawing.Point(178, 55)
        Me.NUD_Beam_Magnification.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Beam_Magnification.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Beam_Magnification.Name = "NUD_Beam_Magnification"
        Me.NUD_Beam_Magnification.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Beam_Magnification.TabIndex = 642
        Me.NUD_Beam_Magnification.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Beam_Magnification.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Camera_Lens_mm
        '
        Me.NUD_Camera_Lens_mm.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Camera_Lens_mm.DecimalPlaces = 1
        Me.NUD_Camera_Lens_mm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Camera_Lens_mm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Camera_Lens_mm.Location = New System.Drawing.Point(216, 149)
        Me.NUD_Camera_Lens_mm.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Camera_Lens_mm.Name = "NUD_Camera_Lens_mm"
        Me.NUD_Camera_Lens_mm.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Camera_Lens_mm.TabIndex = 645
        Me.NUD_Camera_Lens_mm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Camera_Lens_mm.Value = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_Camera_Lens_mm.Visible = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(106, 150)
        Me.Label62.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(172, 15)
        Me.Label62.TabIndex = 644
        Me.Label62.Text = "Camera Length Effective (mm):"
        Me.ToolTip1.SetToolTip(Me.Label62, "Effective projection distance for diffraction geometry")
        Me.Label62.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(98, 121)
        Me.Label69.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(114, 15)
        Me.Label69.TabIndex = 643
        Me.Label69.Text = "Exposure Time (ms):"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label69, "Camera integration time")
        Me.Label69.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(103, 97)
        Me.Label66.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(107, 15)
        Me.Label66.TabIndex = 643
        Me.Label66.Text = "Lens Excitation (A):"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label66, "Current controlling imaging/diffraction optics")
        Me.Label66.Visible = False
        '
        'NUD_Beam_Lens_Excitation_A
        '
        Me.NUD_Beam_Lens_Excitation_A.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Beam_Lens_Excitation_A.DecimalPlaces = 1
        Me.NUD_Beam_Lens_Excitation_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Beam_Lens_Excitation_A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Beam_Lens_Excitation_A.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Beam_Lens_Excitation_A.Location = New System.Drawing.Point(216, 97)
        Me.NUD_Beam_Lens_Excitation_A.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Beam_Lens_Excitation_A.Name = "NUD_Beam_Lens_Excitation_A"
        Me.NUD_Beam_Lens_Excitation_A.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Beam_Lens_Excitation_A.TabIndex = 642
        Me.NUD_Beam_Lens_Excitation_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Beam_Lens_Excitation_A.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Beam_Lens_Excitation_A.Visible = False
        '
        'NUD_tension_V
        '
        Me.NUD_tension_V.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_tension_V.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_tension_V.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tension_V.Location = New System.Drawing.Point(195, 61)
        Me.NUD_tension_V.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_tension_V.Name = "NUD_tension_V"
        Me.NUD_tension_V.Size = New System.Drawing.Size(80, 20)
        Me.NUD_tension_V.TabIndex = 571
        Me.NUD_tension_V.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_tension_V.Value = New Decimal(New Integer() {200000, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(54, 64)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(138, 15)
        Me.Label15.TabIndex = 102
        Me.Label15.Text = "Accelerating Voltage (V):"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label15, "Electron beam energy used to compute the wavelength")
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(99, 168)
        Me.Label49.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 15)
        Me.Label49.TabIndex = 638
        Me.Label49.Text = "Initial Alpha (°):"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_max_beta_ini_ini
        '
        Me.lbl_max_beta_ini_ini.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_max_beta_ini_ini.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_max_beta_ini_ini.Location = New System.Drawing.Point(60, 144)
        Me.lbl_max_beta_ini_ini.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_max_beta_ini_ini.Name = "lbl_max_beta_ini_ini"
        Me.lbl_max_beta_ini_ini.Size = New System.Drawing.Size(129, 18)
        Me.lbl_max_beta_ini_ini.TabIndex = 639
        Me.lbl_max_beta_ini_ini.Text = "Initial Gamma (°):"
        Me.lbl_max_beta_ini_ini.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_rot_ini_ini
        '
        Me.NUD_rot_ini_ini.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_ini_ini.DecimalPlaces = 2
        Me.NUD_rot_ini_ini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_rot_ini_ini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_ini_ini.Location = New System.Drawing.Point(192, 142)
        Me.NUD_rot_ini_ini.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_rot_ini_ini.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_rot_ini_ini.Name = "NUD_rot_ini_ini"
        Me.NUD_rot_ini_ini.Size = New System.Drawing.Size(80, 20)
        Me.NUD_rot_ini_ini.TabIndex = 637
        Me.NUD_rot_ini_ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_tilt_ini_ini
        '
        Me.NUD_tilt_ini_ini.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_tilt_ini_ini.DecimalPlaces = 2
        Me.NUD_tilt_ini_ini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_tilt_ini_ini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tilt_ini_ini.Location = New System.Drawing.Point(192, 167)
        Me.NUD_tilt_ini_ini.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_tilt_ini_ini.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_tilt_ini_ini.Name = "NUD_tilt_ini_ini"
        Me.NUD_tilt_ini_ini.Size = New System.Drawing.Size(80, 20)
        Me.NUD_tilt_ini_ini.TabIndex = 636
        Me.NUD_tilt_ini_ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_Condition_ROTATION_TILT
        '
        Me.RB_Condition_ROTATION_TILT.AutoSize = True
        Me.RB_Condition_ROTATION_TILT.Checked = True
        Me.RB_Condition_ROTATION_TILT.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Condition_ROTATION_TILT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Condition_ROTATION_TILT.Location = New System.Drawing.Point(9, 24)
        Me.RB_Condition_ROTATION_TILT.Name = "RB_Condition_ROTATION_TILT"
        Me.RB_Condition_ROTATION_TILT.Size = New System.Drawing.Size(260, 27)
        Me.RB_Condition_ROTATION_TILT.TabIndex = 573
        Me.RB_Condition_ROTATION_TILT.TabStop = True
        Me.RB_Condition_ROTATION_TILT.Text = "Gamma Rotation - Alpha Tilt "
        Me.RB_Condition_ROTATION_TILT.UseVisualStyleBackColor = True
        '
        'RB_Condition_Double_TILT
        '
        Me.RB_Condition_Double_TILT.AutoSize = True
        Me.RB_Condition_Double_TILT.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Condition_Double_TILT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Condition_Double_TILT.Location = New System.Drawing.Point(9, 51)
        Me.RB_Condition_Double_TILT.Name = "RB_Condition_Double_TILT"
        Me.RB_Condition_Double_TILT.Size = New System.Drawing.Size(187, 27)
        Me.RB_Condition_Double_TILT.TabIndex = 572
        Me.RB_Condition_Double_TILT.Text = "Beta Tilt - Alpha Tilt"
        Me.RB_Condition_Double_TILT.UseVisualStyleBackColor = True
        '
        'lbl_max_beta_tilt
        '
        Me.lbl_max_beta_tilt.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_max_beta_tilt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_max_beta_tilt.Location = New System.Drawing.Point(8, 84)
        Me.lbl_max_beta_tilt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_max_beta_tilt.Name = "lbl_max_beta_tilt"
        Me.lbl_max_beta_tilt.Size = New System.Drawing.Size(181, 18)
        Me.lbl_max_beta_tilt.TabIndex = 63
        Me.lbl_max_beta_tilt.Text = "Maximum Gamma Rotation (°):"
        Me.lbl_max_beta_tilt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_max_alpha_tilt
        '
        Me.lbl_max_alpha_tilt.AutoSize = True
        Me.lbl_max_alpha_tilt.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_max_alpha_tilt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_max_alpha_tilt.Location = New System.Drawing.Point(54, 110)
        Me.lbl_max_alpha_tilt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_max_alpha_tilt.Name = "lbl_max_alpha_tilt"
        Me.lbl_max_alpha_tilt.Size = New System.Drawing.Size(135, 15)
        Me.lbl_max_alpha_tilt.TabIndex = 63
        Me.lbl_max_alpha_tilt.Text = "Maximum Alpha Tilt (°):"
        Me.lbl_max_alpha_tilt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_max_beta_tilt
        '
        Me.NUD_max_beta_tilt.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_max_beta_tilt.DecimalPlaces = 2
        Me.NUD_max_beta_tilt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_max_beta_tilt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_max_beta_tilt.Location = New System.Drawing.Point(192, 83)
        Me.NUD_max_beta_tilt.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_max_beta_tilt.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_max_beta_tilt.Name = "NUD_max_beta_tilt"
        Me.NUD_max_beta_tilt.Size = New System.Drawing.Size(80, 20)
        Me.NUD_max_beta_tilt.TabIndex = 30
        Me.NUD_max_beta_tilt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_max_beta_tilt.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'NUD_max_alpha_tilt
        '
        Me.NUD_max_alpha_tilt.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_max_alpha_tilt.DecimalPlaces = 2
        Me.NUD_max_alpha_tilt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_max_alpha_tilt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_max_alpha_tilt.Location = New System.Drawing.Point(192, 109)
        Me.NUD_max_alpha_tilt.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_max_alpha_tilt.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_max_alpha_tilt.Name = "NUD_max_alpha_tilt"
        Me.NUD_max_alpha_tilt.Size = New System.Drawing.Size(80, 20)
        Me.NUD_max_alpha_tilt.TabIndex = 30
        Me.NUD_max_alpha_tilt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_max_alpha_tilt.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Panel_Options_Phases
        '
        Me.Panel_Options_Phases.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options_Phases.Controls.Add(Me.Label311)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_formula)
        Me.Panel_Options_Phases.Controls.Add(Me.Label6)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_ga)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_be)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_al)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_a)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_b)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_c)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_name)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_GR_ponc2)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_GR_ponc1)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_motif)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_system)
        Me.Panel_Options_Phases.Controls.Add(Me.lbl_phase_spg)
        Me.Panel_Options_Phases.Controls.Add(Me.Label30)
        Me.Panel_Options_Phases.Controls.Add(Me.Label31)
        Me.Panel_Options_Phases.Controls.Add(Me.Label32)
        Me.Panel_Options_Phases.Controls.Add(Me.Label33)
        Me.Panel_Options_Phases.Controls.Add(Me.Label65)
        Me.Panel_Options_Phases.Controls.Add(Me.Label306)
        Me.Panel_Options_Phases.Controls.Add(Me.Label307)
        Me.Panel_Options_Phases.Controls.Add(Me.Label308)
        Me.Panel_Options_Phases.Controls.Add(Me.Label309)
        Me.Panel_Options_Phases.Controls.Add(Me.Label54)
        Me.Panel_Options_Phases.Controls.Add(Me.Label310)
        Me.Panel_Options_Phases.Controls.Add(Me.btn_load_phase)
        Me.Panel_Options_Phases.Controls.Add(Me.Lbl_Options_Phases)
        Me.Panel_Options_Phases.Location = New System.Drawing.Point(6, 14)
        Me.Panel_Options_Phases.Name = "Panel_Options_Phases"
        Me.Panel_Options_Phases.Size = New System.Drawing.Size(309, 265)
        Me.Panel_Options_Phases.TabIndex = 599
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label311.Location = New System.Drawing.Point(77, 104)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(19, 17)
        Me.Label311.TabIndex = 635
        Me.Label311.Text = "a:"
        '
        'lbl_phase_formula
        '
        Me.lbl_phase_formula.AutoSize = True
        Me.lbl_phase_formula.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_phase_formula.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_formula.Location = New System.Drawing.Point(133, 61)
        Me.lbl_phase_formula.Name = "lbl_phase_formula"
        Me.lbl_phase_formula.Size = New System.Drawing.Size(33, 17)
        Me.lbl_phase_formula.TabIndex = 634
        Me.lbl_phase_formula.Text = "CO2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(76, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 17)
        Me.Label6.TabIndex = 633
        Me.Label6.Text = "Formula:"
        '
        'lbl_phase_ga
        '
        Me.lbl_phase_ga.AutoSize = True
        Me.lbl_phase_ga.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_ga.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_ga.Location = New System.Drawing.Point(183, 146)
        Me.lbl_phase_ga.Name = "lbl_phase_ga"
        Me.lbl_phase_ga.Size = New System.Drawing.Size(68, 17)
        Me.lbl_phase_ga.TabIndex = 631
        Me.lbl_phase_ga.Text = "229.229(4)"
        '
        'lbl_phase_be
        '
        Me.lbl_phase_be.AutoSize = True
        Me.lbl_phase_be.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_be.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_be.Location = New System.Drawing.Point(182, 125)
        Me.lbl_phase_be.Name = "lbl_phase_be"
        Me.lbl_phase_be.Size = New System.Drawing.Size(68, 17)
        Me.lbl_phase_be.TabIndex = 630
        Me.lbl_phase_be.Text = "229.229(4)"
        '
        'lbl_phase_al
        '
        Me.lbl_phase_al.AutoSize = True
        Me.lbl_phase_al.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_al.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_al.Location = New System.Drawing.Point(183, 102)
        Me.lbl_phase_al.Name = "lbl_phase_al"
        Me.lbl_phase_al.Size = New System.Drawing.Size(68, 17)
        Me.lbl_phase_al.TabIndex = 629
        Me.lbl_phase_al.Text = "229.229(4)"
        '
        'lbl_phase_a
        '
        Me.lbl_phase_a.AutoSize = True
        Me.lbl_phase_a.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_a.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_a.Location = New System.Drawing.Point(93, 104)
        Me.lbl_phase_a.Name = "lbl_phase_a"
        Me.lbl_phase_a.Size = New System.Drawing.Size(60, 17)
        Me.lbl_phase_a.TabIndex = 628
        Me.lbl_phase_a.Text = "0.404985"
        '
        'lbl_phase_b
        '
        Me.lbl_phase_b.AutoSize = True
        Me.lbl_phase_b.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_b.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_b.Location = New System.Drawing.Point(94, 127)
        Me.lbl_phase_b.Name = "lbl_phase_b"
        Me.lbl_phase_b.Size = New System.Drawing.Size(60, 17)
        Me.lbl_phase_b.TabIndex = 627
        Me.lbl_phase_b.Text = "0.404985"
        '
        'lbl_phase_c
        '
        Me.lbl_phase_c.AutoSize = True
        Me.lbl_phase_c.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_c.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_c.Location = New System.Drawing.Point(94, 148)
        Me.lbl_phase_c.Name = "lbl_phase_c"
        Me.lbl_phase_c.Size = New System.Drawing.Size(60, 17)
        Me.lbl_phase_c.TabIndex = 626
        Me.lbl_phase_c.Text = "0.404985"
        '
        'lbl_phase_name
        '
        Me.lbl_phase_name.AutoSize = True
        Me.lbl_phase_name.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_name.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_name.Location = New System.Drawing.Point(76, 35)
        Me.lbl_phase_name.Name = "lbl_phase_name"
        Me.lbl_phase_name.Size = New System.Drawing.Size(84, 20)
        Me.lbl_phase_name.TabIndex = 625
        Me.lbl_phase_name.Text = "Aluminium"
        '
        'lbl_GR_ponc2
        '
        Me.lbl_GR_ponc2.AutoSize = True
        Me.lbl_GR_ponc2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_GR_ponc2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GR_ponc2.Location = New System.Drawing.Point(236, 206)
        Me.lbl_GR_ponc2.Name = "lbl_GR_ponc2"
        Me.lbl_GR_ponc2.Size = New System.Drawing.Size(53, 17)
        Me.lbl_GR_ponc2.TabIndex = 624
        Me.lbl_GR_ponc2.Text = "6/mmm"
        '
        'lbl_GR_ponc1
        '
        Me.lbl_GR_ponc1.AutoSize = True
        Me.lbl_GR_ponc1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_GR_ponc1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GR_ponc1.Location = New System.Drawing.Point(143, 206)
        Me.lbl_GR_ponc1.Name = "lbl_GR_ponc1"
        Me.lbl_GR_ponc1.Size = New System.Drawing.Size(29, 17)
        Me.lbl_GR_ponc1.TabIndex = 623
        Me.lbl_GR_ponc1.Text = "432"
        '
        'lbl_motif
        '
        Me.lbl_motif.AutoSize = True
        Me.lbl_motif.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_motif.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_motif.Location = New System.Drawing.Point(68, 206)
        Me.lbl_motif.Name = "lbl_motif"
        Me.lbl_motif.Size = New System.Drawing.Size(15, 17)
        Me.lbl_motif.TabIndex = 632
        Me.lbl_motif.Text = "P"
        '
        'lbl_system
        '
        Me.lbl_system.AutoSize = True
        Me.lbl_system.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_system.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_system.Location = New System.Drawing.Point(68, 184)
        Me.lbl_system.Name = "lbl_system"
        Me.lbl_system.Size = New System.Drawing.Size(90, 17)
        Me.lbl_system.TabIndex = 622
        Me.lbl_system.Text = "Orthorhombic"
        '
        'lbl_phase_spg
        '
        Me.lbl_phase_spg.AutoSize = True
        Me.lbl_phase_spg.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_phase_spg.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_spg.Location = New System.Drawing.Point(235, 184)
        Me.lbl_phase_spg.Name = "lbl_phase_spg"
        Me.lbl_phase_spg.Size = New System.Drawing.Size(29, 17)
        Me.lbl_phase_spg.TabIndex = 621
        Me.lbl_phase_spg.Text = "229"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(182, 206)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 17)
        Me.Label30.TabIndex = 619
        Me.Label30.Text = "Pt Gr. 2:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(91, 206)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(54, 17)
        Me.Label31.TabIndex = 618
        Me.Label31.Text = "Pt Gr. 1:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(27, 206)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 17)
        Me.Label32.TabIndex = 617
        Me.Label32.Text = "Motif:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(17, 184)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(52, 17)
        Me.Label33.TabIndex = 616
        Me.Label33.Text = "System:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(167, 184)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 17)
        Me.Label65.TabIndex = 615
        Me.Label65.Text = "Sp. Group:"
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label306.Location = New System.Drawing.Point(165, 145)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(19, 19)
        Me.Label306.TabIndex = 613
        Me.Label306.Text = "g:"
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label307.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label307.Location = New System.Drawing.Point(163, 124)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(21, 19)
        Me.Label307.TabIndex = 612
        Me.Label307.Text = "b:"
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label308.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label308.Location = New System.Drawing.Point(161, 101)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(23, 19)
        Me.Label308.TabIndex = 611
        Me.Label308.Text = "a:"
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label309.Location = New System.Drawing.Point(77, 148)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(18, 17)
        Me.Label309.TabIndex = 610
        Me.Label309.Text = "c:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(38, 104)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 17)
        Me.Label54.TabIndex = 614
        Me.Label54.Text = "[nm]"
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label310.Location = New System.Drawing.Point(76, 127)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(20, 17)
        Me.Label310.TabIndex = 609
        Me.Label310.Text = "b:"
        '
        'btn_load_phase
        '
        Me.btn_load_phase.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_load_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_phase.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_load_phase.Location = New System.Drawing.Point(8, 35)
        Me.btn_load_phase.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_load_phase.Name = "btn_load_phase"
        Me.btn_load_phase.Size = New System.Drawing.Size(63, 45)
        Me.btn_load_phase.TabIndex = 595
        Me.btn_load_phase.Text = "Load Phase"
        Me.btn_load_phase.UseVisualStyleBackColor = False
        '
        'Lbl_Options_Phases
        '
        Me.Lbl_Options_Phases.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Options_Phases.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Options_Phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Options_Phases.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Options_Phases.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Options_Phases.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Options_Phases.Name = "Lbl_Options_Phases"
        Me.Lbl_Options_Phases.Size = New System.Drawing.Size(309, 19)
        Me.Lbl_Options_Phases.TabIndex = 109
        Me.Lbl_Options_Phases.Text = "Material - Lattice Parametres"
        Me.Lbl_Options_Phases.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_Y_in_a
        '
        Me.RB_Y_in_a.AutoSize = True
        Me.RB_Y_in_a.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.RB_Y_in_a.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Y_in_a.Location = New System.Drawing.Point(90, 29)
        Me.RB_Y_in_a.Name = "RB_Y_in_a"
        Me.RB_Y_in_a.Size = New System.Drawing.Size(59, 21)
        Me.RB_Y_in_a.TabIndex = 596
        Me.RB_Y_in_a.Text = "Y // a"
        Me.RB_Y_in_a.UseVisualStyleBackColor = True
        '
        'RB_X_in_a
        '
        Me.RB_X_in_a.AutoSize = True
        Me.RB_X_in_a.Checked = True
        Me.RB_X_in_a.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.RB_X_in_a.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_X_in_a.Location = New System.Drawing.Point(25, 29)
        Me.RB_X_in_a.Name = "RB_X_in_a"
        Me.RB_X_in_a.Size = New System.Drawing.Size(59, 21)
        Me.RB_X_in_a.TabIndex = 596
        Me.RB_X_in_a.TabStop = True
        Me.RB_X_in_a.Text = "X // a"
        Me.RB_X_in_a.UseVisualStyleBackColor = True
        '
        'NUD_al
        '
        Me.NUD_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_al.DecimalPlaces = 2
        Me.NUD_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_al.Location = New System.Drawing.Point(59, 438)
        Me.NUD_al.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_al.Name = "NUD_al"
        Me.NUD_al.Size = New System.Drawing.Size(66, 20)
        Me.NUD_al.TabIndex = 13
        Me.NUD_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_al.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(9, 408)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 18)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "a (nm)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(134, 408)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 18)
        Me.Label17.TabIndex = 89
        Me.Label17.Text = "b"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(226, 408)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 18)
        Me.Label22.TabIndex = 97
        Me.Label22.Text = "c"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(18, 437)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 19)
        Me.Label28.TabIndex = 558
        Me.Label28.Text = "a (°)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(133, 437)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 19)
        Me.Label13.TabIndex = 559
        Me.Label13.Text = "b"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(226, 437)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 19)
        Me.Label2.TabIndex = 560
        Me.Label2.Text = "g"
        '
        'NUD_aa
        '
        Me.NUD_aa.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aa.DecimalPlaces = 3
        Me.NUD_aa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_aa.Location = New System.Drawing.Point(59, 407)
        Me.NUD_aa.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_aa.Name = "NUD_aa"
        Me.NUD_aa.Size = New System.Drawing.Size(66, 20)
        Me.NUD_aa.TabIndex = 10
        Me.NUD_aa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_aa.Value = New Decimal(New Integer() {321, 0, 0, 196608})
        '
        'NUD_bb
        '
        Me.NUD_bb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bb.DecimalPlaces = 3
        Me.NUD_bb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bb.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_bb.Location = New System.Drawing.Point(153, 407)
        Me.NUD_bb.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_bb.Name = "NUD_bb"
        Me.NUD_bb.Size = New System.Drawing.Size(66, 20)
        Me.NUD_bb.TabIndex = 11
        Me.NUD_bb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bb.Value = New Decimal(New Integer() {321, 0, 0, 196608})
        '
        'NUD_cc
        '
        Me.NUD_cc.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_cc.DecimalPlaces = 3
        Me.NUD_cc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_cc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_cc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_cc.Location = New System.Drawing.Point(244, 407)
        Me.NUD_cc.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_cc.Name = "NUD_cc"
        Me.NUD_cc.Size = New System.Drawing.Size(66, 20)
        Me.NUD_cc.TabIndex = 12
        Me.NUD_cc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_cc.Value = New Decimal(New Integer() {591, 0, 0, 196608})
        '
        'NUD_be
        '
        Me.NUD_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_be.DecimalPlaces = 2
        Me.NUD_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_be.Location = New System.Drawing.Point(153, 438)
        Me.NUD_be.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_be.Name = "NUD_be"
        Me.NUD_be.Size = New System.Drawing.Size(66, 20)
        Me.NUD_be.TabIndex = 14
        Me.NUD_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_be.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_ga
        '
        Me.NUD_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ga.DecimalPlaces = 2
        Me.NUD_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ga.Location = New System.Drawing.Point(244, 438)
        Me.NUD_ga.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_ga.Name = "NUD_ga"
        Me.NUD_ga.Size = New System.Drawing.Size(66, 20)
        Me.NUD_ga.TabIndex = 15
        Me.NUD_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ga.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'lbl_sym
        '
        Me.lbl_sym.AutoSize = True
        Me.lbl_sym.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_sym.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_sym.Location = New System.Drawing.Point(268, 386)
        Me.lbl_sym.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_sym.Name = "lbl_sym"
        Me.lbl_sym.Size = New System.Drawing.Size(12, 18)
        Me.lbl_sym.TabIndex = 561
        Me.lbl_sym.Text = "-"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(144, 386)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 18)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Crystal Symmetry:"
        '
        'NUD_step_Angle
        '
        Me.NUD_step_Angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_step_Angle.DecimalPlaces = 2
        Me.NUD_step_Angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_step_Angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_step_Angle.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_step_Angle.Location = New System.Drawing.Point(117, 285)
        Me.NUD_step_Angle.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_step_Angle.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_step_Angle.Name = "NUD_step_Angle"
        Me.NUD_step_Angle.Size = New System.Drawing.Size(79, 20)
        Me.NUD_step_Angle.TabIndex = 614
        Me.NUD_step_Angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_step_Angle.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(17, 286)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 18)
        Me.Label8.TabIndex = 615
        Me.Label8.Text = "Step Angle (°):"
        '
        'Calculer
        '
        Me.Calculer.BackColor = System.Drawing.Color.DodgerBlue
        Me.Calculer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Calculer.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calculer.ForeColor = System.Drawing.Color.GhostWhite
        Me.Calculer.Location = New System.Drawing.Point(20, 317)
        Me.Calculer.Margin = New System.Windows.Forms.Padding(2)
        Me.Calculer.Name = "Calculer"
        Me.Calculer.Size = New System.Drawing.Size(154, 27)
        Me.Calculer.TabIndex = 607
        Me.Calculer.Text = "Redraw"
        Me.Calculer.UseVisualStyleBackColor = False
        '
        'Panel_PF
        '
        Me.Panel_PF.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PF.Controls.Add(Me.Panel_2zones)
        Me.Panel_PF.Controls.Add(Me.btn_export_image)
        Me.Panel_PF.Controls.Add(Me.lbl_legend)
        Me.Panel_PF.Controls.Add(Me.lbl_instructions)
        Me.Panel_PF.Controls.Add(Me.btn_ref_PF)
        Me.Panel_PF.Controls.Add(Me.PB_FDP)
        Me.Panel_PF.Controls.Add(Me.Label39)
        Me.Panel_PF.Location = New System.Drawing.Point(6, 366)
        Me.Panel_PF.Name = "Panel_PF"
        Me.Panel_PF.Size = New System.Drawing.Size(550, 569)
        Me.Panel_PF.TabIndex = 616
        '
        'Panel_2zones
        '
        Me.Panel_2zones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_2zones.BackColor = System.Drawing.Color.SlateGray
        Me.Panel_2zones.Controls.Add(Me.Panel9)
        Me.Panel_2zones.Location = New System.Drawing.Point(6, 547)
        Me.Panel_2zones.Name = "Panel_2zones"
        Me.Panel_2zones.Size = New System.Drawing.Size(35, 16)
        Me.Panel_2zones.TabIndex = 622
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel9.Location = New System.Drawing.Point(0, 7)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(50, 2)
        Me.Panel9.TabIndex = 622
        '
        'btn_export_image
        '
        Me.btn_export_image.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_export_image.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_export_image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export_image.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_export_image.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_export_image.Location = New System.Drawing.Point(367, 532)
        Me.btn_export_image.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_export_image.Name = "btn_export_image"
        Me.btn_export_image.Size = New System.Drawing.Size(96, 30)
        Me.btn_export_image.TabIndex = 596
        Me.btn_export_image.Text = "Save Image"
        Me.btn_export_image.UseVisualStyleBackColor = False
        Me.btn_export_image.Visible = False
        '
        'lbl_legend
        '
        Me.lbl_legend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_legend.AutoSize = True
        Me.lbl_legend.BackColor = System.Drawing.Color.Transparent
        Me.lbl_legend.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_legend.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_legend.Location = New System.Drawing.Point(41, 547)
        Me.lbl_legend.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_legend.Name = "lbl_legend"
        Me.lbl_legend.Size = New System.Drawing.Size(190, 15)
        Me.lbl_legend.TabIndex = 619
        Me.lbl_legend.Text = "Two-beams condition orientations"
        Me.lbl_legend.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_instructions
        '
        Me.lbl_instructions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_instructions.AutoSize = True
        Me.lbl_instructions.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_instructions.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_instructions.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_instructions.Location = New System.Drawing.Point(90, -1)
        Me.lbl_instructions.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_instructions.Name = "lbl_instructions"
        Me.lbl_instructions.Size = New System.Drawing.Size(457, 17)
        Me.lbl_instructions.TabIndex = 619
        Me.lbl_instructions.Text = "--> Put the mouse on a plan in the pole figure to obtain its two-beam Conditions"
        Me.lbl_instructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_ref_PF
        '
        Me.btn_ref_PF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ref_PF.BackColor = System.Drawing.Color.Transparent
        Me.btn_ref_PF.BackgroundImage = My.Resources.Resources._0_XD_YH_ZB_BLEU
        Me.btn_ref_PF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ref_PF.FlatAppearance.BorderSize = 0
        Me.btn_ref_PF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ref_PF.Location = New System.Drawing.Point(478, 501)
        Me.btn_ref_PF.Name = "btn_ref_PF"
        Me.btn_ref_PF.Size = New System.Drawing.Size(50, 50)
        Me.btn_ref_PF.TabIndex = 1
        Me.btn_ref_PF.UseVisualStyleBackColor = False
        '
        'PB_FDP
        '
        Me.PB_FDP.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.PB_FDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PB_FDP.Location = New System.Drawing.Point(0, 19)
        Me.PB_FDP.Name = "PB_FDP"
        Me.PB_FDP.Size = New System.Drawing.Size(550, 550)
        Me.PB_FDP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_FDP.TabIndex = 520
        Me.PB_FDP.TabStop = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label39.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label39.Location = New System.Drawing.Point(0, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(550, 19)
        Me.Label39.TabIndex = 8
        Me.Label39.Text = "Pole Figure"
        '
        'NUD_U
        '
        Me.NUD_U.BackColor = System.Drawing.Color.Red
        Me.NUD_U.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_U.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_U.Location = New System.Drawing.Point(38, 29)
        Me.NUD_U.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_U.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_U.Name = "NUD_U"
        Me.NUD_U.Size = New System.Drawing.Size(45, 20)
        Me.NUD_U.TabIndex = 577
        Me.NUD_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_U.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(15, 30)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 17)
        Me.Label19.TabIndex = 573
        Me.Label19.Text = "u:"
        '
        'NUD_V
        '
        Me.NUD_V.BackColor = System.Drawing.Color.Red
        Me.NUD_V.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_V.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_V.Location = New System.Drawing.Point(109, 29)
        Me.NUD_V.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_V.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_V.Name = "NUD_V"
        Me.NUD_V.Size = New System.Drawing.Size(45, 20)
        Me.NUD_V.TabIndex = 578
        Me.NUD_V.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_V.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(87, 30)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(18, 17)
        Me.Label25.TabIndex = 574
        Me.Label25.Text = "v:"
        '
        'lbl_T
        '
        Me.lbl_T.AutoSize = True
        Me.lbl_T.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_T.ForeColor = System.Drawing.Color.Red
        Me.lbl_T.Location = New System.Drawing.Point(171, 30)
        Me.lbl_T.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_T.Name = "lbl_T"
        Me.lbl_T.Size = New System.Drawing.Size(12, 18)
        Me.lbl_T.TabIndex = 580
        Me.lbl_T.Text = "-"
        '
        'NUD_W
        '
        Me.NUD_W.BackColor = System.Drawing.Color.Red
        Me.NUD_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_W.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_W.Location = New System.Drawing.Point(218, 29)
        Me.NUD_W.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_W.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_W.Name = "NUD_W"
        Me.NUD_W.Size = New System.Drawing.Size(45, 20)
        Me.NUD_W.TabIndex = 579
        Me.NUD_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_W.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(158, 30)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 17)
        Me.Label27.TabIndex = 576
        Me.Label27.Text = "t:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(192, 30)
        Me.Label44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(21, 17)
        Me.Label44.TabIndex = 575
        Me.Label44.Text = "w:"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.ForeColor = System.Drawing.Color.GhostWhite
        Me.LinkLabel4.LinkColor = System.Drawing.Color.GhostWhite
        Me.LinkLabel4.Location = New System.Drawing.Point(1491, 8)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(150, 23)
        Me.LinkLabel4.TabIndex = 621
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "--> Related Publication"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabel4.UseMnemonic = False
        Me.LinkLabel4.VisitedLinkColor = System.Drawing.Color.GhostWhite
        '
        'Panel_Options_Pole_Figure
        '
        Me.Panel_Options_Pole_Figure.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options_Pole_Figure.Controls.Add(Me.CB_Show_Wulf)
        Me.Panel_Options_Pole_Figure.Controls.Add(Me.NUD_Text_size)
        Me.Panel_Options_Pole_Figure.Controls.Add(Me.NUD_zone_trans)
        Me.Panel_Options_Pole_Figure.Controls.Add(Me.Label18)
        Me.Panel_Options_Pole_Figure.Controls.Add(Me.Label14)
        Me.Panel_Options_Pole_Figure.Controls.Add(Me.Label_Options_Pole_Figure)
        Me.Panel_Options_Pole_Figure.Location = New System.Drawing.Point(6, 14)
        Me.Panel_Options_Pole_Figure.Name = "Panel_Options_Pole_Figure"
        Me.Panel_Options_Pole_Figure.Size = New System.Drawing.Size(363, 118)
        Me.Panel_Options_Pole_Figure.TabIndex = 617
        '
        'CB_Show_Wulf
        '
        Me.CB_Show_Wulf.AutoSize = True
        Me.CB_Show_Wulf.Checked = True
        Me.CB_Show_Wulf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Show_Wulf.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_Show_Wulf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Show_Wulf.Location = New System.Drawing.Point(113, 85)
        Me.CB_Show_Wulf.Name = "CB_Show_Wulf"
        Me.CB_Show_Wulf.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_Show_Wulf.Size = New System.Drawing.Size(83, 21)
        Me.CB_Show_Wulf.TabIndex = 351
        Me.CB_Show_Wulf.Text = "Plot Wulf"
        Me.CB_Show_Wulf.UseVisualStyleBackColor = True
        '
        'NUD_Text_size
        '
        Me.NUD_Text_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Text_size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Text_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Text_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Text_size.Location = New System.Drawing.Point(184, 58)
    End Sub
End Class

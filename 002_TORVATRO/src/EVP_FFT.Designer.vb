Partial Class EVP_FFT
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        '
        'CB_strain_33
        '
        Me.CB_strain_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_33.Location = New System.Drawing.Point(303, 85)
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
        Me.CB_strain_22.Location = New System.Drawing.Point(156, 59)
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
        Me.CB_strain_11.Location = New System.Drawing.Point(11, 33)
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
        Me.NUD_strain_31.Location = New System.Drawing.Point(348, 32)
        Me.NUD_strain_31.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_31.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_31.Name = "NUD_strain_31"
        Me.NUD_strain_31.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_31.TabIndex = 414
        Me.NUD_strain_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        'CB_imposed_loading
        '
        Me.CB_imposed_loading.AutoSize = True
        Me.CB_imposed_loading.Checked = True
        Me.CB_imposed_loading.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_imposed_loading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_imposed_loading.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_imposed_loading.Location = New System.Drawing.Point(9, 49)
        Me.CB_imposed_loading.Name = "CB_imposed_loading"
        Me.CB_imposed_loading.Size = New System.Drawing.Size(115, 19)
        Me.CB_imposed_loading.TabIndex = 494
        Me.CB_imposed_loading.Text = "Impose Loading"
        Me.CB_imposed_loading.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.CB_FDDM_onoff)
        Me.Panel7.Controls.Add(Me.Panel_FDDM)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.Panel13)
        Me.Panel7.Controls.Add(Me.Panel_FDM)
        Me.Panel7.Controls.Add(Me.CB_constitutive_onoff)
        Me.Panel7.Controls.Add(Me.CB_FDM_onoff)
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(354, 496)
        Me.Panel7.TabIndex = 525
        '
        'CB_FDDM_onoff
        '
        Me.CB_FDDM_onoff.AutoSize = True
        Me.CB_FDDM_onoff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_FDDM_onoff.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FDDM_onoff.Location = New System.Drawing.Point(4, 365)
        Me.CB_FDDM_onoff.Name = "CB_FDDM_onoff"
        Me.CB_FDDM_onoff.Size = New System.Drawing.Size(183, 19)
        Me.CB_FDDM_onoff.TabIndex = 507
        Me.CB_FDDM_onoff.Text = "Field Discliantion Mechanics"
        Me.CB_FDDM_onoff.UseVisualStyleBackColor = True
        '
        'Panel_FDDM
        '
        Me.Panel_FDDM.BackColor = System.Drawing.Color.Transparent
        Me.Panel_FDDM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_FDDM.Controls.Add(Me.Label35)
        Me.Panel_FDDM.Controls.Add(Me.CB_deWit)
        Me.Panel_FDDM.Enabled = False
        Me.Panel_FDDM.Location = New System.Drawing.Point(4, 389)
        Me.Panel_FDDM.Name = "Panel_FDDM"
        Me.Panel_FDDM.Size = New System.Drawing.Size(341, 64)
        Me.Panel_FDDM.TabIndex = 506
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
        Me.Label35.Size = New System.Drawing.Size(339, 19)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Field Disclination Mechanics"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_deWit
        '
        Me.CB_deWit.AutoSize = True
        Me.CB_deWit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_deWit.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_deWit.Location = New System.Drawing.Point(9, 31)
        Me.CB_deWit.Name = "CB_deWit"
        Me.CB_deWit.Size = New System.Drawing.Size(114, 19)
        Me.CB_deWit.TabIndex = 494
        Me.CB_deWit.Text = "Use Initial deWit"
        Me.CB_deWit.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(352, 39)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Simulation Parameters"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.CB_TimeStepForce)
        Me.Panel13.Controls.Add(Me.Label53)
        Me.Panel13.Controls.Add(Me.NUD_timestep_max)
        Me.Panel13.Controls.Add(Me.Label49)
        Me.Panel13.Controls.Add(Me.Label50)
        Me.Panel13.Controls.Add(Me.NUD_number_of_timesteps)
        Me.Panel13.Controls.Add(Me.Label51)
        Me.Panel13.Controls.Add(Me.NUD_timestep)
        Me.Panel13.Location = New System.Drawing.Point(5, 49)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(340, 146)
        Me.Panel13.TabIndex = 505
        '
        'CB_TimeStepForce
        '
        Me.CB_TimeStepForce.AutoSize = True
        Me.CB_TimeStepForce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TimeStepForce.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TimeStepForce.Location = New System.Drawing.Point(118, 58)
        Me.CB_TimeStepForce.Name = "CB_TimeStepForce"
        Me.CB_TimeStepForce.Size = New System.Drawing.Size(116, 19)
        Me.CB_TimeStepForce.TabIndex = 495
        Me.CB_TimeStepForce.Text = "Force Time Step"
        Me.CB_TimeStepForce.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label53.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(338, 19)
        Me.Label53.TabIndex = 42
        Me.Label53.Text = "Simulation Parameters"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_timestep_max
        '
        Me.NUD_timestep_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_timestep_max.DecimalPlaces = 2
        Me.NUD_timestep_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_timestep_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_timestep_max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_timestep_max.Location = New System.Drawing.Point(152, 111)
        Me.NUD_timestep_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_timestep_max.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_timestep_max.Name = "NUD_timestep_max"
        Me.NUD_timestep_max.Size = New System.Drawing.Size(82, 20)
        Me.NUD_timestep_max.TabIndex = 242
        Me.NUD_timestep_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_timestep_max.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(20, 31)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(125, 15)
        Me.Label49.TabIndex = 410
        Me.Label49.Text = "Number of timesteps"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(65, 85)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(80, 15)
        Me.Label50.TabIndex = 410
        Me.Label50.Text = "timesteps [s]"
        '
        'NUD_number_of_timesteps
        '
        Me.NUD_number_of_timesteps.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_number_of_timesteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_number_of_timesteps.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_number_of_timesteps.Location = New System.Drawing.Point(152, 30)
        Me.NUD_number_of_timesteps.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_number_of_timesteps.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_number_of_timesteps.Name = "NUD_number_of_timesteps"
        Me.NUD_number_of_timesteps.Size = New System.Drawing.Size(82, 20)
        Me.NUD_number_of_timesteps.TabIndex = 242
        Me.NUD_number_of_timesteps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_number_of_timesteps.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(15, 114)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(130, 15)
        Me.Label51.TabIndex = 410
        Me.Label51.Text = "max timestep allowed"
        '
        'NUD_timestep
        '
        Me.NUD_timestep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_timestep.DecimalPlaces = 2
        Me.NUD_timestep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_timestep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_timestep.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_timestep.Location = New System.Drawing.Point(152, 84)
        Me.NUD_timestep.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_timestep.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_timestep.Name = "NUD_timestep"
        Me.NUD_timestep.Size = New System.Drawing.Size(82, 20)
        Me.NUD_timestep.TabIndex = 242
        Me.NUD_timestep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_timestep.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel_FDM
        '
        Me.Panel_FDM.BackColor = System.Drawing.Color.Transparent
        Me.Panel_FDM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_FDM.Controls.Add(Me.NUD_epsMachine)
        Me.Panel_FDM.Controls.Add(Me.Label33)
        Me.Panel_FDM.Controls.Add(Me.CB_CurlLp)
        Me.Panel_FDM.Controls.Add(Me.CB_Transport)
        Me.Panel_FDM.Controls.Add(Me.Label56)
        Me.Panel_FDM.Controls.Add(Me.CB_GND_evpfft)
        Me.Panel_FDM.Location = New System.Drawing.Point(4, 231)
        Me.Panel_FDM.Name = "Panel_FDM"
        Me.Panel_FDM.Size = New System.Drawing.Size(341, 128)
        Me.Panel_FDM.TabIndex = 503
        '
        'NUD_epsMachine
        '
        Me.NUD_epsMachine.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_epsMachine.DecimalPlaces = 5
        Me.NUD_epsMachine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_epsMachine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_epsMachine.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_epsMachine.Location = New System.Drawing.Point(127, 96)
        Me.NUD_epsMachine.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_epsMachine.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_epsMachine.Name = "NUD_epsMachine"
        Me.NUD_epsMachine.Size = New System.Drawing.Size(94, 20)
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
        Me.Label33.Location = New System.Drawing.Point(25, 97)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(96, 15)
        Me.Label33.TabIndex = 497
        Me.Label33.Text = "Epsilon Machine"
        '
        'CB_CurlLp
        '
        Me.CB_CurlLp.AutoSize = True
        Me.CB_CurlLp.Checked = True
        Me.CB_CurlLp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CurlLp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CurlLp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CurlLp.Location = New System.Drawing.Point(9, 49)
        Me.CB_CurlLp.Name = "CB_CurlLp"
        Me.CB_CurlLp.Size = New System.Drawing.Size(113, 19)
        Me.CB_CurlLp.TabIndex = 495
        Me.CB_CurlLp.Text = "Alpha =-curl(Lp)"
        Me.CB_CurlLp.UseVisualStyleBackColor = True
        '
        'CB_Transport
        '
        Me.CB_Transport.AutoSize = True
        Me.CB_Transport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Transport.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Transport.Location = New System.Drawing.Point(9, 73)
        Me.CB_Transport.Name = "CB_Transport"
        Me.CB_Transport.Size = New System.Drawing.Size(142, 19)
        Me.CB_Transport.TabIndex = 495
        Me.CB_Transport.Text = "Dislocation Transport"
        Me.CB_Transport.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label56.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label56.Location = New System.Drawing.Point(0, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(339, 19)
        Me.Label56.TabIndex = 42
        Me.Label56.Text = "Field Dislocation Mechanics"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_GND_evpfft
        '
        Me.CB_GND_evpfft.AutoSize = True
        Me.CB_GND_evpfft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_evpfft.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_evpfft.Location = New System.Drawing.Point(9, 25)
        Me.CB_GND_evpfft.Name = "CB_GND_evpfft"
        Me.CB_GND_evpfft.Size = New System.Drawing.Size(198, 19)
        Me.CB_GND_evpfft.TabIndex = 494
        Me.CB_GND_evpfft.Text = "Use initial EBSD GND densities"
        Me.CB_GND_evpfft.UseVisualStyleBackColor = True
        '
        'CB_constitutive_onoff
        '
        Me.CB_constitutive_onoff.AutoSize = True
        Me.CB_constitutive_onoff.Checked = True
        Me.CB_constitutive_onoff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_constitutive_onoff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_constitutive_onoff.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_constitutive_onoff.Location = New System.Drawing.Point(4, 459)
        Me.CB_constitutive_onoff.Name = "CB_constitutive_onoff"
        Me.CB_constitutive_onoff.Size = New System.Drawing.Size(327, 19)
        Me.CB_constitutive_onoff.TabIndex = 502
        Me.CB_constitutive_onoff.Text = "Run a CP consitutive law for Crystal Plasticity modelling "
        Me.CB_constitutive_onoff.UseVisualStyleBackColor = True
        '
        'CB_FDM_onoff
        '
        Me.CB_FDM_onoff.AutoSize = True
        Me.CB_FDM_onoff.Checked = True
        Me.CB_FDM_onoff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_FDM_onoff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_FDM_onoff.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FDM_onoff.Location = New System.Drawing.Point(4, 208)
        Me.CB_FDM_onoff.Name = "CB_FDM_onoff"
        Me.CB_FDM_onoff.Size = New System.Drawing.Size(180, 19)
        Me.CB_FDM_onoff.TabIndex = 501
        Me.CB_FDM_onoff.Text = "Field Dislocation Mechanics"
        Me.CB_FDM_onoff.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Panel22)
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
        Me.Panel10.Size = New System.Drawing.Size(841, 626)
        Me.Panel10.TabIndex = 526
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Panel20)
        Me.Panel22.Controls.Add(Me.Label20)
        Me.Panel22.Controls.Add(Me.Combo_Hardenning)
        Me.Panel22.Controls.Add(Me.CB_Use_Hardenning)
        Me.Panel22.Location = New System.Drawing.Point(291, 428)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(541, 151)
        Me.Panel22.TabIndex = 510
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.Label17)
        Me.Panel20.Controls.Add(Me.Label16)
        Me.Panel20.Controls.Add(Me.TB_Kocks_C1)
        Me.Panel20.Controls.Add(Me.TB_Kocks_tau0)
        Me.Panel20.Controls.Add(Me.TB_Kocks_alpha)
        Me.Panel20.Controls.Add(Me.TB_Kocks_gammadot)
        Me.Panel20.Controls.Add(Me.TB_Kocks_C2)
        Me.Panel20.Controls.Add(Me.TB_Kocks_rho)
        Me.Panel20.Controls.Add(Me.TB_Kocks_n)
        Me.Panel20.Controls.Add(Me.TB_Kocks_b)
        Me.Panel20.Controls.Add(Me.TB_Kocks_mu)
        Me.Panel20.Controls.Add(Me.Label15)
        Me.Panel20.Controls.Add(Me.Label12)
        Me.Panel20.Controls.Add(Me.Label10)
        Me.Panel20.Controls.Add(Me.Label18)
        Me.Panel20.Controls.Add(Me.Label14)
        Me.Panel20.Controls.Add(Me.Label13)
        Me.Panel20.Controls.Add(Me.Label8)
        Me.Panel20.Location = New System.Drawing.Point(21, 60)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(498, 81)
        Me.Panel20.TabIndex = 515
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(231, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 13)
        Me.Label17.TabIndex = 490
        Me.Label17.Text = "C2"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(71, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 13)
        Me.Label16.TabIndex = 490
        Me.Label16.Text = "C1"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Kocks_C1
        '
        Me.TB_Kocks_C1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_C1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_C1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_C1.Location = New System.Drawing.Point(95, 57)
        Me.TB_Kocks_C1.Name = "TB_Kocks_C1"
        Me.TB_Kocks_C1.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_C1.TabIndex = 454
        Me.TB_Kocks_C1.Text = "1e16"
        Me.TB_Kocks_C1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_tau0
        '
        Me.TB_Kocks_tau0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_tau0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_tau0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_tau0.Location = New System.Drawing.Point(256, 33)
        Me.TB_Kocks_tau0.Name = "TB_Kocks_tau0"
        Me.TB_Kocks_tau0.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_tau0.TabIndex = 458
        Me.TB_Kocks_tau0.Text = "5"
        Me.TB_Kocks_tau0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_alpha
        '
        Me.TB_Kocks_alpha.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_alpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_alpha.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_alpha.Location = New System.Drawing.Point(95, 9)
        Me.TB_Kocks_alpha.Name = "TB_Kocks_alpha"
        Me.TB_Kocks_alpha.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_alpha.TabIndex = 450
        Me.TB_Kocks_alpha.Text = "0.3"
        Me.TB_Kocks_alpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_gammadot
        '
        Me.TB_Kocks_gammadot.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_gammadot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_gammadot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_gammadot.Location = New System.Drawing.Point(95, 33)
        Me.TB_Kocks_gammadot.Name = "TB_Kocks_gammadot"
        Me.TB_Kocks_gammadot.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_gammadot.TabIndex = 451
        Me.TB_Kocks_gammadot.Text = "1e-8"
        Me.TB_Kocks_gammadot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_C2
        '
        Me.TB_Kocks_C2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_C2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_C2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_C2.Location = New System.Drawing.Point(256, 57)
        Me.TB_Kocks_C2.Name = "TB_Kocks_C2"
        Me.TB_Kocks_C2.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_C2.TabIndex = 453
        Me.TB_Kocks_C2.Text = "1e2"
        Me.TB_Kocks_C2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_rho
        '
        Me.TB_Kocks_rho.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_rho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_rho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_rho.Location = New System.Drawing.Point(402, 57)
        Me.TB_Kocks_rho.Name = "TB_Kocks_rho"
        Me.TB_Kocks_rho.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_rho.TabIndex = 456
        Me.TB_Kocks_rho.Text = "1e12"
        Me.TB_Kocks_rho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_n
        '
        Me.TB_Kocks_n.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_n.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_n.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_n.Location = New System.Drawing.Point(402, 33)
        Me.TB_Kocks_n.Name = "TB_Kocks_n"
        Me.TB_Kocks_n.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_n.TabIndex = 452
        Me.TB_Kocks_n.Text = "20"
        Me.TB_Kocks_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_b
        '
        Me.TB_Kocks_b.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_b.Location = New System.Drawing.Point(402, 9)
        Me.TB_Kocks_b.Name = "TB_Kocks_b"
        Me.TB_Kocks_b.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_b.TabIndex = 455
        Me.TB_Kocks_b.Text = "0.4e-9"
        Me.TB_Kocks_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Kocks_mu
        '
        Me.TB_Kocks_mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Kocks_mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Kocks_mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Kocks_mu.Location = New System.Drawing.Point(256, 9)
        Me.TB_Kocks_mu.Name = "TB_Kocks_mu"
        Me.TB_Kocks_mu.Size = New System.Drawing.Size(85, 20)
        Me.TB_Kocks_mu.TabIndex = 457
        Me.TB_Kocks_mu.Text = "20e3"
        Me.TB_Kocks_mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(384, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 489
        Me.Label15.Text = "n"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(367, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 489
        Me.Label12.Text = "b [m]"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(200, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 489
        Me.Label10.Text = "mu [Mpa]"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(344, 57)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 13)
        Me.Label18.TabIndex = 489
        Me.Label18.Text = "Rho [m-2]"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(188, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 489
        Me.Label14.Text = "Tau0 [MPa]"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(6, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 13)
        Me.Label13.TabIndex = 489
        Me.Label13.Text = "gamma_dot [s-1]"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(58, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 489
        Me.Label8.Text = "alpha"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label20.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(539, 19)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Plasticity"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Hardenning
        '
        Me.Combo_Hardenning.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_Hardenning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_Hardenning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Combo_Hardenning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_Hardenning.FormattingEnabled = True
        Me.Combo_Hardenning.Items.AddRange(New Object() {"KOCKS"})
        Me.Combo_Hardenning.Location = New System.Drawing.Point(141, 31)
        Me.Combo_Hardenning.Name = "Combo_Hardenning"
        Me.Combo_Hardenning.Size = New System.Drawing.Size(225, 21)
        Me.Combo_Hardenning.TabIndex = 514
        '
        'CB_Use_Hardenning
        '
        Me.CB_Use_Hardenning.AutoSize = True
        Me.CB_Use_Hardenning.Checked = True
        Me.CB_Use_Hardenning.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Use_Hardenning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Use_Hardenning.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Use_Hardenning.Location = New System.Drawing.Point(13, 31)
        Me.CB_Use_Hardenning.Name = "CB_Use_Hardenning"
        Me.CB_Use_Hardenning.Size = New System.Drawing.Size(122, 19)
        Me.CB_Use_Hardenning.TabIndex = 513
        Me.CB_Use_Hardenning.Text = "Hardening model"
        Me.CB_Use_Hardenning.UseVisualStyleBackColor = True
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.Label21)
        Me.Panel21.Controls.Add(Me.Combo_crystal_structure)
        Me.Panel21.Controls.Add(Me.Label6)
        Me.Panel21.Location = New System.Drawing.Point(291, 51)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(539, 69)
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
        Me.Label21.Size = New System.Drawing.Size(537, 19)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Structure"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_crystal_structure
        '
        Me.Combo_crystal_structure.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_crystal_structure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_crystal_structure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_crystal_structure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_crystal_structure.FormattingEnabled = True
        Me.Combo_crystal_structure.Items.AddRange(New Object() {"FCC", "BCC", "HCP", "OLIVINE"})
        Me.Combo_crystal_structure.Location = New System.Drawing.Point(117, 32)
        Me.Combo_crystal_structure.Name = "Combo_crystal_structure"
        Me.Combo_crystal_structure.Size = New System.Drawing.Size(245, 21)
        Me.Combo_crystal_structure.TabIndex = 508
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(14, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 15)
        Me.Label6.TabIndex = 509
        Me.Label6.Text = "Crystal Structure"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(839, 39)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Materials Parameters"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label26)
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Controls.Add(Me.btn_refresh)
        Me.Panel12.Controls.Add(Me.btn_edit)
        Me.Panel12.Controls.Add(Me.CB_Material)
        Me.Panel12.Controls.Add(Me.Panel16)
        Me.Panel12.Controls.Add(Me.Label52)
        Me.Panel12.Location = New System.Drawing.Point(291, 129)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(540, 293)
        Me.Panel12.TabIndex = 499
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(377, 57)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 15)
        Me.Label26.TabIndex = 514
        Me.Label26.Text = "Open Directory"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(10, 61)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(347, 36)
        Me.Label25.TabIndex = 513
        Me.Label25.Text = "To add a material, copy an existing material (*.xml ) file located in the ""mater" &
    "ials"" folder in the install directory of TORVATRO."
        '
        'btn_refresh
        '
        Me.btn_refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh.FlatAppearance.BorderSize = 0
        Me.btn_refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_refresh.Location = New System.Drawing.Point(262, 31)
        Me.btn_refresh.Name = "btn_refresh"
        Me.btn_refresh.Size = New System.Drawing.Size(88, 22)
        Me.btn_refresh.TabIndex = 512
        Me.btn_refresh.Text = "Refresh List"
        Me.btn_refresh.UseVisualStyleBackColor = False
        '
        'btn_edit
        '
        Me.btn_edit.BackColor = System.Drawing.Color.Transparent
        Me.btn_edit.BackgroundImage = My.Resources.Resources.folder_plus_bleu
        Me.btn_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_edit.FlatAppearance.BorderSize = 0
        Me.btn_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_edit.ForeColor = System.Drawing.Color.White
        Me.btn_edit.Location = New System.Drawing.Point(471, 31)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(60, 60)
        Me.btn_edit.TabIndex = 511
        Me.btn_edit.UseVisualStyleBackColor = False
        '
        'CB_Material
        '
        Me.CB_Material.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Material.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Material.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Material.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Material.FormattingEnabled = True
        Me.CB_Material.Location = New System.Drawing.Point(11, 31)
        Me.CB_Material.Name = "CB_Material"
        Me.CB_Material.Size = New System.Drawing.Size(245, 21)
        Me.CB_Material.TabIndex = 508
        Me.CB_Material.Text = "Materials"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Label55)
        Me.Panel16.Controls.Add(Me.Label57)
        Me.Panel16.Controls.Add(Me.Label59)
        Me.Panel16.Controls.Add(Me.Label60)
        Me.Panel16.Controls.Add(Me.Label61)
        Me.Panel16.Controls.Add(Me.Label62)
        Me.Panel16.Controls.Add(Me.Label63)
        Me.Panel16.Controls.Add(Me.Label64)
        Me.Panel16.Controls.Add(Me.Label65)
        Me.Panel16.Controls.Add(Me.Label66)
        Me.Panel16.Controls.Add(Me.Label67)
        Me.Panel16.Controls.Add(Me.Label68)
        Me.Panel16.Controls.Add(Me.Label69)
        Me.Panel16.Controls.Add(Me.TB_vel13)
        Me.Panel16.Controls.Add(Me.TB_vel01)
        Me.Panel16.Controls.Add(Me.TB_vel21)
        Me.Panel16.Controls.Add(Me.TB_vel02)
        Me.Panel16.Controls.Add(Me.TB_vel20)
        Me.Panel16.Controls.Add(Me.TB_vel12)
        Me.Panel16.Controls.Add(Me.TB_vel22)
        Me.Panel16.Controls.Add(Me.TB_vel10)
        Me.Panel16.Controls.Add(Me.TB_vel00)
        Me.Panel16.Controls.Add(Me.TB_vel11)
        Me.Panel16.Controls.Add(Me.TB_vel03)
        Me.Panel16.Controls.Add(Me.TB_vel23)
        Me.Panel16.Controls.Add(Me.TB_vel31)
        Me.Panel16.Controls.Add(Me.TB_vel30)
        Me.Panel16.Controls.Add(Me.TB_vel32)
        Me.Panel16.Controls.Add(Me.TB_vel33)
        Me.Panel16.Controls.Add(Me.TB_vel04)
        Me.Panel16.Controls.Add(Me.TB_vel14)
        Me.Panel16.Controls.Add(Me.TB_vel24)
        Me.Panel16.Controls.Add(Me.TB_vel34)
        Me.Panel16.Controls.Add(Me.TB_vel05)
        Me.Panel16.Controls.Add(Me.TB_vel15)
        Me.Panel16.Controls.Add(Me.TB_vel25)
        Me.Panel16.Controls.Add(Me.TB_vel35)
        Me.Panel16.Controls.Add(Me.TB_vel41)
        Me.Panel16.Controls.Add(Me.TB_vel40)
        Me.Panel16.Controls.Add(Me.TB_vel42)
        Me.Panel16.Controls.Add(Me.TB_vel43)
        Me.Panel16.Controls.Add(Me.TB_vel44)
        Me.Panel16.Controls.Add(Me.TB_vel45)
        Me.Panel16.Controls.Add(Me.TB_vel51)
        Me.Panel16.Controls.Add(Me.TB_vel50)
        Me.Panel16.Controls.Add(Me.TB_vel52)
        Me.Panel16.Controls.Add(Me.TB_vel53)
        Me.Panel16.Controls.Add(Me.TB_vel54)
        Me.Panel16.Controls.Add(Me.TB_vel55)
        Me.Panel16.Location = New System.Drawing.Point(9, 108)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(368, 174)
        Me.Panel16.TabIndex = 501
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(316, 155)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(19, 13)
        Me.Label55.TabIndex = 498
        Me.Label55.Text = "12"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(263, 155)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(19, 13)
        Me.Label57.TabIndex = 497
        Me.Label57.Text = "31"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(210, 155)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(19, 13)
        Me.Label59.TabIndex = 496
        Me.Label59.Text = "23"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(157, 155)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(19, 13)
        Me.Label60.TabIndex = 495
        Me.Label60.Text = "33"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(104, 155)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(19, 13)
        Me.Label61.TabIndex = 494
        Me.Label61.Text = "22"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(50, 155)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(19, 13)
        Me.Label62.TabIndex = 493
        Me.Label62.Text = "11"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(11, 135)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(19, 13)
        Me.Label63.TabIndex = 492
        Me.Label63.Text = "12"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(11, 114)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(19, 13)
        Me.Label64.TabIndex = 491
        Me.Label64.Text = "31"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(11, 93)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(19, 13)
        Me.Label65.TabIndex = 490
        Me.Label65.Text = "23"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(11, 72)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(19, 13)
        Me.Label66.TabIndex = 489
        Me.Label66.Text = "33"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(11, 51)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(19, 13)
        Me.Label67.TabIndex = 488
        Me.Label67.Text = "22"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(11, 30)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(19, 13)
        Me.Label68.TabIndex = 487
        Me.Label68.Text = "11"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(6, 5)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(219, 15)
        Me.Label69.TabIndex = 486
        '
    End Sub
End Class

Partial Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FDDM_EVPFFT))
        '
        'CB_initial_stress
        '
        Me.CB_initial_stress.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_initial_stress.Location = New System.Drawing.Point(3, 282)
        Me.CB_initial_stress.Name = "CB_initial_stress"
        Me.CB_initial_stress.Size = New System.Drawing.Size(200, 19)
        Me.CB_initial_stress.TabIndex = 496
        Me.CB_initial_stress.Text = "Impose initial grain stress states"
        Me.CB_initial_stress.UseVisualStyleBackColor = True
        '
        'Combo_crystal_structure
        '
        Me.Combo_crystal_structure.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_crystal_structure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_crystal_structure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_crystal_structure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_crystal_structure.FormattingEnabled = True
        Me.Combo_crystal_structure.Items.AddRange(New Object() {"FCC", "BCC", "HCP", "OLIVINE"})
        Me.Combo_crystal_structure.Location = New System.Drawing.Point(516, 140)
        Me.Combo_crystal_structure.Name = "Combo_crystal_structure"
        Me.Combo_crystal_structure.Size = New System.Drawing.Size(245, 21)
        Me.Combo_crystal_structure.TabIndex = 508
        '
        'NUD_timestep
        '
        Me.NUD_timestep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_timestep.DecimalPlaces = 2
        Me.NUD_timestep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_timestep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_timestep.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_timestep.Location = New System.Drawing.Point(500, 273)
        Me.NUD_timestep.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_timestep.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_timestep.Name = "NUD_timestep"
        Me.NUD_timestep.Size = New System.Drawing.Size(82, 20)
        Me.NUD_timestep.TabIndex = 242
        Me.NUD_timestep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_timestep.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Enabled = False
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(461, 180)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 15)
        Me.Label43.TabIndex = 93
        Me.Label43.Text = "h, k, l"
        Me.Label43.Visible = False
        '
        'btn_edit
        '
        Me.btn_edit.BackColor = System.Drawing.Color.Transparent
        Me.btn_edit.BackgroundImage = My.Resources.Resources.folder_plus_bleu
        Me.btn_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_edit.FlatAppearance.BorderSize = 0
        Me.btn_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_edit.ForeColor = System.Drawing.Color.White
        Me.btn_edit.Location = New System.Drawing.Point(805, 36)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(50, 50)
        Me.btn_edit.TabIndex = 511
        Me.btn_edit.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Enabled = False
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label48.Location = New System.Drawing.Point(452, 205)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 15)
        Me.Label48.TabIndex = 93
        Me.Label48.Text = "u, v, w"
        Me.Label48.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(430, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(246, 50)
        Me.Label25.TabIndex = 513
        Me.Label25.Text = "To add a material, copy an existing material (*.xml ) file located in the ""mater" &
    "ials"" folder in the install directory of TORVATRO."
        '
        'NUD_amountshear
        '
        Me.NUD_amountshear.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_amountshear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_amountshear.DecimalPlaces = 1
        Me.NUD_amountshear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_amountshear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_amountshear.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_amountshear.Location = New System.Drawing.Point(627, 97)
        Me.NUD_amountshear.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_amountshear.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_amountshear.Name = "NUD_amountshear"
        Me.NUD_amountshear.Size = New System.Drawing.Size(64, 20)
        Me.NUD_amountshear.TabIndex = 238
        Me.NUD_amountshear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_amountshear.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_twinning
        '
        Me.CB_twinning.AutoSize = True
        Me.CB_twinning.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_twinning.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_twinning.Location = New System.Drawing.Point(460, 98)
        Me.CB_twinning.Name = "CB_twinning"
        Me.CB_twinning.Size = New System.Drawing.Size(165, 19)
        Me.CB_twinning.TabIndex = 345
        Me.CB_twinning.Text = "Twining amount of shear:"
        Me.CB_twinning.UseVisualStyleBackColor = True
        '
        'TB_Mw
        '
        Me.TB_Mw.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mw.Enabled = False
        Me.TB_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw.Location = New System.Drawing.Point(628, 203)
        Me.TB_Mw.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mw.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mw.Name = "TB_Mw"
        Me.TB_Mw.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mw.TabIndex = 243
        Me.TB_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mw.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(413, 274)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(80, 15)
        Me.Label50.TabIndex = 410
        Me.Label50.Text = "timesteps [s]"
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Panel20)
        Me.Panel22.Controls.Add(Me.Label20)
        Me.Panel22.Controls.Add(Me.Combo_Hardenning)
        Me.Panel22.Controls.Add(Me.CB_Use_Hardenning)
        Me.Panel22.Location = New System.Drawing.Point(258, 341)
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
        'CB_imposed_loading
        '
        Me.CB_imposed_loading.AutoSize = True
        Me.CB_imposed_loading.Checked = True
        Me.CB_imposed_loading.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_imposed_loading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_imposed_loading.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_imposed_loading.Location = New System.Drawing.Point(604, 276)
        Me.CB_imposed_loading.Name = "CB_imposed_loading"
        Me.CB_imposed_loading.Size = New System.Drawing.Size(115, 19)
        Me.CB_imposed_loading.TabIndex = 494
        Me.CB_imposed_loading.Text = "Impose Loading"
        Me.CB_imposed_loading.UseVisualStyleBackColor = True
        '
        'CB_TimeStepForce
        '
        Me.CB_TimeStepForce.AutoSize = True
        Me.CB_TimeStepForce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TimeStepForce.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TimeStepForce.Location = New System.Drawing.Point(604, 301)
        Me.CB_TimeStepForce.Name = "CB_TimeStepForce"
        Me.CB_TimeStepForce.Size = New System.Drawing.Size(116, 19)
        Me.CB_TimeStepForce.TabIndex = 495
        Me.CB_TimeStepForce.Text = "Force Time Step"
        Me.CB_TimeStepForce.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(363, 304)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(130, 15)
        Me.Label51.TabIndex = 410
        Me.Label51.Text = "max timestep allowed"
        '
        'TB_Ml
        '
        Me.TB_Ml.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Ml.Enabled = False
        Me.TB_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml.Location = New System.Drawing.Point(628, 180)
        Me.TB_Ml.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Ml.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_Ml.Size = New System.Drawing.Size(60, 20)
        Me.TB_Ml.TabIndex = 244
        Me.TB_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Ml.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Ml.Visible = False
        '
        'TB_Mk
        '
        Me.TB_Mk.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mk.Enabled = False
        Me.TB_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk.Location = New System.Drawing.Point(564, 179)
        Me.TB_Mk.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mk.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mk.Name = "TB_Mk"
        Me.TB_Mk.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mk.TabIndex = 241
        Me.TB_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mk.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mk.Visible = False
        '
        'TB_Mv
        '
        Me.TB_Mv.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mv.Enabled = False
        Me.TB_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv.Location = New System.Drawing.Point(564, 203)
        Me.TB_Mv.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mv.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_Mv.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mv.TabIndex = 240
        Me.TB_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mv.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.TB_Mv.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(413, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 15)
        Me.Label6.TabIndex = 509
        Me.Label6.Text = "Crystal Structure"
        '
        'TB_Mu
        '
        Me.TB_Mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mu.Enabled = False
        Me.TB_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu.Location = New System.Drawing.Point(500, 203)
        Me.TB_Mu.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mu.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mu.Name = "TB_Mu"
        Me.TB_Mu.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mu.TabIndex = 245
        Me.TB_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mu.Visible = False
        '
        'TB_Mh
        '
        Me.TB_Mh.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mh.Enabled = False
        Me.TB_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh.Location = New System.Drawing.Point(500, 180)
        Me.TB_Mh.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mh.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mh.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mh.TabIndex = 242
        Me.TB_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mh.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mh.Visible = False
        '
        'NUD_timestep_max
        '
        Me.NUD_timestep_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_timestep_max.DecimalPlaces = 2
        Me.NUD_timestep_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_timestep_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_timestep_max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_timestep_max.Location = New System.Drawing.Point(500, 301)
        Me.NUD_timestep_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_timestep_max.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_timestep_max.Name = "NUD_timestep_max"
        Me.NUD_timestep_max.Size = New System.Drawing.Size(82, 20)
        Me.NUD_timestep_max.TabIndex = 242
        Me.NUD_timestep_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_timestep_max.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_FDM_EVPFFT)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel78)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(7, 73)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(992, 671)
        Me.Panel_TabControl_EBSD.TabIndex = 562
        '
        'Panel81
        '
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(910, 6)
        Me.Panel81.TabIndex = 548
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Simulation)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Materials)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Results)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Run)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_help)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 670)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_Simulation
        '
        Me.Btn_menu_Simulation.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Simulation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Simulation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Simulation.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Simulation.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Simulation.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Simulation.Name = "Btn_menu_Simulation"
        Me.Btn_menu_Simulation.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_Simulation.TabIndex = 0
        Me.Btn_menu_Simulation.Text = "Simulation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Loading Parameters"
        Me.Btn_menu_Simulation.UseVisualStyleBackColor = True
        '
        'Btn_menu_Materials
        '
        Me.Btn_menu_Materials.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Materials.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Materials.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Materials.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Materials.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Materials.Location = New System.Drawing.Point(3, 134)
        Me.Btn_menu_Materials.Name = "Btn_menu_Materials"
        Me.Btn_menu_Materials.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_Materials.TabIndex = 1
        Me.Btn_menu_Materials.Text = "Materials Definition: Elasticity and Plasticity"
        Me.Btn_menu_Materials.UseVisualStyleBackColor = True
        '
        'Btn_menu_Results
        '
        Me.Btn_menu_Results.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Results.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Results.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Results.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Results.Location = New System.Drawing.Point(3, 265)
        Me.Btn_menu_Results.Name = "Btn_menu_Results"
        Me.Btn_menu_Results.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_Results.TabIndex = 2
        Me.Btn_menu_Results.Text = "Results" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Me.Btn_menu_Results.UseVisualStyleBackColor = True
        '
        'Btn_menu_Run
        '
        Me.Btn_menu_Run.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Run.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Run.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Run.Location = New System.Drawing.Point(3, 396)
        Me.Btn_menu_Run.Name = "Btn_menu_Run"
        Me.Btn_menu_Run.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_Run.TabIndex = 3
        Me.Btn_menu_Run.Text = "Run" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Simulation"
        Me.Btn_menu_Run.UseVisualStyleBackColor = True
        '
        'Btn_menu_help
        '
        Me.Btn_menu_help.FlatAppearance.BorderSize = 0
        Me.Btn_menu_help.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_help.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_help.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_help.Location = New System.Drawing.Point(3, 527)
        Me.Btn_menu_help.Name = "Btn_menu_help"
        Me.Btn_menu_help.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_help.TabIndex = 4
        Me.Btn_menu_help.Text = "Help and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "References"
        Me.Btn_menu_help.UseVisualStyleBackColor = True
        '
        'Tab_Control_FDM_EVPFFT
        '
        Me.Tab_Control_FDM_EVPFFT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Simulations)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Materials)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Result)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Run)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Help)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Poubelle)
        Me.Tab_Control_FDM_EVPFFT.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_FDM_EVPFFT.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_FDM_EVPFFT.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_FDM_EVPFFT.Name = "Tab_Control_FDM_EVPFFT"
        Me.Tab_Control_FDM_EVPFFT.SelectedIndex = 0
        Me.Tab_Control_FDM_EVPFFT.Size = New System.Drawing.Size(882, 677)
        Me.Tab_Control_FDM_EVPFFT.TabIndex = 545
        '
        'TAB_Simulations
        '
        Me.TAB_Simulations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Simulations.Controls.Add(Me.Panel15)
        Me.TAB_Simulations.Controls.Add(Me.Panel17)
        Me.TAB_Simulations.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Simulations.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Simulations.Name = "TAB_Simulations"
        Me.TAB_Simulations.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Simulations.TabIndex = 0
        Me.TAB_Simulations.Text = "Simulations"
        '
        'TAB_Materials
        '
        Me.TAB_Materials.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Materials.Controls.Add(Me.Panel10)
        Me.TAB_Materials.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Materials.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Materials.Name = "TAB_Materials"
        Me.TAB_Materials.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Materials.TabIndex = 1
        Me.TAB_Materials.Text = "Materials"
        '
        'TAB_Result
        '
        Me.TAB_Result.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Result.Controls.Add(Me.Panel14)
        Me.TAB_Result.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Result.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Result.Name = "TAB_Result"
        Me.TAB_Result.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Result.TabIndex = 2
        Me.TAB_Result.Text = "Results"
        '
        'TAB_Run
        '
        Me.TAB_Run.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Run.Controls.Add(Me.Panel19)
        Me.TAB_Run.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Run.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Run.Name = "TAB_Run"
        Me.TAB_Run.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Run.TabIndex = 3
        Me.TAB_Run.Text = "Run"
        '
        'TAB_Help
        '
        Me.TAB_Help.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Help.Controls.Add(Me.Panel5)
        Me.TAB_Help.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Help.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Help.Name = "TAB_Help"
        Me.TAB_Help.Size = New System.Drawing.Size(874, 651)
        Me.TAB_Help.TabIndex = 4
        Me.TAB_Help.Text = "Help"
        '
        'TAB_Poubelle
        '
        Me.TAB_Poubelle.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Poubelle.Controls.Add(Me.DataGridView1)
        Me.TAB_Poubelle.Controls.Add(Me.Panel8)
        Me.TAB_Poubelle.Controls.Add(Me.FlowLayoutPanel1)
        Me.TAB_Poubelle.Controls.Add(Me.Label26)
        Me.TAB_Poubelle.Controls.Add(Me.NUD_timestep_max)
        Me.TAB_Poubelle.Controls.Add(Me.btn_refresh)
        Me.TAB_Poubelle.Controls.Add(Me.TB_Mh)
        Me.TAB_Poubelle.Controls.Add(Me.TB_Mu)
        Me.TAB_Poubelle.Controls.Add(Me.Combo_crystal_structure)
        Me.TAB_Poubelle.Controls.Add(Me.Label6)
        Me.TAB_Poubelle.Controls.Add(Me.NUD_timestep)
        Me.TAB_Poubelle.Controls.Add(Me.TB_Mv)
        Me.TAB_Poubelle.Controls.Add(Me.Label43)
        Me.TAB_Poubelle.Controls.Add(Me.TB_Mk)
        Me.TAB_Poubelle.Controls.Add(Me.btn_edit)
        Me.TAB_Poubelle.Controls.Add(Me.TB_Ml)
        Me.TAB_Poubelle.Controls.Add(Me.Label48)
        Me.TAB_Poubelle.Controls.Add(Me.Label51)
        Me.TAB_Poubelle.Controls.Add(Me.Label25)
        Me.TAB_Poubelle.Controls.Add(Me.CB_TimeStepForce)
        Me.TAB_Poubelle.Controls.Add(Me.NUD_amountshear)
        Me.TAB_Poubelle.Controls.Add(Me.CB_imposed_loading)
        Me.TAB_Poubelle.Controls.Add(Me.CB_twinning)
        Me.TAB_Poubelle.Controls.Add(Me.Panel22)
        Me.TAB_Poubelle.Controls.Add(Me.TB_Mw)
        Me.TAB_Poubelle.Controls.Add(Me.Label50)
        Me.TAB_Poubelle.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Poubelle.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Poubelle.Name = "TAB_Poubelle"
        Me.TAB_Poubelle.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Poubelle.TabIndex = 5
        Me.TAB_Poubelle.Text = "Poubelle"
        '
        'Panel78
        '
        Me.Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel78.Location = New System.Drawing.Point(445, 1)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(6, 677)
        Me.Panel78.TabIndex = 547
        '
        'FDDM_EVPFFT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1002, 743)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1018, 782)
        Me.MinimumSize = New System.Drawing.Size(1018, 782)
        Me.Name = "FDDM_EVPFFT"
        Me.Text = " - Module for FDM EVPFFT Dynamic"
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_stress_ini_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.NUD_eqincr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_number_of_timesteps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.NUD_stress_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_strain_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.NUD_courant_number, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_epsMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbitermax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_thet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_shmod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Burgers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_eta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_thet0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tau1x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tau0xb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamma0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strainrate_sens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel_mat_isotrope.ResumeLayout(False)
        Me.Panel_mat_isotrope.PerformLayout()
        Me.Panel_mat_anisotrope.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.NUD_phase_material, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NUD_Video_omega_pl_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_omega_el_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Epsilon_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Epsilon_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Sigma_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Sigma_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_theta_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_theta_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_alpha_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_alpha_i, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel_scales.ResumeLayout(False)
        Me.Panel_scales.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel_scales_Omega_El.ResumeLayout(False)
        Me.Panel_scales_Omega_El.PerformLayout()
        Me.Panel_scales_Omega_Pl.ResumeLayout(False)
        Me.Panel_scales_Omega_Pl.PerformLayout()
        Me.Panel_scales_Epsilon_vM.ResumeLayout(False)
        Me.Panel_scales_Epsilon_vM.PerformLayout()
        Me.Panel_scales_Sigma_vM.ResumeLayout(False)
        Me.Panel_scales_Sigma_vM.PerformLayout()
        Me.Panel_scales_Sigma.ResumeLayout(False)
        Me.Panel_scales_Sigma.PerformLayout()
        Me.Panel_scales_Energy.ResumeLayout(False)
        Me.Panel_scales_Energy.PerformLayout()
        Me.Panel_scales_Epsilon.ResumeLayout(False)
        Me.Panel_scales_Epsilon.PerformLayout()
        CType(Me.NUD_Smooth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.NUD_write_VTK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_iteration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_stress_strain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_ecae3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_ecae2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_ecae1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_Rolling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Panel_FDM.ResumeLayout(False)
        Me.Panel_FDM.PerformLayout()
        Me.Panel_FDDM.ResumeLayout(False)
        Me.Panel_FDDM.PerformLayout()
        CType(Me.NUD_timestep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_amountshear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_timestep_max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_FDM_EVPFFT.ResumeLayout(False)
        Me.TAB_Simulations.ResumeLayout(False)
        Me.TAB_Materials.ResumeLayout(False)
        Me.TAB_Result.ResumeLayout(False)
        Me.TAB_Run.ResumeLayout(False)
        Me.TAB_Help.ResumeLayout(False)
        Me.TAB_Poubelle.ResumeLayout(False)
        Me.TAB_Poubelle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart16()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        '
        'TB_DCL_max_norm
        '
        Me.TB_DCL_max_norm.Name = "TB_DCL_max_norm"
        Me.TB_DCL_max_norm.Size = New System.Drawing.Size(75, 20)
        Me.TB_DCL_max_norm.TabIndex = 473
        Me.TB_DCL_max_norm.Text = "2.55e16"
        Me.TB_DCL_max_norm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_DCL_max_compo
        '
        Me.TB_DCL_max_compo.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_DCL_max_compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_DCL_max_compo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_DCL_max_compo.Location = New System.Drawing.Point(150, 46)
        Me.TB_DCL_max_compo.Name = "TB_DCL_max_compo"
        Me.TB_DCL_max_compo.Size = New System.Drawing.Size(75, 20)
        Me.TB_DCL_max_compo.TabIndex = 474
        Me.TB_DCL_max_compo.Text = "2.55e16"
        Me.TB_DCL_max_compo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_DCL_min_compo
        '
        Me.TB_DCL_min_compo.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_DCL_min_compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_DCL_min_compo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_DCL_min_compo.Location = New System.Drawing.Point(69, 46)
        Me.TB_DCL_min_compo.Name = "TB_DCL_min_compo"
        Me.TB_DCL_min_compo.Size = New System.Drawing.Size(75, 20)
        Me.TB_DCL_min_compo.TabIndex = 475
        Me.TB_DCL_min_compo.Text = "2.55e16"
        Me.TB_DCL_min_compo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label284.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label284.Location = New System.Drawing.Point(94, 2)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(31, 15)
        Me.Label284.TabIndex = 468
        Me.Label284.Text = "Min "
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label285.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label285.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label285.Location = New System.Drawing.Point(13, 46)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(50, 15)
        Me.Label285.TabIndex = 470
        Me.Label285.Text = "theta_ij"
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label286.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label286.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label286.Location = New System.Drawing.Point(14, 22)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(49, 15)
        Me.Label286.TabIndex = 469
        Me.Label286.Text = "||theta||"
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label289.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label289.Location = New System.Drawing.Point(175, 2)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(31, 15)
        Me.Label289.TabIndex = 471
        Me.Label289.Text = "Max"
        '
        'NUD_SmoothLevelDCL
        '
        Me.NUD_SmoothLevelDCL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SmoothLevelDCL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SmoothLevelDCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SmoothLevelDCL.Location = New System.Drawing.Point(165, 220)
        Me.NUD_SmoothLevelDCL.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SmoothLevelDCL.Name = "NUD_SmoothLevelDCL"
        Me.NUD_SmoothLevelDCL.Size = New System.Drawing.Size(63, 20)
        Me.NUD_SmoothLevelDCL.TabIndex = 467
        Me.NUD_SmoothLevelDCL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SmoothLevelDCL.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btn_colorbar_discli_norme
        '
        Me.btn_colorbar_discli_norme.Location = New System.Drawing.Point(66, 251)
        Me.btn_colorbar_discli_norme.Name = "btn_colorbar_discli_norme"
        Me.btn_colorbar_discli_norme.Size = New System.Drawing.Size(177, 19)
        Me.btn_colorbar_discli_norme.TabIndex = 466
        Me.btn_colorbar_discli_norme.UseVisualStyleBackColor = True
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label290.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label290.Location = New System.Drawing.Point(16, 278)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(50, 15)
        Me.Label290.TabIndex = 465
        Me.Label290.Text = "theta_ij:"
        '
        'btn_colorbar_discli
        '
        Me.btn_colorbar_discli.Location = New System.Drawing.Point(66, 277)
        Me.btn_colorbar_discli.Name = "btn_colorbar_discli"
        Me.btn_colorbar_discli.Size = New System.Drawing.Size(177, 19)
        Me.btn_colorbar_discli.TabIndex = 466
        Me.btn_colorbar_discli.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label88.Location = New System.Drawing.Point(17, 252)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(49, 15)
        Me.Label88.TabIndex = 465
        Me.Label88.Text = "||theta||:"
        '
        'CB_DCL_refstep
        '
        Me.CB_DCL_refstep.AutoSize = True
        Me.CB_DCL_refstep.BackColor = System.Drawing.Color.Transparent
        Me.CB_DCL_refstep.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DCL_refstep.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DCL_refstep.Location = New System.Drawing.Point(10, 79)
        Me.CB_DCL_refstep.Name = "CB_DCL_refstep"
        Me.CB_DCL_refstep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_DCL_refstep.Size = New System.Drawing.Size(140, 19)
        Me.CB_DCL_refstep.TabIndex = 167
        Me.CB_DCL_refstep.Text = "Use Reference Step:"
        Me.CB_DCL_refstep.UseVisualStyleBackColor = False
        '
        'CB_DISCLI_GND
        '
        Me.CB_DISCLI_GND.AutoSize = True
        Me.CB_DISCLI_GND.BackColor = System.Drawing.Color.Transparent
        Me.CB_DISCLI_GND.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DISCLI_GND.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DISCLI_GND.Location = New System.Drawing.Point(132, 220)
        Me.CB_DISCLI_GND.Name = "CB_DISCLI_GND"
        Me.CB_DISCLI_GND.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_DISCLI_GND.Size = New System.Drawing.Size(94, 19)
        Me.CB_DISCLI_GND.TabIndex = 123
        Me.CB_DISCLI_GND.Text = "Disclinations"
        Me.CB_DISCLI_GND.UseVisualStyleBackColor = False
        Me.CB_DISCLI_GND.Visible = False
        '
        'CB_phase_colorDCL
        '
        Me.CB_phase_colorDCL.AutoSize = True
        Me.CB_phase_colorDCL.BackColor = System.Drawing.Color.Transparent
        Me.CB_phase_colorDCL.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_phase_colorDCL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_phase_colorDCL.Location = New System.Drawing.Point(11, 305)
        Me.CB_phase_colorDCL.Name = "CB_phase_colorDCL"
        Me.CB_phase_colorDCL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_phase_colorDCL.Size = New System.Drawing.Size(92, 19)
        Me.CB_phase_colorDCL.TabIndex = 162
        Me.CB_phase_colorDCL.Text = "Show Phase"
        Me.CB_phase_colorDCL.UseVisualStyleBackColor = False
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.BackColor = System.Drawing.Color.Transparent
        Me.Label326.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label326.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label326.Location = New System.Drawing.Point(60, 222)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(100, 15)
        Me.Label326.TabIndex = 157
        Me.Label326.Text = "Smoothing level:"
        '
        'NUD_phase_colorDCL
        '
        Me.NUD_phase_colorDCL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_colorDCL.Enabled = False
        Me.NUD_phase_colorDCL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_colorDCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_colorDCL.Location = New System.Drawing.Point(104, 304)
        Me.NUD_phase_colorDCL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_colorDCL.Name = "NUD_phase_colorDCL"
        Me.NUD_phase_colorDCL.Size = New System.Drawing.Size(40, 20)
        Me.NUD_phase_colorDCL.TabIndex = 164
        Me.NUD_phase_colorDCL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_colorDCL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_GB_DCL
        '
        Me.CB_GB_DCL.AutoSize = True
        Me.CB_GB_DCL.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_DCL.Checked = True
        Me.CB_GB_DCL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_DCL.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_DCL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_DCL.Location = New System.Drawing.Point(10, 199)
        Me.CB_GB_DCL.Name = "CB_GB_DCL"
        Me.CB_GB_DCL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GB_DCL.Size = New System.Drawing.Size(145, 19)
        Me.CB_GB_DCL.TabIndex = 160
        Me.CB_GB_DCL.Text = "Add Grain Boundaries"
        Me.CB_GB_DCL.UseVisualStyleBackColor = False
        Me.CB_GB_DCL.Visible = False
        '
        'CB_logscaleDCL
        '
        Me.CB_logscaleDCL.AutoSize = True
        Me.CB_logscaleDCL.BackColor = System.Drawing.Color.Transparent
        Me.CB_logscaleDCL.Checked = True
        Me.CB_logscaleDCL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_logscaleDCL.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_logscaleDCL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_logscaleDCL.Location = New System.Drawing.Point(161, 199)
        Me.CB_logscaleDCL.Name = "CB_logscaleDCL"
        Me.CB_logscaleDCL.Size = New System.Drawing.Size(78, 19)
        Me.CB_logscaleDCL.TabIndex = 159
        Me.CB_logscaleDCL.Text = "Log Scale"
        Me.CB_logscaleDCL.UseVisualStyleBackColor = False
        '
        'btn_ref_bf12
        '
        Me.btn_ref_bf12.BackColor = System.Drawing.Color.Transparent
        Me.btn_ref_bf12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ref_bf12.FlatAppearance.BorderSize = 0
        Me.btn_ref_bf12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bf12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bf12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ref_bf12.Location = New System.Drawing.Point(219, 24)
        Me.btn_ref_bf12.Name = "btn_ref_bf12"
        Me.btn_ref_bf12.Size = New System.Drawing.Size(20, 20)
        Me.btn_ref_bf12.TabIndex = 141
        Me.btn_ref_bf12.UseVisualStyleBackColor = False
        '
        'Label333
        '
        Me.Label333.AutoSize = True
        Me.Label333.BackColor = System.Drawing.Color.Transparent
        Me.Label333.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label333.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label333.Location = New System.Drawing.Point(147, 307)
        Me.Label333.Name = "Label333"
        Me.Label333.Size = New System.Drawing.Size(17, 15)
        Me.Label333.TabIndex = 165
        Me.Label333.Text = "in"
        '
        'btn_phase_colorDCL
        '
        Me.btn_phase_colorDCL.BackColor = System.Drawing.Color.Red
        Me.btn_phase_colorDCL.Location = New System.Drawing.Point(165, 306)
        Me.btn_phase_colorDCL.Name = "btn_phase_colorDCL"
        Me.btn_phase_colorDCL.Size = New System.Drawing.Size(36, 16)
        Me.btn_phase_colorDCL.TabIndex = 166
        Me.btn_phase_colorDCL.UseVisualStyleBackColor = False
        '
        'NUD_refstepDCL
        '
        Me.NUD_refstepDCL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_refstepDCL.DecimalPlaces = 3
        Me.NUD_refstepDCL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_refstepDCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_refstepDCL.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_refstepDCL.Location = New System.Drawing.Point(150, 79)
        Me.NUD_refstepDCL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_refstepDCL.Minimum = New Decimal(New Integer() {1, 0, 0, 1310720})
        Me.NUD_refstepDCL.Name = "NUD_refstepDCL"
        Me.NUD_refstepDCL.Size = New System.Drawing.Size(78, 20)
        Me.NUD_refstepDCL.TabIndex = 151
        Me.NUD_refstepDCL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_refstepDCL.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'NUD_MaxAngleDCL
        '
        Me.NUD_MaxAngleDCL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxAngleDCL.DecimalPlaces = 1
        Me.NUD_MaxAngleDCL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxAngleDCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxAngleDCL.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MaxAngleDCL.Location = New System.Drawing.Point(127, 48)
        Me.NUD_MaxAngleDCL.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxAngleDCL.Name = "NUD_MaxAngleDCL"
        Me.NUD_MaxAngleDCL.Size = New System.Drawing.Size(78, 20)
        Me.NUD_MaxAngleDCL.TabIndex = 153
        Me.NUD_MaxAngleDCL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxAngleDCL.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_MinAngleDCL
        '
        Me.NUD_MinAngleDCL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinAngleDCL.DecimalPlaces = 1
        Me.NUD_MinAngleDCL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinAngleDCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinAngleDCL.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MinAngleDCL.Location = New System.Drawing.Point(39, 48)
        Me.NUD_MinAngleDCL.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MinAngleDCL.Name = "NUD_MinAngleDCL"
        Me.NUD_MinAngleDCL.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinAngleDCL.TabIndex = 152
        Me.NUD_MinAngleDCL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label324
        '
        Me.Label324.AutoSize = True
        Me.Label324.BackColor = System.Drawing.Color.Transparent
        Me.Label324.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label324.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label324.Location = New System.Drawing.Point(13, 27)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(193, 15)
        Me.Label324.TabIndex = 149
        Me.Label324.Text = "Min / Max Disorientation Angle (°)"
        '
        'Btn_discli
        '
        Me.Btn_discli.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_discli.BackgroundImage = CType(resources.GetObject("Btn_discli.BackgroundImage"), System.Drawing.Image)
        Me.Btn_discli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_discli.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_discli.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_discli.FlatAppearance.BorderSize = 0
        Me.Btn_discli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_discli.Location = New System.Drawing.Point(255, 19)
        Me.Btn_discli.Name = "Btn_discli"
        Me.Btn_discli.Size = New System.Drawing.Size(24, 319)
        Me.Btn_discli.TabIndex = 122
        Me.Btn_discli.UseVisualStyleBackColor = False
        '
        'label_EBSD_GND_Disclin
        '
        Me.label_EBSD_GND_Disclin.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_EBSD_GND_Disclin.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_EBSD_GND_Disclin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_EBSD_GND_Disclin.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_EBSD_GND_Disclin.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_EBSD_GND_Disclin.Location = New System.Drawing.Point(0, 0)
        Me.label_EBSD_GND_Disclin.Name = "label_EBSD_GND_Disclin"
        Me.label_EBSD_GND_Disclin.Size = New System.Drawing.Size(279, 19)
        Me.label_EBSD_GND_Disclin.TabIndex = 42
        Me.label_EBSD_GND_Disclin.Text = "Disclinations"
        '
        'CB_DCL_custom_scale
        '
        Me.CB_DCL_custom_scale.AutoSize = True
        Me.CB_DCL_custom_scale.BackColor = System.Drawing.Color.Transparent
        Me.CB_DCL_custom_scale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DCL_custom_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_DCL_custom_scale.Location = New System.Drawing.Point(10, 106)
        Me.CB_DCL_custom_scale.Name = "CB_DCL_custom_scale"
        Me.CB_DCL_custom_scale.Size = New System.Drawing.Size(171, 19)
        Me.CB_DCL_custom_scale.TabIndex = 123
        Me.CB_DCL_custom_scale.Text = "Custom Scale Disclinations"
        Me.CB_DCL_custom_scale.UseVisualStyleBackColor = False
        '
        'Simulations
        '
        Me.Simulations.AutoScroll = True
        Me.Simulations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Simulations.Controls.Add(Me.Label198)
        Me.Simulations.Controls.Add(Me.Panel38)
        Me.Simulations.Controls.Add(Me.Panel_EVPFFT)
        Me.Simulations.Controls.Add(Me.Panel79)
        Me.Simulations.Location = New System.Drawing.Point(4, 22)
        Me.Simulations.Margin = New System.Windows.Forms.Padding(0)
        Me.Simulations.Name = "Simulations"
        Me.Simulations.Size = New System.Drawing.Size(304, 866)
        Me.Simulations.TabIndex = 14
        Me.Simulations.Text = "Simulations"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label198.Location = New System.Drawing.Point(21, 222)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(244, 15)
        Me.Label198.TabIndex = 552
        Me.Label198.Text = "#### FDM - EVPFFT Not Yet Available ####"
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel38.Controls.Add(Me.Label189)
        Me.Panel38.Controls.Add(Me.btn_properties)
        Me.Panel38.Controls.Add(Me.Label148)
        Me.Panel38.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel38.Location = New System.Drawing.Point(3, 3)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(279, 100)
        Me.Panel38.TabIndex = 379
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label189.Location = New System.Drawing.Point(50, 51)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(80, 15)
        Me.Label189.TabIndex = 130
        Me.Label189.Text = "open module"
        '
        'btn_properties
        '
        Me.btn_properties.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_properties.BackgroundImage = My.Resources.Resources.lab2_bleu
        Me.btn_properties.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_properties.FlatAppearance.BorderSize = 0
        Me.btn_properties.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_properties.Location = New System.Drawing.Point(137, 26)
        Me.btn_properties.Name = "btn_properties"
        Me.btn_properties.Size = New System.Drawing.Size(65, 65)
        Me.btn_properties.TabIndex = 129
        Me.btn_properties.UseVisualStyleBackColor = False
        '
        'Label148
        '
        Me.Label148.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label148.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label148.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label148.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label148.Location = New System.Drawing.Point(0, 0)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(279, 19)
        Me.Label148.TabIndex = 42
        Me.Label148.Text = "Properties"
        '
        'Panel_EVPFFT
        '
        Me.Panel_EVPFFT.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EVPFFT.Controls.Add(Me.btn_EVPFFT_Statique)
        Me.Panel_EVPFFT.Controls.Add(Me.btn_EVPFFT_Dynamique)
        Me.Panel_EVPFFT.Controls.Add(Me.Label301)
        Me.Panel_EVPFFT.Controls.Add(Me.btn_genere)
        Me.Panel_EVPFFT.Controls.Add(Me.Label197)
        Me.Panel_EVPFFT.Controls.Add(Me.Label196)
        Me.Panel_EVPFFT.Controls.Add(Me.PB_data_selected)
        Me.Panel_EVPFFT.Controls.Add(Me.NUD_taillepoints)
        Me.Panel_EVPFFT.Controls.Add(Me.NUD_nbpoint)
        Me.Panel_EVPFFT.Controls.Add(Me.Label302)
        Me.Panel_EVPFFT.Controls.Add(Me.Label193)
        Me.Panel_EVPFFT.Controls.Add(Me.NUD_Y_PD2)
        Me.Panel_EVPFFT.Controls.Add(Me.NUD_X_PD2)
        Me.Panel_EVPFFT.Controls.Add(Me.Label195)
        Me.Panel_EVPFFT.Controls.Add(Me.Label194)
        Me.Panel_EVPFFT.Controls.Add(Me.CB_Size)
        Me.Panel_EVPFFT.Controls.Add(Me.Label191)
        Me.Panel_EVPFFT.Controls.Add(Me.btn_EVPFTT)
        Me.Panel_EVPFFT.Controls.Add(Me.Label188)
        Me.Panel_EVPFFT.Enabled = False
        Me.Panel_EVPFFT.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_EVPFFT.Location = New System.Drawing.Point(3, 241)
        Me.Panel_EVPFFT.Name = "Panel_EVPFFT"
        Me.Panel_EVPFFT.Size = New System.Drawing.Size(279, 171)
        Me.Panel_EVPFFT.TabIndex = 412
        '
        'btn_EVPFFT_Statique
        '
        Me.btn_EVPFFT_Statique.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_EVPFFT_Statique.BackgroundImage = My.Resources.Resources.FFT_bleu_petit
        Me.btn_EVPFFT_Statique.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_EVPFFT_Statique.FlatAppearance.BorderSize = 0
        Me.btn_EVPFFT_Statique.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EVPFFT_Statique.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EVPFFT_Statique.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_EVPFFT_Statique.Location = New System.Drawing.Point(48, 59)
        Me.btn_EVPFFT_Statique.Name = "btn_EVPFFT_Statique"
        Me.btn_EVPFFT_Statique.Size = New System.Drawing.Size(65, 65)
        Me.btn_EVPFFT_Statique.TabIndex = 553
        Me.btn_EVPFFT_Statique.UseMnemonic = False
        Me.btn_EVPFFT_Statique.UseVisualStyleBackColor = False
        '
        'btn_EVPFFT_Dynamique
        '
        Me.btn_EVPFFT_Dynamique.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_EVPFFT_Dynamique.BackgroundImage = My.Resources.Resources.FFT_bleu_petit
        Me.btn_EVPFFT_Dynamique.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_EVPFFT_Dynamique.FlatAppearance.BorderSize = 0
        Me.btn_EVPFFT_Dynamique.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EVPFFT_Dynamique.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EVPFFT_Dynamique.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_EVPFFT_Dynamique.Location = New System.Drawing.Point(155, 59)
        Me.btn_EVPFFT_Dynamique.Name = "btn_EVPFFT_Dynamique"
        Me.btn_EVPFFT_Dynamique.Size = New System.Drawing.Size(65, 65)
        Me.btn_EVPFFT_Dynamique.TabIndex = 544
        Me.btn_EVPFFT_Dynamique.UseMnemonic = False
        Me.btn_EVPFFT_Dynamique.UseVisualStyleBackColor = False
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.BackColor = System.Drawing.Color.Transparent
        Me.Label301.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label301.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label301.Location = New System.Drawing.Point(7, 28)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(169, 17)
        Me.Label301.TabIndex = 554
        Me.Label301.Text = "Choose the simulation type:"
        Me.Label301.Visible = False
        '
        'btn_genere
        '
        Me.btn_genere.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_genere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_genere.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_genere.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_genere.Location = New System.Drawing.Point(91, 208)
        Me.btn_genere.Name = "btn_genere"
        Me.btn_genere.Size = New System.Drawing.Size(49, 29)
        Me.btn_genere.TabIndex = 552
        Me.btn_genere.Text = "Genere Periodic"
        Me.btn_genere.UseMnemonic = False
        Me.btn_genere.UseVisualStyleBackColor = False
        Me.btn_genere.Visible = False
        '
        'Label197
        '
        Me.Label197.BackColor = System.Drawing.Color.Transparent
        Me.Label197.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label197.Location = New System.Drawing.Point(155, 224)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(121, 26)
        Me.Label197.TabIndex = 551
        Me.Label197.Text = "Second step: make it periodic, a new TORVATRO file wille be created and the FDM EVPFF" &
    "T simulation module will automatically open"
        Me.Label197.Visible = False
        '
        'Label196
        '
        Me.Label196.BackColor = System.Drawing.Color.Transparent
        Me.Label196.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label196.Location = New System.Drawing.Point(10, 202)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(266, 22)
        Me.Label196.TabIndex = 550
        Me.Label196.Text = "Select the area"
        '
        'PB_data_selected
        '
        Me.PB_data_selected.Location = New System.Drawing.Point(12, 240)
        Me.PB_data_selected.Name = "PB_data_selected"
        Me.PB_data_selected.Size = New System.Drawing.Size(61, 64)
        Me.PB_data_selected.TabIndex = 549
        Me.PB_data_selected.TabStop = False
        Me.PB_data_selected.Visible = False
        '
        'NUD_taillepoints
        '
        Me.NUD_taillepoints.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_taillepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_taillepoints.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_taillepoints.Location = New System.Drawing.Point(105, 214)
        Me.NUD_taillepoints.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_taillepoints.Name = "NUD_taillepoints"
        Me.NUD_taillepoints.Size = New System.Drawing.Size(82, 20)
        Me.NUD_taillepoints.TabIndex = 547
        Me.NUD_taillepoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_taillepoints.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_taillepoints.Visible = False
        '
        'NUD_nbpoint
        '
        Me.NUD_nbpoint.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_nbpoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbpoint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbpoint.Location = New System.Drawing.Point(17, 214)
        Me.NUD_nbpoint.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_nbpoint.Name = "NUD_nbpoint"
        Me.NUD_nbpoint.Size = New System.Drawing.Size(82, 20)
        Me.NUD_nbpoint.TabIndex = 548
        Me.NUD_nbpoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbpoint.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_nbpoint.Visible = False
        '
        'Label302
        '
        Me.Label302.AutoSize = True
        Me.Label302.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label302.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label302.Location = New System.Drawing.Point(153, 131)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(69, 15)
        Me.Label302.TabIndex = 545
        Me.Label302.Text = "Dynamique"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label193.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label193.Location = New System.Drawing.Point(61, 131)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(39, 15)
        Me.Label193.TabIndex = 545
        Me.Label193.Text = "Static"
        '
        'NUD_Y_PD2
        '
        Me.NUD_Y_PD2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y_PD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Y_PD2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_PD2.Location = New System.Drawing.Point(194, 281)
        Me.NUD_Y_PD2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Y_PD2.Name = "NUD_Y_PD2"
        Me.NUD_Y_PD2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Y_PD2.TabIndex = 543
        Me.NUD_Y_PD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y_PD2.Visible = False
        '
        'NUD_X_PD2
        '
        Me.NUD_X_PD2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_PD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_X_PD2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_PD2.Location = New System.Drawing.Point(77, 281)
        Me.NUD_X_PD2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_X_PD2.Name = "NUD_X_PD2"
        Me.NUD_X_PD2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_X_PD2.TabIndex = 541
        Me.NUD_X_PD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X_PD2.Visible = False
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label195.Location = New System.Drawing.Point(41, 280)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(21, 15)
        Me.Label195.TabIndex = 542
        Me.Label195.Text = "X0"
        Me.Label195.Visible = False
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label194.Location = New System.Drawing.Point(171, 283)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(21, 15)
        Me.Label194.TabIndex = 542
        Me.Label194.Text = "Y0"
        Me.Label194.Visible = False
        '
        'CB_Size
        '
        Me.CB_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Size.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Size.FormattingEnabled = True
        Me.CB_Size.Items.AddRange(New Object() {"32 x 32", "64 x 64", "128 x128", "512 x512", "1024 x 1024", "Full", "Custom"})
        Me.CB_Size.Location = New System.Drawing.Point(162, 253)
        Me.CB_Size.Name = "CB_Size"
        Me.CB_Size.Size = New System.Drawing.Size(114, 21)
        Me.CB_Size.TabIndex = 540
        Me.CB_Size.Visible = False
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label191.Location = New System.Drawing.Point(152, 196)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(80, 15)
        Me.Label191.TabIndex = 130
        Me.Label191.Text = "open module"
        Me.Label191.Visible = False
        '
        'btn_EVPFTT
        '
        Me.btn_EVPFTT.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_EVPFTT.BackgroundImage = My.Resources.Resources.FFT_bleu_petit
        Me.btn_EVPFTT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_EVPFTT.FlatAppearance.BorderSize = 0
        Me.btn_EVPFTT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_EVPFTT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_EVPFTT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EVPFTT.Location = New System.Drawing.Point(50, 351)
        Me.btn_EVPFTT.Name = "btn_EVPFTT"
        Me.btn_EVPFTT.Size = New System.Drawing.Size(68, 62)
        Me.btn_EVPFTT.TabIndex = 145
        Me.btn_EVPFTT.UseVisualStyleBackColor = False
        Me.btn_EVPFTT.Visible = False
        '
        'Label188
        '
        Me.Label188.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label188.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label188.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label188.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label188.Location = New System.Drawing.Point(0, 0)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(279, 19)
        Me.Label188.TabIndex = 42
        Me.Label188.Text = " Field Dislocation Mechanics - EVPFFT"
        '
        'Panel79
        '
        Me.Panel79.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel79.Controls.Add(Me.Label190)
        Me.Panel79.Controls.Add(Me.btn_Crystal_Plasticity)
        Me.Panel79.Controls.Add(Me.Label383)
        Me.Panel79.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel79.Location = New System.Drawing.Point(3, 109)
        Me.Panel79.Name = "Panel79"
        Me.Panel79.Size = New System.Drawing.Size(279, 100)
        Me.Panel79.TabIndex = 411
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label190.Location = New System.Drawing.Point(50, 51)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(80, 15)
        Me.Label190.TabIndex = 130
        Me.Label190.Text = "open module"
        '
        'btn_Crystal_Plasticity
        '
        Me.btn_Crystal_Plasticity.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_Crystal_Plasticity.BackgroundImage = My.Resources.Resources.vpsc2
        Me.btn_Crystal_Plasticity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Crystal_Plasticity.FlatAppearance.BorderSize = 0
        Me.btn_Crystal_Plasticity.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Crystal_Plasticity.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Crystal_Plasticity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Crystal_Plasticity.Location = New System.Drawing.Point(137, 26)
        Me.btn_Crystal_Plasticity.Name = "btn_Crystal_Plasticity"
        Me.btn_Crystal_Plasticity.Size = New System.Drawing.Size(65, 65)
        Me.btn_Crystal_Plasticity.TabIndex = 145
        Me.btn_Crystal_Plasticity.UseVisualStyleBackColor = False
        '
        'Label383
        '
        Me.Label383.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label383.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label383.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label383.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label383.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label383.Location = New System.Drawing.Point(0, 0)
        Me.Label383.Name = "Label383"
        Me.Label383.Size = New System.Drawing.Size(279, 19)
        Me.Label383.TabIndex = 42
        Me.Label383.Text = "Crystal Plasticity (VPSC, Taylor)"
        '
        'Operators
        '
        Me.Operators.AutoScroll = True
        Me.Operators.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Operators.Controls.Add(Me.FlowLayoutPanel4)
        Me.Operators.Location = New System.Drawing.Point(4, 22)
        Me.Operators.Margin = New System.Windows.Forms.Padding(0)
        Me.Operators.Name = "Operators"
        Me.Operators.Size = New System.Drawing.Size(304, 866)
        Me.Operators.TabIndex = 15
        Me.Operators.Text = "Operators"
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel55)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel56)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel54)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(285, 779)
        Me.FlowLayoutPanel4.TabIndex = 411
        '
        'Panel55
        '
        Me.Panel55.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel55.Controls.Add(Me.CB_draw_gradient_as_arrows)
        Me.Panel55.Controls.Add(Me.Label207)
        Me.Panel55.Controls.Add(Me.btn_operators)
        Me.Panel55.Controls.Add(Me.CB_operators_Y_gradient)
        Me.Panel55.Controls.Add(Me.CB_operators_pergrain)
        Me.Panel55.Controls.Add(Me.CB_operators_laplacian)
        Me.Panel55.Controls.Add(Me.CB_operators_X_gradient)
        Me.Panel55.Controls.Add(Me.Label213)
        Me.Panel55.Controls.Add(Me.Label211)
        Me.Panel55.Controls.Add(Me.NUD_operators_smooth_level)
        Me.Panel55.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel55.Location = New System.Drawing.Point(3, 3)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(279, 215)
        Me.Panel55.TabIndex = 384
        '
        'CB_draw_gradient_as_arrows
        '
        Me.CB_draw_gradient_as_arrows.AutoSize = True
        Me.CB_draw_gradient_as_arrows.BackColor = System.Drawing.Color.Transparent
        Me.CB_draw_gradient_as_arrows.Checked = True
        Me.CB_draw_gradient_as_arrows.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_draw_gradient_as_arrows.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_draw_gradient_as_arrows.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_draw_gradient_as_arrows.Location = New System.Drawing.Point(16, 65)
        Me.CB_draw_gradient_as_arrows.Name = "CB_draw_gradient_as_arrows"
        Me.CB_draw_gradient_as_arrows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_draw_gradient_as_arrows.Size = New System.Drawing.Size(163, 19)
        Me.CB_draw_gradient_as_arrows.TabIndex = 462
        Me.CB_draw_gradient_as_arrows.Text = "Draw Gradient as Arrows"
        Me.CB_draw_gradient_as_arrows.UseVisualStyleBackColor = False
        '
        'Label207
        '
        Me.Label207.BackColor = System.Drawing.Color.Transparent
        Me.Label207.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label207.Location = New System.Drawing.Point(6, 22)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(235, 41)
        Me.Label207.TabIndex = 461
        Me.Label207.Text = "The different quantities will be calculated on the values of the current displaye" &
    "d map"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_operators_Y_gradient
        '
        Me.CB_operators_Y_gradient.AutoSize = True
        Me.CB_operators_Y_gradient.BackColor = System.Drawing.Color.Transparent
        Me.CB_operators_Y_gradient.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_operators_Y_gradient.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_operators_Y_gradient.Location = New System.Drawing.Point(16, 111)
        Me.CB_operators_Y_gradient.Name = "CB_operators_Y_gradient"
        Me.CB_operators_Y_gradient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_operators_Y_gradient.Size = New System.Drawing.Size(111, 19)
        Me.CB_operators_Y_gradient.TabIndex = 124
        Me.CB_operators_Y_gradient.Text = "Y Gradient Map"
        Me.CB_operators_Y_gradient.UseVisualStyleBackColor = False
        '
        'CB_operators_pergrain
        '
        Me.CB_operators_pergrain.AutoSize = True
        Me.CB_operators_pergrain.BackColor = System.Drawing.Color.Transparent
        Me.CB_operators_pergrain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_operators_pergrain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_operators_pergrain.Location = New System.Drawing.Point(16, 157)
        Me.CB_operators_pergrain.Name = "CB_operators_pergrain"
        Me.CB_operators_pergrain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_operators_pergrain.Size = New System.Drawing.Size(210, 19)
        Me.CB_operators_pergrain.TabIndex = 124
        Me.CB_operators_pergrain.Text = "Average per grain (for each map)"
        Me.CB_operators_pergrain.UseVisualStyleBackColor = False
        '
        'CB_operators_laplacian
        '
        Me.CB_operators_laplacian.AutoSize = True
        Me.CB_operators_laplacian.BackColor = System.Drawing.Color.Transparent
        Me.CB_operators_laplacian.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_operators_laplacian.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_operators_laplacian.Location = New System.Drawing.Point(16, 134)
        Me.CB_operators_laplacian.Name = "CB_operators_laplacian"
        Me.CB_operators_laplacian.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_operators_laplacian.Size = New System.Drawing.Size(103, 19)
        Me.CB_operators_laplacian.TabIndex = 124
        Me.CB_operators_laplacian.Text = "Laplacian Map"
        Me.CB_operators_laplacian.UseVisualStyleBackColor = False
        '
        'CB_operators_X_gradient
        '
        Me.CB_operators_X_gradient.AutoSize = True
        Me.CB_operators_X_gradient.BackColor = System.Drawing.Color.Transparent
        Me.CB_operators_X_gradient.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_operators_X_gradient.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_operators_X_gradient.Location = New System.Drawing.Point(16, 88)
        Me.CB_operators_X_gradient.Name = "CB_operators_X_gradient"
        Me.CB_operators_X_gradient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_operators_X_gradient.Size = New System.Drawing.Size(111, 19)
        Me.CB_operators_X_gradient.TabIndex = 124
        Me.CB_operators_X_gradient.Text = "X Gradient Map"
        Me.CB_operators_X_gradient.UseVisualStyleBackColor = False
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.BackColor = System.Drawing.Color.Transparent
        Me.Label213.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label213.Location = New System.Drawing.Point(41, 188)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(100, 15)
        Me.Label213.TabIndex = 118
        Me.Label213.Text = "Smoothing level:"
        '
        'Label211
        '
        Me.Label211.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label211.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label211.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label211.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.Label211.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label211.Location = New System.Drawing.Point(0, 0)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(279, 19)
        Me.Label211.TabIndex = 42
        Me.Label211.Text = "Maps to be plotted"
        '
        'NUD_operators_smooth_level
        '
        Me.NUD_operators_smooth_level.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_operators_smooth_level.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_operators_smooth_level.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_operators_smooth_level.Location = New System.Drawing.Point(147, 187)
        Me.NUD_operators_smooth_level.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_operators_smooth_level.Name = "NUD_operators_smooth_level"
        Me.NUD_operators_smooth_level.Size = New System.Drawing.Size(49, 20)
        Me.NUD_operators_smooth_level.TabIndex = 133
        Me.NUD_operators_smooth_level.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_operators_smooth_level.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Panel56
        '
        Me.Panel56.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel56.Controls.Add(Me.panel_gradient_custom_scale)
        Me.Panel56.Controls.Add(Me.btn_gradient_redraw)
        Me.Panel56.Controls.Add(Me.Label305)
        Me.Panel56.Controls.Add(Me.Panel_Gradient)
        Me.Panel56.Controls.Add(Me.CB_operators_logscale)
        Me.Panel56.Controls.Add(Me.btn_operator_colorbar)
        Me.Panel56.Controls.Add(Me.Label210)
        Me.Panel56.Controls.Add(Me.Label217)
        Me.Panel56.Controls.Add(Me.CB_operators_custom_scale)
        Me.Panel56.Location = New System.Drawing.Point(3, 224)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(279, 222)
        Me.Panel56.TabIndex = 410
        '
        'panel_gradient_custom_scale
        '
        Me.panel_gradient_custom_scale.Controls.Add(Me.TB_operators_maxval)
        Me.panel_gradient_custom_scale.Controls.Add(Me.TB_operators_minval)
        Me.panel_gradient_custom_scale.Controls.Add(Me.Label212)
        Me.panel_gradient_custom_scale.Controls.Add(Me.Label218)
        Me.panel_gradient_custom_scale.Enabled = False
        Me.panel_gradient_custom_scale.Location = New System.Drawing.Point(13, 47)
        Me.panel_gradient_custom_scale.Name = "panel_gradient_custom_scale"
        Me.panel_gradient_custom_scale.Size = New System.Drawing.Size(235, 28)
        Me.panel_gradient_custom_scale.TabIndex = 468
        '
        'TB_operators_maxval
        '
        Me.TB_operators_maxval.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_operators_maxval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_operators_maxval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_operators_maxval.Location = New System.Drawing.Point(154, 6)
        Me.TB_operators_maxval.Name = "TB_operators_maxval"
        Me.TB_operators_maxval.Size = New System.Drawing.Size(75, 20)
        Me.TB_operators_maxval.TabIndex = 151
        Me.TB_operators_maxval.Text = "2.55e16"
        Me.TB_operators_maxval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_operators_minval
        '
        Me.TB_operators_minval.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_operators_minval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_operators_minval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_operators_minval.Location = New System.Drawing.Point(39, 6)
        Me.TB_operators_minval.Name = "TB_operators_minval"
        Me.TB_operators_minval.Size = New System.Drawing.Size(75, 20)
        Me.TB_operators_minval.TabIndex = 151
        Me.TB_operators_minval.Text = "2.55e16"
        Me.TB_operators_minval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label212.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label212.Location = New System.Drawing.Point(7, 9)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(31, 15)
        Me.Label212.TabIndex = 147
        Me.Label212.Text = "Min "
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label218.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label218.Location = New System.Drawing.Point(122, 9)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(31, 15)
        Me.Label218.TabIndex = 148
        Me.Label218.Text = "Max"
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.BackColor = System.Drawing.Color.Transparent
        Me.Label305.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label305.Location = New System.Drawing.Point(7, 109)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(221, 15)
        Me.Label305.TabIndex = 465
        Me.Label305.Text = "Plotting Options for Gradient as Arrows"
        Me.Label305.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Gradient
        '
        Me.Panel_Gradient.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Gradient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Gradient.Controls.Add(Me.NUD_Gradient_thick)
        Me.Panel_Gradient.Controls.Add(Me.NUD_Gradient_lenght)
        Me.Panel_Gradient.Controls.Add(Me.Panel26)
        Me.Panel_Gradient.Controls.Add(Me.Label304)
        Me.Panel_Gradient.Controls.Add(Me.Panel85)
        Me.Panel_Gradient.Controls.Add(Me.Combo_Gradient_color)
        Me.Panel_Gradient.Controls.Add(Me.Label253)
        Me.Panel_Gradient.Controls.Add(Me.Label53)
        Me.Panel_Gradient.Location = New System.Drawing.Point(2, 118)
        Me.Panel_Gradient.Name = "Panel_Gradient"
        Me.Panel_Gradient.Size = New System.Drawing.Size(251, 98)
        Me.Panel_Gradient.TabIndex = 466
        '
        'NUD_Gradient_thick
        '
        Me.NUD_Gradient_thick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gradient_thick.Enabled = False
        Me.NUD_Gradient_thick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gradient_thick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gradient_thick.Location = New System.Drawing.Point(191, 38)
        Me.NUD_Gradient_thick.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Gradient_thick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Gradient_thick.Name = "NUD_Gradient_thick"
        Me.NUD_Gradient_thick.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Gradient_thick.TabIndex = 265
        Me.NUD_Gradient_thick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gradient_thick.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Gradient_lenght
        '
        Me.NUD_Gradient_lenght.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gradient_lenght.Enabled = False
        Me.NUD_Gradient_lenght.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gradient_lenght.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gradient_lenght.Location = New System.Drawing.Point(191, 12)
        Me.NUD_Gradient_lenght.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Gradient_lenght.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Gradient_lenght.Name = "NUD_Gradient_lenght"
        Me.NUD_Gradient_lenght.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Gradient_lenght.TabIndex = 266
        Me.NUD_Gradient_lenght.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gradient_lenght.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.RB_Gradient_custom_thick)
        Me.Panel26.Controls.Add(Me.RB_Gradient_default_thick)
        Me.Panel26.Location = New System.Drawing.Point(46, 33)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(144, 29)
        Me.Panel26.TabIndex = 273
        '
        'RB_Gradient_custom_thick
        '
        Me.RB_Gradient_custom_thick.AutoSize = True
        Me.RB_Gradient_custom_thick.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Gradient_custom_thick.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Gradient_custom_thick.Location = New System.Drawing.Point(74, 5)
        Me.RB_Gradient_custom_thick.Name = "RB_Gradient_custom_thick"
        Me.RB_Gradient_custom_thick.Size = New System.Drawing.Size(70, 19)
        Me.RB_Gradient_custom_thick.TabIndex = 163
        Me.RB_Gradient_custom_thick.Text = "Custom:"
        Me.RB_Gradient_custom_thick.UseVisualStyleBackColor = True
        '
        'RB_Gradient_default_thick
        '
        Me.RB_Gradient_default_thick.AutoSize = True
        Me.RB_Gradient_default_thick.Checked = True
        Me.RB_Gradient_default_thick.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Gradient_default_thick.ForeColor = System.Drawing.Color.DodgerBlue
    End Sub

End Class

Partial Class PROFILES
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROFILES))
        Me.RB_Integration_Regular_Grid.Text = "P.F. Regular grid"
        Me.RB_Integration_Regular_Grid.UseVisualStyleBackColor = True
        '
        'RB_Integration_CRM
        '
        Me.RB_Integration_CRM.AutoSize = True
        Me.RB_Integration_CRM.Checked = True
        Me.RB_Integration_CRM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Integration_CRM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Integration_CRM.Location = New System.Drawing.Point(15, 28)
        Me.RB_Integration_CRM.Name = "RB_Integration_CRM"
        Me.RB_Integration_CRM.Size = New System.Drawing.Size(81, 19)
        Me.RB_Integration_CRM.TabIndex = 140
        Me.RB_Integration_CRM.TabStop = True
        Me.RB_Integration_CRM.Text = "P.F. points"
        Me.RB_Integration_CRM.UseVisualStyleBackColor = True
        '
        'Label_Prof_Integration_Options
        '
        Me.Label_Prof_Integration_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Prof_Integration_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Prof_Integration_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Prof_Integration_Options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Prof_Integration_Options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Prof_Integration_Options.Location = New System.Drawing.Point(0, 0)
        Me.Label_Prof_Integration_Options.Name = "Label_Prof_Integration_Options"
        Me.Label_Prof_Integration_Options.Size = New System.Drawing.Size(280, 19)
        Me.Label_Prof_Integration_Options.TabIndex = 42
        Me.Label_Prof_Integration_Options.Text = "Integration Options"
        Me.Label_Prof_Integration_Options.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Prof_calculation_options
        '
        Me.Panel_Prof_calculation_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_calculation_options.Controls.Add(Me.CB_Prof_K_beta)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.CB_Prof_K_alpha_2)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.CB_Math_Func_prof)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.Label387)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.RB_Use_Mean)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.btn_PROF_load_Param)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.Btn_Prof_advanced)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.Label259)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.NUD_peakminval)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.CB_minimethod)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.Label258)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.RB_UsePrevGuess)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.RB_KeepInitGuess)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.Label_Prof_Calculation_Options)
        Me.Panel_Prof_calculation_options.Controls.Add(Me.lbl_preview)
        Me.Panel_Prof_calculation_options.Location = New System.Drawing.Point(3, 146)
        Me.Panel_Prof_calculation_options.Name = "Panel_Prof_calculation_options"
        Me.Panel_Prof_calculation_options.Size = New System.Drawing.Size(280, 234)
        Me.Panel_Prof_calculation_options.TabIndex = 404
        '
        'CB_Prof_K_beta
        '
        Me.CB_Prof_K_beta.AutoSize = True
        Me.CB_Prof_K_beta.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prof_K_beta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prof_K_beta.Location = New System.Drawing.Point(142, 91)
        Me.CB_Prof_K_beta.Name = "CB_Prof_K_beta"
        Me.CB_Prof_K_beta.Size = New System.Drawing.Size(96, 19)
        Me.CB_Prof_K_beta.TabIndex = 411
        Me.CB_Prof_K_beta.Text = "With K_beta"
        Me.CB_Prof_K_beta.UseVisualStyleBackColor = True
        '
        'CB_Prof_K_alpha_2
        '
        Me.CB_Prof_K_alpha_2.AutoSize = True
        Me.CB_Prof_K_alpha_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prof_K_alpha_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prof_K_alpha_2.Location = New System.Drawing.Point(17, 93)
        Me.CB_Prof_K_alpha_2.Name = "CB_Prof_K_alpha_2"
        Me.CB_Prof_K_alpha_2.Size = New System.Drawing.Size(113, 19)
        Me.CB_Prof_K_alpha_2.TabIndex = 376
        Me.CB_Prof_K_alpha_2.Text = "With K_alpha_2"
        Me.CB_Prof_K_alpha_2.UseVisualStyleBackColor = True
        '
        'CB_Math_Func_prof
        '
        Me.CB_Math_Func_prof.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Math_Func_prof.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Math_Func_prof.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Math_Func_prof.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Math_Func_prof.FormattingEnabled = True
        Me.CB_Math_Func_prof.Items.AddRange(New Object() {"Pearson VII", "Voigt", "Gauss", "Lorentz", "Pseudo-Voigt"})
        Me.CB_Math_Func_prof.Location = New System.Drawing.Point(144, 116)
        Me.CB_Math_Func_prof.Name = "CB_Math_Func_prof"
        Me.CB_Math_Func_prof.Size = New System.Drawing.Size(117, 21)
        Me.CB_Math_Func_prof.TabIndex = 378
        '
        'Label387
        '
        Me.Label387.AutoSize = True
        Me.Label387.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label387.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label387.Location = New System.Drawing.Point(44, 120)
        Me.Label387.Name = "Label387"
        Me.Label387.Size = New System.Drawing.Size(93, 15)
        Me.Label387.TabIndex = 377
        Me.Label387.Text = "Math. Function:"
        '
        'RB_Use_Mean
        '
        Me.RB_Use_Mean.AutoSize = True
        Me.RB_Use_Mean.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Use_Mean.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Use_Mean.Location = New System.Drawing.Point(15, 68)
        Me.RB_Use_Mean.Name = "RB_Use_Mean"
        Me.RB_Use_Mean.Size = New System.Drawing.Size(115, 19)
        Me.RB_Use_Mean.TabIndex = 375
        Me.RB_Use_Mean.Text = "Use Mean Guess"
        Me.RB_Use_Mean.UseVisualStyleBackColor = True
        '
        'btn_PROF_load_Param
        '
        Me.btn_PROF_load_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_PROF_load_Param.Enabled = False
        Me.btn_PROF_load_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PROF_load_Param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PROF_load_Param.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_PROF_load_Param.Location = New System.Drawing.Point(13, 245)
        Me.btn_PROF_load_Param.Name = "btn_PROF_load_Param"
        Me.btn_PROF_load_Param.Size = New System.Drawing.Size(67, 22)
        Me.btn_PROF_load_Param.TabIndex = 373
        Me.btn_PROF_load_Param.Text = "Load"
        Me.btn_PROF_load_Param.UseVisualStyleBackColor = False
        Me.btn_PROF_load_Param.Visible = False
        '
        'Btn_Prof_advanced
        '
        Me.Btn_Prof_advanced.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Prof_advanced.FlatAppearance.BorderSize = 0
        Me.Btn_Prof_advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Prof_advanced.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Btn_Prof_advanced.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Prof_advanced.Location = New System.Drawing.Point(15, 196)
        Me.Btn_Prof_advanced.Name = "Btn_Prof_advanced"
        Me.Btn_Prof_advanced.Size = New System.Drawing.Size(246, 29)
        Me.Btn_Prof_advanced.TabIndex = 410
        Me.Btn_Prof_advanced.Text = "Advanced Fitting Parameters"
        Me.Btn_Prof_advanced.UseVisualStyleBackColor = False
        Me.Btn_Prof_advanced.Visible = False
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label259.Location = New System.Drawing.Point(45, 171)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(98, 15)
        Me.Label259.TabIndex = 360
        Me.Label259.Text = "Peaks Min Value:"
        '
        'NUD_peakminval
        '
        Me.NUD_peakminval.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_peakminval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_peakminval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_peakminval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_peakminval.Location = New System.Drawing.Point(144, 170)
        Me.NUD_peakminval.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_peakminval.Name = "NUD_peakminval"
        Me.NUD_peakminval.Size = New System.Drawing.Size(58, 20)
        Me.NUD_peakminval.TabIndex = 361
        Me.NUD_peakminval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_peakminval.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'CB_minimethod
        '
        Me.CB_minimethod.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_minimethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_minimethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_minimethod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_minimethod.FormattingEnabled = True
        Me.CB_minimethod.Items.AddRange(New Object() {"Dichotomy", "Levenberg-Marquardt", "Simplex - Wrp low", "Simplex - 2 Stages", "Simplex - Wrp"})
        Me.CB_minimethod.Location = New System.Drawing.Point(144, 143)
        Me.CB_minimethod.Name = "CB_minimethod"
        Me.CB_minimethod.Size = New System.Drawing.Size(117, 21)
        Me.CB_minimethod.TabIndex = 321
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label258.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label258.Location = New System.Drawing.Point(10, 144)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(133, 15)
        Me.Label258.TabIndex = 320
        Me.Label258.Text = "Minimization Strategy:"
        '
        'RB_UsePrevGuess
        '
        Me.RB_UsePrevGuess.AutoSize = True
        Me.RB_UsePrevGuess.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_UsePrevGuess.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_UsePrevGuess.Location = New System.Drawing.Point(15, 47)
        Me.RB_UsePrevGuess.Name = "RB_UsePrevGuess"
        Me.RB_UsePrevGuess.Size = New System.Drawing.Size(131, 19)
        Me.RB_UsePrevGuess.TabIndex = 141
        Me.RB_UsePrevGuess.Text = "Use Previous Guess"
        Me.RB_UsePrevGuess.UseVisualStyleBackColor = True
        '
        'RB_KeepInitGuess
        '
        Me.RB_KeepInitGuess.AutoSize = True
        Me.RB_KeepInitGuess.Checked = True
        Me.RB_KeepInitGuess.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_KeepInitGuess.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_KeepInitGuess.Location = New System.Drawing.Point(15, 26)
        Me.RB_KeepInitGuess.Name = "RB_KeepInitGuess"
        Me.RB_KeepInitGuess.Size = New System.Drawing.Size(123, 19)
        Me.RB_KeepInitGuess.TabIndex = 140
        Me.RB_KeepInitGuess.TabStop = True
        Me.RB_KeepInitGuess.Text = "Keep Initial Guess"
        Me.RB_KeepInitGuess.UseVisualStyleBackColor = True
        '
        'Label_Prof_Calculation_Options
        '
        Me.Label_Prof_Calculation_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Prof_Calculation_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Prof_Calculation_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Prof_Calculation_Options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Prof_Calculation_Options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Prof_Calculation_Options.Location = New System.Drawing.Point(0, 0)
        Me.Label_Prof_Calculation_Options.Name = "Label_Prof_Calculation_Options"
        Me.Label_Prof_Calculation_Options.Size = New System.Drawing.Size(280, 19)
        Me.Label_Prof_Calculation_Options.TabIndex = 42
        Me.Label_Prof_Calculation_Options.Text = "Calculation Options"
        Me.Label_Prof_Calculation_Options.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_preview
        '
        Me.lbl_preview.AutoSize = True
        Me.lbl_preview.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_preview.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_preview.Location = New System.Drawing.Point(93, 249)
        Me.lbl_preview.Name = "lbl_preview"
        Me.lbl_preview.Size = New System.Drawing.Size(19, 15)
        Me.lbl_preview.TabIndex = 371
        Me.lbl_preview.Text = "W"
        '
        'Panel_GOF
        '
        Me.Panel_GOF.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GOF.Controls.Add(Me.PictureBox_prof)
        Me.Panel_GOF.Controls.Add(Me.Lbl_Gamma_Step)
        Me.Panel_GOF.Controls.Add(Me.NUD_Gamma_Step)
        Me.Panel_GOF.Controls.Add(Me.RdB_PROF_GammaPlot)
        Me.Panel_GOF.Controls.Add(Me.RdB_PROF_PoleFigure)
        Me.Panel_GOF.Controls.Add(Me.lbl_WRP_2)
        Me.Panel_GOF.Controls.Add(Me.Lbl_PROF_GOF)
        Me.Panel_GOF.Controls.Add(Me.NUD_scale_WRP)
        Me.Panel_GOF.Controls.Add(Me.Lbl_Scale_WRP)
        Me.Panel_GOF.Controls.Add(Me.lbl_WRP)
        Me.Panel_GOF.Controls.Add(Me.lbl_phikhi)
        Me.Panel_GOF.Location = New System.Drawing.Point(3, 386)
        Me.Panel_GOF.Name = "Panel_GOF"
        Me.Panel_GOF.Size = New System.Drawing.Size(280, 403)
        Me.Panel_GOF.TabIndex = 407
        '
        'PictureBox_prof
        '
        Me.PictureBox_prof.ContextMenuStrip = Me.Export_TIFF
        Me.PictureBox_prof.Location = New System.Drawing.Point(2, 22)
        Me.PictureBox_prof.Name = "PictureBox_prof"
        Me.PictureBox_prof.Size = New System.Drawing.Size(275, 275)
        Me.PictureBox_prof.TabIndex = 331
        Me.PictureBox_prof.TabStop = False
        '
        'Lbl_Gamma_Step
        '
        Me.Lbl_Gamma_Step.AutoSize = True
        Me.Lbl_Gamma_Step.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Gamma_Step.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Gamma_Step.Location = New System.Drawing.Point(152, 359)
        Me.Lbl_Gamma_Step.Name = "Lbl_Gamma_Step"
        Me.Lbl_Gamma_Step.Size = New System.Drawing.Size(81, 15)
        Me.Lbl_Gamma_Step.TabIndex = 341
        Me.Lbl_Gamma_Step.Text = "Step Gamma:"
        '
        'NUD_Gamma_Step
        '
        Me.NUD_Gamma_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gamma_Step.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gamma_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gamma_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gamma_Step.Location = New System.Drawing.Point(237, 356)
        Me.NUD_Gamma_Step.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Gamma_Step.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Gamma_Step.Name = "NUD_Gamma_Step"
        Me.NUD_Gamma_Step.Size = New System.Drawing.Size(40, 20)
        Me.NUD_Gamma_Step.TabIndex = 340
        Me.NUD_Gamma_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gamma_Step.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RdB_PROF_GammaPlot
        '
        Me.RdB_PROF_GammaPlot.AutoSize = True
        Me.RdB_PROF_GammaPlot.Checked = True
        Me.RdB_PROF_GammaPlot.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_PROF_GammaPlot.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_PROF_GammaPlot.Location = New System.Drawing.Point(10, 358)
        Me.RdB_PROF_GammaPlot.Name = "RdB_PROF_GammaPlot"
        Me.RdB_PROF_GammaPlot.Size = New System.Drawing.Size(75, 19)
        Me.RdB_PROF_GammaPlot.TabIndex = 339
        Me.RdB_PROF_GammaPlot.TabStop = True
        Me.RdB_PROF_GammaPlot.Text = "Detector"
        Me.RdB_PROF_GammaPlot.UseVisualStyleBackColor = True
        '
        'RdB_PROF_PoleFigure
        '
        Me.RdB_PROF_PoleFigure.AutoSize = True
        Me.RdB_PROF_PoleFigure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_PROF_PoleFigure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_PROF_PoleFigure.Location = New System.Drawing.Point(10, 377)
        Me.RdB_PROF_PoleFigure.Name = "RdB_PROF_PoleFigure"
        Me.RdB_PROF_PoleFigure.Size = New System.Drawing.Size(71, 19)
        Me.RdB_PROF_PoleFigure.TabIndex = 338
        Me.RdB_PROF_PoleFigure.Text = "Pole Fig."
        Me.RdB_PROF_PoleFigure.UseVisualStyleBackColor = True
        '
        'lbl_WRP_2
        '
        Me.lbl_WRP_2.AutoSize = True
        Me.lbl_WRP_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_WRP_2.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_WRP_2.Location = New System.Drawing.Point(10, 341)
        Me.lbl_WRP_2.Name = "lbl_WRP_2"
        Me.lbl_WRP_2.Size = New System.Drawing.Size(52, 16)
        Me.lbl_WRP_2.TabIndex = 337
        Me.lbl_WRP_2.Text = "WRP = "
        '
        'Lbl_PROF_GOF
        '
        Me.Lbl_PROF_GOF.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_GOF.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_GOF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_GOF.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_GOF.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_GOF.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_GOF.Name = "Lbl_PROF_GOF"
        Me.Lbl_PROF_GOF.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_GOF.TabIndex = 336
        Me.Lbl_PROF_GOF.Text = "Goodness of Fit (GOF)"
        Me.Lbl_PROF_GOF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_scale_WRP
        '
        Me.NUD_scale_WRP.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_scale_WRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_scale_WRP.DecimalPlaces = 2
        Me.NUD_scale_WRP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_scale_WRP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_scale_WRP.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_scale_WRP.Location = New System.Drawing.Point(211, 378)
        Me.NUD_scale_WRP.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_scale_WRP.Name = "NUD_scale_WRP"
        Me.NUD_scale_WRP.Size = New System.Drawing.Size(66, 20)
        Me.NUD_scale_WRP.TabIndex = 335
        Me.NUD_scale_WRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_scale_WRP.Value = New Decimal(New Integer() {3, 0, 0, 65536})
        '
        'Lbl_Scale_WRP
        '
        Me.Lbl_Scale_WRP.AutoSize = True
        Me.Lbl_Scale_WRP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Scale_WRP.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Scale_WRP.Location = New System.Drawing.Point(138, 380)
        Me.Lbl_Scale_WRP.Name = "Lbl_Scale_WRP"
        Me.Lbl_Scale_WRP.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_Scale_WRP.TabIndex = 334
        Me.Lbl_Scale_WRP.Text = "Scale WRP:"
        '
        'lbl_WRP
        '
        Me.lbl_WRP.AutoSize = True
        Me.lbl_WRP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_WRP.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_WRP.Location = New System.Drawing.Point(10, 320)
        Me.lbl_WRP.Name = "lbl_WRP"
        Me.lbl_WRP.Size = New System.Drawing.Size(52, 16)
        Me.lbl_WRP.TabIndex = 333
        Me.lbl_WRP.Text = "WRP = "
        '
        'lbl_phikhi
        '
        Me.lbl_phikhi.AutoSize = True
        Me.lbl_phikhi.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_phikhi.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_phikhi.Location = New System.Drawing.Point(6, 297)
        Me.lbl_phikhi.Name = "lbl_phikhi"
        Me.lbl_phikhi.Size = New System.Drawing.Size(93, 20)
        Me.lbl_phikhi.TabIndex = 332
        Me.lbl_phikhi.Text = "lbl_phikhi"
        '
        'Panel_Austenite
        '
        Me.Panel_Austenite.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Austenite.Controls.Add(Me.btn_PROF_Austenite)
        Me.Panel_Austenite.Controls.Add(Me.Label5)
        Me.Panel_Austenite.Controls.Add(Me.RadioButton12)
        Me.Panel_Austenite.Controls.Add(Me.Lbl_Pulstec_Austenite)
        Me.Panel_Austenite.Location = New System.Drawing.Point(3, 795)
        Me.Panel_Austenite.Name = "Panel_Austenite"
        Me.Panel_Austenite.Size = New System.Drawing.Size(138, 110)
        Me.Panel_Austenite.TabIndex = 405
        '
        'btn_PROF_Austenite
        '
        Me.btn_PROF_Austenite.BackColor = System.Drawing.Color.Transparent
        Me.btn_PROF_Austenite.BackgroundImage = CType(resources.GetObject("btn_PROF_Austenite.BackgroundImage"), System.Drawing.Image)
        Me.btn_PROF_Austenite.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_PROF_Austenite.FlatAppearance.BorderSize = 0
        Me.btn_PROF_Austenite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PROF_Austenite.Font = New System.Drawing.Font("Symbol", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btn_PROF_Austenite.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_PROF_Austenite.Location = New System.Drawing.Point(35, 24)
        Me.btn_PROF_Austenite.Name = "btn_PROF_Austenite"
        Me.btn_PROF_Austenite.Size = New System.Drawing.Size(60, 60)
        Me.btn_PROF_Austenite.TabIndex = 336
        Me.btn_PROF_Austenite.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_PROF_Austenite.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(19, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 15)
        Me.Label5.TabIndex = 335
        Me.Label5.Text = "Austenite Ratio"
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton12.Location = New System.Drawing.Point(173, 28)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(61, 19)
        Me.RadioButton12.TabIndex = 141
        Me.RadioButton12.Text = "Fitting"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'Lbl_Pulstec_Austenite
        '
        Me.Lbl_Pulstec_Austenite.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Pulstec_Austenite.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Pulstec_Austenite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Pulstec_Austenite.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Pulstec_Austenite.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Pulstec_Austenite.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Pulstec_Austenite.Name = "Lbl_Pulstec_Austenite"
        Me.Lbl_Pulstec_Austenite.Size = New System.Drawing.Size(138, 19)
        Me.Lbl_Pulstec_Austenite.TabIndex = 42
        Me.Lbl_Pulstec_Austenite.Text = "Austenite"
        Me.Lbl_Pulstec_Austenite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Strain
        '
        Me.Panel_Strain.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Strain.Controls.Add(Me.btn_PROF_Strain_complet)
        Me.Panel_Strain.Controls.Add(Me.btn_PROF_Strain)
        Me.Panel_Strain.Controls.Add(Me.Label6)
        Me.Panel_Strain.Controls.Add(Me.RadioButton9)
        Me.Panel_Strain.Controls.Add(Me.Lbl_Pulstec_Strain)
        Me.Panel_Strain.Location = New System.Drawing.Point(147, 795)
        Me.Panel_Strain.Name = "Panel_Strain"
        Me.Panel_Strain.Size = New System.Drawing.Size(138, 110)
        Me.Panel_Strain.TabIndex = 404
        '
        'btn_PROF_Strain_complet
        '
        Me.btn_PROF_Strain_complet.BackColor = System.Drawing.Color.Transparent
        Me.btn_PROF_Strain_complet.BackgroundImage = CType(resources.GetObject("btn_PROF_Strain_complet.BackgroundImage"), System.Drawing.Image)
        Me.btn_PROF_Strain_complet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_PROF_Strain_complet.FlatAppearance.BorderSize = 0
        Me.btn_PROF_Strain_complet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PROF_Strain_complet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PROF_Strain_complet.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_PROF_Strain_complet.Location = New System.Drawing.Point(70, 24)
        Me.btn_PROF_Strain_complet.Name = "btn_PROF_Strain_complet"
        Me.btn_PROF_Strain_complet.Size = New System.Drawing.Size(60, 60)
        Me.btn_PROF_Strain_complet.TabIndex = 338
        Me.btn_PROF_Strain_complet.Text = "3D"
        Me.btn_PROF_Strain_complet.UseVisualStyleBackColor = False
        '
        'btn_PROF_Strain
        '
        Me.btn_PROF_Strain.BackColor = System.Drawing.Color.Transparent
        Me.btn_PROF_Strain.BackgroundImage = CType(resources.GetObject("btn_PROF_Strain.BackgroundImage"), System.Drawing.Image)
        Me.btn_PROF_Strain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_PROF_Strain.FlatAppearance.BorderSize = 0
        Me.btn_PROF_Strain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PROF_Strain.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_PROF_Strain.Location = New System.Drawing.Point(4, 23)
        Me.btn_PROF_Strain.Name = "btn_PROF_Strain"
        Me.btn_PROF_Strain.Size = New System.Drawing.Size(60, 60)
        Me.btn_PROF_Strain.TabIndex = 337
        Me.btn_PROF_Strain.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(28, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 15)
        Me.Label6.TabIndex = 335
        Me.Label6.Text = "Strain / Stress"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RadioButton9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RadioButton9.Location = New System.Drawing.Point(173, 28)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(61, 19)
        Me.RadioButton9.TabIndex = 141
        Me.RadioButton9.Text = "Fitting"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'Lbl_Pulstec_Strain
        '
        Me.Lbl_Pulstec_Strain.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Pulstec_Strain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Pulstec_Strain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Pulstec_Strain.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Pulstec_Strain.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Pulstec_Strain.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Pulstec_Strain.Name = "Lbl_Pulstec_Strain"
        Me.Lbl_Pulstec_Strain.Size = New System.Drawing.Size(138, 19)
        Me.Lbl_Pulstec_Strain.TabIndex = 42
        Me.Lbl_Pulstec_Strain.Text = "Strain"
        Me.Lbl_Pulstec_Strain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel76
        '
        Me.Panel76.Controls.Add(Me.Lbl_2Theta)
        Me.Panel76.Controls.Add(Me.Label378)
        Me.Panel76.Controls.Add(Me.Button24)
        Me.Panel76.Controls.Add(Me.Label377)
        Me.Panel76.Controls.Add(Me.btn_videohelp)
        Me.Panel76.Controls.Add(Me.Label364)
        Me.Panel76.Location = New System.Drawing.Point(3, 911)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(278, 48)
        Me.Panel76.TabIndex = 408
        Me.Panel76.Visible = False
        '
        'Lbl_2Theta
        '
        Me.Lbl_2Theta.AutoSize = True
        Me.Lbl_2Theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_2Theta.ForeColor = System.Drawing.Color.Honeydew
        Me.Lbl_2Theta.Location = New System.Drawing.Point(12, 6)
        Me.Lbl_2Theta.Name = "Lbl_2Theta"
        Me.Lbl_2Theta.Size = New System.Drawing.Size(62, 16)
        Me.Lbl_2Theta.TabIndex = 337
        Me.Lbl_2Theta.Text = "2Theta = "
        '
        'Label378
        '
        Me.Label378.AutoSize = True
        Me.Label378.BackColor = System.Drawing.Color.Transparent
        Me.Label378.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label378.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label378.Location = New System.Drawing.Point(197, 55)
        Me.Label378.Name = "Label378"
        Me.Label378.Size = New System.Drawing.Size(53, 19)
        Me.Label378.TabIndex = 520
        Me.Label378.Text = "Fitting"
        Me.Label378.Visible = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Transparent
        Me.Button24.BackgroundImage = CType(resources.GetObject("Button24.BackgroundImage"), System.Drawing.Image)
        Me.Button24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button24.FlatAppearance.BorderSize = 0
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button24.Location = New System.Drawing.Point(121, 3)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(45, 49)
        Me.Button24.TabIndex = 519
        Me.Button24.UseVisualStyleBackColor = False
        Me.Button24.Visible = False
        '
        'Label377
        '
        Me.Label377.AutoSize = True
        Me.Label377.BackColor = System.Drawing.Color.Transparent
        Me.Label377.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label377.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label377.Location = New System.Drawing.Point(101, 55)
        Me.Label377.Name = "Label377"
        Me.Label377.Size = New System.Drawing.Size(86, 19)
        Me.Label377.TabIndex = 518
        Me.Label377.Text = "Integration"
        Me.Label377.Visible = False
        '
        'btn_videohelp
        '
        Me.btn_videohelp.BackColor = System.Drawing.Color.Transparent
        Me.btn_videohelp.BackgroundImage = CType(resources.GetObject("btn_videohelp.BackgroundImage"), System.Drawing.Image)
        Me.btn_videohelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_videohelp.FlatAppearance.BorderSize = 0
        Me.btn_videohelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_videohelp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_videohelp.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_videohelp.Location = New System.Drawing.Point(200, 3)
        Me.btn_videohelp.Name = "btn_videohelp"
        Me.btn_videohelp.Size = New System.Drawing.Size(45, 49)
        Me.btn_videohelp.TabIndex = 517
        Me.btn_videohelp.UseVisualStyleBackColor = False
        Me.btn_videohelp.Visible = False
        '
        'Label364
        '
        Me.Label364.AutoSize = True
        Me.Label364.BackColor = System.Drawing.Color.Transparent
        Me.Label364.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label364.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label364.Location = New System.Drawing.Point(12, 22)
        Me.Label364.Name = "Label364"
        Me.Label364.Size = New System.Drawing.Size(100, 19)
        Me.Label364.TabIndex = 516
        Me.Label364.Text = "Video Help -->"
        Me.Label364.Visible = False
        '
        'Panel_Prof_Info_Data
        '
        Me.Panel_Prof_Info_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_Info_Data.Controls.Add(Me.Panel_Sample_View)
        Me.Panel_Prof_Info_Data.Controls.Add(Me.Label284)
        Me.Panel_Prof_Info_Data.Controls.Add(Me.TBShowInfos)
        Me.Panel_Prof_Info_Data.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Prof_Info_Data.Name = "Panel_Prof_Info_Data"
        Me.Panel_Prof_Info_Data.Size = New System.Drawing.Size(280, 821)
        Me.Panel_Prof_Info_Data.TabIndex = 406
        '
        'Panel_Sample_View
        '
        Me.Panel_Sample_View.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Sample_View.Controls.Add(Me.Label2)
        Me.Panel_Sample_View.Controls.Add(Me.PictureBox_all_scans)
        Me.Panel_Sample_View.Location = New System.Drawing.Point(0, 459)
        Me.Panel_Sample_View.Name = "Panel_Sample_View"
        Me.Panel_Sample_View.Size = New System.Drawing.Size(280, 320)
        Me.Panel_Sample_View.TabIndex = 404
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Sample View Image"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_all_scans
        '
        Me.PictureBox_all_scans.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.PictureBox_all_scans.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_all_scans.Location = New System.Drawing.Point(4, 22)
        Me.PictureBox_all_scans.Name = "PictureBox_all_scans"
        Me.PictureBox_all_scans.Size = New System.Drawing.Size(273, 295)
        Me.PictureBox_all_scans.TabIndex = 348
        Me.PictureBox_all_scans.TabStop = False
        '
        'Label284
        '
        Me.Label284.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label284.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label284.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label284.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label284.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label284.Location = New System.Drawing.Point(0, 0)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(280, 19)
        Me.Label284.TabIndex = 42
        Me.Label284.Text = "Info Data"
        Me.Label284.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBShowInfos
        '
        Me.TBShowInfos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TBShowInfos.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TBShowInfos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBShowInfos.CausesValidation = False
        Me.TBShowInfos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBShowInfos.ForeColor = System.Drawing.Color.GhostWhite
        Me.TBShowInfos.Location = New System.Drawing.Point(2, 22)
        Me.TBShowInfos.Multiline = True
        Me.TBShowInfos.Name = "TBShowInfos"
        Me.TBShowInfos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBShowInfos.Size = New System.Drawing.Size(278, 446)
        Me.TBShowInfos.TabIndex = 347
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_PROF)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel1)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel2)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(1, 35)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(430, 847)
        Me.Panel_TabControl_EBSD.TabIndex = 551
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Data_Info)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Parameters)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Analysis)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Plotting)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 846)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_Data_Info
        '
        Me.Btn_menu_Data_Info.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Data_Info.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Data_Info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Data_Info.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Data_Info.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Data_Info.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Data_Info.Name = "Btn_menu_Data_Info"
        Me.Btn_menu_Data_Info.Size = New System.Drawing.Size(134, 134)
        Me.Btn_menu_Data_Info.TabIndex = 3
        Me.Btn_menu_Data_Info.Text = "Data Info"
        Me.Btn_menu_Data_Info.UseVisualStyleBackColor = True
        '
        'Btn_menu_Parameters
        '
        Me.Btn_menu_Parameters.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Parameters.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Parameters.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Parameters.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Parameters.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Parameters.Location = New System.Drawing.Point(3, 143)
        Me.Btn_menu_Parameters.Name = "Btn_menu_Parameters"
        Me.Btn_menu_Parameters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Btn_menu_Parameters.Size = New System.Drawing.Size(134, 134)
        Me.Btn_menu_Parameters.TabIndex = 1
        Me.Btn_menu_Parameters.Text = "Background Corrections"
        Me.Btn_menu_Parameters.UseVisualStyleBackColor = True
        '
        'Btn_menu_Analysis
        '
        Me.Btn_menu_Analysis.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Analysis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Analysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Analysis.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Analysis.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Analysis.Location = New System.Drawing.Point(3, 283)
        Me.Btn_menu_Analysis.Name = "Btn_menu_Analysis"
        Me.Btn_menu_Analysis.Size = New System.Drawing.Size(134, 134)
        Me.Btn_menu_Analysis.TabIndex = 2
        Me.Btn_menu_Analysis.Text = "Analysis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Parameters"
        Me.Btn_menu_Analysis.UseVisualStyleBackColor = True
        '
        'Btn_menu_Plotting
        '
        Me.Btn_menu_Plotting.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Plotting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Plotting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Plotting.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Plotting.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Plotting.Location = New System.Drawing.Point(3, 423)
        Me.Btn_menu_Plotting.Name = "Btn_menu_Plotting"
        Me.Btn_menu_Plotting.Size = New System.Drawing.Size(134, 134)
        Me.Btn_menu_Plotting.TabIndex = 0
        Me.Btn_menu_Plotting.Text = "Plotting" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Me.Btn_menu_Plotting.UseVisualStyleBackColor = True
        '
        'Panel81
        '
        Me.Panel81.Controls.Add(Me.Panel83)
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(310, 6)
        Me.Panel81.TabIndex = 548
        '
        'Panel83
        '
        Me.Panel83.Location = New System.Drawing.Point(0, 0)
        Me.Panel83.Name = "Panel83"
        Me.Panel83.Size = New System.Drawing.Size(310, 6)
        Me.Panel83.TabIndex = 549
        '
        'Tab_Control_PROF
        '
        Me.Tab_Control_PROF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_PROF.Controls.Add(Me.TAB_Data_Info)
        Me.Tab_Control_PROF.Controls.Add(Me.TAB_Parameters)
        Me.Tab_Control_PROF.Controls.Add(Me.TAB_Analysis)
        Me.Tab_Control_PROF.Controls.Add(Me.TAB_Plotting)
        Me.Tab_Control_PROF.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_PROF.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_PROF.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_PROF.Name = "Tab_Control_PROF"
        Me.Tab_Control_PROF.SelectedIndex = 0
        Me.Tab_Control_PROF.Size = New System.Drawing.Size(312, 853)
        Me.Tab_Control_PROF.TabIndex = 545
        '
        'TAB_Data_Info
        '
        Me.TAB_Data_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Data_Info.Controls.Add(Me.Panel_Prof_Info_Data)
        Me.TAB_Data_Info.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Data_Info.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Data_Info.Name = "TAB_Data_Info"
        Me.TAB_Data_Info.Size = New System.Drawing.Size(304, 827)
        Me.TAB_Data_Info.TabIndex = 3
        Me.TAB_Data_Info.Text = "Data Info"
        '
        'TAB_Parameters
        '
        Me.TAB_Parameters.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Parameters.Controls.Add(Me.FlowLayoutPanel2)
        Me.TAB_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Parameters.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Parameters.Name = "TAB_Parameters"
        Me.TAB_Parameters.Size = New System.Drawing.Size(304, 827)
        Me.TAB_Parameters.TabIndex = 1
        Me.TAB_Parameters.Text = "Parameters"
        '
        'TAB_Analysis
        '
        Me.TAB_Analysis.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Analysis.Controls.Add(Me.FlowLayoutPanel3)
        Me.TAB_Analysis.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Analysis.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Analysis.Name = "TAB_Analysis"
        Me.TAB_Analysis.Size = New System.Drawing.Size(304, 827)
        Me.TAB_Analysis.TabIndex = 2
        Me.TAB_Analysis.Text = "Analysis"
        '
        'TAB_Plotting
        '
        Me.TAB_Plotting.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Plotting.Controls.Add(Me.FlowLayoutPanel4)
        Me.TAB_Plotting.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Plotting.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Plotting.Name = "TAB_Plotting"
        Me.TAB_Plotting.Size = New System.Drawing.Size(304, 827)
        Me.TAB_Plotting.TabIndex = 0
        Me.TAB_Plotting.Text = "Plotting"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(140, 817)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(305, 37)
        Me.Panel1.TabIndex = 546
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Location = New System.Drawing.Point(445, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(6, 853)
        Me.Panel2.TabIndex = 547
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(109, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(270, 25)
        Me.Label36.TabIndex = 564
        Me.Label36.Text = "Module for X-Ray Diffraction Profiles"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(7, 4)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(106, 31)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 563
        Me.PictureBox_torvatro.TabStop = False
        '
        'PROFILES
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1554, 919)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.btn_help_youtube2)
        Me.Controls.Add(Me.btn_help_youtube)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.Panel_PROF)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.StatusStripDataFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PROFILES"
        Me.Text = "- XRay Profiles"
        Me.Panel4.ResumeLayout(False)
        Me.Panel_PROF.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.Chart_prof_sum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Top_View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_prof, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_prof.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_Interest_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Interest_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_profil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.Panel75.ResumeLayout(False)
        CType(Me.NUD_nbphase_prof, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_phase_4.ResumeLayout(False)
        CType(Me.NUD_a_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_b_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_c_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_alpha_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_beta_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamma_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SF_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_phase_3.ResumeLayout(False)
        CType(Me.NUD_a_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_b_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_c_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_alpha_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_beta_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamma_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SF_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_phase_2.ResumeLayout(False)
        CType(Me.NUD_a_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_b_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_c_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_alpha_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_beta_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamma_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SF_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_phase_1.ResumeLayout(False)
        CType(Me.NUD_a_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_b_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_c_1, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class

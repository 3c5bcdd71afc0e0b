Partial Class Creator
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Panel_micro_ph2.Controls.Add(Me.NUD_roll_ph2)
        Panel_micro_ph2.Controls.Add(Me.NUD_Aspe_ph2)
        Panel_micro_ph2.Controls.Add(Me.NUD_nbgr_ph2)
        Panel_micro_ph2.Controls.Add(Me.NUD_Size_ph2)
        Panel_micro_ph2.Location = New System.Drawing.Point(201, 21)
        Panel_micro_ph2.Name = "Panel_micro_ph2"
        Panel_micro_ph2.Size = New System.Drawing.Size(71, 313)
        Panel_micro_ph2.TabIndex = 527
        '
        'CB_Ran_Tex_ph2
        '
        Me.CB_Ran_Tex_ph2.AutoSize = True
        Me.CB_Ran_Tex_ph2.Checked = True
        Me.CB_Ran_Tex_ph2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Ran_Tex_ph2.Location = New System.Drawing.Point(24, 259)
        Me.CB_Ran_Tex_ph2.Name = "CB_Ran_Tex_ph2"
        Me.CB_Ran_Tex_ph2.Size = New System.Drawing.Size(15, 14)
        Me.CB_Ran_Tex_ph2.TabIndex = 523
        Me.CB_Ran_Tex_ph2.UseVisualStyleBackColor = True
        '
        'PB_shap_ph2
        '
        Me.PB_shap_ph2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_shap_ph2.Location = New System.Drawing.Point(3, 189)
        Me.PB_shap_ph2.Name = "PB_shap_ph2"
        Me.PB_shap_ph2.Size = New System.Drawing.Size(63, 61)
        Me.PB_shap_ph2.TabIndex = 43
        Me.PB_shap_ph2.TabStop = False
        '
        'btn_tex_ph2
        '
        Me.btn_tex_ph2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_tex_ph2.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_tex_ph2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tex_ph2.FlatAppearance.BorderSize = 0
        Me.btn_tex_ph2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tex_ph2.ForeColor = System.Drawing.Color.White
        Me.btn_tex_ph2.Location = New System.Drawing.Point(3, 280)
        Me.btn_tex_ph2.Name = "btn_tex_ph2"
        Me.btn_tex_ph2.Size = New System.Drawing.Size(60, 25)
        Me.btn_tex_ph2.TabIndex = 521
        Me.btn_tex_ph2.UseVisualStyleBackColor = False
        '
        'NUD_Incl_ph2
        '
        Me.NUD_Incl_ph2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_ph2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_ph2.DecimalPlaces = 1
        Me.NUD_Incl_ph2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_ph2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_ph2.Location = New System.Drawing.Point(3, 108)
        Me.NUD_Incl_ph2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Incl_ph2.Name = "NUD_Incl_ph2"
        Me.NUD_Incl_ph2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_ph2.TabIndex = 518
        Me.NUD_Incl_ph2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phase_mic2
        '
        Me.NUD_phase_mic2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_mic2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phase_mic2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_mic2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_mic2.Location = New System.Drawing.Point(3, 4)
        Me.NUD_phase_mic2.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_phase_mic2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_mic2.Name = "NUD_phase_mic2"
        Me.NUD_phase_mic2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_phase_mic2.TabIndex = 518
        Me.NUD_phase_mic2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_mic2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Shea_ph2
        '
        Me.NUD_Shea_ph2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Shea_ph2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Shea_ph2.DecimalPlaces = 1
        Me.NUD_Shea_ph2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Shea_ph2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Shea_ph2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Shea_ph2.Location = New System.Drawing.Point(3, 135)
        Me.NUD_Shea_ph2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Shea_ph2.Name = "NUD_Shea_ph2"
        Me.NUD_Shea_ph2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Shea_ph2.TabIndex = 518
        Me.NUD_Shea_ph2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_roll_ph2
        '
        Me.NUD_roll_ph2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_roll_ph2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_roll_ph2.DecimalPlaces = 1
        Me.NUD_roll_ph2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_roll_ph2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_roll_ph2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_roll_ph2.Location = New System.Drawing.Point(3, 162)
        Me.NUD_roll_ph2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_roll_ph2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_roll_ph2.Name = "NUD_roll_ph2"
        Me.NUD_roll_ph2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_roll_ph2.TabIndex = 518
        Me.NUD_roll_ph2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_roll_ph2.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'NUD_Aspe_ph2
        '
        Me.NUD_Aspe_ph2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Aspe_ph2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Aspe_ph2.DecimalPlaces = 1
        Me.NUD_Aspe_ph2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Aspe_ph2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Aspe_ph2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Aspe_ph2.Location = New System.Drawing.Point(3, 81)
        Me.NUD_Aspe_ph2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Aspe_ph2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Aspe_ph2.Name = "NUD_Aspe_ph2"
        Me.NUD_Aspe_ph2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Aspe_ph2.TabIndex = 518
        Me.NUD_Aspe_ph2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Aspe_ph2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_nbgr_ph2
        '
        Me.NUD_nbgr_ph2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbgr_ph2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbgr_ph2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbgr_ph2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbgr_ph2.Location = New System.Drawing.Point(3, 30)
        Me.NUD_nbgr_ph2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbgr_ph2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbgr_ph2.Name = "NUD_nbgr_ph2"
        Me.NUD_nbgr_ph2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_nbgr_ph2.TabIndex = 518
        Me.NUD_nbgr_ph2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbgr_ph2.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NUD_Size_ph2
        '
        Me.NUD_Size_ph2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Size_ph2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Size_ph2.DecimalPlaces = 2
        Me.NUD_Size_ph2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Size_ph2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Size_ph2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Size_ph2.Location = New System.Drawing.Point(3, 56)
        Me.NUD_Size_ph2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Size_ph2.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Size_ph2.Name = "NUD_Size_ph2"
        Me.NUD_Size_ph2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Size_ph2.TabIndex = 518
        Me.NUD_Size_ph2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Size_ph2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Aspe_ph1
        '
        Me.NUD_Aspe_ph1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Aspe_ph1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Aspe_ph1.DecimalPlaces = 1
        Me.NUD_Aspe_ph1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Aspe_ph1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Aspe_ph1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Aspe_ph1.Location = New System.Drawing.Point(135, 102)
        Me.NUD_Aspe_ph1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Aspe_ph1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Aspe_ph1.Name = "NUD_Aspe_ph1"
        Me.NUD_Aspe_ph1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Aspe_ph1.TabIndex = 518
        Me.NUD_Aspe_ph1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Aspe_ph1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Periodic
        '
        Me.CB_Periodic.AutoSize = True
        Me.CB_Periodic.BackColor = System.Drawing.Color.Transparent
        Me.CB_Periodic.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Periodic.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Periodic.Location = New System.Drawing.Point(30, 337)
        Me.CB_Periodic.Name = "CB_Periodic"
        Me.CB_Periodic.Size = New System.Drawing.Size(71, 19)
        Me.CB_Periodic.TabIndex = 536
        Me.CB_Periodic.Text = "Periodic"
        Me.CB_Periodic.UseVisualStyleBackColor = False
        '
        'btn_run_micro_gen
        '
        Me.btn_run_micro_gen.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_run_micro_gen.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_run_micro_gen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_run_micro_gen.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_run_micro_gen.FlatAppearance.BorderSize = 0
        Me.btn_run_micro_gen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_run_micro_gen.ForeColor = System.Drawing.Color.White
        Me.btn_run_micro_gen.Location = New System.Drawing.Point(389, 0)
        Me.btn_run_micro_gen.Name = "btn_run_micro_gen"
        Me.btn_run_micro_gen.Size = New System.Drawing.Size(25, 362)
        Me.btn_run_micro_gen.TabIndex = 526
        Me.btn_run_micro_gen.Text = " "
        Me.btn_run_micro_gen.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(66, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 15)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Nb Grains:"
        '
        'cb_mic_ph3
        '
        Me.cb_mic_ph3.AutoSize = True
        Me.cb_mic_ph3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_mic_ph3.ForeColor = System.Drawing.Color.GreenYellow
        Me.cb_mic_ph3.Location = New System.Drawing.Point(272, 4)
        Me.cb_mic_ph3.Name = "cb_mic_ph3"
        Me.cb_mic_ph3.Size = New System.Drawing.Size(67, 19)
        Me.cb_mic_ph3.TabIndex = 523
        Me.cb_mic_ph3.Text = "Phase 3"
        Me.cb_mic_ph3.UseVisualStyleBackColor = True
        '
        'cb_mic_ph2
        '
        Me.cb_mic_ph2.AutoSize = True
        Me.cb_mic_ph2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_mic_ph2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_mic_ph2.Location = New System.Drawing.Point(203, 4)
        Me.cb_mic_ph2.Name = "cb_mic_ph2"
        Me.cb_mic_ph2.Size = New System.Drawing.Size(67, 19)
        Me.cb_mic_ph2.TabIndex = 523
        Me.cb_mic_ph2.Text = "Phase 2"
        Me.cb_mic_ph2.UseVisualStyleBackColor = True
        '
        'CB_Ran_Tex_ph1
        '
        Me.CB_Ran_Tex_ph1.AutoSize = True
        Me.CB_Ran_Tex_ph1.Checked = True
        Me.CB_Ran_Tex_ph1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Ran_Tex_ph1.Location = New System.Drawing.Point(156, 280)
        Me.CB_Ran_Tex_ph1.Name = "CB_Ran_Tex_ph1"
        Me.CB_Ran_Tex_ph1.Size = New System.Drawing.Size(15, 14)
        Me.CB_Ran_Tex_ph1.TabIndex = 523
        Me.CB_Ran_Tex_ph1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(35, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Grain Size Frac.:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(27, 280)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(102, 15)
        Me.Label23.TabIndex = 522
        Me.Label23.Text = "Random texture:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(52, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 15)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Aspect ratio:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(30, 306)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 15)
        Me.Label19.TabIndex = 519
        Me.Label19.Text = "Load texture file"
        '
        'PB_shap_ph1
        '
        Me.PB_shap_ph1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_shap_ph1.Location = New System.Drawing.Point(135, 210)
        Me.PB_shap_ph1.Name = "PB_shap_ph1"
        Me.PB_shap_ph1.Size = New System.Drawing.Size(63, 61)
        Me.PB_shap_ph1.TabIndex = 43
        Me.PB_shap_ph1.TabStop = False
        '
        'btn_tex_ph1
        '
        Me.btn_tex_ph1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_tex_ph1.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_tex_ph1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tex_ph1.FlatAppearance.BorderSize = 0
        Me.btn_tex_ph1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tex_ph1.ForeColor = System.Drawing.Color.White
        Me.btn_tex_ph1.Location = New System.Drawing.Point(135, 301)
        Me.btn_tex_ph1.Name = "btn_tex_ph1"
        Me.btn_tex_ph1.Size = New System.Drawing.Size(60, 25)
        Me.btn_tex_ph1.TabIndex = 521
        Me.btn_tex_ph1.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(61, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 15)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Inclination:"
        '
        'NUD_phase_mic1
        '
        Me.NUD_phase_mic1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_mic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phase_mic1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_mic1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_mic1.Location = New System.Drawing.Point(135, 25)
        Me.NUD_phase_mic1.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_phase_mic1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_mic1.Name = "NUD_phase_mic1"
        Me.NUD_phase_mic1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_phase_mic1.TabIndex = 518
        Me.NUD_phase_mic1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_mic1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Shea_ph1
        '
        Me.NUD_Shea_ph1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Shea_ph1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Shea_ph1.DecimalPlaces = 1
        Me.NUD_Shea_ph1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Shea_ph1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Shea_ph1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Shea_ph1.Location = New System.Drawing.Point(135, 156)
        Me.NUD_Shea_ph1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Shea_ph1.Name = "NUD_Shea_ph1"
        Me.NUD_Shea_ph1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Shea_ph1.TabIndex = 518
        Me.NUD_Shea_ph1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label70.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label70.Location = New System.Drawing.Point(145, 5)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(47, 15)
        Me.Label70.TabIndex = 520
        Me.Label70.Text = "Phase 1"
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.BackColor = System.Drawing.Color.Transparent
        Me.Label293.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label293.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label293.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label293.Location = New System.Drawing.Point(87, 28)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(42, 15)
        Me.Label293.TabIndex = 520
        Me.Label293.Text = "Phase:"
        '
        'NUD_Incl_ph1
        '
        Me.NUD_Incl_ph1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_ph1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_ph1.DecimalPlaces = 1
        Me.NUD_Incl_ph1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_ph1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_ph1.Location = New System.Drawing.Point(135, 129)
        Me.NUD_Incl_ph1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Incl_ph1.Name = "NUD_Incl_ph1"
        Me.NUD_Incl_ph1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_ph1.TabIndex = 518
        Me.NUD_Incl_ph1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(27, 158)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 15)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Amount of shear:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(50, 184)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 15)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Roll. red. [%]:"
        '
        'NUD_Size_ph1
        '
        Me.NUD_Size_ph1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Size_ph1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Size_ph1.DecimalPlaces = 2
        Me.NUD_Size_ph1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Size_ph1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Size_ph1.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Size_ph1.Location = New System.Drawing.Point(135, 77)
        Me.NUD_Size_ph1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Size_ph1.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Size_ph1.Name = "NUD_Size_ph1"
        Me.NUD_Size_ph1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Size_ph1.TabIndex = 518
        Me.NUD_Size_ph1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Size_ph1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(55, 233)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Grain shape:"
        '
        'NUD_nbgr_ph1
        '
        Me.NUD_nbgr_ph1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbgr_ph1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbgr_ph1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbgr_ph1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbgr_ph1.Location = New System.Drawing.Point(135, 51)
        Me.NUD_nbgr_ph1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbgr_ph1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbgr_ph1.Name = "NUD_nbgr_ph1"
        Me.NUD_nbgr_ph1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_nbgr_ph1.TabIndex = 518
        Me.NUD_nbgr_ph1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbgr_ph1.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NUD_roll_ph1
        '
        Me.NUD_roll_ph1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_roll_ph1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_roll_ph1.DecimalPlaces = 1
        Me.NUD_roll_ph1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_roll_ph1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_roll_ph1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_roll_ph1.Location = New System.Drawing.Point(135, 183)
        Me.NUD_roll_ph1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_roll_ph1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_roll_ph1.Name = "NUD_roll_ph1"
        Me.NUD_roll_ph1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_roll_ph1.TabIndex = 518
        Me.NUD_roll_ph1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_roll_ph1.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Tab_lam
        '
        Me.Tab_lam.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_lam.Controls.Add(Me.CB_add_inclusion_lam)
        Me.Tab_lam.Controls.Add(Me.Label31)
        Me.Tab_lam.Controls.Add(Me.Label32)
        Me.Tab_lam.Controls.Add(Me.Label33)
        Me.Tab_lam.Controls.Add(Me.NUD_lam_phi2_lay1)
        Me.Tab_lam.Controls.Add(Me.NUD_lam_phi0_lay1)
        Me.Tab_lam.Controls.Add(Me.NUD_lam_phi1_lay1)
        Me.Tab_lam.Controls.Add(Me.Label20)
        Me.Tab_lam.Controls.Add(Me.btn_tex_lay1)
        Me.Tab_lam.Controls.Add(Me.Label21)
        Me.Tab_lam.Controls.Add(Me.CB_ran_lay1)
        Me.Tab_lam.Controls.Add(Me.Panel_lam_ph3)
        Me.Tab_lam.Controls.Add(Me.Panel_lam_ph2)
        Me.Tab_lam.Controls.Add(Me.Label17)
        Me.Tab_lam.Controls.Add(Me.NUD_lam_th1)
        Me.Tab_lam.Controls.Add(Me.NUD_lam_lay1)
        Me.Tab_lam.Controls.Add(Me.Label18)
        Me.Tab_lam.Controls.Add(Me.Label16)
        Me.Tab_lam.Controls.Add(Me.cb_lam_ph3)
        Me.Tab_lam.Controls.Add(Me.cb_lam_ph2)
        Me.Tab_lam.Controls.Add(Me.Label14)
        Me.Tab_lam.Controls.Add(Me.NUD_lam_inc)
        Me.Tab_lam.Controls.Add(Me.btn_laminates)
        Me.Tab_lam.Location = New System.Drawing.Point(4, 22)
        Me.Tab_lam.Name = "Tab_lam"
        Me.Tab_lam.Size = New System.Drawing.Size(414, 362)
        Me.Tab_lam.TabIndex = 1
        Me.Tab_lam.Text = " Lamellar"
        '
        'CB_add_inclusion_lam
        '
        Me.CB_add_inclusion_lam.AutoSize = True
        Me.CB_add_inclusion_lam.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_inclusion_lam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_inclusion_lam.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_inclusion_lam.Location = New System.Drawing.Point(44, 315)
        Me.CB_add_inclusion_lam.Name = "CB_add_inclusion_lam"
        Me.CB_add_inclusion_lam.Size = New System.Drawing.Size(99, 19)
        Me.CB_add_inclusion_lam.TabIndex = 575
        Me.CB_add_inclusion_lam.Text = "Add inclusion"
        Me.CB_add_inclusion_lam.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(101, 130)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(39, 15)
        Me.Label31.TabIndex = 573
        Me.Label31.Text = "phi_1:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(113, 157)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 15)
        Me.Label32.TabIndex = 574
        Me.Label32.Text = "phi:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(100, 184)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 15)
        Me.Label33.TabIndex = 572
        Me.Label33.Text = "phi_2:"
        '
        'NUD_lam_phi2_lay1
        '
        Me.NUD_lam_phi2_lay1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi2_lay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi2_lay1.DecimalPlaces = 2
        Me.NUD_lam_phi2_lay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi2_lay1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi2_lay1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi2_lay1.Location = New System.Drawing.Point(143, 184)
        Me.NUD_lam_phi2_lay1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi2_lay1.Name = "NUD_lam_phi2_lay1"
        Me.NUD_lam_phi2_lay1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi2_lay1.TabIndex = 571
        Me.NUD_lam_phi2_lay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi2_lay1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_lam_phi0_lay1
        '
        Me.NUD_lam_phi0_lay1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi0_lay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi0_lay1.DecimalPlaces = 2
        Me.NUD_lam_phi0_lay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi0_lay1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi0_lay1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi0_lay1.Location = New System.Drawing.Point(143, 157)
        Me.NUD_lam_phi0_lay1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi0_lay1.Name = "NUD_lam_phi0_lay1"
        Me.NUD_lam_phi0_lay1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi0_lay1.TabIndex = 570
        Me.NUD_lam_phi0_lay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi0_lay1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_lam_phi1_lay1
        '
        Me.NUD_lam_phi1_lay1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi1_lay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi1_lay1.DecimalPlaces = 2
        Me.NUD_lam_phi1_lay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi1_lay1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi1_lay1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi1_lay1.Location = New System.Drawing.Point(143, 130)
        Me.NUD_lam_phi1_lay1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi1_lay1.Name = "NUD_lam_phi1_lay1"
        Me.NUD_lam_phi1_lay1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi1_lay1.TabIndex = 569
        Me.NUD_lam_phi1_lay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi1_lay1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(38, 217)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 15)
        Me.Label20.TabIndex = 567
        Me.Label20.Text = "Random texture:"
        '
        'btn_tex_lay1
        '
        Me.btn_tex_lay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_tex_lay1.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_tex_lay1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tex_lay1.FlatAppearance.BorderSize = 0
        Me.btn_tex_lay1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tex_lay1.ForeColor = System.Drawing.Color.White
        Me.btn_tex_lay1.Location = New System.Drawing.Point(144, 244)
        Me.btn_tex_lay1.Name = "btn_tex_lay1"
        Me.btn_tex_lay1.Size = New System.Drawing.Size(60, 25)
        Me.btn_tex_lay1.TabIndex = 565
        Me.btn_tex_lay1.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(41, 249)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 15)
        Me.Label21.TabIndex = 563
        Me.Label21.Text = "Load texture file"
        '
        'CB_ran_lay1
        '
        Me.CB_ran_lay1.AutoSize = True
        Me.CB_ran_lay1.Location = New System.Drawing.Point(167, 219)
        Me.CB_ran_lay1.Name = "CB_ran_lay1"
        Me.CB_ran_lay1.Size = New System.Drawing.Size(15, 14)
        Me.CB_ran_lay1.TabIndex = 568
        Me.CB_ran_lay1.UseVisualStyleBackColor = True
        '
        'Panel_lam_ph3
        '
        Me.Panel_lam_ph3.Controls.Add(Me.NUD_lam_phi0_lay3)
        Me.Panel_lam_ph3.Controls.Add(Me.NUD_lam_th3)
        Me.Panel_lam_ph3.Controls.Add(Me.NUD_lam_phi2_lay3)
        Me.Panel_lam_ph3.Controls.Add(Me.NUD_lam_phi1_lay3)
        Me.Panel_lam_ph3.Controls.Add(Me.NUD_lam_lay3)
        Me.Panel_lam_ph3.Controls.Add(Me.btn_tex_lay3)
        Me.Panel_lam_ph3.Controls.Add(Me.CB_ran_lay3)
        Me.Panel_lam_ph3.Enabled = False
        Me.Panel_lam_ph3.Location = New System.Drawing.Point(278, 70)
        Me.Panel_lam_ph3.Name = "Panel_lam_ph3"
        Me.Panel_lam_ph3.Size = New System.Drawing.Size(71, 215)
        Me.Panel_lam_ph3.TabIndex = 562
        '
        'NUD_lam_phi0_lay3
        '
        Me.NUD_lam_phi0_lay3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi0_lay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi0_lay3.DecimalPlaces = 2
        Me.NUD_lam_phi0_lay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi0_lay3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi0_lay3.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi0_lay3.Location = New System.Drawing.Point(3, 87)
        Me.NUD_lam_phi0_lay3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi0_lay3.Name = "NUD_lam_phi0_lay3"
        Me.NUD_lam_phi0_lay3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi0_lay3.TabIndex = 574
        Me.NUD_lam_phi0_lay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi0_lay3.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_lam_th3
        '
        Me.NUD_lam_th3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_th3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_th3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_th3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_th3.Location = New System.Drawing.Point(3, 35)
        Me.NUD_lam_th3.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NUD_lam_th3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_lam_th3.Name = "NUD_lam_th3"
        Me.NUD_lam_th3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_th3.TabIndex = 558
        Me.NUD_lam_th3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_th3.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'NUD_lam_phi2_lay3
        '
        Me.NUD_lam_phi2_lay3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi2_lay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi2_lay3.DecimalPlaces = 2
        Me.NUD_lam_phi2_lay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi2_lay3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi2_lay3.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi2_lay3.Location = New System.Drawing.Point(3, 114)
        Me.NUD_lam_phi2_lay3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi2_lay3.Name = "NUD_lam_phi2_lay3"
        Me.NUD_lam_phi2_lay3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi2_lay3.TabIndex = 573
        Me.NUD_lam_phi2_lay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi2_lay3.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'NUD_lam_phi1_lay3
        '
        Me.NUD_lam_phi1_lay3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi1_lay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi1_lay3.DecimalPlaces = 2
        Me.NUD_lam_phi1_lay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi1_lay3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi1_lay3.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi1_lay3.Location = New System.Drawing.Point(3, 60)
        Me.NUD_lam_phi1_lay3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi1_lay3.Name = "NUD_lam_phi1_lay3"
        Me.NUD_lam_phi1_lay3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi1_lay3.TabIndex = 572
        Me.NUD_lam_phi1_lay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi1_lay3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_lam_lay3
        '
        Me.NUD_lam_lay3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_lay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_lay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_lay3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_lay3.Location = New System.Drawing.Point(3, 9)
        Me.NUD_lam_lay3.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_lam_lay3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_lam_lay3.Name = "NUD_lam_lay3"
        Me.NUD_lam_lay3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_lay3.TabIndex = 558
        Me.NUD_lam_lay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_lay3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_tex_lay3
        '
        Me.btn_tex_lay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_tex_lay3.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_tex_lay3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tex_lay3.FlatAppearance.BorderSize = 0
        Me.btn_tex_lay3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tex_lay3.ForeColor = System.Drawing.Color.White
        Me.btn_tex_lay3.Location = New System.Drawing.Point(4, 174)
        Me.btn_tex_lay3.Name = "btn_tex_lay3"
        Me.btn_tex_lay3.Size = New System.Drawing.Size(60, 25)
        Me.btn_tex_lay3.TabIndex = 564
        Me.btn_tex_lay3.UseVisualStyleBackColor = False
        '
        'CB_ran_lay3
        '
        Me.CB_ran_lay3.AutoSize = True
        Me.CB_ran_lay3.Location = New System.Drawing.Point(27, 149)
        Me.CB_ran_lay3.Name = "CB_ran_lay3"
        Me.CB_ran_lay3.Size = New System.Drawing.Size(15, 14)
        Me.CB_ran_lay3.TabIndex = 570
        Me.CB_ran_lay3.UseVisualStyleBackColor = True
        '
        'Panel_lam_ph2
        '
        Me.Panel_lam_ph2.Controls.Add(Me.NUD_lam_phi0_lay2)
        Me.Panel_lam_ph2.Controls.Add(Me.NUD_lam_phi2_lay2)
        Me.Panel_lam_ph2.Controls.Add(Me.NUD_lam_phi1_lay2)
        Me.Panel_lam_ph2.Controls.Add(Me.NUD_lam_th2)
        Me.Panel_lam_ph2.Controls.Add(Me.btn_tex_lay2)
        Me.Panel_lam_ph2.Controls.Add(Me.CB_ran_lay2)
        Me.Panel_lam_ph2.Controls.Add(Me.NUD_lam_lay2)
        Me.Panel_lam_ph2.Location = New System.Drawing.Point(209, 72)
        Me.Panel_lam_ph2.Name = "Panel_lam_ph2"
        Me.Panel_lam_ph2.Size = New System.Drawing.Size(69, 213)
        Me.Panel_lam_ph2.TabIndex = 561
        '
        'NUD_lam_phi0_lay2
        '
        Me.NUD_lam_phi0_lay2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi0_lay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi0_lay2.DecimalPlaces = 2
        Me.NUD_lam_phi0_lay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi0_lay2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi0_lay2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi0_lay2.Location = New System.Drawing.Point(3, 85)
        Me.NUD_lam_phi0_lay2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi0_lay2.Name = "NUD_lam_phi0_lay2"
        Me.NUD_lam_phi0_lay2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi0_lay2.TabIndex = 572
        Me.NUD_lam_phi0_lay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi0_lay2.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_lam_phi2_lay2
        '
        Me.NUD_lam_phi2_lay2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi2_lay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi2_lay2.DecimalPlaces = 2
        Me.NUD_lam_phi2_lay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi2_lay2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi2_lay2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi2_lay2.Location = New System.Drawing.Point(3, 112)
        Me.NUD_lam_phi2_lay2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi2_lay2.Name = "NUD_lam_phi2_lay2"
        Me.NUD_lam_phi2_lay2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi2_lay2.TabIndex = 571
        Me.NUD_lam_phi2_lay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi2_lay2.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_lam_phi1_lay2
        '
        Me.NUD_lam_phi1_lay2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_phi1_lay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_phi1_lay2.DecimalPlaces = 2
        Me.NUD_lam_phi1_lay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_phi1_lay2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_phi1_lay2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_phi1_lay2.Location = New System.Drawing.Point(3, 58)
        Me.NUD_lam_phi1_lay2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_lam_phi1_lay2.Name = "NUD_lam_phi1_lay2"
        Me.NUD_lam_phi1_lay2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_phi1_lay2.TabIndex = 570
        Me.NUD_lam_phi1_lay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_phi1_lay2.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_lam_th2
        '
        Me.NUD_lam_th2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_th2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_th2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_th2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_th2.Location = New System.Drawing.Point(3, 33)
        Me.NUD_lam_th2.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NUD_lam_th2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_lam_th2.Name = "NUD_lam_th2"
        Me.NUD_lam_th2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_th2.TabIndex = 556
        Me.NUD_lam_th2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_th2.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'btn_tex_lay2
        '
        Me.btn_tex_lay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_tex_lay2.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_tex_lay2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tex_lay2.FlatAppearance.BorderSize = 0
        Me.btn_tex_lay2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tex_lay2.ForeColor = System.Drawing.Color.White
        Me.btn_tex_lay2.Location = New System.Drawing.Point(4, 172)
        Me.btn_tex_lay2.Name = "btn_tex_lay2"
        Me.btn_tex_lay2.Size = New System.Drawing.Size(60, 25)
        Me.btn_tex_lay2.TabIndex = 566
        Me.btn_tex_lay2.UseVisualStyleBackColor = False
        '
        'CB_ran_lay2
        '
        Me.CB_ran_lay2.AutoSize = True
        Me.CB_ran_lay2.Location = New System.Drawing.Point(26, 147)
        Me.CB_ran_lay2.Name = "CB_ran_lay2"
        Me.CB_ran_lay2.Size = New System.Drawing.Size(15, 14)
        Me.CB_ran_lay2.TabIndex = 569
        Me.CB_ran_lay2.UseVisualStyleBackColor = True
        '
        'NUD_lam_lay2
        '
        Me.NUD_lam_lay2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_lay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_lay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_lay2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_lay2.Location = New System.Drawing.Point(3, 7)
        Me.NUD_lam_lay2.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_lam_lay2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_lam_lay2.Name = "NUD_lam_lay2"
        Me.NUD_lam_lay2.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_lay2.TabIndex = 556
        Me.NUD_lam_lay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_lay2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(102, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(123, 15)
        Me.Label17.TabIndex = 560
        Me.Label17.Text = "Boundary inclination:"
        '
        'NUD_lam_th1
        '
        Me.NUD_lam_th1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_th1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_th1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_th1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_th1.Location = New System.Drawing.Point(143, 105)
        Me.NUD_lam_th1.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NUD_lam_th1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_lam_th1.Name = "NUD_lam_th1"
        Me.NUD_lam_th1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_th1.TabIndex = 557
        Me.NUD_lam_th1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_th1.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'NUD_lam_lay1
        '
        Me.NUD_lam_lay1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_lay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_lay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_lay1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_lay1.Location = New System.Drawing.Point(143, 79)
        Me.NUD_lam_lay1.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_lam_lay1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_lam_lay1.Name = "NUD_lam_lay1"
        Me.NUD_lam_lay1.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_lay1.TabIndex = 557
        Me.NUD_lam_lay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lam_lay1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(32, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 15)
        Me.Label18.TabIndex = 559
        Me.Label18.Text = "Thickness [pixels]:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(98, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 15)
        Me.Label16.TabIndex = 559
        Me.Label16.Text = "Phase:"
        '
        'cb_lam_ph3
        '
        Me.cb_lam_ph3.AutoSize = True
        Me.cb_lam_ph3.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.cb_lam_ph3.ForeColor = System.Drawing.Color.GreenYellow
        Me.cb_lam_ph3.Location = New System.Drawing.Point(281, 52)
        Me.cb_lam_ph3.Name = "cb_lam_ph3"
        Me.cb_lam_ph3.Size = New System.Drawing.Size(65, 19)
        Me.cb_lam_ph3.TabIndex = 554
        Me.cb_lam_ph3.Text = "Layer 3"
        Me.cb_lam_ph3.UseVisualStyleBackColor = True
        '
        'cb_lam_ph2
        '
        Me.cb_lam_ph2.AutoSize = True
        Me.cb_lam_ph2.Checked = True
        Me.cb_lam_ph2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_lam_ph2.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.cb_lam_ph2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_lam_ph2.Location = New System.Drawing.Point(212, 52)
        Me.cb_lam_ph2.Name = "cb_lam_ph2"
        Me.cb_lam_ph2.Size = New System.Drawing.Size(65, 19)
        Me.cb_lam_ph2.TabIndex = 555
        Me.cb_lam_ph2.Text = "Layer 2"
        Me.cb_lam_ph2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(152, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 15)
        Me.Label14.TabIndex = 553
        Me.Label14.Text = "Layer 1"
        '
        'NUD_lam_inc
        '
        Me.NUD_lam_inc.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lam_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lam_inc.DecimalPlaces = 1
        Me.NUD_lam_inc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lam_inc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lam_inc.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_lam_inc.Location = New System.Drawing.Point(231, 19)
        Me.NUD_lam_inc.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_lam_inc.Name = "NUD_lam_inc"
        Me.NUD_lam_inc.Size = New System.Drawing.Size(63, 20)
        Me.NUD_lam_inc.TabIndex = 552
        Me.NUD_lam_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_laminates
        '
        Me.btn_laminates.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_laminates.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_laminates.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_laminates.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_laminates.FlatAppearance.BorderSize = 0
        Me.btn_laminates.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_laminates.ForeColor = System.Drawing.Color.White
        Me.btn_laminates.Location = New System.Drawing.Point(389, 0)
        Me.btn_laminates.Name = "btn_laminates"
        Me.btn_laminates.Size = New System.Drawing.Size(25, 362)
        Me.btn_laminates.TabIndex = 550
        Me.btn_laminates.Text = " "
        Me.btn_laminates.UseVisualStyleBackColor = False
        '
        'Tab_bic
        '
        Me.Tab_bic.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_bic.Controls.Add(Me.CB_add_inclusion_tri)
        Me.Tab_bic.Controls.Add(Me.Panel_gr3)
        Me.Tab_bic.Controls.Add(Me.Panel_gr2)
        Me.Tab_bic.Controls.Add(Me.btn_tricrystal)
        Me.Tab_bic.Controls.Add(Me.Label6)
        Me.Tab_bic.Controls.Add(Me.Label29)
        Me.Tab_bic.Controls.Add(Me.Label25)
        Me.Tab_bic.Controls.Add(Me.Label30)
        Me.Tab_bic.Controls.Add(Me.Label37)
        Me.Tab_bic.Controls.Add(Me.Label26)
        Me.Tab_bic.Controls.Add(Me.NUD_Inclination)
        Me.Tab_bic.Controls.Add(Me.nud_phase_gr1)
        Me.Tab_bic.Controls.Add(Me.NUD_Tricrystal_phi2_Gr1)
        Me.Tab_bic.Controls.Add(Me.NUD_Tricrystal_phi0_Gr1)
        Me.Tab_bic.Controls.Add(Me.NUD_Tricrystal_phi1_Gr1)
        Me.Tab_bic.Controls.Add(Me.RB_tricristal)
        Me.Tab_bic.Controls.Add(Me.RB_Monocrystal)
        Me.Tab_bic.Controls.Add(Me.RB_bicristal)
        Me.Tab_bic.Location = New System.Drawing.Point(4, 22)
        Me.Tab_bic.Name = "Tab_bic"
        Me.Tab_bic.Size = New System.Drawing.Size(414, 362)
        Me.Tab_bic.TabIndex = 2
        Me.Tab_bic.Text = "Bi/Tricristal"
        '
        'CB_add_inclusion_tri
        '
        Me.CB_add_inclusion_tri.AutoSize = True
        Me.CB_add_inclusion_tri.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_inclusion_tri.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_inclusion_tri.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_inclusion_tri.Location = New System.Drawing.Point(56, 287)
        Me.CB_add_inclusion_tri.Name = "CB_add_inclusion_tri"
        Me.CB_add_inclusion_tri.Size = New System.Drawing.Size(99, 19)
        Me.CB_add_inclusion_tri.TabIndex = 574
        Me.CB_add_inclusion_tri.Text = "Add inclusion"
        Me.CB_add_inclusion_tri.UseVisualStyleBackColor = False
        '
        'Panel_gr3
        '
        Me.Panel_gr3.Controls.Add(Me.Label28)
        Me.Panel_gr3.Controls.Add(Me.NUD_Tricrystal_phi0_Gr3)
        Me.Panel_gr3.Controls.Add(Me.nud_phase_gr3)
    End Sub

End Class

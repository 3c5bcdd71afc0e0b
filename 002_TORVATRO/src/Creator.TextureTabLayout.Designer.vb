Partial Class Creator
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Creator))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.NUD_NbpixY.TabIndex = 518
        Me.NUD_NbpixY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_NbpixY.Value = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_stepsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stepsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_stepsize.DecimalPlaces = 3
        Me.NUD_stepsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_stepsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stepsize.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_stepsize.Location = New System.Drawing.Point(288, 28)
        Me.NUD_stepsize.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stepsize.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_stepsize.Name = "NUD_stepsize"
        Me.NUD_stepsize.Size = New System.Drawing.Size(69, 20)
        Me.NUD_stepsize.TabIndex = 518
        Me.NUD_stepsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_stepsize.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(225, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Step size:"
        '
        'NUD_NbpixX
        '
        Me.NUD_NbpixX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_NbpixX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_NbpixX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_NbpixX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_NbpixX.Location = New System.Drawing.Point(86, 28)
        Me.NUD_NbpixX.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NUD_NbpixX.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NbpixX.Name = "NUD_NbpixX"
        Me.NUD_NbpixX.Size = New System.Drawing.Size(53, 20)
        Me.NUD_NbpixX.TabIndex = 518
        Me.NUD_NbpixX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_NbpixX.Value = New Decimal(New Integer() {256, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(27, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Nb Pts X:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(142, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 15)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Y:"
        '
        'btn_RAZ
        '
        Me.btn_RAZ.Location = New System.Drawing.Point(1006, 587)
        Me.btn_RAZ.Name = "btn_RAZ"
        Me.btn_RAZ.Size = New System.Drawing.Size(75, 23)
        Me.btn_RAZ.TabIndex = 15
        Me.btn_RAZ.Text = "Init"
        Me.btn_RAZ.UseVisualStyleBackColor = True
        Me.btn_RAZ.Visible = False
        '
        'NUD_increment
        '
        Me.NUD_increment.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_increment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_increment.DecimalPlaces = 2
        Me.NUD_increment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_increment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_increment.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_increment.Location = New System.Drawing.Point(1049, 616)
        Me.NUD_increment.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_increment.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_increment.Name = "NUD_increment"
        Me.NUD_increment.Size = New System.Drawing.Size(63, 20)
        Me.NUD_increment.TabIndex = 518
        Me.NUD_increment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_increment.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NUD_increment.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(924, 619)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 15)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "iteration increment:"
        Me.Label24.Visible = False
        '
        'TP_texture
        '
        Me.TP_texture.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_texture.Controls.Add(Me.Panel68)
        Me.TP_texture.Controls.Add(Me.GB_Random)
        Me.TP_texture.Controls.Add(Me.GB_Fibres)
        Me.TP_texture.Controls.Add(Me.CB_Fibres)
        Me.TP_texture.Controls.Add(Me.CB_Structure_Generate)
        Me.TP_texture.Controls.Add(Me.rb_xa_texgen)
        Me.TP_texture.Controls.Add(Me.btn_xa_texgen)
        Me.TP_texture.Controls.Add(Me.btn_ya_texgen)
        Me.TP_texture.Controls.Add(Me.rb_ya_texgen)
        Me.TP_texture.Controls.Add(Me.GB_Compo)
        Me.TP_texture.Controls.Add(Me.Label305)
        Me.TP_texture.Controls.Add(Me.CB_generate_ASCII)
        Me.TP_texture.Controls.Add(Me.CB_Random)
        Me.TP_texture.Controls.Add(Me.CB_Generate_Compo)
        Me.TP_texture.Controls.Add(Me.Bt_Generate)
        Me.TP_texture.Location = New System.Drawing.Point(4, 25)
        Me.TP_texture.Name = "TP_texture"
        Me.TP_texture.Size = New System.Drawing.Size(1274, 669)
        Me.TP_texture.TabIndex = 4
        Me.TP_texture.Text = "Textures"
        '
        'Panel68
        '
        Me.Panel68.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel68.Controls.Add(Me.TB_phase_name)
        Me.Panel68.Controls.Add(Me.Label35)
        Me.Panel68.Controls.Add(Me.TB_SG)
        Me.Panel68.Controls.Add(Me.Label34)
        Me.Panel68.Controls.Add(Me.btn_choose_phase)
        Me.Panel68.Controls.Add(Me.Label306)
        Me.Panel68.Controls.Add(Me.TB_be)
        Me.Panel68.Controls.Add(Me.TB_ga)
        Me.Panel68.Controls.Add(Me.Label324)
        Me.Panel68.Controls.Add(Me.Label307)
        Me.Panel68.Controls.Add(Me.TB_a)
        Me.Panel68.Controls.Add(Me.Label308)
        Me.Panel68.Controls.Add(Me.TB_b)
        Me.Panel68.Controls.Add(Me.TB_al)
        Me.Panel68.Controls.Add(Me.TB_c)
        Me.Panel68.Controls.Add(Me.Label309)
        Me.Panel68.Controls.Add(Me.Label311)
        Me.Panel68.Controls.Add(Me.Label310)
        Me.Panel68.Location = New System.Drawing.Point(37, 33)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(722, 96)
        Me.Panel68.TabIndex = 513
        '
        'TB_phase_name
        '
        Me.TB_phase_name.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_phase_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_phase_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_phase_name.Location = New System.Drawing.Point(508, 61)
        Me.TB_phase_name.MaxLength = 140
        Me.TB_phase_name.Name = "TB_phase_name"
        Me.TB_phase_name.Size = New System.Drawing.Size(120, 20)
        Me.TB_phase_name.TabIndex = 518
        Me.TB_phase_name.Text = "Phase 1"
        Me.TB_phase_name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(456, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 17)
        Me.Label35.TabIndex = 519
        Me.Label35.Text = "Name:"
        '
        'TB_SG
        '
        Me.TB_SG.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SG.Location = New System.Drawing.Point(545, 33)
        Me.TB_SG.MaxLength = 140
        Me.TB_SG.Name = "TB_SG"
        Me.TB_SG.Size = New System.Drawing.Size(83, 20)
        Me.TB_SG.TabIndex = 516
        Me.TB_SG.Text = "229"
        Me.TB_SG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(456, 34)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(88, 17)
        Me.Label34.TabIndex = 517
        Me.Label34.Text = "Space Group:"
        '
        'btn_choose_phase
        '
        Me.btn_choose_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_choose_phase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_choose_phase.FlatAppearance.BorderSize = 0
        Me.btn_choose_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_choose_phase.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_choose_phase.ForeColor = System.Drawing.Color.White
        Me.btn_choose_phase.Location = New System.Drawing.Point(10, 29)
        Me.btn_choose_phase.Name = "btn_choose_phase"
        Me.btn_choose_phase.Size = New System.Drawing.Size(159, 55)
        Me.btn_choose_phase.TabIndex = 515
        Me.btn_choose_phase.Text = " Choose Phasis"
        Me.btn_choose_phase.UseVisualStyleBackColor = False
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label306.Location = New System.Drawing.Point(360, 63)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(15, 16)
        Me.Label306.TabIndex = 337
        Me.Label306.Text = "g:"
        '
        'TB_be
        '
        Me.TB_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_be.Location = New System.Drawing.Point(288, 61)
        Me.TB_be.MaxLength = 140
        Me.TB_be.Name = "TB_be"
        Me.TB_be.Size = New System.Drawing.Size(65, 20)
        Me.TB_be.TabIndex = 336
        Me.TB_be.Text = "90"
        Me.TB_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ga
        '
        Me.TB_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ga.Location = New System.Drawing.Point(378, 61)
        Me.TB_ga.MaxLength = 140
        Me.TB_ga.Name = "TB_ga"
        Me.TB_ga.Size = New System.Drawing.Size(65, 20)
        Me.TB_ga.TabIndex = 336
        Me.TB_ga.Text = "90"
        Me.TB_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label324
        '
        Me.Label324.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label324.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label324.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label324.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label324.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label324.Location = New System.Drawing.Point(0, 0)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(722, 19)
        Me.Label324.TabIndex = 42
        Me.Label324.Text = "Lattice parameters"
        Me.Label324.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label307.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label307.Location = New System.Drawing.Point(268, 63)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(17, 16)
        Me.Label307.TabIndex = 337
        Me.Label307.Text = "b:"
        '
        'TB_a
        '
        Me.TB_a.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_a.Location = New System.Drawing.Point(197, 31)
        Me.TB_a.MaxLength = 140
        Me.TB_a.Name = "TB_a"
        Me.TB_a.Size = New System.Drawing.Size(65, 20)
        Me.TB_a.TabIndex = 336
        Me.TB_a.Text = "1"
        Me.TB_a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label308.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label308.Location = New System.Drawing.Point(175, 63)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(18, 16)
        Me.Label308.TabIndex = 337
        Me.Label308.Text = "a:"
        '
        'TB_b
        '
        Me.TB_b.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_b.Location = New System.Drawing.Point(288, 31)
        Me.TB_b.MaxLength = 140
        Me.TB_b.Name = "TB_b"
        Me.TB_b.Size = New System.Drawing.Size(65, 20)
        Me.TB_b.TabIndex = 336
        Me.TB_b.Text = "1"
        Me.TB_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_al
        '
        Me.TB_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_al.Location = New System.Drawing.Point(196, 61)
        Me.TB_al.MaxLength = 140
        Me.TB_al.Name = "TB_al"
        Me.TB_al.Size = New System.Drawing.Size(65, 20)
        Me.TB_al.TabIndex = 336
        Me.TB_al.Text = "90"
        Me.TB_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_c
        '
        Me.TB_c.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_c.Location = New System.Drawing.Point(378, 31)
        Me.TB_c.MaxLength = 140
        Me.TB_c.Name = "TB_c"
        Me.TB_c.Size = New System.Drawing.Size(65, 20)
        Me.TB_c.TabIndex = 336
        Me.TB_c.Text = "1"
        Me.TB_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label309.Location = New System.Drawing.Point(360, 34)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(18, 17)
        Me.Label309.TabIndex = 337
        Me.Label309.Text = "c:"
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label311.Location = New System.Drawing.Point(178, 34)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(19, 17)
        Me.Label311.TabIndex = 337
        Me.Label311.Text = "a:"
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label310.Location = New System.Drawing.Point(269, 34)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(20, 17)
        Me.Label310.TabIndex = 337
        Me.Label310.Text = "b:"
        '
        'GB_Random
        '
        Me.GB_Random.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.GB_Random.Controls.Add(Me.NuD_generate_Random)
        Me.GB_Random.Controls.Add(Me.Label318)
        Me.GB_Random.Controls.Add(Me.Label323)
        Me.GB_Random.Enabled = False
        Me.GB_Random.Location = New System.Drawing.Point(36, 538)
        Me.GB_Random.Name = "GB_Random"
        Me.GB_Random.Size = New System.Drawing.Size(309, 67)
        Me.GB_Random.TabIndex = 512
        '
        'NuD_generate_Random
        '
        Me.NuD_generate_Random.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_generate_Random.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NuD_generate_Random.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_generate_Random.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_generate_Random.Location = New System.Drawing.Point(152, 32)
        Me.NuD_generate_Random.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NuD_generate_Random.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NuD_generate_Random.Name = "NuD_generate_Random"
        Me.NuD_generate_Random.Size = New System.Drawing.Size(81, 20)
        Me.NuD_generate_Random.TabIndex = 470
        Me.NuD_generate_Random.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_generate_Random.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label318.Location = New System.Drawing.Point(28, 35)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(123, 17)
        Me.Label318.TabIndex = 469
        Me.Label318.Text = "Nb of Orientations:"
        '
        'Label323
        '
        Me.Label323.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label323.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label323.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label323.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label323.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label323.Location = New System.Drawing.Point(0, 0)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(309, 19)
        Me.Label323.TabIndex = 42
        Me.Label323.Text = "Random Texture"
        Me.Label323.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GB_Fibres
        '
        Me.GB_Fibres.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.GB_Fibres.Controls.Add(Me.Label15)
        Me.GB_Fibres.Controls.Add(Me.NuD_Generate_Fibre)
        Me.GB_Fibres.Controls.Add(Me.Label322)
        Me.GB_Fibres.Controls.Add(Me.Label319)
        Me.GB_Fibres.Controls.Add(Me.DGV_Generate_Fibre)
        Me.GB_Fibres.Enabled = False
        Me.GB_Fibres.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Fibres.Location = New System.Drawing.Point(36, 336)
        Me.GB_Fibres.Name = "GB_Fibres"
        Me.GB_Fibres.Size = New System.Drawing.Size(722, 171)
        Me.GB_Fibres.TabIndex = 511
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Honeydew
        Me.Label15.Location = New System.Drawing.Point(11, 87)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 57)
        Me.Label15.TabIndex = 469
        Me.Label15.Text = "p/d : plan or direction"
        '
        'NuD_Generate_Fibre
        '
        Me.NuD_Generate_Fibre.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Generate_Fibre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NuD_Generate_Fibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_Generate_Fibre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Generate_Fibre.Location = New System.Drawing.Point(9, 54)
        Me.NuD_Generate_Fibre.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NuD_Generate_Fibre.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Generate_Fibre.Name = "NuD_Generate_Fibre"
        Me.NuD_Generate_Fibre.Size = New System.Drawing.Size(66, 20)
        Me.NuD_Generate_Fibre.TabIndex = 468
        Me.NuD_Generate_Fibre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Generate_Fibre.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label322
        '
        Me.Label322.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label322.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label322.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label322.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label322.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label322.Location = New System.Drawing.Point(0, 0)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(722, 19)
        Me.Label322.TabIndex = 42
        Me.Label322.Text = "Fibres"
        Me.Label322.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label319.Location = New System.Drawing.Point(9, 33)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(52, 17)
        Me.Label319.TabIndex = 467
        Me.Label319.Text = "# Fibre:"
        '
        'DGV_Generate_Fibre
        '
        Me.DGV_Generate_Fibre.AllowUserToAddRows = False
        Me.DGV_Generate_Fibre.AllowUserToDeleteRows = False
        Me.DGV_Generate_Fibre.AllowUserToResizeColumns = False
        Me.DGV_Generate_Fibre.AllowUserToResizeRows = False
        Me.DGV_Generate_Fibre.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DGV_Generate_Fibre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_Generate_Fibre.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DGV_Generate_Fibre.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Generate_Fibre.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.DGV_Generate_Fibre.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Generate_Fibre.DefaultCellStyle = DataGridViewCellStyle40
        Me.DGV_Generate_Fibre.EnableHeadersVisualStyles = False
        Me.DGV_Generate_Fibre.GridColor = System.Drawing.Color.White
        Me.DGV_Generate_Fibre.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DGV_Generate_Fibre.Location = New System.Drawing.Point(109, 30)
        Me.DGV_Generate_Fibre.Name = "DGV_Generate_Fibre"
        Me.DGV_Generate_Fibre.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.DGV_Generate_Fibre.RowsDefaultCellStyle = DataGridViewCellStyle41
        Me.DGV_Generate_Fibre.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV_Generate_Fibre.Size = New System.Drawing.Size(602, 120)
        Me.DGV_Generate_Fibre.TabIndex = 466
        '
        'CB_Fibres
        '
        Me.CB_Fibres.AutoSize = True
        Me.CB_Fibres.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Fibres.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Fibres.Location = New System.Drawing.Point(19, 336)
        Me.CB_Fibres.Name = "CB_Fibres"
        Me.CB_Fibres.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Fibres.Size = New System.Drawing.Size(63, 21)
        Me.CB_Fibres.TabIndex = 507
        Me.CB_Fibres.Text = "Fibres"
        Me.CB_Fibres.UseVisualStyleBackColor = True
        '
        'CB_Structure_Generate
        '
        Me.CB_Structure_Generate.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Structure_Generate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Structure_Generate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Structure_Generate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Structure_Generate.FormattingEnabled = True
        Me.CB_Structure_Generate.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic"})
        Me.CB_Structure_Generate.Location = New System.Drawing.Point(846, 19)
        Me.CB_Structure_Generate.Name = "CB_Structure_Generate"
        Me.CB_Structure_Generate.Size = New System.Drawing.Size(100, 21)
        Me.CB_Structure_Generate.TabIndex = 447
        Me.CB_Structure_Generate.Visible = False
        '
        'rb_xa_texgen
        '
        Me.rb_xa_texgen.AutoSize = True
        Me.rb_xa_texgen.Checked = True
        Me.rb_xa_texgen.Enabled = False
        Me.rb_xa_texgen.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.rb_xa_texgen.Location = New System.Drawing.Point(826, 129)
        Me.rb_xa_texgen.Name = "rb_xa_texgen"
        Me.rb_xa_texgen.Size = New System.Drawing.Size(14, 13)
        Me.rb_xa_texgen.TabIndex = 448
        Me.rb_xa_texgen.TabStop = True
        Me.rb_xa_texgen.UseVisualStyleBackColor = True
        Me.rb_xa_texgen.Visible = False
        '
        'btn_xa_texgen
        '
        Me.btn_xa_texgen.BackgroundImage = CType(resources.GetObject("btn_xa_texgen.BackgroundImage"), System.Drawing.Image)
        Me.btn_xa_texgen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_xa_texgen.Enabled = False
        Me.btn_xa_texgen.FlatAppearance.BorderSize = 0
        Me.btn_xa_texgen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_xa_texgen.Location = New System.Drawing.Point(846, 112)
        Me.btn_xa_texgen.Name = "btn_xa_texgen"
        Me.btn_xa_texgen.Size = New System.Drawing.Size(49, 46)
        Me.btn_xa_texgen.TabIndex = 451
        Me.btn_xa_texgen.UseVisualStyleBackColor = True
        Me.btn_xa_texgen.Visible = False
        '
        'btn_ya_texgen
        '
        Me.btn_ya_texgen.BackgroundImage = CType(resources.GetObject("btn_ya_texgen.BackgroundImage"), System.Drawing.Image)
        Me.btn_ya_texgen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ya_texgen.Enabled = False
        Me.btn_ya_texgen.FlatAppearance.BorderSize = 0
        Me.btn_ya_texgen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ya_texgen.Location = New System.Drawing.Point(846, 65)
        Me.btn_ya_texgen.Name = "btn_ya_texgen"
        Me.btn_ya_texgen.Size = New System.Drawing.Size(48, 46)
        Me.btn_ya_texgen.TabIndex = 450
        Me.btn_ya_texgen.UseVisualStyleBackColor = True
        Me.btn_ya_texgen.Visible = False
        '
        'rb_ya_texgen
        '
        Me.rb_ya_texgen.AutoSize = True
        Me.rb_ya_texgen.Enabled = False
        Me.rb_ya_texgen.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.rb_ya_texgen.Location = New System.Drawing.Point(826, 84)
        Me.rb_ya_texgen.Name = "rb_ya_texgen"
        Me.rb_ya_texgen.Size = New System.Drawing.Size(14, 13)
        Me.rb_ya_texgen.TabIndex = 449
        Me.rb_ya_texgen.UseVisualStyleBackColor = True
        Me.rb_ya_texgen.Visible = False
        '
        'GB_Compo
        '
        Me.GB_Compo.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.GB_Compo.Controls.Add(Me.Label312)
        Me.GB_Compo.Controls.Add(Me.Label321)
        Me.GB_Compo.Controls.Add(Me.Label313)
        Me.GB_Compo.Controls.Add(Me.DGV_Generate_Compo)
        Me.GB_Compo.Controls.Add(Me.Label314)
        Me.GB_Compo.Controls.Add(Me.Label317)
        Me.GB_Compo.Controls.Add(Me.Label315)
        Me.GB_Compo.Controls.Add(Me.NuD_Generate_Compo)
        Me.GB_Compo.Controls.Add(Me.Label316)
        Me.GB_Compo.Enabled = False
        Me.GB_Compo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Compo.Location = New System.Drawing.Point(36, 148)
        Me.GB_Compo.Name = "GB_Compo"
        Me.GB_Compo.Size = New System.Drawing.Size(722, 158)
        Me.GB_Compo.TabIndex = 510
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label312.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label312.Location = New System.Drawing.Point(77, 99)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(49, 17)
        Me.Label312.TabIndex = 469
        Me.Label312.Text = "spread"
        '
        'Label321
        '
        Me.Label321.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label321.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label321.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label321.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label321.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label321.Location = New System.Drawing.Point(0, 0)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(722, 19)
        Me.Label321.TabIndex = 42
        Me.Label321.Text = "Single Orientations"
        Me.Label321.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label313.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label313.Location = New System.Drawing.Point(97, 74)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(27, 19)
        Me.Label313.TabIndex = 468
        Me.Label313.Text = "j2"
        '
        'DGV_Generate_Compo
        '
        Me.DGV_Generate_Compo.AllowUserToAddRows = False
        Me.DGV_Generate_Compo.AllowUserToDeleteRows = False
        Me.DGV_Generate_Compo.AllowUserToResizeColumns = False
        Me.DGV_Generate_Compo.AllowUserToResizeRows = False
        Me.DGV_Generate_Compo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DGV_Generate_Compo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_Generate_Compo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DGV_Generate_Compo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Generate_Compo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DGV_Generate_Compo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Generate_Compo.ColumnHeadersVisible = False
        Me.DGV_Generate_Compo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Generate_Compo.DefaultCellStyle = DataGridViewCellStyle21
        Me.DGV_Generate_Compo.EnableHeadersVisualStyles = False
        Me.DGV_Generate_Compo.GridColor = System.Drawing.Color.White
        Me.DGV_Generate_Compo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DGV_Generate_Compo.Location = New System.Drawing.Point(134, 30)
        Me.DGV_Generate_Compo.Name = "DGV_Generate_Compo"
        Me.DGV_Generate_Compo.RowHeadersVisible = False
        Me.DGV_Generate_Compo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.DGV_Generate_Compo.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Generate_Compo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV_Generate_Compo.Size = New System.Drawing.Size(577, 117)
        Me.DGV_Generate_Compo.TabIndex = 465
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 50
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "#3"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "#4"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 50
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "#5"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 50
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label314.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label314.Location = New System.Drawing.Point(105, 51)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(19, 19)
        Me.Label314.TabIndex = 467
        Me.Label314.Text = "j"
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label317.Location = New System.Drawing.Point(7, 30)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(64, 17)
        Me.Label317.TabIndex = 462
        Me.Label317.Text = "# Orient.:"
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label315.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label315.Location = New System.Drawing.Point(97, 28)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(27, 19)
        Me.Label315.TabIndex = 466
        Me.Label315.Text = "j1"
        '
        'NuD_Generate_Compo
        '
        Me.NuD_Generate_Compo.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Generate_Compo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NuD_Generate_Compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_Generate_Compo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Generate_Compo.Location = New System.Drawing.Point(10, 52)
        Me.NuD_Generate_Compo.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NuD_Generate_Compo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Generate_Compo.Name = "NuD_Generate_Compo"
        Me.NuD_Generate_Compo.Size = New System.Drawing.Size(65, 20)
        Me.NuD_Generate_Compo.TabIndex = 463
        Me.NuD_Generate_Compo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Generate_Compo.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label316
        '
        Me.Label316.AutoSize = True
        Me.Label316.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label316.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label316.Location = New System.Drawing.Point(95, 121)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(31, 17)
        Me.Label316.TabIndex = 464
        Me.Label316.Text = "Vol."
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label305.Location = New System.Drawing.Point(772, 19)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(68, 17)
        Me.Label305.TabIndex = 446
        Me.Label305.Text = "Structure:"
        Me.Label305.Visible = False
        '
        'CB_generate_ASCII
        '
        Me.CB_generate_ASCII.AutoSize = True
        Me.CB_generate_ASCII.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_generate_ASCII.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_generate_ASCII.Location = New System.Drawing.Point(546, 515)
        Me.CB_generate_ASCII.Name = "CB_generate_ASCII"
        Me.CB_generate_ASCII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_generate_ASCII.Size = New System.Drawing.Size(213, 21)
        Me.CB_generate_ASCII.TabIndex = 509
        Me.CB_generate_ASCII.Text = "Create also an ASCII file (*.smt)"
        Me.CB_generate_ASCII.UseVisualStyleBackColor = True
        Me.CB_generate_ASCII.Visible = False
        '
        'CB_Random
        '
        Me.CB_Random.AutoSize = True
        Me.CB_Random.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Random.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Random.Location = New System.Drawing.Point(19, 537)
        Me.CB_Random.Name = "CB_Random"
        Me.CB_Random.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Random.Size = New System.Drawing.Size(77, 21)
        Me.CB_Random.TabIndex = 506
        Me.CB_Random.Text = "Random"
        Me.CB_Random.UseVisualStyleBackColor = True
        '
        'CB_Generate_Compo
        '
        Me.CB_Generate_Compo.AutoSize = True
        Me.CB_Generate_Compo.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Generate_Compo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Generate_Compo.Location = New System.Drawing.Point(19, 148)
        Me.CB_Generate_Compo.Name = "CB_Generate_Compo"
        Me.CB_Generate_Compo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Generate_Compo.Size = New System.Drawing.Size(141, 21)
        Me.CB_Generate_Compo.TabIndex = 508
        Me.CB_Generate_Compo.Text = "Single Orientations"
        Me.CB_Generate_Compo.UseVisualStyleBackColor = True
        '
        'Bt_Generate
        '
        Me.Bt_Generate.BackColor = System.Drawing.Color.DodgerBlue
        Me.Bt_Generate.BackgroundImage = CType(resources.GetObject("Bt_Generate.BackgroundImage"), System.Drawing.Image)
        Me.Bt_Generate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_Generate.FlatAppearance.BorderSize = 0
        Me.Bt_Generate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_Generate.ForeColor = System.Drawing.Color.White
        Me.Bt_Generate.Location = New System.Drawing.Point(363, 538)
        Me.Bt_Generate.Name = "Bt_Generate"
        Me.Bt_Generate.Size = New System.Drawing.Size(396, 67)
        Me.Bt_Generate.TabIndex = 514
        Me.Bt_Generate.Text = " "
        Me.Bt_Generate.UseVisualStyleBackColor = False
        '
        'Panel_progressbar
        '
        Me.Panel_progressbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_progressbar.Controls.Add(Me.lbl_info)
        Me.Panel_progressbar.Controls.Add(Me.lbl_pgbar)
        Me.Panel_progressbar.Controls.Add(Me.PanBgPGB)
        Me.Panel_progressbar.Location = New System.Drawing.Point(-2, 733)
        Me.Panel_progressbar.Name = "Panel_progressbar"
        Me.Panel_progressbar.Size = New System.Drawing.Size(1280, 38)
        Me.Panel_progressbar.TabIndex = 526
        Me.Panel_progressbar.Visible = False
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info.Location = New System.Drawing.Point(5, 1)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

End Class

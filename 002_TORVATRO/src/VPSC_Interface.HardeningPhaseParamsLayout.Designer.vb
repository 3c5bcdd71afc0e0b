Partial Class VPSC_Interface
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim ChartArea31 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series31 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series32 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series33 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TB_sh22.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh22.TabIndex = 335
        Me.TB_sh22.Text = "1"
        Me.TB_sh22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_hardenning.Controls.Add(Me.Label49)
        Me.Panel_hardenning.Controls.Add(Me.CB_HardeningTypes)
        Me.Panel_hardenning.Controls.Add(Me.NUD_Bronk_Tausat)
        Me.Panel_hardenning.Controls.Add(Me.NUD_Bronk_h0)
        Me.Panel_hardenning.Controls.Add(Me.NUD_Bronk_ap)
        Me.Panel_hardenning.Controls.Add(Me.Label15)
        Me.Panel_hardenning.Controls.Add(Me.Label17)
        Me.Panel_hardenning.Controls.Add(Me.Label18)
        Me.Panel_hardenning.Location = New System.Drawing.Point(3, 344)
        Me.Panel_hardenning.Name = "Panel_hardenning"
        Me.Panel_hardenning.Size = New System.Drawing.Size(300, 62)
        Me.Panel_hardenning.TabIndex = 568
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(20, 7)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(105, 15)
        Me.Label49.TabIndex = 331
        Me.Label49.Text = "Hardening model:"
        '
        'CB_HardeningTypes
        '
        Me.CB_HardeningTypes.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_HardeningTypes.Enabled = False
        Me.CB_HardeningTypes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_HardeningTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_HardeningTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_HardeningTypes.FormattingEnabled = True
        Me.CB_HardeningTypes.Items.AddRange(New Object() {"Bronkhorst hardening", "Cell hardening"})
        Me.CB_HardeningTypes.Location = New System.Drawing.Point(131, 4)
        Me.CB_HardeningTypes.Name = "CB_HardeningTypes"
        Me.CB_HardeningTypes.Size = New System.Drawing.Size(168, 21)
        Me.CB_HardeningTypes.TabIndex = 330
        '
        'NUD_Bronk_Tausat
        '
        Me.NUD_Bronk_Tausat.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bronk_Tausat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bronk_Tausat.DecimalPlaces = 1
        Me.NUD_Bronk_Tausat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bronk_Tausat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bronk_Tausat.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Bronk_Tausat.Location = New System.Drawing.Point(57, 34)
        Me.NUD_Bronk_Tausat.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Bronk_Tausat.Name = "NUD_Bronk_Tausat"
        Me.NUD_Bronk_Tausat.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Bronk_Tausat.TabIndex = 238
        Me.NUD_Bronk_Tausat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bronk_Tausat.Value = New Decimal(New Integer() {165, 0, 0, 0})
        '
        'NUD_Bronk_h0
        '
        Me.NUD_Bronk_h0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bronk_h0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bronk_h0.DecimalPlaces = 1
        Me.NUD_Bronk_h0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bronk_h0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bronk_h0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Bronk_h0.Location = New System.Drawing.Point(148, 34)
        Me.NUD_Bronk_h0.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.NUD_Bronk_h0.Name = "NUD_Bronk_h0"
        Me.NUD_Bronk_h0.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Bronk_h0.TabIndex = 238
        Me.NUD_Bronk_h0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bronk_h0.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'NUD_Bronk_ap
        '
        Me.NUD_Bronk_ap.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bronk_ap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bronk_ap.DecimalPlaces = 2
        Me.NUD_Bronk_ap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bronk_ap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bronk_ap.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Bronk_ap.Location = New System.Drawing.Point(239, 34)
        Me.NUD_Bronk_ap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Bronk_ap.Name = "NUD_Bronk_ap"
        Me.NUD_Bronk_ap.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Bronk_ap.TabIndex = 238
        Me.NUD_Bronk_ap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bronk_ap.Value = New Decimal(New Integer() {225, 0, 0, 131072})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(4, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 15)
        Me.Label15.TabIndex = 237
        Me.Label15.Text = "Tau sat.:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(214, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 15)
        Me.Label17.TabIndex = 237
        Me.Label17.Text = "ap:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(122, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 15)
        Me.Label18.TabIndex = 237
        Me.Label18.Text = "h0:"
        '
        'CB_hardening
        '
        Me.CB_hardening.AutoSize = True
        Me.CB_hardening.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_hardening.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_hardening.Location = New System.Drawing.Point(16, 116)
        Me.CB_hardening.Name = "CB_hardening"
        Me.CB_hardening.Size = New System.Drawing.Size(106, 19)
        Me.CB_hardening.TabIndex = 345
        Me.CB_hardening.Text = "Use hardening"
        Me.CB_hardening.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RB_VPSC)
        Me.Panel6.Controls.Add(Me.RB_Taylor)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Location = New System.Drawing.Point(8, 26)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(286, 25)
        Me.Panel6.TabIndex = 342
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(5, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 15)
        Me.Label26.TabIndex = 237
        Me.Label26.Text = "Assumption:"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.RB_UseVelGrad)
        Me.Panel9.Controls.Add(Me.RB_constantSP)
        Me.Panel9.Location = New System.Drawing.Point(8, 54)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(286, 25)
        Me.Panel9.TabIndex = 344
        '
        'RB_UseVelGrad
        '
        Me.RB_UseVelGrad.AutoSize = True
        Me.RB_UseVelGrad.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_UseVelGrad.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_UseVelGrad.Location = New System.Drawing.Point(154, 3)
        Me.RB_UseVelGrad.Name = "RB_UseVelGrad"
        Me.RB_UseVelGrad.Size = New System.Drawing.Size(127, 19)
        Me.RB_UseVelGrad.TabIndex = 329
        Me.RB_UseVelGrad.Text = "varying strain path"
        Me.RB_UseVelGrad.UseVisualStyleBackColor = True
        '
        'RB_constantSP
        '
        Me.RB_constantSP.AutoSize = True
        Me.RB_constantSP.Checked = True
        Me.RB_constantSP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_constantSP.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_constantSP.Location = New System.Drawing.Point(13, 3)
        Me.RB_constantSP.Name = "RB_constantSP"
        Me.RB_constantSP.Size = New System.Drawing.Size(135, 19)
        Me.RB_constantSP.TabIndex = 328
        Me.RB_constantSP.TabStop = True
        Me.RB_constantSP.Text = "constant strain path"
        Me.RB_constantSP.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label98.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label98.Location = New System.Drawing.Point(0, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(308, 19)
        Me.Label98.TabIndex = 42
        Me.Label98.Text = "Simulation Parameters"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.Controls.Add(Me.lbl_systcrist)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.lbl_phasename)
        Me.Panel10.Controls.Add(Me.CB_Families)
        Me.Panel10.Controls.Add(Me.Label306)
        Me.Panel10.Controls.Add(Me.btn_choose_phase)
        Me.Panel10.Controls.Add(Me.TB_be)
        Me.Panel10.Controls.Add(Me.btn_Add)
        Me.Panel10.Controls.Add(Me.TB_ga)
        Me.Panel10.Controls.Add(Me.btn_remove)
        Me.Panel10.Controls.Add(Me.CB_twinning)
        Me.Panel10.Controls.Add(Me.Label307)
        Me.Panel10.Controls.Add(Me.Label20)
        Me.Panel10.Controls.Add(Me.TB_a)
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.Label308)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.TB_b)
        Me.Panel10.Controls.Add(Me.nud_q4)
        Me.Panel10.Controls.Add(Me.TB_al)
        Me.Panel10.Controls.Add(Me.nud_q3)
        Me.Panel10.Controls.Add(Me.TB_c)
        Me.Panel10.Controls.Add(Me.Label309)
        Me.Panel10.Controls.Add(Me.nud_q2)
        Me.Panel10.Controls.Add(Me.Label311)
        Me.Panel10.Controls.Add(Me.nud_q1)
        Me.Panel10.Controls.Add(Me.Label310)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.NUD_amountshear)
        Me.Panel10.Controls.Add(Me.NUD_strength)
        Me.Panel10.Controls.Add(Me.Label23)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Location = New System.Drawing.Point(322, 8)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(291, 352)
        Me.Panel10.TabIndex = 461
        '
        'lbl_systcrist
        '
        Me.lbl_systcrist.AutoSize = True
        Me.lbl_systcrist.BackColor = System.Drawing.Color.Transparent
        Me.lbl_systcrist.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_systcrist.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_systcrist.Location = New System.Drawing.Point(3, 114)
        Me.lbl_systcrist.Name = "lbl_systcrist"
        Me.lbl_systcrist.Size = New System.Drawing.Size(67, 15)
        Me.lbl_systcrist.TabIndex = 555
        Me.lbl_systcrist.Text = "Aluminium"
        Me.lbl_systcrist.Visible = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.TB_Mw)
        Me.Panel11.Controls.Add(Me.TB_Ml)
        Me.Panel11.Controls.Add(Me.TB_Mh)
        Me.Panel11.Controls.Add(Me.TB_Mu)
        Me.Panel11.Controls.Add(Me.TB_Mv)
        Me.Panel11.Controls.Add(Me.TB_Mk)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Controls.Add(Me.Label13)
        Me.Panel11.Location = New System.Drawing.Point(216, 188)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(71, 22)
        Me.Panel11.TabIndex = 349
        Me.Panel11.Visible = False
        '
        'TB_Mw
        '
        Me.TB_Mw.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw.Location = New System.Drawing.Point(190, 33)
        Me.TB_Mw.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mw.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mw.Name = "TB_Mw"
        Me.TB_Mw.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mw.TabIndex = 243
        Me.TB_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mw.Visible = False
        '
        'TB_Ml
        '
        Me.TB_Ml.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml.Location = New System.Drawing.Point(190, 10)
        Me.TB_Ml.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Ml.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_Ml.Size = New System.Drawing.Size(60, 20)
        Me.TB_Ml.TabIndex = 244
        Me.TB_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Ml.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Ml.Visible = False
        '
        'TB_Mh
        '
        Me.TB_Mh.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh.Location = New System.Drawing.Point(62, 10)
        Me.TB_Mh.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mh.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mh.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mh.TabIndex = 242
        Me.TB_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mh.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mh.Visible = False
        '
        'TB_Mu
        '
        Me.TB_Mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu.Location = New System.Drawing.Point(62, 33)
        Me.TB_Mu.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mu.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mu.Name = "TB_Mu"
        Me.TB_Mu.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mu.TabIndex = 245
        Me.TB_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mu.Visible = False
        '
        'TB_Mv
        '
        Me.TB_Mv.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv.Location = New System.Drawing.Point(126, 33)
        Me.TB_Mv.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mv.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_Mv.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mv.TabIndex = 240
        Me.TB_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mv.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.TB_Mv.Visible = False
        '
        'TB_Mk
        '
        Me.TB_Mk.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk.Location = New System.Drawing.Point(126, 10)
        Me.TB_Mk.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mk.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mk.Name = "TB_Mk"
        Me.TB_Mk.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mk.TabIndex = 241
        Me.TB_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mk.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mk.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(14, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 15)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "h, k, l"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(14, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 15)
        Me.Label13.TabIndex = 93
        Me.Label13.Text = "u, v, w"
        Me.Label13.Visible = False
        '
        'lbl_phasename
        '
        Me.lbl_phasename.AutoSize = True
        Me.lbl_phasename.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phasename.Location = New System.Drawing.Point(122, 33)
        Me.lbl_phasename.Name = "lbl_phasename"
        Me.lbl_phasename.Size = New System.Drawing.Size(67, 15)
        Me.lbl_phasename.TabIndex = 554
        Me.lbl_phasename.Text = "Aluminium"
        Me.lbl_phasename.Visible = False
        '
        'CB_Families
        '
        Me.CB_Families.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Families.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Families.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Families.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Families.FormattingEnabled = True
        Me.CB_Families.Items.AddRange(New Object() {"(111)<110>", "(111)<112>", "(100)<110>", "(110)<110>", "(110)<100>", "(110)<111>", "(112)<111>", "(123)<111>", "(332)<113>Twin", "(00.1)<12.0>", "(10.0)<12.0>", "(10.1)<12.0>", "(10.1)<21.3>", "(21.2)<21.3>", "(11.0)<1-1.0>", "(10.2)<10.1>Twin", "(11.1)<11.6>Twin", "(11.2)<11.3>Twin", "(10.1)<10.2>Twin", "(10.3)<30.2>Twin"})
        Me.CB_Families.Location = New System.Drawing.Point(96, 127)
        Me.CB_Families.Name = "CB_Families"
        Me.CB_Families.Size = New System.Drawing.Size(176, 21)
        Me.CB_Families.TabIndex = 346
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label306.Location = New System.Drawing.Point(195, 96)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(15, 16)
        Me.Label306.TabIndex = 337
        Me.Label306.Text = "g:"
        '
        'btn_choose_phase
        '
        Me.btn_choose_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_choose_phase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_choose_phase.FlatAppearance.BorderSize = 0
        Me.btn_choose_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_choose_phase.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_choose_phase.ForeColor = System.Drawing.Color.White
        Me.btn_choose_phase.Location = New System.Drawing.Point(10, 28)
        Me.btn_choose_phase.Name = "btn_choose_phase"
        Me.btn_choose_phase.Size = New System.Drawing.Size(103, 24)
        Me.btn_choose_phase.TabIndex = 515
        Me.btn_choose_phase.Text = " Choose Phasis"
        Me.btn_choose_phase.UseVisualStyleBackColor = False
        '
        'TB_be
        '
        Me.TB_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_be.Location = New System.Drawing.Point(123, 94)
        Me.TB_be.MaxLength = 140
        Me.TB_be.Name = "TB_be"
        Me.TB_be.ReadOnly = True
        Me.TB_be.Size = New System.Drawing.Size(65, 20)
        Me.TB_be.TabIndex = 336
        Me.TB_be.Text = "90"
        Me.TB_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_Add
        '
        Me.btn_Add.BackColor = System.Drawing.Color.Transparent
        Me.btn_Add.BackgroundImage = My.Resources.Resources.plus_bleu
        Me.btn_Add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Add.ForeColor = System.Drawing.Color.White
        Me.btn_Add.Location = New System.Drawing.Point(137, 291)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(55, 55)
        Me.btn_Add.TabIndex = 251
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'TB_ga
        '
        Me.TB_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ga.Location = New System.Drawing.Point(213, 94)
        Me.TB_ga.MaxLength = 140
        Me.TB_ga.Name = "TB_ga"
        Me.TB_ga.ReadOnly = True
        Me.TB_ga.Size = New System.Drawing.Size(65, 20)
        Me.TB_ga.TabIndex = 336
        Me.TB_ga.Text = "90"
        Me.TB_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.BackgroundImage = My.Resources.Resources.bin_bleu
        Me.btn_remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.ForeColor = System.Drawing.Color.White
        Me.btn_remove.Location = New System.Drawing.Point(20, 288)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(55, 55)
        Me.btn_remove.TabIndex = 252
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'CB_twinning
        '
        Me.CB_twinning.AutoSize = True
        Me.CB_twinning.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_twinning.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_twinning.Location = New System.Drawing.Point(17, 262)
        Me.CB_twinning.Name = "CB_twinning"
        Me.CB_twinning.Size = New System.Drawing.Size(165, 19)
        Me.CB_twinning.TabIndex = 345
        Me.CB_twinning.Text = "Twining amount of shear:"
        Me.CB_twinning.UseVisualStyleBackColor = True
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label307.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label307.Location = New System.Drawing.Point(103, 96)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(17, 16)
        Me.Label307.TabIndex = 337
        Me.Label307.Text = "b:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(198, 311)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 15)
        Me.Label20.TabIndex = 249
        Me.Label20.Text = "Add"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_a
        '
        Me.TB_a.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_a.Location = New System.Drawing.Point(32, 64)
        Me.TB_a.MaxLength = 140
        Me.TB_a.Name = "TB_a"
        Me.TB_a.ReadOnly = True
        Me.TB_a.Size = New System.Drawing.Size(65, 20)
        Me.TB_a.TabIndex = 336
        Me.TB_a.Text = "1"
        Me.TB_a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(78, 311)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 15)
        Me.Label21.TabIndex = 250
        Me.Label21.Text = "Remove"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label308.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label308.Location = New System.Drawing.Point(10, 96)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(18, 16)
        Me.Label308.TabIndex = 337
        Me.Label308.Text = "a:"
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
        Me.Label9.Size = New System.Drawing.Size(291, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Select Phase and Slip Systems"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_b
        '
        Me.TB_b.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_b.Location = New System.Drawing.Point(123, 64)
        Me.TB_b.MaxLength = 140
        Me.TB_b.Name = "TB_b"
        Me.TB_b.ReadOnly = True
        Me.TB_b.Size = New System.Drawing.Size(65, 20)
        Me.TB_b.TabIndex = 336
        Me.TB_b.Text = "1"
        Me.TB_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nud_q4
        '
        Me.nud_q4.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q4.DecimalPlaces = 1
        Me.nud_q4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q4.Location = New System.Drawing.Point(218, 223)
        Me.nud_q4.Maximum = New Decimal(New Integer() {5000000, 0, 0, 0})
        Me.nud_q4.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nud_q4.Name = "nud_q4"
        Me.nud_q4.Size = New System.Drawing.Size(60, 20)
        Me.nud_q4.TabIndex = 238
        Me.nud_q4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q4.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'TB_al
        '
        Me.TB_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_al.Location = New System.Drawing.Point(31, 94)
        Me.TB_al.MaxLength = 140
        Me.TB_al.Name = "TB_al"
        Me.TB_al.ReadOnly = True
        Me.TB_al.Size = New System.Drawing.Size(65, 20)
        Me.TB_al.TabIndex = 336
        Me.TB_al.Text = "90"
        Me.TB_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nud_q3
        '
        Me.nud_q3.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q3.DecimalPlaces = 1
        Me.nud_q3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q3.Location = New System.Drawing.Point(152, 223)
        Me.nud_q3.Maximum = New Decimal(New Integer() {5000000, 0, 0, 0})
        Me.nud_q3.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nud_q3.Name = "nud_q3"
        Me.nud_q3.Size = New System.Drawing.Size(60, 20)
        Me.nud_q3.TabIndex = 238
        Me.nud_q3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q3.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'TB_c
        '
        Me.TB_c.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_c.Location = New System.Drawing.Point(213, 64)
        Me.TB_c.MaxLength = 140
        Me.TB_c.Name = "TB_c"
        Me.TB_c.ReadOnly = True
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
        Me.Label309.Location = New System.Drawing.Point(195, 67)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(18, 17)
        Me.Label309.TabIndex = 337
        Me.Label309.Text = "c:"
        '
        'nud_q2
        '
        Me.nud_q2.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q2.DecimalPlaces = 1
        Me.nud_q2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q2.Location = New System.Drawing.Point(86, 223)
        Me.nud_q2.Maximum = New Decimal(New Integer() {5000000, 0, 0, 0})
        Me.nud_q2.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nud_q2.Name = "nud_q2"
        Me.nud_q2.Size = New System.Drawing.Size(60, 20)
        Me.nud_q2.TabIndex = 238
        Me.nud_q2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q2.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label311.Location = New System.Drawing.Point(13, 67)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(19, 17)
        Me.Label311.TabIndex = 337
        Me.Label311.Text = "a:"
        '
        'nud_q1
        '
        Me.nud_q1.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q1.DecimalPlaces = 1
        Me.nud_q1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q1.Location = New System.Drawing.Point(17, 223)
        Me.nud_q1.Maximum = New Decimal(New Integer() {5000000, 0, 0, 0})
        Me.nud_q1.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nud_q1.Name = "nud_q1"
        Me.nud_q1.Size = New System.Drawing.Size(60, 20)
        Me.nud_q1.TabIndex = 238
        Me.nud_q1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label310.Location = New System.Drawing.Point(104, 67)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(20, 17)
        Me.Label310.TabIndex = 337
        Me.Label310.Text = "b:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(17, 186)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(198, 34)
        Me.Label11.TabIndex = 237
        Me.Label11.Text = "coplanar, colinear, perpendicular and other case hardening param:"
        '
        'NUD_amountshear
        '
        Me.NUD_amountshear.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_amountshear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_amountshear.DecimalPlaces = 1
        Me.NUD_amountshear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_amountshear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_amountshear.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_amountshear.Location = New System.Drawing.Point(188, 262)
        Me.NUD_amountshear.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_amountshear.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_amountshear.Name = "NUD_amountshear"
        Me.NUD_amountshear.Size = New System.Drawing.Size(77, 20)
        Me.NUD_amountshear.TabIndex = 238
        Me.NUD_amountshear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_amountshear.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_strength
        '
        Me.NUD_strength.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_strength.DecimalPlaces = 1
        Me.NUD_strength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_strength.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strength.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strength.Location = New System.Drawing.Point(212, 155)
        Me.NUD_strength.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_strength.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_strength.Name = "NUD_strength"
        Me.NUD_strength.Size = New System.Drawing.Size(60, 20)
        Me.NUD_strength.TabIndex = 238
        Me.NUD_strength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_strength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(37, 129)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 15)
        Me.Label23.TabIndex = 237
        Me.Label23.Text = "Families:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(22, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(186, 15)
        Me.Label10.TabIndex = 237
        Me.Label10.Text = "initial reference strength [MPa]:"
        '
        'OpenFileDialog_velgrad
        '
        Me.OpenFileDialog_velgrad.FileName = "*.dat"
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(322, 366)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(291, 192)
        Me.ListView1.TabIndex = 463
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(5, 544)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 15)
        Me.Label22.TabIndex = 250
        Me.Label22.Text = "Command"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label22.Visible = False
        '
        'Label_file_input
        '
        Me.Label_file_input.AutoSize = True
        Me.Label_file_input.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_file_input.ForeColor = System.Drawing.Color.Honeydew
        Me.Label_file_input.Location = New System.Drawing.Point(60, 23)
        Me.Label_file_input.Name = "Label_file_input"
        Me.Label_file_input.Size = New System.Drawing.Size(268, 15)
        Me.Label_file_input.TabIndex = 465
        Me.Label_file_input.Text = "Load Input Texture (h5atex, orli.torvatro, smt files)"
        '
        'OpenFileDialog_texinput
        '
        Me.OpenFileDialog_texinput.FileName = "OpenFileDialog1"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(350, 566)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(98, 13)
        Me.LinkLabel1.TabIndex = 476
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Related publication"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'btn_default
        '
        Me.btn_default.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_default.FlatAppearance.BorderSize = 0
        Me.btn_default.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_default.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_default.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_default.Location = New System.Drawing.Point(523, 563)
        Me.btn_default.Name = "btn_default"
        Me.btn_default.Size = New System.Drawing.Size(90, 21)
        Me.btn_default.TabIndex = 477
        Me.btn_default.Text = "Default"
        Me.btn_default.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(777, 51)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(137, 25)
        Me.Button1.TabIndex = 480
        Me.Button1.Text = "Energy Map"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(605, 51)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(100, 25)
        Me.DataGridView1.TabIndex = 481
        Me.DataGridView1.Visible = False
        '
        'Label_lasym
        '
        Me.Label_lasym.AutoSize = True
        Me.Label_lasym.BackColor = System.Drawing.Color.Transparent
        Me.Label_lasym.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_lasym.ForeColor = System.Drawing.Color.Gold
        Me.Label_lasym.Location = New System.Drawing.Point(711, 51)
        Me.Label_lasym.Name = "Label_lasym"
        Me.Label_lasym.Size = New System.Drawing.Size(47, 15)
        Me.Label_lasym.TabIndex = 487
        Me.Label_lasym.Text = """Cubic"""
        Me.Label_lasym.Visible = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.RB_lankford)
        Me.Panel12.Controls.Add(Me.RB_yield_surface)
        Me.Panel12.Controls.Add(Me.RB_texture_simulation)
        Me.Panel12.Controls.Add(Me.Label30)
        Me.Panel12.Location = New System.Drawing.Point(8, 8)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(308, 55)
        Me.Panel12.TabIndex = 488
        '
        'RB_lankford
        '
        Me.RB_lankford.AutoSize = True
        Me.RB_lankford.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_lankford.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_lankford.Location = New System.Drawing.Point(132, 27)
        Me.RB_lankford.Name = "RB_lankford"
        Me.RB_lankford.Size = New System.Drawing.Size(73, 19)
        Me.RB_lankford.TabIndex = 329
        Me.RB_lankford.Text = "Lankford"
        Me.RB_lankford.UseVisualStyleBackColor = True
        '
        'RB_yield_surface
        '
        Me.RB_yield_surface.AutoSize = True
        Me.RB_yield_surface.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_yield_surface.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_yield_surface.Location = New System.Drawing.Point(209, 27)
        Me.RB_yield_surface.Name = "RB_yield_surface"
        Me.RB_yield_surface.Size = New System.Drawing.Size(94, 19)
        Me.RB_yield_surface.TabIndex = 329
        Me.RB_yield_surface.Text = "Yied Surface"
        Me.RB_yield_surface.UseVisualStyleBackColor = True
        '
        'RB_texture_simulation
        '
        Me.RB_texture_simulation.AutoSize = True
        Me.RB_texture_simulation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_texture_simulation.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_texture_simulation.Location = New System.Drawing.Point(4, 27)
        Me.RB_texture_simulation.Name = "RB_texture_simulation"
        Me.RB_texture_simulation.Size = New System.Drawing.Size(124, 19)
        Me.RB_texture_simulation.TabIndex = 329
        Me.RB_texture_simulation.Text = "Texture Evolution"
        Me.RB_texture_simulation.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label30.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(308, 19)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Calculation Types"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chart_Lankford
        '
        Me.Chart_Lankford.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Chart_Lankford.BackColor = System.Drawing.Color.Transparent
        ChartArea31.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea31.AxisX.IsLabelAutoFit = False
        ChartArea31.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea31.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea31.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX.MajorGrid.Enabled = False
        ChartArea31.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea31.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX2.IsLabelAutoFit = False
        ChartArea31.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea31.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea31.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX2.MajorGrid.Enabled = False
        ChartArea31.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY.IsLabelAutoFit = False
        ChartArea31.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea31.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea31.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea31.AxisY.MajorGrid.LineWidth = 0
        ChartArea31.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY.MajorTickMark.Size = 0!
        ChartArea31.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY.MinorGrid.LineWidth = 0
        ChartArea31.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY.MinorTickMark.Size = 0!
        ChartArea31.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea31.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY2.IsLabelAutoFit = False
        ChartArea31.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea31.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea31.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY2.MajorGrid.Enabled = False
        ChartArea31.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea31.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea31.BackColor = System.Drawing.Color.Transparent
        ChartArea31.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea31.BorderColor = System.Drawing.Color.Transparent
        ChartArea31.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea31.BorderWidth = 0
        ChartArea31.Name = "ChartArea1"
        ChartArea31.Position.Auto = False
        ChartArea31.Position.Height = 94.0!
        ChartArea31.Position.Width = 94.0!
        ChartArea31.Position.X = 3.0!
        ChartArea31.Position.Y = 5.0!
        Me.Chart_Lankford.ChartAreas.Add(ChartArea31)
        Me.Chart_Lankford.Location = New System.Drawing.Point(5, 8)
        Me.Chart_Lankford.Name = "Chart_Lankford"
        Series31.ChartArea = "ChartArea1"
        Series31.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series31.Name = "Series1"
        Series32.ChartArea = "ChartArea1"
        Series32.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series32.Name = "Series2"
        Series33.ChartArea = "ChartArea1"
        Series33.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series33.Name = "Series3"
        Me.Chart_Lankford.Series.Add(Series31)
        Me.Chart_Lankford.Series.Add(Series32)
        Me.Chart_Lankford.Series.Add(Series33)
        Me.Chart_Lankford.Size = New System.Drawing.Size(496, 582)
        Me.Chart_Lankford.TabIndex = 489
        Me.Chart_Lankford.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Me.Chart_Lankford.Titles.Add(Title1)
        '
        'Panel_simu_evol
        '
        Me.Panel_simu_evol.Controls.Add(Me.outputtextbox)
        Me.Panel_simu_evol.Controls.Add(Me.Label22)
        Me.Panel_simu_evol.Controls.Add(Me.executebutton)
        Me.Panel_simu_evol.Controls.Add(Me.inputtextbox)
        Me.Panel_simu_evol.Location = New System.Drawing.Point(1286, 604)
        Me.Panel_simu_evol.Name = "Panel_simu_evol"
        Me.Panel_simu_evol.Size = New System.Drawing.Size(421, 568)
        Me.Panel_simu_evol.TabIndex = 490
        '
        'DataGridView_strain_stress
        '
        Me.DataGridView_strain_stress.AllowUserToAddRows = False
        Me.DataGridView_strain_stress.AllowUserToDeleteRows = False
        Me.DataGridView_strain_stress.AllowUserToResizeColumns = False
        Me.DataGridView_strain_stress.AllowUserToResizeRows = False
        Me.DataGridView_strain_stress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_strain_stress.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_strain_stress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_strain_stress.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_strain_stress.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_strain_stress.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_strain_stress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_strain_stress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_strain_stress.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_strain_stress.EnableHeadersVisualStyles = False
        Me.DataGridView_strain_stress.GridColor = System.Drawing.Color.White
        Me.DataGridView_strain_stress.Location = New System.Drawing.Point(3, 295)
        Me.DataGridView_strain_stress.Name = "DataGridView_strain_stress"
    End Sub

End Class

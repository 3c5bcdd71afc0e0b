Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XRAY_PF))
        Dim ChartArea48 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series48 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.ToolTip_Plotting.SetToolTip(Me.CB_Rec_Filled, "Fill the pole figures boxes")
        Me.CB_Rec_Filled.UseVisualStyleBackColor = True
        Me.NUD_minlevel_recal.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel_recal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel_recal.DecimalPlaces = 2
        Me.NUD_minlevel_recal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel_recal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel_recal.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel_recal.Location = New System.Drawing.Point(126, 54)
        Me.NUD_minlevel_recal.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_minlevel_recal.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel_recal.Name = "NUD_minlevel_recal"
        Me.NUD_minlevel_recal.Size = New System.Drawing.Size(64, 20)
        Me.NUD_minlevel_recal.TabIndex = 337
        Me.NUD_minlevel_recal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_minlevel_recal, "value of the first level")
        Me.NUD_minlevel_recal.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        Me.Btn_ADPlevel_recal.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel_recal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel_recal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel_recal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel_recal.Location = New System.Drawing.Point(125, 81)
        Me.Btn_ADPlevel_recal.Name = "Btn_ADPlevel_recal"
        Me.Btn_ADPlevel_recal.Size = New System.Drawing.Size(134, 26)
        Me.Btn_ADPlevel_recal.TabIndex = 332
        Me.Btn_ADPlevel_recal.Text = "Reset range"
        Me.ToolTip_Plotting.SetToolTip(Me.Btn_ADPlevel_recal, "Reset the range min/max for recalculated pole figures")
        Me.Btn_ADPlevel_recal.UseVisualStyleBackColor = False
        Me.NUD_maxlevel_recal.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxlevel_recal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_maxlevel_recal.DecimalPlaces = 2
        Me.NUD_maxlevel_recal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_maxlevel_recal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxlevel_recal.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel_recal.Location = New System.Drawing.Point(196, 54)
        Me.NUD_maxlevel_recal.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_maxlevel_recal.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel_recal.Name = "NUD_maxlevel_recal"
        Me.NUD_maxlevel_recal.Size = New System.Drawing.Size(64, 20)
        Me.NUD_maxlevel_recal.TabIndex = 338
        Me.NUD_maxlevel_recal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_maxlevel_recal, "value of the last level")
        Me.NUD_maxlevel_recal.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.RB_symbol.AutoSize = True
        Me.RB_symbol.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_symbol.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_symbol.Location = New System.Drawing.Point(185, 55)
        Me.RB_symbol.Name = "RB_symbol"
        Me.RB_symbol.Size = New System.Drawing.Size(71, 19)
        Me.RB_symbol.TabIndex = 57
        Me.RB_symbol.Text = "Symbols"
        Me.ToolTip_Plotting.SetToolTip(Me.RB_symbol, "Plot the components as symbols")
        Me.RB_symbol.UseVisualStyleBackColor = True
        Me.RB_letter.AutoSize = True
        Me.RB_letter.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_letter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_letter.Location = New System.Drawing.Point(101, 55)
        Me.RB_letter.Name = "RB_letter"
        Me.RB_letter.Size = New System.Drawing.Size(63, 19)
        Me.RB_letter.TabIndex = 58
        Me.RB_letter.Text = "Names"
        Me.ToolTip_Plotting.SetToolTip(Me.RB_letter, "Plot the names of the components")
        Me.RB_letter.UseVisualStyleBackColor = True
        Me.RB_Points.AutoSize = True
        Me.RB_Points.Checked = True
        Me.RB_Points.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Points.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Points.Location = New System.Drawing.Point(21, 55)
        Me.RB_Points.Name = "RB_Points"
        Me.RB_Points.Size = New System.Drawing.Size(59, 19)
        Me.RB_Points.TabIndex = 139
        Me.RB_Points.TabStop = True
        Me.RB_Points.Text = "Points"
        Me.ToolTip_Plotting.SetToolTip(Me.RB_Points, "Plot the components as points")
        Me.RB_Points.UseVisualStyleBackColor = True
        Me.NUD_compsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_compsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_compsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_compsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_compsize.Location = New System.Drawing.Point(120, 27)
        Me.NUD_compsize.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_compsize.Name = "NUD_compsize"
        Me.NUD_compsize.Size = New System.Drawing.Size(47, 20)
        Me.NUD_compsize.TabIndex = 131
        Me.NUD_compsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_compsize, "Size of the component label (name, point, symbol)")
        Me.NUD_compsize.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_taille_wulf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_taille_wulf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_taille_wulf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_taille_wulf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_taille_wulf.Location = New System.Drawing.Point(49, 31)
        Me.NUD_taille_wulf.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_taille_wulf.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_taille_wulf.Name = "NUD_taille_wulf"
        Me.NUD_taille_wulf.Size = New System.Drawing.Size(34, 20)
        Me.NUD_taille_wulf.TabIndex = 327
        Me.NUD_taille_wulf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_taille_wulf, "Line thickness (pixels) of the Wulf net")
        Me.NUD_taille_wulf.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Wulfax1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax1.Location = New System.Drawing.Point(167, 63)
        Me.TB_Wulfax1.Name = "TB_Wulfax1"
        Me.TB_Wulfax1.Size = New System.Drawing.Size(24, 20)
        Me.TB_Wulfax1.TabIndex = 320
        Me.TB_Wulfax1.Text = "0"
        Me.TB_Wulfax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.TB_Wulfax1, "X compnent of the rotation axis")
        Me.TB_Wulfax2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax2.Location = New System.Drawing.Point(197, 63)
        Me.TB_Wulfax2.Name = "TB_Wulfax2"
        Me.TB_Wulfax2.Size = New System.Drawing.Size(24, 20)
        Me.TB_Wulfax2.TabIndex = 319
        Me.TB_Wulfax2.Text = "0"
        Me.TB_Wulfax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.TB_Wulfax2, "Y compnent of the rotation axis")
        Me.TB_Wulfrot.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfrot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfrot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfrot.Location = New System.Drawing.Point(217, 32)
        Me.TB_Wulfrot.Name = "TB_Wulfrot"
        Me.TB_Wulfrot.Size = New System.Drawing.Size(34, 20)
        Me.TB_Wulfrot.TabIndex = 322
        Me.TB_Wulfrot.Text = "0"
        Me.TB_Wulfrot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.TB_Wulfrot, "Rotation angle (deg.) of the Wulf net")
        Me.TB_Wulfax3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax3.Location = New System.Drawing.Point(227, 63)
        Me.TB_Wulfax3.Name = "TB_Wulfax3"
        Me.TB_Wulfax3.Size = New System.Drawing.Size(24, 20)
        Me.TB_Wulfax3.TabIndex = 318
        Me.TB_Wulfax3.Text = "1"
        Me.TB_Wulfax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.TB_Wulfax3, "Z compnent of the rotation axis")
        Me.CB_Exp_circle.AutoSize = True
        Me.CB_Exp_circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Exp_circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Exp_circle.Location = New System.Drawing.Point(143, 23)
        Me.CB_Exp_circle.Name = "CB_Exp_circle"
        Me.CB_Exp_circle.Size = New System.Drawing.Size(63, 19)
        Me.CB_Exp_circle.TabIndex = 347
        Me.CB_Exp_circle.Text = "Circles"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_Exp_circle, "plot a circle at each node of the pole figure")
        Me.CB_Exp_circle.UseVisualStyleBackColor = True
        Me.CB_Exp_Isolines.AutoSize = True
        Me.CB_Exp_Isolines.Checked = True
        Me.CB_Exp_Isolines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Exp_Isolines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Exp_Isolines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Exp_Isolines.Location = New System.Drawing.Point(71, 23)
        Me.CB_Exp_Isolines.Name = "CB_Exp_Isolines"
        Me.CB_Exp_Isolines.Size = New System.Drawing.Size(68, 19)
        Me.CB_Exp_Isolines.TabIndex = 348
        Me.CB_Exp_Isolines.Text = "Isolines"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_Exp_Isolines, "Plot the contour levels")
        Me.CB_Exp_Isolines.UseVisualStyleBackColor = True
        Me.CB_Exp_Filled.AutoSize = True
        Me.CB_Exp_Filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Exp_Filled.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Exp_Filled.Location = New System.Drawing.Point(11, 23)
        Me.CB_Exp_Filled.Name = "CB_Exp_Filled"
        Me.CB_Exp_Filled.Size = New System.Drawing.Size(56, 19)
        Me.CB_Exp_Filled.TabIndex = 349
        Me.CB_Exp_Filled.Text = "Filled"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_Exp_Filled, "Fill the pole figures boxes")
        Me.CB_Exp_Filled.UseVisualStyleBackColor = True
        Me.CB_All_Same_Level.AutoSize = True
        Me.CB_All_Same_Level.BackColor = System.Drawing.Color.Transparent
        Me.CB_All_Same_Level.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_All_Same_Level.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_All_Same_Level.Location = New System.Drawing.Point(8, 100)
        Me.CB_All_Same_Level.Name = "CB_All_Same_Level"
        Me.CB_All_Same_Level.Size = New System.Drawing.Size(111, 19)
        Me.CB_All_Same_Level.TabIndex = 345
        Me.CB_All_Same_Level.Text = "All Same Levels"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_All_Same_Level, "apply the same values of isolines for all experimental pole figures")
        Me.CB_All_Same_Level.UseVisualStyleBackColor = False
        Me.CB_Normalise.AutoSize = True
        Me.CB_Normalise.Checked = True
        Me.CB_Normalise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Normalise.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Normalise.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Normalise.Location = New System.Drawing.Point(8, 75)
        Me.CB_Normalise.Name = "CB_Normalise"
        Me.CB_Normalise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Normalise.Size = New System.Drawing.Size(108, 19)
        Me.CB_Normalise.TabIndex = 344
        Me.CB_Normalise.Text = "Pseudo Norme"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_Normalise, "Normalize the experimental pole figures before plotting")
        Me.CB_Normalise.UseVisualStyleBackColor = True
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(125, 75)
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(136, 27)
        Me.Btn_ADPlevel.TabIndex = 327
        Me.Btn_ADPlevel.Text = "Reset range"
        Me.ToolTip_Plotting.SetToolTip(Me.Btn_ADPlevel, "Reset the range min/max for experimental pole figures")
        Me.Btn_ADPlevel.UseVisualStyleBackColor = False
        Me.NUD_minlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel.DecimalPlaces = 1
        Me.NUD_minlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_minlevel.Location = New System.Drawing.Point(126, 47)
        Me.NUD_minlevel.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NUD_minlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_minlevel.Name = "NUD_minlevel"
        Me.NUD_minlevel.Size = New System.Drawing.Size(64, 20)
        Me.NUD_minlevel.TabIndex = 335
        Me.NUD_minlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_minlevel, "value of the first level")
        Me.NUD_minlevel.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        Me.NUD_maxlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_maxlevel.DecimalPlaces = 1
        Me.NUD_maxlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_maxlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxlevel.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_maxlevel.Location = New System.Drawing.Point(196, 47)
        Me.NUD_maxlevel.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.NUD_maxlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_maxlevel.Name = "NUD_maxlevel"
        Me.NUD_maxlevel.Size = New System.Drawing.Size(64, 20)
        Me.NUD_maxlevel.TabIndex = 336
        Me.NUD_maxlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_maxlevel, "value of the last level")
        Me.NUD_maxlevel.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.btn_colorbar_PoleFig_Levels.Location = New System.Drawing.Point(87, 87)
        Me.btn_colorbar_PoleFig_Levels.Name = "btn_colorbar_PoleFig_Levels"
        Me.btn_colorbar_PoleFig_Levels.Size = New System.Drawing.Size(175, 19)
        Me.btn_colorbar_PoleFig_Levels.TabIndex = 385
        Me.ToolTip_Plotting.SetToolTip(Me.btn_colorbar_PoleFig_Levels, "Select the colorbar used for the isoline")
        Me.btn_colorbar_PoleFig_Levels.UseVisualStyleBackColor = True
        Me.NUD_LineThick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineThick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineThick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_LineThick.Location = New System.Drawing.Point(228, 28)
        Me.NUD_LineThick.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_LineThick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_LineThick.Name = "NUD_LineThick"
        Me.NUD_LineThick.Size = New System.Drawing.Size(34, 20)
        Me.NUD_LineThick.TabIndex = 316
        Me.NUD_LineThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_LineThick, "line thickness (pixels) of the isolines")
        Me.NUD_LineThick.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.btn_colorbar_EXP_PoleFig.Location = New System.Drawing.Point(87, 111)
        Me.btn_colorbar_EXP_PoleFig.Name = "btn_colorbar_EXP_PoleFig"
        Me.btn_colorbar_EXP_PoleFig.Size = New System.Drawing.Size(175, 19)
        Me.btn_colorbar_EXP_PoleFig.TabIndex = 346
        Me.ToolTip_Plotting.SetToolTip(Me.btn_colorbar_EXP_PoleFig, "Select the colorbar used for filling")
        Me.btn_colorbar_EXP_PoleFig.UseVisualStyleBackColor = True
        Me.CB_evol.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol.FormattingEnabled = True
        Me.CB_evol.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.CB_evol.Location = New System.Drawing.Point(45, 58)
        Me.CB_evol.Name = "CB_evol"
        Me.CB_evol.Size = New System.Drawing.Size(76, 21)
        Me.CB_evol.TabIndex = 237
        Me.ToolTip_Plotting.SetToolTip(Me.CB_evol, "Evolution law of the conour levels")
        Me.NUD_nblevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel.Location = New System.Drawing.Point(110, 28)
        Me.NUD_nblevel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_nblevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nblevel.Name = "NUD_nblevel"
        Me.NUD_nblevel.Size = New System.Drawing.Size(40, 20)
        Me.NUD_nblevel.TabIndex = 236
        Me.NUD_nblevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_nblevel, "Number of isolines")
        Me.NUD_nblevel.Value = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TB_lbl_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_lbl_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_lbl_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_lbl_Y.Location = New System.Drawing.Point(7, 88)
        Me.TB_lbl_Y.Name = "TB_lbl_Y"
        Me.TB_lbl_Y.Size = New System.Drawing.Size(38, 20)
        Me.TB_lbl_Y.TabIndex = 332
        Me.TB_lbl_Y.Text = "Y"
        Me.TB_lbl_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.TB_lbl_Y, "Enter the label of the Y-axis")
        Me.TB_lbl_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_lbl_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_lbl_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_lbl_X.Location = New System.Drawing.Point(7, 65)
        Me.TB_lbl_X.Name = "TB_lbl_X"
        Me.TB_lbl_X.Size = New System.Drawing.Size(38, 20)
        Me.TB_lbl_X.TabIndex = 331
        Me.TB_lbl_X.Text = "X"
        Me.TB_lbl_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.TB_lbl_X, "Enter the label of the X-axis")
        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(215, 75)
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Font_Size.TabIndex = 238
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Plotting.SetToolTip(Me.NUD_Font_Size, "Font size of the axis labels")
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(7, 42)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(84, 19)
        Me.RBtn_Equal_Area.TabIndex = 58
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.ToolTip_Plotting.SetToolTip(Me.RBtn_Equal_Area, "plot the pole figures using the  Schmidt projection")
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(7, 22)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(104, 19)
        Me.RBtn_Stereo.TabIndex = 57
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.ToolTip_Plotting.SetToolTip(Me.RBtn_Stereo, "plot the pole figures using the stereographic projection")
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        Me.lbl_res00.AutoSize = True
        Me.lbl_res00.Font = New System.Drawing.Font("Consolas", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_res00.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_res00.Location = New System.Drawing.Point(5, 392)
        Me.lbl_res00.Name = "lbl_res00"
        Me.lbl_res00.Size = New System.Drawing.Size(70, 14)
        Me.lbl_res00.TabIndex = 353
        Me.lbl_res00.Text = "Coloring:"
        Me.ToolTip_Plotting.SetToolTip(Me.lbl_res00, "Results summary of the texture analysis")
        Me.lbl_res00.Visible = False
        Me.CHK_Show_Err_Coef.AutoSize = True
        Me.CHK_Show_Err_Coef.BackColor = System.Drawing.Color.Transparent
        Me.CHK_Show_Err_Coef.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Show_Err_Coef.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CHK_Show_Err_Coef.Location = New System.Drawing.Point(9, 357)
        Me.CHK_Show_Err_Coef.Name = "CHK_Show_Err_Coef"
        Me.CHK_Show_Err_Coef.Size = New System.Drawing.Size(179, 19)
        Me.CHK_Show_Err_Coef.TabIndex = 430
        Me.CHK_Show_Err_Coef.Text = "Show the error pole figures"
        Me.ToolTip_Plotting.SetToolTip(Me.CHK_Show_Err_Coef, "apply the same values of isolines for all experimental pole figures")
        Me.CHK_Show_Err_Coef.UseVisualStyleBackColor = False
        Me.CHK_Show_Err_Coef.Visible = False
        Me.ContextMenuStrip_XRay_Graph.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToCSVToolStripMenuItem})
        Me.ContextMenuStrip_XRay_Graph.Name = "ContextMenuStrip_XRay_Graph"
        Me.ContextMenuStrip_XRay_Graph.Size = New System.Drawing.Size(146, 26)
        Me.ExportToCSVToolStripMenuItem.Name = "ExportToCSVToolStripMenuItem"
        Me.ExportToCSVToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ExportToCSVToolStripMenuItem.Text = "Export to CSV"
        Me.Label292.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label292.AutoSize = True
        Me.Label292.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label292.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label292.Location = New System.Drawing.Point(143, 761)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(59, 15)
        Me.Label292.TabIndex = 430
        Me.Label292.Text = "Save ODF"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label292.Visible = False
        Me.Panel47.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel47.Controls.Add(Me.CB_Xray_Cor_Apply_toAll)
        Me.Panel47.Controls.Add(Me.Label188)
        Me.Panel47.Controls.Add(Me.Chart_corr)
        Me.Panel47.Controls.Add(Me.CmB_Pole_figure_selection)
        Me.Panel47.Controls.Add(Me.Lbl_Pole_figure_selection)
        Me.Panel47.Controls.Add(Me.Lbl_Max_Min_FDP)
        Me.Panel47.Location = New System.Drawing.Point(3, 3)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(270, 320)
        Me.Panel47.TabIndex = 387
        Me.CB_Xray_Cor_Apply_toAll.AutoSize = True
        Me.CB_Xray_Cor_Apply_toAll.BackColor = System.Drawing.Color.Transparent
        Me.CB_Xray_Cor_Apply_toAll.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Xray_Cor_Apply_toAll.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Xray_Cor_Apply_toAll.Location = New System.Drawing.Point(31, 56)
        Me.CB_Xray_Cor_Apply_toAll.Name = "CB_Xray_Cor_Apply_toAll"
        Me.CB_Xray_Cor_Apply_toAll.Size = New System.Drawing.Size(174, 19)
        Me.CB_Xray_Cor_Apply_toAll.TabIndex = 419
        Me.CB_Xray_Cor_Apply_toAll.Text = "Same Correction for all PFs"
        Me.CB_Xray_Cor_Apply_toAll.UseVisualStyleBackColor = False
        Me.Label188.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label188.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label188.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label188.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label188.Location = New System.Drawing.Point(0, 0)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(270, 19)
        Me.Label188.TabIndex = 42
        Me.Label188.Text = "Pole Figure Selection"
        Me.Label188.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Chart_corr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_corr.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Chart_corr.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.Chart_corr.BorderlineWidth = 0
        ChartArea48.AxisX.IsLabelAutoFit = False
        ChartArea48.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea48.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea48.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea48.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea48.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea48.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea48.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea48.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea48.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea48.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea48.AxisX2.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea48.AxisY.IsLabelAutoFit = False
        ChartArea48.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea48.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea48.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea48.AxisY.MajorGrid.Enabled = False
        ChartArea48.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea48.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea48.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea48.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea48.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea48.AxisY2.IsLabelAutoFit = False
        ChartArea48.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea48.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea48.AxisY2.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea48.AxisY2.MajorGrid.Enabled = False
        ChartArea48.AxisY2.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea48.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea48.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea48.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea48.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea48.AxisY2.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea48.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea48.BorderColor = System.Drawing.Color.DodgerBlue
        ChartArea48.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea48.Name = "ChartArea1"
        Me.Chart_corr.ChartAreas.Add(ChartArea48)
        Me.Chart_corr.ContextMenuStrip = Me.ContextMenuStrip_XRay_Graph
        Me.Chart_corr.Location = New System.Drawing.Point(6, 117)
        Me.Chart_corr.Name = "Chart_corr"
        Series48.ChartArea = "ChartArea1"
        Series48.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series48.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series48.LabelAngle = 90
        Series48.MarkerBorderWidth = 5
        Series48.Name = "Series1"
        Me.Chart_corr.Series.Add(Series48)
        Me.Chart_corr.Size = New System.Drawing.Size(261, 190)
        Me.Chart_corr.TabIndex = 349
        Me.Chart_corr.Text = "Chart1"
        Me.Lbl_Pole_figure_selection.AutoSize = True
        Me.Lbl_Pole_figure_selection.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Pole_figure_selection.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Pole_figure_selection.Location = New System.Drawing.Point(28, 34)
        Me.Lbl_Pole_figure_selection.Name = "Lbl_Pole_figure_selection"
        Me.Lbl_Pole_figure_selection.Size = New System.Drawing.Size(163, 15)
        Me.Lbl_Pole_figure_selection.TabIndex = 348
        Me.Lbl_Pole_figure_selection.Text = "Pole figure to be corrected :"
        Me.Lbl_Max_Min_FDP.AutoSize = True
        Me.Lbl_Max_Min_FDP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Max_Min_FDP.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Max_Min_FDP.Location = New System.Drawing.Point(22, 81)
        Me.Lbl_Max_Min_FDP.Name = "Lbl_Max_Min_FDP"
        Me.Lbl_Max_Min_FDP.Size = New System.Drawing.Size(55, 15)
        Me.Lbl_Max_Min_FDP.TabIndex = 350
        Me.Lbl_Max_Min_FDP.Text = "Max Min"
        Me.Panel48.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel48.Controls.Add(Me.btn_detect_rotZ)
        Me.Panel48.Controls.Add(Me.NUD_Rotation_Z)
        Me.Panel48.Controls.Add(Me.Label7)
        Me.Panel48.Controls.Add(Me.CB_SampleSym)
        Me.Panel48.Controls.Add(Me.Label182)
        Me.Panel48.Controls.Add(Me.Label187)
        Me.Panel48.Location = New System.Drawing.Point(3, 591)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(270, 108)
        Me.Panel48.TabIndex = 386
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(59, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 15)
        Me.Label7.TabIndex = 354
        Me.Label7.Text = "Z rotation :"
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label182.Location = New System.Drawing.Point(17, 33)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(110, 15)
        Me.Label182.TabIndex = 105
        Me.Label182.Text = "Sample symmetry:"
        Me.Label187.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label187.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label187.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label187.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label187.Location = New System.Drawing.Point(0, 0)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(270, 19)
        Me.Label187.TabIndex = 42
        Me.Label187.Text = "Miscellaneous"
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel_defoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_defoc.Controls.Add(Me.NUD_Cor_Fentes)
        Me.Panel_defoc.Controls.Add(Me.NUD_Cor_Collimateur)
        Me.Panel_defoc.Controls.Add(Me.RB_Defocussing_none)
        Me.Panel_defoc.Controls.Add(Me.Label183)
        Me.Panel_defoc.Controls.Add(Me.Lbl_Collimateur)
        Me.Panel_defoc.Controls.Add(Me.RB_Defocussing_Analytical)
        Me.Panel_defoc.Controls.Add(Me.Lbl_Fentes)
        Me.Panel_defoc.Controls.Add(Me.RB_Defocussing_Imported)
        Me.Panel_defoc.Location = New System.Drawing.Point(3, 477)
        Me.Panel_defoc.Name = "Panel_defoc"
        Me.Panel_defoc.Size = New System.Drawing.Size(270, 108)
        Me.Panel_defoc.TabIndex = 383
        Me.NUD_Cor_Fentes.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Cor_Fentes.DecimalPlaces = 1
        Me.NUD_Cor_Fentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Cor_Fentes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Cor_Fentes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Cor_Fentes.Location = New System.Drawing.Point(218, 52)
        Me.NUD_Cor_Fentes.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Cor_Fentes.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Cor_Fentes.Name = "NUD_Cor_Fentes"
        Me.NUD_Cor_Fentes.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Cor_Fentes.TabIndex = 357
        Me.NUD_Cor_Fentes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Cor_Fentes.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Cor_Collimateur.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Cor_Collimateur.DecimalPlaces = 1
        Me.NUD_Cor_Collimateur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Cor_Collimateur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Cor_Collimateur.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Cor_Collimateur.Location = New System.Drawing.Point(125, 52)
        Me.NUD_Cor_Collimateur.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Cor_Collimateur.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Cor_Collimateur.Name = "NUD_Cor_Collimateur"
        Me.NUD_Cor_Collimateur.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Cor_Collimateur.TabIndex = 356
        Me.NUD_Cor_Collimateur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Cor_Collimateur.Value = New Decimal(New Integer() {8, 0, 0, 65536})
        Me.RB_Defocussing_none.AutoSize = True
        Me.RB_Defocussing_none.Checked = True
        Me.RB_Defocussing_none.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Defocussing_none.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Defocussing_none.Location = New System.Drawing.Point(14, 29)
        Me.RB_Defocussing_none.Name = "RB_Defocussing_none"
        Me.RB_Defocussing_none.Size = New System.Drawing.Size(55, 19)
        Me.RB_Defocussing_none.TabIndex = 6
        Me.RB_Defocussing_none.TabStop = True
        Me.RB_Defocussing_none.Text = "None"
        Me.RB_Defocussing_none.UseVisualStyleBackColor = True
        Me.Label183.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label183.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label183.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label183.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label183.Location = New System.Drawing.Point(0, 0)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(270, 19)
        Me.Label183.TabIndex = 42
        Me.Label183.Text = "Defocusing"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_Collimateur.AutoSize = True
        Me.Lbl_Collimateur.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Collimateur.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Collimateur.Location = New System.Drawing.Point(91, 54)
        Me.Lbl_Collimateur.Name = "Lbl_Collimateur"
        Me.Lbl_Collimateur.Size = New System.Drawing.Size(33, 15)
        Me.Lbl_Collimateur.TabIndex = 5
        Me.Lbl_Collimateur.Text = "Col. :"
        Me.RB_Defocussing_Analytical.AutoSize = True
        Me.RB_Defocussing_Analytical.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Defocussing_Analytical.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Defocussing_Analytical.Location = New System.Drawing.Point(14, 52)
        Me.RB_Defocussing_Analytical.Name = "RB_Defocussing_Analytical"
        Me.RB_Defocussing_Analytical.Size = New System.Drawing.Size(78, 19)
        Me.RB_Defocussing_Analytical.TabIndex = 0
        Me.RB_Defocussing_Analytical.Text = "Analytical"
        Me.RB_Defocussing_Analytical.UseVisualStyleBackColor = True
        Me.Lbl_Fentes.AutoSize = True
        Me.Lbl_Fentes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Fentes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Fentes.Location = New System.Drawing.Point(175, 54)
        Me.Lbl_Fentes.Name = "Lbl_Fentes"
        Me.Lbl_Fentes.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_Fentes.TabIndex = 4
        Me.Lbl_Fentes.Text = "Slices :"
        Me.RB_Defocussing_Imported.AutoSize = True
        Me.RB_Defocussing_Imported.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Defocussing_Imported.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Defocussing_Imported.Location = New System.Drawing.Point(14, 75)
        Me.RB_Defocussing_Imported.Name = "RB_Defocussing_Imported"
        Me.RB_Defocussing_Imported.Size = New System.Drawing.Size(78, 19)
        Me.RB_Defocussing_Imported.TabIndex = 1
        Me.RB_Defocussing_Imported.Text = "Imported"
        Me.RB_Defocussing_Imported.UseVisualStyleBackColor = True
        Me.panel_bgd.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.panel_bgd.Controls.Add(Me.RB_No_Background)
        Me.panel_bgd.Controls.Add(Me.NUD_BdF_Lu)
        Me.panel_bgd.Controls.Add(Me.RB_Enter_Value)
        Me.panel_bgd.Controls.Add(Me.Label184)
        Me.panel_bgd.Controls.Add(Me.RB_Mini_Figure)
        Me.panel_bgd.Controls.Add(Me.RB_One_Value_Figure)
        Me.panel_bgd.Controls.Add(Me.RB_One_Value_Circle)
        Me.panel_bgd.Location = New System.Drawing.Point(3, 333)
        Me.panel_bgd.Name = "panel_bgd"
        Me.panel_bgd.Size = New System.Drawing.Size(270, 141)
        Me.panel_bgd.TabIndex = 382
        Me.RB_No_Background.AutoSize = True
        Me.RB_No_Background.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_No_Background.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_No_Background.Location = New System.Drawing.Point(15, 22)
        Me.RB_No_Background.Name = "RB_No_Background"
        Me.RB_No_Background.Size = New System.Drawing.Size(128, 19)
        Me.RB_No_Background.TabIndex = 358
        Me.RB_No_Background.TabStop = True
        Me.RB_No_Background.Text = "No BkG Correction"
        Me.RB_No_Background.UseVisualStyleBackColor = True
        Me.NUD_BdF_Lu.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BdF_Lu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_BdF_Lu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BdF_Lu.Location = New System.Drawing.Point(125, 113)
        Me.NUD_BdF_Lu.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_BdF_Lu.Name = "NUD_BdF_Lu"
        Me.NUD_BdF_Lu.Size = New System.Drawing.Size(74, 20)
        Me.NUD_BdF_Lu.TabIndex = 357
        Me.NUD_BdF_Lu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BdF_Lu.Value = New Decimal(New Integer() {8, 0, 0, 65536})
        Me.RB_Enter_Value.AutoSize = True
        Me.RB_Enter_Value.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Enter_Value.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Enter_Value.Location = New System.Drawing.Point(15, 114)
        Me.RB_Enter_Value.Name = "RB_Enter_Value"
        Me.RB_Enter_Value.Size = New System.Drawing.Size(98, 19)
        Me.RB_Enter_Value.TabIndex = 5
        Me.RB_Enter_Value.TabStop = True
        Me.RB_Enter_Value.Text = "Enter a Value"
        Me.RB_Enter_Value.UseVisualStyleBackColor = True
        Me.Label184.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label184.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label184.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label184.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label184.Location = New System.Drawing.Point(0, 0)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(270, 19)
        Me.Label184.TabIndex = 42
        Me.Label184.Text = "Background"
        Me.Label184.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RB_Mini_Figure.AutoSize = True
        Me.RB_Mini_Figure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Mini_Figure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Mini_Figure.Location = New System.Drawing.Point(15, 91)
        Me.RB_Mini_Figure.Name = "RB_Mini_Figure"
        Me.RB_Mini_Figure.Size = New System.Drawing.Size(184, 19)
        Me.RB_Mini_Figure.TabIndex = 4
        Me.RB_Mini_Figure.TabStop = True
        Me.RB_Mini_Figure.Text = "Minimum Value in the Figure"
        Me.RB_Mini_Figure.UseVisualStyleBackColor = True
        Me.RB_One_Value_Figure.AutoSize = True
        Me.RB_One_Value_Figure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_One_Value_Figure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_One_Value_Figure.Location = New System.Drawing.Point(15, 68)
        Me.RB_One_Value_Figure.Name = "RB_One_Value_Figure"
        Me.RB_One_Value_Figure.Size = New System.Drawing.Size(141, 19)
        Me.RB_One_Value_Figure.TabIndex = 3
        Me.RB_One_Value_Figure.TabStop = True
        Me.RB_One_Value_Figure.Text = "One Value per Figure"
        Me.RB_One_Value_Figure.UseVisualStyleBackColor = True
        Me.RB_One_Value_Circle.AutoSize = True
        Me.RB_One_Value_Circle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_One_Value_Circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_One_Value_Circle.Location = New System.Drawing.Point(15, 45)
        Me.RB_One_Value_Circle.Name = "RB_One_Value_Circle"
        Me.RB_One_Value_Circle.Size = New System.Drawing.Size(137, 19)
        Me.RB_One_Value_Circle.TabIndex = 2
        Me.RB_One_Value_Circle.TabStop = True
        Me.RB_One_Value_Circle.Text = "One Value per Circle"
        Me.RB_One_Value_Circle.UseVisualStyleBackColor = True
        Me.btn_apply_cor.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_apply_cor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_apply_cor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_apply_cor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_apply_cor.Location = New System.Drawing.Point(3, 705)
        Me.btn_apply_cor.Name = "btn_apply_cor"
        Me.btn_apply_cor.Size = New System.Drawing.Size(270, 41)
        Me.btn_apply_cor.TabIndex = 351
        Me.btn_apply_cor.Text = "Apply Corrections"
        Me.btn_apply_cor.UseVisualStyleBackColor = False
        Me.Btn_Save_CLMN_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Save_CLMN_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Save_CLMN_3.BackgroundImage = CType(resources.GetObject("Btn_Save_CLMN_3.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Save_CLMN_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Save_CLMN_3.FlatAppearance.BorderSize = 0
        Me.Btn_Save_CLMN_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Save_CLMN_3.ForeColor = System.Drawing.Color.White
        Me.Btn_Save_CLMN_3.Location = New System.Drawing.Point(208, 748)
        Me.Btn_Save_CLMN_3.Name = "Btn_Save_CLMN_3"
        Me.Btn_Save_CLMN_3.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Save_CLMN_3.TabIndex = 429
        Me.Btn_Save_CLMN_3.UseVisualStyleBackColor = False
        Me.Btn_Save_CLMN_3.Visible = False
        Me.FlowLayoutPanel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Xray_SpecCorr_FromFile)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Xray_SpecCorr_Circular)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Xray_SpecCorr_Wire)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Xray_SpecCorr_Tubular)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Xray_SpecCorr_Rectangular)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Xray_SpecCorr_ThinFilm)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(2, 3)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(280, 796)
        Me.FlowLayoutPanel6.TabIndex = 0
        Me.Panel_Xray_SpecCorr_FromFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Xray_SpecCorr_FromFile.Controls.Add(Me.Label365)
        Me.Panel_Xray_SpecCorr_FromFile.Controls.Add(Me.CB_Xray_Cor_BkGd_from_file)
        Me.Panel_Xray_SpecCorr_FromFile.Controls.Add(Me.Button18)
        Me.Panel_Xray_SpecCorr_FromFile.Controls.Add(Me.lbl_Xray_SpecCorr_FromFile)
        Me.Panel_Xray_SpecCorr_FromFile.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Xray_SpecCorr_FromFile.Name = "Panel_Xray_SpecCorr_FromFile"
        Me.Panel_Xray_SpecCorr_FromFile.Size = New System.Drawing.Size(270, 100)
        Me.Panel_Xray_SpecCorr_FromFile.TabIndex = 503
        Me.Label365.BackColor = System.Drawing.Color.Transparent
        Me.Label365.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label365.ForeColor = System.Drawing.Color.Honeydew
        Me.Label365.Location = New System.Drawing.Point(15, 53)
        Me.Label365.Name = "Label365"
        Me.Label365.Size = New System.Drawing.Size(225, 39)
        Me.Label365.TabIndex = 396
        Me.Label365.Text = "The correction coefficients have to be loaded during importation. "
        Me.CB_Xray_Cor_BkGd_from_file.AutoSize = True
        Me.CB_Xray_Cor_BkGd_from_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Xray_Cor_BkGd_from_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Xray_Cor_BkGd_from_file.Location = New System.Drawing.Point(18, 31)
        Me.CB_Xray_Cor_BkGd_from_file.Name = "CB_Xray_Cor_BkGd_from_file"
        Me.CB_Xray_Cor_BkGd_from_file.Size = New System.Drawing.Size(114, 19)
        Me.CB_Xray_Cor_BkGd_from_file.TabIndex = 0
        Me.CB_Xray_Cor_BkGd_from_file.Text = "BkGd from CRM"
        Me.CB_Xray_Cor_BkGd_from_file.UseVisualStyleBackColor = True
        Me.Button18.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Location = New System.Drawing.Point(246, 19)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(24, 81)
        Me.Button18.TabIndex = 122
        Me.Button18.UseVisualStyleBackColor = False
        Me.lbl_Xray_SpecCorr_FromFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_Xray_SpecCorr_FromFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Xray_SpecCorr_FromFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Xray_SpecCorr_FromFile.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Xray_SpecCorr_FromFile.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Xray_SpecCorr_FromFile.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Xray_SpecCorr_FromFile.Name = "lbl_Xray_SpecCorr_FromFile"
        Me.lbl_Xray_SpecCorr_FromFile.Size = New System.Drawing.Size(270, 19)
        Me.lbl_Xray_SpecCorr_FromFile.TabIndex = 42
        Me.lbl_Xray_SpecCorr_FromFile.Text = "From File"
    End Sub
End Class

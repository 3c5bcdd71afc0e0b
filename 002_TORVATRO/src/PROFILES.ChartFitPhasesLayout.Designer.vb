Partial Class PROFILES
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROFILES))
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.CursorX.IsUserEnabled = True
        ChartArea1.Name = "ChartArea1"
        Chart_prof.ChartAreas.Add(ChartArea1)
        Chart_prof.ContextMenuStrip = ContextMenuStrip_prof
        Chart_prof.Dock = System.Windows.Forms.DockStyle.Fill
        Chart_prof.Location = New System.Drawing.Point(0, 0)
        Chart_prof.Name = "Chart_prof"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Chart_prof.Series.Add(Series1)
        Chart_prof.Size = New System.Drawing.Size(1088, 346)
        Chart_prof.TabIndex = 329
        Chart_prof.Text = "Chart2"
        '
        'ContextMenuStrip_prof
        '
        ContextMenuStrip_prof.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ExportSumAndCurrentProfileToFileToolStripMenuItem, AddGraphToReportToolStripMenuItem, SaveGraphToImageToolStripMenuItem, SaveAllScansToOneImageToolStripMenuItem, RedrawPROFGraphToolStripMenuItem, ResizePROFGraphToolStripMenuItem})
        ContextMenuStrip_prof.Name = "ContextMenuStrip_prof"
        ContextMenuStrip_prof.Size = New System.Drawing.Size(268, 136)
        '
        'ExportSumAndCurrentProfileToFileToolStripMenuItem
        '
        ExportSumAndCurrentProfileToFileToolStripMenuItem.Name = "ExportSumAndCurrentProfileToFileToolStripMenuItem"
        ExportSumAndCurrentProfileToFileToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        ExportSumAndCurrentProfileToFileToolStripMenuItem.Text = "Export sum and current profile to file"
        '
        'AddGraphToReportToolStripMenuItem
        '
        AddGraphToReportToolStripMenuItem.Name = "AddGraphToReportToolStripMenuItem"
        AddGraphToReportToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        AddGraphToReportToolStripMenuItem.Text = "Add graph to report"
        '
        'SaveGraphToImageToolStripMenuItem
        '
        SaveGraphToImageToolStripMenuItem.Name = "SaveGraphToImageToolStripMenuItem"
        SaveGraphToImageToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        SaveGraphToImageToolStripMenuItem.Text = "Save graph to image"
        '
        'SaveAllScansToOneImageToolStripMenuItem
        '
        SaveAllScansToOneImageToolStripMenuItem.Name = "SaveAllScansToOneImageToolStripMenuItem"
        SaveAllScansToOneImageToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        SaveAllScansToOneImageToolStripMenuItem.Text = "Save all scans to one image"
        '
        'RedrawPROFGraphToolStripMenuItem
        '
        RedrawPROFGraphToolStripMenuItem.Name = "RedrawPROFGraphToolStripMenuItem"
        RedrawPROFGraphToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        RedrawPROFGraphToolStripMenuItem.Text = "Redraw graph"
        '
        'ResizePROFGraphToolStripMenuItem
        '
        ResizePROFGraphToolStripMenuItem.Name = "ResizePROFGraphToolStripMenuItem"
        ResizePROFGraphToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        ResizePROFGraphToolStripMenuItem.Text = "Resize graph"
        '
        'Panel6
        '
        Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel6.Controls.Add(Me.Label1)
        Panel6.Controls.Add(Me.NUD_Interest_max)
        Panel6.Controls.Add(Me.Btn_PROF_Scan_Moins)
        Panel6.Controls.Add(Me.NUD_Interest_min)
        Panel6.Controls.Add(Me.Btn_PROF_Scan_plus)
        Panel6.Controls.Add(Me.Label254)
        Panel6.Controls.Add(Me.Label273)
        Panel6.Controls.Add(Me.NUD_profil)
        Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel6.Location = New System.Drawing.Point(0, 346)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(1088, 38)
        Panel6.TabIndex = 333
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(197, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 19)
        Me.Label1.TabIndex = 332
        Me.Label1.Text = "Region of interest"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Interest_max
        '
        Me.NUD_Interest_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Interest_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Interest_max.DecimalPlaces = 1
        Me.NUD_Interest_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Interest_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Interest_max.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Interest_max.Location = New System.Drawing.Point(462, 8)
        Me.NUD_Interest_max.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Interest_max.Name = "NUD_Interest_max"
        Me.NUD_Interest_max.Size = New System.Drawing.Size(69, 20)
        Me.NUD_Interest_max.TabIndex = 316
        Me.NUD_Interest_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Interest_max.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Btn_PROF_Scan_Moins
        '
        Me.Btn_PROF_Scan_Moins.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_PROF_Scan_Moins.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btn_PROF_Scan_Moins.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_PROF_Scan_Moins.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_PROF_Scan_Moins.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_PROF_Scan_Moins.Location = New System.Drawing.Point(0, 0)
        Me.Btn_PROF_Scan_Moins.Name = "Btn_PROF_Scan_Moins"
        Me.Btn_PROF_Scan_Moins.Size = New System.Drawing.Size(28, 38)
        Me.Btn_PROF_Scan_Moins.TabIndex = 330
        Me.Btn_PROF_Scan_Moins.Text = "<"
        Me.Btn_PROF_Scan_Moins.UseVisualStyleBackColor = False
        '
        'NUD_Interest_min
        '
        Me.NUD_Interest_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Interest_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Interest_min.DecimalPlaces = 1
        Me.NUD_Interest_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Interest_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Interest_min.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Interest_min.Location = New System.Drawing.Point(336, 8)
        Me.NUD_Interest_min.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Interest_min.Name = "NUD_Interest_min"
        Me.NUD_Interest_min.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Interest_min.TabIndex = 317
        Me.NUD_Interest_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Interest_min.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Btn_PROF_Scan_plus
        '
        Me.Btn_PROF_Scan_plus.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_PROF_Scan_plus.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_PROF_Scan_plus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_PROF_Scan_plus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_PROF_Scan_plus.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_PROF_Scan_plus.Location = New System.Drawing.Point(1060, 0)
        Me.Btn_PROF_Scan_plus.Name = "Btn_PROF_Scan_plus"
        Me.Btn_PROF_Scan_plus.Size = New System.Drawing.Size(28, 38)
        Me.Btn_PROF_Scan_plus.TabIndex = 331
        Me.Btn_PROF_Scan_plus.Text = ">"
        Me.Btn_PROF_Scan_plus.UseVisualStyleBackColor = False
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label254.Location = New System.Drawing.Point(414, 10)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(41, 16)
        Me.Label254.TabIndex = 315
        Me.Label254.Text = "< 2q <"
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label273.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label273.Location = New System.Drawing.Point(40, 9)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(69, 19)
        Me.Label273.TabIndex = 313
        Me.Label273.Text = "# Profile:"
        '
        'NUD_profil
        '
        Me.NUD_profil.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_profil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_profil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_profil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_profil.Location = New System.Drawing.Point(113, 8)
        Me.NUD_profil.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_profil.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_profil.Name = "NUD_profil"
        Me.NUD_profil.Size = New System.Drawing.Size(62, 20)
        Me.NUD_profil.TabIndex = 314
        Me.NUD_profil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_profil.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FlowLayoutPanel5
        '
        FlowLayoutPanel5.Controls.Add(Me.btn_find_peaks)
        FlowLayoutPanel5.Controls.Add(Me.btn_prof_fit_preview)
        FlowLayoutPanel5.Controls.Add(Me.btn_prof_fit)
        FlowLayoutPanel5.Controls.Add(Me.Btn_PROF_Apply_To_All)
        FlowLayoutPanel5.Controls.Add(Me.btn_PROF_Save_Param)
        FlowLayoutPanel5.Controls.Add(Me.PB_play)
        FlowLayoutPanel5.Controls.Add(Me.CB_Keep_Parameters)
        FlowLayoutPanel5.Location = New System.Drawing.Point(2, 84)
        FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        FlowLayoutPanel5.Size = New System.Drawing.Size(164, 254)
        FlowLayoutPanel5.TabIndex = 411
        '
        'btn_find_peaks
        '
        Me.btn_find_peaks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_find_peaks.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_find_peaks.Enabled = False
        Me.btn_find_peaks.FlatAppearance.BorderSize = 0
        Me.btn_find_peaks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_find_peaks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_find_peaks.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_find_peaks.Location = New System.Drawing.Point(3, 3)
        Me.btn_find_peaks.Name = "btn_find_peaks"
        Me.btn_find_peaks.Size = New System.Drawing.Size(156, 25)
        Me.btn_find_peaks.TabIndex = 373
        Me.btn_find_peaks.Text = "Find Peaks"
        Me.btn_find_peaks.UseVisualStyleBackColor = False
        Me.btn_find_peaks.Visible = False
        '
        'btn_prof_fit_preview
        '
        Me.btn_prof_fit_preview.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_prof_fit_preview.FlatAppearance.BorderSize = 0
        Me.btn_prof_fit_preview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_prof_fit_preview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn_prof_fit_preview.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_prof_fit_preview.Location = New System.Drawing.Point(3, 34)
        Me.btn_prof_fit_preview.Name = "btn_prof_fit_preview"
        Me.btn_prof_fit_preview.Size = New System.Drawing.Size(156, 25)
        Me.btn_prof_fit_preview.TabIndex = 378
        Me.btn_prof_fit_preview.Text = "Preview"
        Me.ToolTip1.SetToolTip(Me.btn_prof_fit_preview, "Preview the simulated  scan.")
        Me.btn_prof_fit_preview.UseVisualStyleBackColor = False
        '
        'btn_prof_fit
        '
        Me.btn_prof_fit.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_prof_fit.FlatAppearance.BorderSize = 0
        Me.btn_prof_fit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_prof_fit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn_prof_fit.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_prof_fit.Location = New System.Drawing.Point(3, 65)
        Me.btn_prof_fit.Name = "btn_prof_fit"
        Me.btn_prof_fit.Size = New System.Drawing.Size(156, 25)
        Me.btn_prof_fit.TabIndex = 412
        Me.btn_prof_fit.Text = "Fit the actual scan"
        Me.ToolTip1.SetToolTip(Me.btn_prof_fit, "Lounch the fitting for the actual scan only.")
        Me.btn_prof_fit.UseVisualStyleBackColor = False
        '
        'Btn_PROF_Apply_To_All
        '
        Me.Btn_PROF_Apply_To_All.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_PROF_Apply_To_All.FlatAppearance.BorderSize = 0
        Me.Btn_PROF_Apply_To_All.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_PROF_Apply_To_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Btn_PROF_Apply_To_All.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_PROF_Apply_To_All.Location = New System.Drawing.Point(3, 96)
        Me.Btn_PROF_Apply_To_All.Name = "Btn_PROF_Apply_To_All"
        Me.Btn_PROF_Apply_To_All.Size = New System.Drawing.Size(156, 25)
        Me.Btn_PROF_Apply_To_All.TabIndex = 411
        Me.Btn_PROF_Apply_To_All.Text = "Param. to all Scans"
        Me.ToolTip1.SetToolTip(Me.Btn_PROF_Apply_To_All, "Spread the actual parameters to all the scans.")
        Me.Btn_PROF_Apply_To_All.UseVisualStyleBackColor = False
        '
        'btn_PROF_Save_Param
        '
        Me.btn_PROF_Save_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_PROF_Save_Param.FlatAppearance.BorderSize = 0
        Me.btn_PROF_Save_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PROF_Save_Param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PROF_Save_Param.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_PROF_Save_Param.Location = New System.Drawing.Point(3, 127)
        Me.btn_PROF_Save_Param.Name = "btn_PROF_Save_Param"
        Me.btn_PROF_Save_Param.Size = New System.Drawing.Size(156, 25)
        Me.btn_PROF_Save_Param.TabIndex = 372
        Me.btn_PROF_Save_Param.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btn_PROF_Save_Param, "Save all")
        Me.btn_PROF_Save_Param.UseVisualStyleBackColor = False
        '
        'PB_play
        '
        Me.PB_play.BackColor = System.Drawing.Color.DodgerBlue
        Me.PB_play.BackgroundImage = CType(resources.GetObject("PB_play.BackgroundImage"), System.Drawing.Image)
        Me.PB_play.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PB_play.FlatAppearance.BorderSize = 0
        Me.PB_play.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PB_play.ForeColor = System.Drawing.Color.White
        Me.PB_play.Location = New System.Drawing.Point(3, 158)
        Me.PB_play.Name = "PB_play"
        Me.PB_play.Size = New System.Drawing.Size(156, 40)
        Me.PB_play.TabIndex = 406
        Me.PB_play.Text = " "
        Me.ToolTip1.SetToolTip(Me.PB_play, "Lounch the process to get pole figures.")
        Me.PB_play.UseVisualStyleBackColor = False
        '
        'CB_Keep_Parameters
        '
        Me.CB_Keep_Parameters.AutoSize = True
        Me.CB_Keep_Parameters.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Keep_Parameters.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Keep_Parameters.Location = New System.Drawing.Point(3, 204)
        Me.CB_Keep_Parameters.Name = "CB_Keep_Parameters"
        Me.CB_Keep_Parameters.Size = New System.Drawing.Size(122, 19)
        Me.CB_Keep_Parameters.TabIndex = 413
        Me.CB_Keep_Parameters.Text = "Keep parameters"
        Me.ToolTip1.SetToolTip(Me.CB_Keep_Parameters, "Keep the actual parameters for the next data file. Appies when saving actual file" &
        ".")
        Me.CB_Keep_Parameters.UseVisualStyleBackColor = True
        '
        'LinkLabel_prof2
        '
        Me.LinkLabel_prof2.AutoSize = True
        Me.LinkLabel_prof2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_prof2.LinkColor = System.Drawing.Color.GhostWhite
        Me.LinkLabel_prof2.Location = New System.Drawing.Point(3, 3)
        Me.LinkLabel_prof2.Name = "LinkLabel_prof2"
        Me.LinkLabel_prof2.Size = New System.Drawing.Size(52, 15)
        Me.LinkLabel_prof2.TabIndex = 408
        Me.LinkLabel_prof2.TabStop = True
        Me.LinkLabel_prof2.Text = "vvvvvvvvv"
        Me.LinkLabel_prof2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel_prof2.VisitedLinkColor = System.Drawing.Color.GhostWhite
        '
        'LinkLabel_prof1
        '
        Me.LinkLabel_prof1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_prof1.AutoSize = True
        Me.LinkLabel_prof1.Location = New System.Drawing.Point(61, 93)
        Me.LinkLabel_prof1.Name = "LinkLabel_prof1"
        Me.LinkLabel_prof1.Size = New System.Drawing.Size(83, 13)
        Me.LinkLabel_prof1.TabIndex = 409
        Me.LinkLabel_prof1.TabStop = True
        Me.LinkLabel_prof1.Text = "LinkLabel_prof1"
        Me.LinkLabel_prof1.Visible = False
        '
        'Panel75
        '
        Panel75.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel75.Controls.Add(Me.NUD_nbphase_prof)
        Panel75.Controls.Add(Me.Flow_prof_phase_4)
        Panel75.Controls.Add(Me.Flow_prof_phase_3)
        Panel75.Controls.Add(Me.Flow_prof_phase_2)
        Panel75.Controls.Add(Me.Flow_prof_phase_1)
        Panel75.Controls.Add(Me.Label295)
        Panel75.Controls.Add(Me.Label294)
        Panel75.Location = New System.Drawing.Point(691, 3)
        Panel75.Name = "Panel75"
        Panel75.Size = New System.Drawing.Size(337, 347)
        Panel75.TabIndex = 404
        '
        'NUD_nbphase_prof
        '
        Me.NUD_nbphase_prof.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbphase_prof.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbphase_prof.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbphase_prof.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbphase_prof.Location = New System.Drawing.Point(83, 24)
        Me.NUD_nbphase_prof.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_nbphase_prof.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbphase_prof.Name = "NUD_nbphase_prof"
        Me.NUD_nbphase_prof.Size = New System.Drawing.Size(71, 20)
        Me.NUD_nbphase_prof.TabIndex = 479
        Me.NUD_nbphase_prof.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbphase_prof.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Flow_prof_phase_4
        '
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_Phase_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_Crystal_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.NUD_a_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.NUD_b_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.NUD_c_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.NUD_alpha_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.NUD_beta_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.NUD_gamma_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.NUD_SF_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_Nom_Phase_4)
        Me.Flow_prof_phase_4.Location = New System.Drawing.Point(251, 50)
        Me.Flow_prof_phase_4.Name = "Flow_prof_phase_4"
        Me.Flow_prof_phase_4.Size = New System.Drawing.Size(77, 226)
        Me.Flow_prof_phase_4.TabIndex = 478
        Me.Flow_prof_phase_4.Visible = False
        '
        'Lbl_Phase_4
        '
        Me.Lbl_Phase_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_4.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Phase_4.Name = "Lbl_Phase_4"
        Me.Lbl_Phase_4.Size = New System.Drawing.Size(72, 15)
        Me.Lbl_Phase_4.TabIndex = 419
        Me.Lbl_Phase_4.Text = "4:"
        Me.ToolTip1.SetToolTip(Me.Lbl_Phase_4, "Edit/change Phase 4")
        '
        'Lbl_Crystal_4
        '
        Me.Lbl_Crystal_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Crystal_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Crystal_4.Location = New System.Drawing.Point(3, 15)
        Me.Lbl_Crystal_4.Name = "Lbl_Crystal_4"
        Me.Lbl_Crystal_4.Size = New System.Drawing.Size(72, 15)
        Me.Lbl_Crystal_4.TabIndex = 434
        Me.Lbl_Crystal_4.Text = "4:"
        '
        'NUD_a_4
        '
        Me.NUD_a_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_a_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_a_4.DecimalPlaces = 6
        Me.NUD_a_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_a_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_a_4.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_a_4.Location = New System.Drawing.Point(3, 33)
        Me.NUD_a_4.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_a_4.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_a_4.Name = "NUD_a_4"
        Me.NUD_a_4.Size = New System.Drawing.Size(72, 20)
        Me.NUD_a_4.TabIndex = 418
        Me.NUD_a_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_a_4.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_b_4
        '
        Me.NUD_b_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_b_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_b_4.DecimalPlaces = 6
        Me.NUD_b_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_b_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_b_4.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_b_4.Location = New System.Drawing.Point(3, 59)
        Me.NUD_b_4.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_b_4.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_b_4.Name = "NUD_b_4"
        Me.NUD_b_4.Size = New System.Drawing.Size(72, 20)
        Me.NUD_b_4.TabIndex = 420
        Me.NUD_b_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_b_4.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_c_4
        '
        Me.NUD_c_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_c_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_c_4.DecimalPlaces = 6
        Me.NUD_c_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_c_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_c_4.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_c_4.Location = New System.Drawing.Point(3, 85)
        Me.NUD_c_4.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_c_4.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_c_4.Name = "NUD_c_4"
        Me.NUD_c_4.Size = New System.Drawing.Size(72, 20)
        Me.NUD_c_4.TabIndex = 422
        Me.NUD_c_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_c_4.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_alpha_4
        '
        Me.NUD_alpha_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_alpha_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_alpha_4.DecimalPlaces = 1
        Me.NUD_alpha_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_alpha_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_alpha_4.Location = New System.Drawing.Point(3, 111)
        Me.NUD_alpha_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_alpha_4.Name = "NUD_alpha_4"
        Me.NUD_alpha_4.Size = New System.Drawing.Size(72, 20)
        Me.NUD_alpha_4.TabIndex = 424
        Me.NUD_alpha_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_alpha_4.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_beta_4
        '
        Me.NUD_beta_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_beta_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_beta_4.DecimalPlaces = 1
        Me.NUD_beta_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_beta_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_beta_4.Location = New System.Drawing.Point(3, 137)
        Me.NUD_beta_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_beta_4.Name = "NUD_beta_4"
        Me.NUD_beta_4.Size = New System.Drawing.Size(72, 20)
        Me.NUD_beta_4.TabIndex = 426
        Me.NUD_beta_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_beta_4.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_gamma_4
        '
        Me.NUD_gamma_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamma_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamma_4.DecimalPlaces = 1
        Me.NUD_gamma_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamma_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamma_4.Location = New System.Drawing.Point(3, 163)
        Me.NUD_gamma_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_gamma_4.Name = "NUD_gamma_4"
        Me.NUD_gamma_4.Size = New System.Drawing.Size(72, 20)
        Me.NUD_gamma_4.TabIndex = 428
        Me.NUD_gamma_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_gamma_4.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_SF_4
        '
        Me.NUD_SF_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SF_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SF_4.DecimalPlaces = 2
        Me.NUD_SF_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SF_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SF_4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_SF_4.Location = New System.Drawing.Point(3, 189)
        Me.NUD_SF_4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_SF_4.Name = "NUD_SF_4"
        Me.NUD_SF_4.Size = New System.Drawing.Size(72, 20)
        Me.NUD_SF_4.TabIndex = 432
        Me.NUD_SF_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SF_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_Nom_Phase_4
        '
        Me.Lbl_Nom_Phase_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nom_Phase_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Nom_Phase_4.Location = New System.Drawing.Point(3, 212)
        Me.Lbl_Nom_Phase_4.Name = "Lbl_Nom_Phase_4"
        Me.Lbl_Nom_Phase_4.Size = New System.Drawing.Size(72, 19)
        Me.Lbl_Nom_Phase_4.TabIndex = 433
        Me.Lbl_Nom_Phase_4.Text = "4:"
        '
        'Flow_prof_phase_3
        '
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_Phase_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_Crystal_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.NUD_a_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.NUD_b_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.NUD_c_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.NUD_alpha_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.NUD_beta_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.NUD_gamma_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.NUD_SF_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_Nom_Phase_3)
        Me.Flow_prof_phase_3.Location = New System.Drawing.Point(170, 50)
        Me.Flow_prof_phase_3.Name = "Flow_prof_phase_3"
        Me.Flow_prof_phase_3.Size = New System.Drawing.Size(77, 229)
        Me.Flow_prof_phase_3.TabIndex = 477
        Me.Flow_prof_phase_3.Visible = False
        '
        'Lbl_Phase_3
        '
        Me.Lbl_Phase_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_3.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Phase_3.Name = "Lbl_Phase_3"
        Me.Lbl_Phase_3.Size = New System.Drawing.Size(75, 15)
        Me.Lbl_Phase_3.TabIndex = 419
        Me.Lbl_Phase_3.Text = "3:"
        Me.ToolTip1.SetToolTip(Me.Lbl_Phase_3, "Edit/change Phase 3")
        '
        'Lbl_Crystal_3
        '
        Me.Lbl_Crystal_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Crystal_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Crystal_3.Location = New System.Drawing.Point(3, 15)
        Me.Lbl_Crystal_3.Name = "Lbl_Crystal_3"
        Me.Lbl_Crystal_3.Size = New System.Drawing.Size(75, 15)
        Me.Lbl_Crystal_3.TabIndex = 434
        Me.Lbl_Crystal_3.Text = "3:"
        '
        'NUD_a_3
        '
        Me.NUD_a_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_a_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_a_3.DecimalPlaces = 6
        Me.NUD_a_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_a_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_a_3.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_a_3.Location = New System.Drawing.Point(3, 33)
        Me.NUD_a_3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_a_3.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_a_3.Name = "NUD_a_3"
        Me.NUD_a_3.Size = New System.Drawing.Size(72, 20)
        Me.NUD_a_3.TabIndex = 418
        Me.NUD_a_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_a_3.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_b_3
        '
        Me.NUD_b_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_b_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_b_3.DecimalPlaces = 6
        Me.NUD_b_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_b_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_b_3.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_b_3.Location = New System.Drawing.Point(3, 59)
        Me.NUD_b_3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_b_3.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_b_3.Name = "NUD_b_3"
        Me.NUD_b_3.Size = New System.Drawing.Size(72, 20)
        Me.NUD_b_3.TabIndex = 420
        Me.NUD_b_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_b_3.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_c_3
        '
        Me.NUD_c_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_c_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_c_3.DecimalPlaces = 6
        Me.NUD_c_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_c_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_c_3.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_c_3.Location = New System.Drawing.Point(3, 85)
        Me.NUD_c_3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_c_3.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_c_3.Name = "NUD_c_3"
        Me.NUD_c_3.Size = New System.Drawing.Size(72, 20)
        Me.NUD_c_3.TabIndex = 422
        Me.NUD_c_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_c_3.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_alpha_3
        '
        Me.NUD_alpha_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_alpha_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_alpha_3.DecimalPlaces = 1
        Me.NUD_alpha_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_alpha_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_alpha_3.Location = New System.Drawing.Point(3, 111)
        Me.NUD_alpha_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_alpha_3.Name = "NUD_alpha_3"
        Me.NUD_alpha_3.Size = New System.Drawing.Size(72, 20)
        Me.NUD_alpha_3.TabIndex = 424
        Me.NUD_alpha_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_alpha_3.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_beta_3
        '
        Me.NUD_beta_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_beta_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_beta_3.DecimalPlaces = 1
        Me.NUD_beta_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_beta_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_beta_3.Location = New System.Drawing.Point(3, 137)
        Me.NUD_beta_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_beta_3.Name = "NUD_beta_3"
        Me.NUD_beta_3.Size = New System.Drawing.Size(72, 20)
        Me.NUD_beta_3.TabIndex = 426
        Me.NUD_beta_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_beta_3.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_gamma_3
        '
        Me.NUD_gamma_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamma_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamma_3.DecimalPlaces = 1
        Me.NUD_gamma_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamma_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamma_3.Location = New System.Drawing.Point(3, 163)
        Me.NUD_gamma_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_gamma_3.Name = "NUD_gamma_3"
        Me.NUD_gamma_3.Size = New System.Drawing.Size(72, 20)
        Me.NUD_gamma_3.TabIndex = 428
        Me.NUD_gamma_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_gamma_3.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_SF_3
        '
        Me.NUD_SF_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SF_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SF_3.DecimalPlaces = 2
        Me.NUD_SF_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SF_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SF_3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_SF_3.Location = New System.Drawing.Point(3, 189)
        Me.NUD_SF_3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_SF_3.Name = "NUD_SF_3"
        Me.NUD_SF_3.Size = New System.Drawing.Size(72, 20)
        Me.NUD_SF_3.TabIndex = 432
        Me.NUD_SF_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SF_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_Nom_Phase_3
        '
        Me.Lbl_Nom_Phase_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nom_Phase_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Nom_Phase_3.Location = New System.Drawing.Point(3, 212)
        Me.Lbl_Nom_Phase_3.Name = "Lbl_Nom_Phase_3"
        Me.Lbl_Nom_Phase_3.Size = New System.Drawing.Size(72, 17)
        Me.Lbl_Nom_Phase_3.TabIndex = 433
        Me.Lbl_Nom_Phase_3.Text = "3:"
        '
        'Flow_prof_phase_2
        '
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_Phase_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_Crystal_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.NUD_a_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.NUD_b_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.NUD_c_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.NUD_alpha_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.NUD_beta_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.NUD_gamma_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.NUD_SF_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_Nom_Phase_2)
        Me.Flow_prof_phase_2.Location = New System.Drawing.Point(90, 50)
        Me.Flow_prof_phase_2.Name = "Flow_prof_phase_2"
        Me.Flow_prof_phase_2.Size = New System.Drawing.Size(77, 229)
        Me.Flow_prof_phase_2.TabIndex = 476
        Me.Flow_prof_phase_2.Visible = False
        '
        'Lbl_Phase_2
        '
        Me.Lbl_Phase_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_2.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Phase_2.Name = "Lbl_Phase_2"
        Me.Lbl_Phase_2.Size = New System.Drawing.Size(71, 15)
        Me.Lbl_Phase_2.TabIndex = 419
        Me.Lbl_Phase_2.Text = "2:"
        Me.ToolTip1.SetToolTip(Me.Lbl_Phase_2, "Edit/change Phase 2")
        '
        'Lbl_Crystal_2
        '
        Me.Lbl_Crystal_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Crystal_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Crystal_2.Location = New System.Drawing.Point(3, 15)
        Me.Lbl_Crystal_2.Name = "Lbl_Crystal_2"
        Me.Lbl_Crystal_2.Size = New System.Drawing.Size(71, 15)
        Me.Lbl_Crystal_2.TabIndex = 434
        Me.Lbl_Crystal_2.Text = "2:"
        '
        'NUD_a_2
        '
        Me.NUD_a_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_a_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_a_2.DecimalPlaces = 6
        Me.NUD_a_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_a_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_a_2.Increment = New Decimal(New Integer() {5, 0, 0, 262144})
        Me.NUD_a_2.Location = New System.Drawing.Point(3, 33)
        Me.NUD_a_2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_a_2.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_a_2.Name = "NUD_a_2"
        Me.NUD_a_2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_a_2.TabIndex = 418
        Me.NUD_a_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_a_2.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_b_2
        '
        Me.NUD_b_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_b_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_b_2.DecimalPlaces = 6
        Me.NUD_b_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_b_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_b_2.Increment = New Decimal(New Integer() {5, 0, 0, 262144})
        Me.NUD_b_2.Location = New System.Drawing.Point(3, 59)
        Me.NUD_b_2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_b_2.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_b_2.Name = "NUD_b_2"
        Me.NUD_b_2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_b_2.TabIndex = 420
        Me.NUD_b_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_b_2.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_c_2
        '
        Me.NUD_c_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_c_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_c_2.DecimalPlaces = 6
        Me.NUD_c_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_c_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_c_2.Increment = New Decimal(New Integer() {5, 0, 0, 262144})
        Me.NUD_c_2.Location = New System.Drawing.Point(3, 85)
        Me.NUD_c_2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_c_2.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_c_2.Name = "NUD_c_2"
        Me.NUD_c_2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_c_2.TabIndex = 422
        Me.NUD_c_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_c_2.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_alpha_2
        '
        Me.NUD_alpha_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_alpha_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_alpha_2.DecimalPlaces = 1
        Me.NUD_alpha_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_alpha_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_alpha_2.Location = New System.Drawing.Point(3, 111)
        Me.NUD_alpha_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_alpha_2.Name = "NUD_alpha_2"
        Me.NUD_alpha_2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_alpha_2.TabIndex = 424
        Me.NUD_alpha_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_alpha_2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_beta_2
        '
        Me.NUD_beta_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_beta_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_beta_2.DecimalPlaces = 1
        Me.NUD_beta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_beta_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_beta_2.Location = New System.Drawing.Point(3, 137)
        Me.NUD_beta_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_beta_2.Name = "NUD_beta_2"
        Me.NUD_beta_2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_beta_2.TabIndex = 426
        Me.NUD_beta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_beta_2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_gamma_2
        '
        Me.NUD_gamma_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamma_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamma_2.DecimalPlaces = 1
        Me.NUD_gamma_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamma_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamma_2.Location = New System.Drawing.Point(3, 163)
        Me.NUD_gamma_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_gamma_2.Name = "NUD_gamma_2"
        Me.NUD_gamma_2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_gamma_2.TabIndex = 428
        Me.NUD_gamma_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_gamma_2.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_SF_2
        '
        Me.NUD_SF_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SF_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SF_2.DecimalPlaces = 2
        Me.NUD_SF_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SF_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SF_2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_SF_2.Location = New System.Drawing.Point(3, 189)
        Me.NUD_SF_2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_SF_2.Name = "NUD_SF_2"
        Me.NUD_SF_2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_SF_2.TabIndex = 432
        Me.NUD_SF_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SF_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_Nom_Phase_2
        '
        Me.Lbl_Nom_Phase_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nom_Phase_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Nom_Phase_2.Location = New System.Drawing.Point(3, 212)
        Me.Lbl_Nom_Phase_2.Name = "Lbl_Nom_Phase_2"
        Me.Lbl_Nom_Phase_2.Size = New System.Drawing.Size(71, 15)
        Me.Lbl_Nom_Phase_2.TabIndex = 433
        Me.Lbl_Nom_Phase_2.Text = "2:"
        '
        'Flow_prof_phase_1
        '
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_Phase_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_Crystal_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.NUD_a_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.NUD_b_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.NUD_c_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.NUD_alpha_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.NUD_beta_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.NUD_gamma_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.NUD_SF_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_Nom_Phase_1)
        Me.Flow_prof_phase_1.Location = New System.Drawing.Point(9, 50)
        Me.Flow_prof_phase_1.Name = "Flow_prof_phase_1"
        Me.Flow_prof_phase_1.Size = New System.Drawing.Size(77, 229)
        Me.Flow_prof_phase_1.TabIndex = 475
        '
        'Lbl_Phase_1
        '
        Me.Lbl_Phase_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_1.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Phase_1.Name = "Lbl_Phase_1"
        Me.Lbl_Phase_1.Size = New System.Drawing.Size(72, 15)
        Me.Lbl_Phase_1.TabIndex = 419
        Me.Lbl_Phase_1.Text = "1:"
        Me.ToolTip1.SetToolTip(Me.Lbl_Phase_1, "Edit/change Phase 1")
        '
        'Lbl_Crystal_1
        '
        Me.Lbl_Crystal_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Crystal_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Crystal_1.Location = New System.Drawing.Point(3, 15)
        Me.Lbl_Crystal_1.Name = "Lbl_Crystal_1"
        Me.Lbl_Crystal_1.Size = New System.Drawing.Size(72, 15)
        Me.Lbl_Crystal_1.TabIndex = 433
        Me.Lbl_Crystal_1.Text = "1:"
        Me.ToolTip1.SetToolTip(Me.Lbl_Crystal_1, "Crystal system for phase 1")
        '
        'NUD_a_1
        '
        Me.NUD_a_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_a_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_a_1.DecimalPlaces = 6
        Me.NUD_a_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_a_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_a_1.Increment = New Decimal(New Integer() {5, 0, 0, 262144})
        Me.NUD_a_1.Location = New System.Drawing.Point(3, 33)
        Me.NUD_a_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_a_1.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_a_1.Name = "NUD_a_1"
        Me.NUD_a_1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_a_1.TabIndex = 418
        Me.NUD_a_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_a_1, "a cell parameter for phase 1")
        Me.NUD_a_1.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_b_1
        '
        Me.NUD_b_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_b_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_b_1.DecimalPlaces = 6
        Me.NUD_b_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_b_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_b_1.Increment = New Decimal(New Integer() {5, 0, 0, 262144})
        Me.NUD_b_1.Location = New System.Drawing.Point(3, 59)
        Me.NUD_b_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_b_1.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_b_1.Name = "NUD_b_1"
        Me.NUD_b_1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_b_1.TabIndex = 420
        Me.NUD_b_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_b_1, "b cell parameter for phase 1")
        Me.NUD_b_1.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_c_1
        '
        Me.NUD_c_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_c_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_c_1.DecimalPlaces = 6
        Me.NUD_c_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_c_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_c_1.Increment = New Decimal(New Integer() {5, 0, 0, 262144})
        Me.NUD_c_1.Location = New System.Drawing.Point(3, 85)
        Me.NUD_c_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_c_1.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NUD_c_1.Name = "NUD_c_1"
        Me.NUD_c_1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_c_1.TabIndex = 422
        Me.NUD_c_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_c_1, "c cell parameter for phase 1")
        Me.NUD_c_1.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_alpha_1
        '
        Me.NUD_alpha_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_alpha_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_alpha_1.DecimalPlaces = 1
        Me.NUD_alpha_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_alpha_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_alpha_1.Location = New System.Drawing.Point(3, 111)
        Me.NUD_alpha_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_alpha_1.Name = "NUD_alpha_1"
        Me.NUD_alpha_1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_alpha_1.TabIndex = 424
        Me.NUD_alpha_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
    End Sub
End Class

Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle138 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle139 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle140 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle141 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle142 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle143 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle144 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea15 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series39 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series40 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series41 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title39 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label81.Location = New System.Drawing.Point(13, 27)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(64, 15)
        Me.Label81.TabIndex = 327
        Me.Label81.Text = "Font Size :"
        'Tab_Simulation
        Me.Tab_Simulation.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Simulation.Controls.Add(Me.Panel_Lankford_results)
        Me.Tab_Simulation.Controls.Add(Me.Panel21)
        Me.Tab_Simulation.Controls.Add(Me.Panel_ODF_Discretization)
        Me.Tab_Simulation.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Simulation.Name = "Tab_Simulation"
        Me.Tab_Simulation.Size = New System.Drawing.Size(672, 665)
        Me.Tab_Simulation.TabIndex = 8
        Me.Tab_Simulation.Text = "Simulations"
        'Panel_Lankford_results
        Me.Panel_Lankford_results.Controls.Add(Me.DataGridView_Lankford)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Planar_R_value)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Normal_R_value)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Normal_R)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Planar_R)
        Me.Panel_Lankford_results.Controls.Add(Me.Chart_Lankford)
        Me.Panel_Lankford_results.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Lankford_results.Location = New System.Drawing.Point(8, 307)
        Me.Panel_Lankford_results.Name = "Panel_Lankford_results"
        Me.Panel_Lankford_results.Size = New System.Drawing.Size(660, 359)
        Me.Panel_Lankford_results.TabIndex = 527
        Me.Panel_Lankford_results.Visible = False
        'DataGridView_Lankford
        Me.DataGridView_Lankford.AllowUserToAddRows = False
        Me.DataGridView_Lankford.AllowUserToDeleteRows = False
        Me.DataGridView_Lankford.AllowUserToResizeColumns = False
        Me.DataGridView_Lankford.AllowUserToResizeRows = False
        Me.DataGridView_Lankford.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Lankford.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_Lankford.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Lankford.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_Lankford.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle138.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle138.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle138.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle138.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle138.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle138.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle138.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Lankford.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle138
        Me.DataGridView_Lankford.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Lankford.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Column7})
        DataGridViewCellStyle139.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle139.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle139.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle139.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle139.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle139.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle139.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Lankford.DefaultCellStyle = DataGridViewCellStyle139
        Me.DataGridView_Lankford.EnableHeadersVisualStyles = False
        Me.DataGridView_Lankford.GridColor = System.Drawing.Color.White
        Me.DataGridView_Lankford.Location = New System.Drawing.Point(420, 5)
        Me.DataGridView_Lankford.Name = "DataGridView_Lankford"
        DataGridViewCellStyle140.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle140.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle140.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle140.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle140.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle140.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle140.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Lankford.RowHeadersDefaultCellStyle = DataGridViewCellStyle140
        Me.DataGridView_Lankford.RowHeadersVisible = False
        Me.DataGridView_Lankford.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle141.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle141.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle141.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle141.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_Lankford.RowsDefaultCellStyle = DataGridViewCellStyle141
        Me.DataGridView_Lankford.Size = New System.Drawing.Size(237, 348)
        Me.DataGridView_Lankford.TabIndex = 526
        Me.DataGridView_Lankford.Visible = False
        'DataGridViewTextBoxColumn6
        DataGridViewCellStyle142.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle142.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle142.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle142.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle142.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle142
        Me.DataGridViewTextBoxColumn6.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 70
        'DataGridViewTextBoxColumn7
        DataGridViewCellStyle143.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle143.ForeColor = System.Drawing.Color.GreenYellow
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle143
        Me.DataGridViewTextBoxColumn7.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 70
        'Column7
        DataGridViewCellStyle144.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle144
        Me.Column7.HeaderText = "#3"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 70
        'lbl_Planar_R_value
        Me.lbl_Planar_R_value.AutoSize = True
        Me.lbl_Planar_R_value.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Planar_R_value.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Planar_R_value.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Planar_R_value.Location = New System.Drawing.Point(311, 333)
        Me.lbl_Planar_R_value.Name = "lbl_Planar_R_value"
        Me.lbl_Planar_R_value.Size = New System.Drawing.Size(35, 19)
        Me.lbl_Planar_R_value.TabIndex = 522
        Me.lbl_Planar_R_value.Text = "2.32"
        'lbl_Normal_R_value
        Me.lbl_Normal_R_value.AutoSize = True
        Me.lbl_Normal_R_value.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Normal_R_value.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Normal_R_value.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Normal_R_value.Location = New System.Drawing.Point(129, 333)
        Me.lbl_Normal_R_value.Name = "lbl_Normal_R_value"
        Me.lbl_Normal_R_value.Size = New System.Drawing.Size(34, 19)
        Me.lbl_Normal_R_value.TabIndex = 523
        Me.lbl_Normal_R_value.Text = "1.25"
        'lbl_Normal_R
        Me.lbl_Normal_R.AutoSize = True
        Me.lbl_Normal_R.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Normal_R.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Normal_R.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Normal_R.Location = New System.Drawing.Point(8, 334)
        Me.lbl_Normal_R.Name = "lbl_Normal_R"
        Me.lbl_Normal_R.Size = New System.Drawing.Size(118, 19)
        Me.lbl_Normal_R.TabIndex = 524
        Me.lbl_Normal_R.Text = "Normal R-value:"
        'lbl_Planar_R
        Me.lbl_Planar_R.AutoSize = True
        Me.lbl_Planar_R.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Planar_R.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Planar_R.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Planar_R.Location = New System.Drawing.Point(197, 334)
        Me.lbl_Planar_R.Name = "lbl_Planar_R"
        Me.lbl_Planar_R.Size = New System.Drawing.Size(111, 19)
        Me.lbl_Planar_R.TabIndex = 525
        Me.lbl_Planar_R.Text = "Planar R-value:"
        'Chart_Lankford
        Me.Chart_Lankford.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_Lankford.BackColor = System.Drawing.Color.Transparent
        ChartArea15.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea15.AxisX.IsLabelAutoFit = False
        ChartArea15.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea15.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea15.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX.MajorGrid.Enabled = False
        ChartArea15.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX2.IsLabelAutoFit = False
        ChartArea15.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea15.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea15.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX2.MajorGrid.Enabled = False
        ChartArea15.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY.IsLabelAutoFit = False
        ChartArea15.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea15.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea15.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea15.AxisY.MajorGrid.LineWidth = 0
        ChartArea15.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY.MajorTickMark.Size = 0.0!
        ChartArea15.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY.MinorGrid.LineWidth = 0
        ChartArea15.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY.MinorTickMark.Size = 0.0!
        ChartArea15.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY2.IsLabelAutoFit = False
        ChartArea15.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea15.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea15.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY2.MajorGrid.Enabled = False
        ChartArea15.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea15.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea15.BackColor = System.Drawing.Color.Transparent
        ChartArea15.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea15.BorderColor = System.Drawing.Color.Transparent
        ChartArea15.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea15.BorderWidth = 0
        ChartArea15.Name = "ChartArea1"
        ChartArea15.Position.Auto = False
        ChartArea15.Position.Height = 94.0!
        ChartArea15.Position.Width = 94.0!
        ChartArea15.Position.X = 3.0!
        ChartArea15.Position.Y = 5.0!
        Me.Chart_Lankford.ChartAreas.Add(ChartArea15)
        Me.Chart_Lankford.Location = New System.Drawing.Point(3, 3)
        Me.Chart_Lankford.Name = "Chart_Lankford"
        Series39.ChartArea = "ChartArea1"
        Series39.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series39.Name = "Series1"
        Series40.ChartArea = "ChartArea1"
        Series40.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series40.Name = "Series2"
        Series41.ChartArea = "ChartArea1"
        Series41.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series41.Name = "Series3"
        Me.Chart_Lankford.Series.Add(Series39)
        Me.Chart_Lankford.Series.Add(Series40)
        Me.Chart_Lankford.Series.Add(Series41)
        Me.Chart_Lankford.Size = New System.Drawing.Size(418, 328)
        Me.Chart_Lankford.TabIndex = 521
        Me.Chart_Lankford.Text = "Chart1"
        Title39.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title39.Name = "Title1"
        Me.Chart_Lankford.Titles.Add(Title39)
        'Panel21
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.btn_lankford_run)
        Me.Panel21.Controls.Add(Me.Label22)
        Me.Panel21.Controls.Add(Me.executebutton)
        Me.Panel21.Controls.Add(Me.inputtextbox)
        Me.Panel21.Controls.Add(Me.outputtextbox)
        Me.Panel21.Controls.Add(Me.Label21)
        Me.Panel21.Controls.Add(Me.TB_SRS)
        Me.Panel21.Controls.Add(Me.lbl_nbinc)
        Me.Panel21.Controls.Add(Me.NUD_nbincrem)
        Me.Panel21.Controls.Add(Me.Panel23)
        Me.Panel21.Controls.Add(Me.Label20)
        Me.Panel21.Controls.Add(Me.outputtextbox2)
        Me.Panel21.Location = New System.Drawing.Point(8, 186)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(660, 115)
        Me.Panel21.TabIndex = 520
        'btn_lankford_run
        Me.btn_lankford_run.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_lankford_run.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_lankford_run.Enabled = False
        Me.btn_lankford_run.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_lankford_run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_lankford_run.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_lankford_run.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_lankford_run.Location = New System.Drawing.Point(11, 80)
        Me.btn_lankford_run.Name = "btn_lankford_run"
        Me.btn_lankford_run.Size = New System.Drawing.Size(249, 26)
        Me.btn_lankford_run.TabIndex = 481
        Me.btn_lankford_run.Text = "R0.2 and Lankford Only"
        Me.btn_lankford_run.UseVisualStyleBackColor = False
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(244, 90)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 15)
        Me.Label22.TabIndex = 351
        Me.Label22.Text = "Command"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label22.Visible = False
        'executebutton
        Me.executebutton.BackColor = System.Drawing.Color.DodgerBlue
        Me.executebutton.FlatAppearance.BorderSize = 0
        Me.executebutton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.executebutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.executebutton.ForeColor = System.Drawing.Color.GhostWhite
        Me.executebutton.Location = New System.Drawing.Point(495, 78)
        Me.executebutton.Name = "executebutton"
        Me.executebutton.Size = New System.Drawing.Size(127, 21)
        Me.executebutton.TabIndex = 350
        Me.executebutton.Text = "execute command"
        Me.executebutton.UseVisualStyleBackColor = False
        Me.executebutton.Visible = False
        'inputtextbox
        Me.inputtextbox.BackColor = System.Drawing.Color.DodgerBlue
        Me.inputtextbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.inputtextbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inputtextbox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.inputtextbox.Location = New System.Drawing.Point(276, 80)
        Me.inputtextbox.Name = "inputtextbox"
        Me.inputtextbox.Size = New System.Drawing.Size(213, 17)
        Me.inputtextbox.TabIndex = 349
        Me.inputtextbox.Visible = False
        'outputtextbox
        Me.outputtextbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.outputtextbox.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.outputtextbox.ForeColor = System.Drawing.Color.DodgerBlue
        Me.outputtextbox.Location = New System.Drawing.Point(267, 25)
        Me.outputtextbox.Multiline = True
        Me.outputtextbox.Name = "outputtextbox"
        Me.outputtextbox.ReadOnly = True
        Me.outputtextbox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.outputtextbox.Size = New System.Drawing.Size(388, 37)
        Me.outputtextbox.TabIndex = 348
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(24, 55)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(123, 15)
        Me.Label21.TabIndex = 347
        Me.Label21.Text = "Strain rate sens. (m):"
        'TB_SRS
        Me.TB_SRS.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_SRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SRS.Location = New System.Drawing.Point(155, 53)
        Me.TB_SRS.Name = "TB_SRS"
        Me.TB_SRS.Size = New System.Drawing.Size(60, 20)
        Me.TB_SRS.TabIndex = 346
        Me.TB_SRS.Text = "0.31"
        Me.TB_SRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lbl_nbinc
        Me.lbl_nbinc.AutoSize = True
        Me.lbl_nbinc.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nbinc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbinc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_nbinc.Location = New System.Drawing.Point(49, 91)
        Me.lbl_nbinc.Name = "lbl_nbinc"
        Me.lbl_nbinc.Size = New System.Drawing.Size(80, 15)
        Me.lbl_nbinc.TabIndex = 344
        Me.lbl_nbinc.Text = "Angular step:"
        Me.lbl_nbinc.Visible = False
        'NUD_nbincrem
        Me.NUD_nbincrem.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbincrem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbincrem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbincrem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbincrem.Location = New System.Drawing.Point(137, 90)
        Me.NUD_nbincrem.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbincrem.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbincrem.Name = "NUD_nbincrem"
        Me.NUD_nbincrem.Size = New System.Drawing.Size(60, 20)
        Me.NUD_nbincrem.TabIndex = 345
        Me.NUD_nbincrem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbincrem.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_nbincrem.Visible = False
        'Panel23
        Me.Panel23.Controls.Add(Me.RB_VPSC)
        Me.Panel23.Controls.Add(Me.RB_Taylor)
        Me.Panel23.Controls.Add(Me.Label26)
        Me.Panel23.Location = New System.Drawing.Point(5, 25)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(256, 25)
        Me.Panel23.TabIndex = 343
        'RB_VPSC
        Me.RB_VPSC.AutoSize = True
        Me.RB_VPSC.BackColor = System.Drawing.Color.Transparent
        Me.RB_VPSC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_VPSC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_VPSC.Location = New System.Drawing.Point(85, 3)
        Me.RB_VPSC.Name = "RB_VPSC"
        Me.RB_VPSC.Size = New System.Drawing.Size(107, 19)
        Me.RB_VPSC.TabIndex = 139
        Me.RB_VPSC.Text = "Self-Consistent"
        Me.RB_VPSC.UseVisualStyleBackColor = False
        'RB_Taylor
        Me.RB_Taylor.AutoSize = True
        Me.RB_Taylor.BackColor = System.Drawing.Color.Transparent
        Me.RB_Taylor.Checked = True
        Me.RB_Taylor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Taylor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Taylor.Location = New System.Drawing.Point(197, 3)
        Me.RB_Taylor.Name = "RB_Taylor"
        Me.RB_Taylor.Size = New System.Drawing.Size(58, 19)
        Me.RB_Taylor.TabIndex = 140
        Me.RB_Taylor.TabStop = True
        Me.RB_Taylor.Text = "Taylor"
        Me.RB_Taylor.UseVisualStyleBackColor = False
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(5, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 15)
        Me.Label26.TabIndex = 237
        Me.Label26.Text = "Assumption:"
        'Label20
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label20.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(658, 19)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Simulation Parametres"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'outputtextbox2
        Me.outputtextbox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.outputtextbox2.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.outputtextbox2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.outputtextbox2.Location = New System.Drawing.Point(267, 68)
        Me.outputtextbox2.Multiline = True
        Me.outputtextbox2.Name = "outputtextbox2"
        Me.outputtextbox2.ReadOnly = True
        Me.outputtextbox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.outputtextbox2.Size = New System.Drawing.Size(388, 37)
        Me.outputtextbox2.TabIndex = 348
        'Panel_ODF_Discretization
        Me.Panel_ODF_Discretization.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ODF_Discretization.Controls.Add(Me.Button13)
        Me.Panel_ODF_Discretization.Controls.Add(Me.Button14)
        Me.Panel_ODF_Discretization.Controls.Add(Me.Button15)
        Me.Panel_ODF_Discretization.Controls.Add(Me.Button16)
        Me.Panel_ODF_Discretization.Controls.Add(Me.btn_ref_bf12)
        Me.Panel_ODF_Discretization.Controls.Add(Me.Label27)
        Me.Panel_ODF_Discretization.Controls.Add(Me.RB_random)
        Me.Panel_ODF_Discretization.Controls.Add(Me.NUD_random)
        Me.Panel_ODF_Discretization.Controls.Add(Me.RB_nbor)
        Me.Panel_ODF_Discretization.Controls.Add(Me.NUD_NbOr)
        Me.Panel_ODF_Discretization.Controls.Add(Me.lbl_nbor)
        Me.Panel_ODF_Discretization.Controls.Add(Me.RB_Regul)
        Me.Panel_ODF_Discretization.Controls.Add(Me.NUD_PC_nbor)
        Me.Panel_ODF_Discretization.Controls.Add(Me.lbl_poidscst)
        Me.Panel_ODF_Discretization.Controls.Add(Me.NUD_Regul)
        Me.Panel_ODF_Discretization.Controls.Add(Me.lbl_regul)
        Me.Panel_ODF_Discretization.Controls.Add(Me.RB_AngRes)
        Me.Panel_ODF_Discretization.Controls.Add(Me.NUD_AngRes)
        Me.Panel_ODF_Discretization.Controls.Add(Me.lbl_angres)
        Me.Panel_ODF_Discretization.Controls.Add(Me.RB_PoidsCst)
        Me.Panel_ODF_Discretization.Controls.Add(Me.NUD_PoidsCst)
        Me.Panel_ODF_Discretization.Location = New System.Drawing.Point(8, 7)
        Me.Panel_ODF_Discretization.Name = "Panel_ODF_Discretization"
        Me.Panel_ODF_Discretization.Size = New System.Drawing.Size(661, 172)
        Me.Panel_ODF_Discretization.TabIndex = 519
        'Label27
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(659, 19)
        Me.Label27.TabIndex = 42
        Me.Label27.Text = "Discretization"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbl_nbor
        Me.lbl_nbor.AutoSize = True
        Me.lbl_nbor.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nbor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbor.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_nbor.Location = New System.Drawing.Point(315, 57)
        Me.lbl_nbor.Name = "lbl_nbor"
        Me.lbl_nbor.Size = New System.Drawing.Size(37, 15)
        Me.lbl_nbor.TabIndex = 472
        Me.lbl_nbor.Text = "angle"
        'lbl_poidscst
        Me.lbl_poidscst.AutoSize = True
        Me.lbl_poidscst.BackColor = System.Drawing.Color.Transparent
        Me.lbl_poidscst.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_poidscst.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_poidscst.Location = New System.Drawing.Point(448, 142)
        Me.lbl_poidscst.Name = "lbl_poidscst"
        Me.lbl_poidscst.Size = New System.Drawing.Size(41, 15)
        Me.lbl_poidscst.TabIndex = 475
        Me.lbl_poidscst.Text = "points"
        Me.lbl_poidscst.Visible = False
        'lbl_regul
        Me.lbl_regul.AutoSize = True
        Me.lbl_regul.BackColor = System.Drawing.Color.Transparent
        Me.lbl_regul.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_regul.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_regul.Location = New System.Drawing.Point(315, 85)
        Me.lbl_regul.Name = "lbl_regul"
        Me.lbl_regul.Size = New System.Drawing.Size(41, 15)
        Me.lbl_regul.TabIndex = 474
        Me.lbl_regul.Text = "points"
        'lbl_angres
        Me.lbl_angres.AutoSize = True
        Me.lbl_angres.BackColor = System.Drawing.Color.Transparent
        Me.lbl_angres.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_angres.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_angres.Location = New System.Drawing.Point(393, 113)
        Me.lbl_angres.Name = "lbl_angres"
        Me.lbl_angres.Size = New System.Drawing.Size(41, 15)
        Me.lbl_angres.TabIndex = 473
        Me.lbl_angres.Text = "points"
        'Panel_TabControl_EBSD
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_JALROTEC)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel76)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel39)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(3, 90)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(813, 685)
        Me.Panel_TabControl_EBSD.TabIndex = 552
        'FlowLayoutPanel10
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Home)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_calculation)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_ODF)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_PF)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Euler)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Simulation)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 684)
        Me.FlowLayoutPanel10.TabIndex = 544
        'Btn_menu_Home
        Me.Btn_menu_Home.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Home.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Home.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Home.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Home.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Home.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Home.Name = "Btn_menu_Home"
        Me.Btn_menu_Home.Size = New System.Drawing.Size(134, 73)
        Me.Btn_menu_Home.TabIndex = 0
        Me.Btn_menu_Home.Text = "Home" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Loading Data"
        Me.Btn_menu_Home.UseVisualStyleBackColor = True
        'Btn_menu_calculation
        Me.Btn_menu_calculation.FlatAppearance.BorderSize = 0
        Me.Btn_menu_calculation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_calculation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_calculation.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_calculation.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_calculation.Location = New System.Drawing.Point(3, 82)
        Me.Btn_menu_calculation.Name = "Btn_menu_calculation"
        Me.Btn_menu_calculation.Size = New System.Drawing.Size(134, 69)
        Me.Btn_menu_calculation.TabIndex = 1
        Me.Btn_menu_calculation.Text = "Calculation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Parameters"
        Me.Btn_menu_calculation.UseVisualStyleBackColor = True
        'Btn_menu_ODF
        Me.Btn_menu_ODF.FlatAppearance.BorderSize = 0
        Me.Btn_menu_ODF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_ODF.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_ODF.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_ODF.Location = New System.Drawing.Point(3, 157)
        Me.Btn_menu_ODF.Name = "Btn_menu_ODF"
        Me.Btn_menu_ODF.Size = New System.Drawing.Size(134, 82)
        Me.Btn_menu_ODF.TabIndex = 2
        Me.Btn_menu_ODF.Text = "Component Volume Fractions"
        Me.Btn_menu_ODF.UseVisualStyleBackColor = True
        'Btn_menu_PF
        Me.Btn_menu_PF.FlatAppearance.BorderSize = 0
        Me.Btn_menu_PF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_PF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_PF.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_PF.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_PF.Location = New System.Drawing.Point(3, 245)
        Me.Btn_menu_PF.Name = "Btn_menu_PF"
        Me.Btn_menu_PF.Size = New System.Drawing.Size(134, 81)
        Me.Btn_menu_PF.TabIndex = 5
        Me.Btn_menu_PF.Text = "Pole Figures" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Plotting Options"
        Me.Btn_menu_PF.UseVisualStyleBackColor = True
        'Btn_menu_Euler
        Me.Btn_menu_Euler.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Euler.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Euler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Euler.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Euler.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Euler.Location = New System.Drawing.Point(3, 332)
        Me.Btn_menu_Euler.Name = "Btn_menu_Euler"
        Me.Btn_menu_Euler.Size = New System.Drawing.Size(134, 71)
        Me.Btn_menu_Euler.TabIndex = 3
        Me.Btn_menu_Euler.Text = "Euler Sections" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Plotting Options"
        Me.Btn_menu_Euler.UseVisualStyleBackColor = True
        'Btn_menu_Simulation
        Me.Btn_menu_Simulation.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Simulation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Simulation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Simulation.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Simulation.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Simulation.Location = New System.Drawing.Point(3, 409)
        Me.Btn_menu_Simulation.Name = "Btn_menu_Simulation"
        Me.Btn_menu_Simulation.Size = New System.Drawing.Size(134, 76)
        Me.Btn_menu_Simulation.TabIndex = 4
        Me.Btn_menu_Simulation.Text = "Simulations"
        Me.Btn_menu_Simulation.UseVisualStyleBackColor = True
        'Panel81
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(853, 8)
        Me.Panel81.TabIndex = 548
        'Tab_Control_JALROTEC
        Me.Tab_Control_JALROTEC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_JALROTEC.Controls.Add(Me.Tab_Home)
        Me.Tab_Control_JALROTEC.Controls.Add(Me.Tab_calculation)
        Me.Tab_Control_JALROTEC.Controls.Add(Me.Tab_ODF)
        Me.Tab_Control_JALROTEC.Controls.Add(Me.Tab_PF)
        Me.Tab_Control_JALROTEC.Controls.Add(Me.Tab_Euler)
        Me.Tab_Control_JALROTEC.Controls.Add(Me.Tab_Simulation)
        Me.Tab_Control_JALROTEC.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_JALROTEC.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_JALROTEC.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_JALROTEC.Name = "Tab_Control_JALROTEC"
        Me.Tab_Control_JALROTEC.SelectedIndex = 0
        Me.Tab_Control_JALROTEC.Size = New System.Drawing.Size(680, 691)
        Me.Tab_Control_JALROTEC.TabIndex = 545
        'Panel76
        Me.Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Location = New System.Drawing.Point(140, 817)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(305, 0)
        Me.Panel76.TabIndex = 546
        'Panel39
        Me.Panel39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel39.Location = New System.Drawing.Point(445, 1)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(10, 691)
        Me.Panel39.TabIndex = 547
        'Label336
        Me.Label336.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label336.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label336.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label336.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label336.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label336.Location = New System.Drawing.Point(0, 0)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(306, 19)
        Me.Label336.TabIndex = 42
        Me.Label336.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Panel38
        Me.Panel38.BackColor = System.Drawing.Color.Transparent
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Location = New System.Drawing.Point(6, 31)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(295, 210)
        Me.Panel38.TabIndex = 262
        'Label385
        Me.Label385.AutoSize = True
        Me.Label385.BackColor = System.Drawing.Color.Transparent
        Me.Label385.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label385.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label385.Location = New System.Drawing.Point(150, 85)
        Me.Label385.Name = "Label385"
        Me.Label385.Size = New System.Drawing.Size(58, 15)
        Me.Label385.TabIndex = 260
        'CB_legende_titre
        Me.CB_legende_titre.AutoSize = True
        Me.CB_legende_titre.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_titre.Checked = True
        Me.CB_legende_titre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_titre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_titre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_titre.Location = New System.Drawing.Point(27, 35)
        Me.CB_legende_titre.Name = "CB_legende_titre"
        Me.CB_legende_titre.Size = New System.Drawing.Size(51, 19)
        Me.CB_legende_titre.TabIndex = 465
        Me.CB_legende_titre.Text = "Title"
        Me.CB_legende_titre.UseVisualStyleBackColor = False
        'CB_show_legende
        Me.CB_show_legende.AutoSize = True
        Me.CB_show_legende.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_legende.Checked = True
        Me.CB_show_legende.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_legende.Location = New System.Drawing.Point(27, 11)
        Me.CB_show_legende.Name = "CB_show_legende"
        Me.CB_show_legende.Size = New System.Drawing.Size(101, 19)
        Me.CB_show_legende.TabIndex = 465
        Me.CB_show_legende.Text = "Show Legend"
        Me.CB_show_legende.UseVisualStyleBackColor = False
        'NUD_legende_colorbar_font
        Me.NUD_legende_colorbar_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_colorbar_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_colorbar_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_colorbar_font.Location = New System.Drawing.Point(214, 82)
        Me.NUD_legende_colorbar_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_colorbar_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_colorbar_font.Name = "NUD_legende_colorbar_font"
        Me.NUD_legende_colorbar_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_colorbar_font.TabIndex = 131
        Me.NUD_legende_colorbar_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_colorbar_font.Value = New Decimal(New Integer() {30, 0, 0, 0})
        'CB_legende_Info
        Me.CB_legende_Info.AutoSize = True
        Me.CB_legende_Info.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_Info.Checked = True
        Me.CB_legende_Info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_Info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_Info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_Info.Location = New System.Drawing.Point(27, 59)
        Me.CB_legende_Info.Name = "CB_legende_Info"
        Me.CB_legende_Info.Size = New System.Drawing.Size(92, 19)
        Me.CB_legende_Info.TabIndex = 466
        Me.CB_legende_Info.Text = "Legend Info"
        Me.CB_legende_Info.UseVisualStyleBackColor = False
        'RB_Orient_Scale_AUTO
        Me.RB_Orient_Scale_AUTO.AutoSize = True
        Me.RB_Orient_Scale_AUTO.Checked = True
        Me.RB_Orient_Scale_AUTO.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_AUTO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_AUTO.Location = New System.Drawing.Point(27, 155)
        Me.RB_Orient_Scale_AUTO.Name = "RB_Orient_Scale_AUTO"
        Me.RB_Orient_Scale_AUTO.Size = New System.Drawing.Size(52, 19)
        Me.RB_Orient_Scale_AUTO.TabIndex = 146
        Me.RB_Orient_Scale_AUTO.TabStop = True
        Me.RB_Orient_Scale_AUTO.Text = "Auto"
        Me.RB_Orient_Scale_AUTO.UseVisualStyleBackColor = True
        'CB_legende_colorbar
        Me.CB_legende_colorbar.AutoSize = True
        Me.CB_legende_colorbar.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_colorbar.Checked = True
        Me.CB_legende_colorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_colorbar.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_colorbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_colorbar.Location = New System.Drawing.Point(27, 83)
        Me.CB_legende_colorbar.Name = "CB_legende_colorbar"
        Me.CB_legende_colorbar.Size = New System.Drawing.Size(73, 19)
        Me.CB_legende_colorbar.TabIndex = 466
        Me.CB_legende_colorbar.Text = "Colorbar"
        Me.CB_legende_colorbar.UseVisualStyleBackColor = False
        'Panel72
        Me.Panel72.Location = New System.Drawing.Point(14, 104)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(248, 26)
        Me.Panel72.TabIndex = 261
        'CB_add_distribution
        Me.CB_add_distribution.AutoSize = True
        Me.CB_add_distribution.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_distribution.Checked = True
        Me.CB_add_distribution.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_distribution.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_distribution.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_distribution.Location = New System.Drawing.Point(13, 3)
        Me.CB_add_distribution.Name = "CB_add_distribution"
        Me.CB_add_distribution.Size = New System.Drawing.Size(116, 19)
        Me.CB_add_distribution.TabIndex = 466
        Me.CB_add_distribution.Text = "Add Distribution"
        Me.CB_add_distribution.UseVisualStyleBackColor = False
        'RB_distrib_curves
        Me.RB_distrib_curves.AutoSize = True
        Me.RB_distrib_curves.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_distrib_curves.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_distrib_curves.Location = New System.Drawing.Point(127, 3)
        Me.RB_distrib_curves.Name = "RB_distrib_curves"
        Me.RB_distrib_curves.Size = New System.Drawing.Size(62, 19)
        Me.RB_distrib_curves.TabIndex = 147
        Me.RB_distrib_curves.Text = "Curves"
        Me.RB_distrib_curves.UseVisualStyleBackColor = True
        'RB_distrib_histo
        Me.RB_distrib_histo.AutoSize = True
        Me.RB_distrib_histo.Checked = True
        Me.RB_distrib_histo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_distrib_histo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_distrib_histo.Location = New System.Drawing.Point(189, 3)
        Me.RB_distrib_histo.Name = "RB_distrib_histo"
        Me.RB_distrib_histo.Size = New System.Drawing.Size(56, 19)
        Me.RB_distrib_histo.TabIndex = 147
        Me.RB_distrib_histo.TabStop = True
        Me.RB_distrib_histo.Text = "Histo."
        Me.RB_distrib_histo.UseVisualStyleBackColor = True
        'Label384
        Me.Label384.AutoSize = True
        Me.Label384.BackColor = System.Drawing.Color.Transparent
        Me.Label384.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label384.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label384.Location = New System.Drawing.Point(24, 136)
        Me.Label384.Name = "Label384"
        Me.Label384.Size = New System.Drawing.Size(118, 15)
        Me.Label384.TabIndex = 260
        'NUD_legende_info_font
        Me.NUD_legende_info_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_info_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_info_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_info_font.Location = New System.Drawing.Point(214, 58)
        Me.NUD_legende_info_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_info_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_info_font.Name = "NUD_legende_info_font"
        Me.NUD_legende_info_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_info_font.TabIndex = 467
        Me.NUD_legende_info_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_info_font.Value = New Decimal(New Integer() {26, 0, 0, 0})
        'RB_Orient_Scale_VERT
        Me.RB_Orient_Scale_VERT.AutoSize = True
        Me.RB_Orient_Scale_VERT.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_VERT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_VERT.Location = New System.Drawing.Point(185, 155)
        Me.RB_Orient_Scale_VERT.Name = "RB_Orient_Scale_VERT"
        Me.RB_Orient_Scale_VERT.Size = New System.Drawing.Size(67, 19)
        Me.RB_Orient_Scale_VERT.TabIndex = 147
        Me.RB_Orient_Scale_VERT.Text = "Vertical"
        Me.RB_Orient_Scale_VERT.UseVisualStyleBackColor = True
        'Label153
        Me.Label153.AutoSize = True
        Me.Label153.BackColor = System.Drawing.Color.Transparent
        Me.Label153.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label153.Location = New System.Drawing.Point(150, 61)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(58, 15)
        Me.Label153.TabIndex = 468
        'RB_Orient_Scale_HORI
        Me.RB_Orient_Scale_HORI.AutoSize = True
        Me.RB_Orient_Scale_HORI.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_HORI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_HORI.Location = New System.Drawing.Point(91, 155)
        Me.RB_Orient_Scale_HORI.Name = "RB_Orient_Scale_HORI"
        Me.RB_Orient_Scale_HORI.Size = New System.Drawing.Size(82, 19)
        Me.RB_Orient_Scale_HORI.TabIndex = 147
        Me.RB_Orient_Scale_HORI.Text = "Horizontal"
        Me.RB_Orient_Scale_HORI.UseVisualStyleBackColor = True
        'NUD_legende_titre_font
        Me.NUD_legende_titre_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_titre_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_titre_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_titre_font.Location = New System.Drawing.Point(214, 34)
        Me.NUD_legende_titre_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_titre_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_titre_font.Name = "NUD_legende_titre_font"
        Me.NUD_legende_titre_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_titre_font.TabIndex = 469
        Me.NUD_legende_titre_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_titre_font.Value = New Decimal(New Integer() {48, 0, 0, 0})
        'Label152
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.Color.Transparent
        Me.Label152.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label152.Location = New System.Drawing.Point(150, 37)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(58, 15)
        Me.Label152.TabIndex = 470
        'Label151
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.Color.Transparent
        Me.Label151.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label151.Location = New System.Drawing.Point(144, 12)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(64, 15)
        Me.Label151.TabIndex = 471
        Me.Label151.Visible = False
        'btn_legende_color
        Me.btn_legende_color.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_legende_color.Location = New System.Drawing.Point(213, 8)
        Me.btn_legende_color.Name = "btn_legende_color"
        Me.btn_legende_color.Size = New System.Drawing.Size(49, 22)
        Me.btn_legende_color.TabIndex = 261
        Me.btn_legende_color.UseVisualStyleBackColor = False
        Me.btn_legende_color.Visible = False
        'CB_legende_shadow
        Me.CB_legende_shadow.AutoSize = True
        Me.CB_legende_shadow.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_shadow.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_shadow.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_shadow.Location = New System.Drawing.Point(164, 135)
        Me.CB_legende_shadow.Name = "CB_legende_shadow"
        Me.CB_legende_shadow.Size = New System.Drawing.Size(114, 19)
        Me.CB_legende_shadow.TabIndex = 472
        Me.CB_legende_shadow.Text = "Legend Shadow"
        Me.CB_legende_shadow.UseVisualStyleBackColor = False
        Me.CB_legende_shadow.Visible = False
        'Label173
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label173.Location = New System.Drawing.Point(25, 184)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(113, 15)
        Me.Label173.TabIndex = 473
        'Panel51
        Me.Panel51.Location = New System.Drawing.Point(138, 178)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(117, 26)
        Me.Panel51.TabIndex = 474
    End Sub

End Class

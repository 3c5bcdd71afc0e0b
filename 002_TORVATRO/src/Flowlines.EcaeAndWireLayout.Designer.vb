Partial Class Flowlines
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Flowlines))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series1.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series1.MarkerSize = 1
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.MarkerBorderColor = System.Drawing.Color.Red
        Series2.MarkerColor = System.Drawing.Color.Red
        Series2.MarkerSize = 1
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.MarkerSize = 1
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Name = "Series3"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series4.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series4.MarkerSize = 1
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series4.Name = "Series4"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series5.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series5.MarkerSize = 1
        Series5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series5.Name = "Series5"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.DeepPink
        Series6.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series6.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series6.MarkerSize = 1
        Series6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series6.Name = "Series6"
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series7.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series7.MarkerSize = 1
        Series7.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series7.Name = "Series7"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series8.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series8.MarkerSize = 1
        Series8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series8.Name = "Series8"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series9.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series9.MarkerSize = 1
        Series9.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series9.Name = "Series9"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series10.MarkerBorderColor = System.Drawing.Color.Bisque
        Series10.MarkerColor = System.Drawing.Color.Bisque
        Series10.MarkerSize = 4
        Series10.Name = "Series10"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series11.Name = "Series11"
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series12.Name = "Series12"
        Chart07.Series.Add(Series1)
        Chart07.Series.Add(Series2)
        Chart07.Series.Add(Series3)
        Chart07.Series.Add(Series4)
        Chart07.Series.Add(Series5)
        Chart07.Series.Add(Series6)
        Chart07.Series.Add(Series7)
        Chart07.Series.Add(Series8)
        Chart07.Series.Add(Series9)
        Chart07.Series.Add(Series10)
        Chart07.Series.Add(Series11)
        Chart07.Series.Add(Series12)
        Chart07.Size = New System.Drawing.Size(384, 402)
        Chart07.TabIndex = 490
        Chart07.Text = "Chart7"
        '
        'Title1
        '
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.Honeydew
        Title1.Name = "Title1"
        Chart07.Titles.Add(Title1)
        '
        'ContextMenuStrip_flowlines
        '
        Me.ContextMenuStrip_flowlines.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportValuesToolStripMenuItem})
        Me.ContextMenuStrip_flowlines.Name = "ContextMenuStrip_flowlines"
        Me.ContextMenuStrip_flowlines.Size = New System.Drawing.Size(144, 26)
        '
        'ExportValuesToolStripMenuItem
        '
        Me.ExportValuesToolStripMenuItem.Name = "ExportValuesToolStripMenuItem"
        Me.ExportValuesToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ExportValuesToolStripMenuItem.Text = "Export Values"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart09)
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart08)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(370, 604)
        Me.FlowLayoutPanel2.TabIndex = 499
        '
        'Chart09
        '
        Me.Chart09.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart09.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart09.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Honeydew
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.Minimum = 0R
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.Honeydew
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Honeydew
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.Honeydew
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.BorderColor = System.Drawing.Color.White
        ChartArea1.Name = "ChartArea1"
        ChartArea1.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart09.ChartAreas.Add(ChartArea1)
        Me.Chart09.ContextMenuStrip = Me.ContextMenuStrip_flowlines
        Me.Chart09.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Legend1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.ForeColor = System.Drawing.Color.Honeydew
        Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend1.Name = "Legend1"
        Me.Chart09.Legends.Add(Legend1)
        Me.Chart09.Location = New System.Drawing.Point(3, 3)
        Me.Chart09.Name = "Chart09"
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series13.Legend = "Legend1"
        Series13.MarkerBorderColor = System.Drawing.Color.Red
        Series13.MarkerColor = System.Drawing.Color.Red
        Series13.MarkerSize = 1
        Series13.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series13.Name = "Lxx"
        Series14.ChartArea = "ChartArea1"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series14.Legend = "Legend1"
        Series14.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series14.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series14.MarkerSize = 1
        Series14.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series14.Name = "Lyy"
        Series15.ChartArea = "ChartArea1"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series15.Legend = "Legend1"
        Series15.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series15.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series15.MarkerSize = 1
        Series15.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series15.Name = "Lxy"
        Series16.ChartArea = "ChartArea1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series16.Legend = "Legend1"
        Series16.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series16.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series16.MarkerSize = 1
        Series16.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series16.Name = "Lyx"
        Me.Chart09.Series.Add(Series13)
        Me.Chart09.Series.Add(Series14)
        Me.Chart09.Series.Add(Series15)
        Me.Chart09.Series.Add(Series16)
        Me.Chart09.Size = New System.Drawing.Size(358, 288)
        Me.Chart09.TabIndex = 492
        Me.Chart09.Text = "Chart9"
        '
        'Title2
        '
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.ForeColor = System.Drawing.Color.Honeydew
        Title2.Name = "Title1"
        Me.Chart09.Titles.Add(Title2)
        '
        'Chart08
        '
        Me.Chart08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart08.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart08.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Honeydew
        ChartArea2.AxisX.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.Minimum = 0R
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.Honeydew
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Honeydew
        ChartArea2.AxisY.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.Honeydew
        ChartArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea2.BorderColor = System.Drawing.Color.White
        ChartArea2.Name = "ChartArea1"
        ChartArea2.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart08.ChartAreas.Add(ChartArea2)
        Me.Chart08.ContextMenuStrip = Me.ContextMenuStrip_flowlines
        Me.Chart08.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Legend2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend2.ForeColor = System.Drawing.Color.Honeydew
        Legend2.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend2.Name = "Legend1"
        Me.Chart08.Legends.Add(Legend2)
        Me.Chart08.Location = New System.Drawing.Point(3, 297)
        Me.Chart08.Name = "Chart08"
        Series17.ChartArea = "ChartArea1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series17.Legend = "Legend1"
        Series17.MarkerBorderColor = System.Drawing.Color.Red
        Series17.MarkerColor = System.Drawing.Color.Red
        Series17.MarkerSize = 1
        Series17.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series17.Name = "Exx"
        Series18.ChartArea = "ChartArea1"
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series18.Legend = "Legend1"
        Series18.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series18.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series18.MarkerSize = 1
        Series18.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series18.Name = "Eyy"
        Series19.ChartArea = "ChartArea1"
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series19.Legend = "Legend1"
        Series19.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series19.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series19.MarkerSize = 1
        Series19.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series19.Name = "Exy, Eyx"
        Me.Chart08.Series.Add(Series17)
        Me.Chart08.Series.Add(Series18)
        Me.Chart08.Series.Add(Series19)
        Me.Chart08.Size = New System.Drawing.Size(358, 309)
        Me.Chart08.TabIndex = 491
        Me.Chart08.Text = "Chart8"
        '
        'Title3
        '
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.ForeColor = System.Drawing.Color.Honeydew
        Title3.Name = "Title1"
        Me.Chart08.Titles.Add(Title3)
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lbl_pp)
        Me.Panel10.Controls.Add(Me.lbl_cc)
        Me.Panel10.Controls.Add(Me.lbl_xo_ecae)
        Me.Panel10.Controls.Add(Me.PictureBox2)
        Me.Panel10.Location = New System.Drawing.Point(5, 371)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(303, 242)
        Me.Panel10.TabIndex = 500
        '
        'lbl_pp
        '
        Me.lbl_pp.AutoSize = True
        Me.lbl_pp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pp.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_pp.Location = New System.Drawing.Point(62, 29)
        Me.lbl_pp.Name = "lbl_pp"
        Me.lbl_pp.Size = New System.Drawing.Size(33, 13)
        Me.lbl_pp.TabIndex = 112
        Me.lbl_pp.Text = "- mm"
        '
        'lbl_cc
        '
        Me.lbl_cc.AutoSize = True
        Me.lbl_cc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cc.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_cc.Location = New System.Drawing.Point(236, 184)
        Me.lbl_cc.Name = "lbl_cc"
        Me.lbl_cc.Size = New System.Drawing.Size(33, 13)
        Me.lbl_cc.TabIndex = 111
        Me.lbl_cc.Text = "- mm"
        '
        'lbl_xo_ecae
        '
        Me.lbl_xo_ecae.AutoSize = True
        Me.lbl_xo_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_xo_ecae.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_xo_ecae.Location = New System.Drawing.Point(23, 80)
        Me.lbl_xo_ecae.Name = "lbl_xo_ecae"
        Me.lbl_xo_ecae.Size = New System.Drawing.Size(33, 13)
        Me.lbl_xo_ecae.TabIndex = 110
        Me.lbl_xo_ecae.Text = "- mm"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.ECAEWHITE
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(3, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(297, 220)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 113
        Me.PictureBox2.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Label37)
        Me.Panel9.Controls.Add(Me.Label41)
        Me.Panel9.Controls.Add(Me.Label43)
        Me.Panel9.Controls.Add(Me.NUD_ecae_k)
        Me.Panel9.Controls.Add(Me.Label44)
        Me.Panel9.Controls.Add(Me.NUD_ecae_expo)
        Me.Panel9.Controls.Add(Me.NUD_ecae_m)
        Me.Panel9.Location = New System.Drawing.Point(5, 145)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(303, 87)
        Me.Panel9.TabIndex = 480
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(303, 19)
        Me.Label37.TabIndex = 478
        Me.Label37.Text = "Flowline Parameters"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(154, 59)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(57, 15)
        Me.Label41.TabIndex = 469
        Me.Label41.Text = "k param.:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(79, 30)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(133, 15)
        Me.Label43.TabIndex = 468
        Me.Label43.Text = "Flowline exponent (n):"
        '
        'NUD_ecae_k
        '
        Me.NUD_ecae_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ecae_k.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ecae_k.DecimalPlaces = 2
        Me.NUD_ecae_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ecae_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ecae_k.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_ecae_k.Location = New System.Drawing.Point(217, 56)
        Me.NUD_ecae_k.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_ecae_k.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_ecae_k.Name = "NUD_ecae_k"
        Me.NUD_ecae_k.Size = New System.Drawing.Size(73, 20)
        Me.NUD_ecae_k.TabIndex = 471
        Me.NUD_ecae_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ecae_k.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(7, 59)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(62, 15)
        Me.Label44.TabIndex = 468
        Me.Label44.Text = "m param.:"
        '
        'NUD_ecae_expo
        '
        Me.NUD_ecae_expo.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ecae_expo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ecae_expo.DecimalPlaces = 1
        Me.NUD_ecae_expo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ecae_expo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ecae_expo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ecae_expo.Location = New System.Drawing.Point(217, 28)
        Me.NUD_ecae_expo.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_ecae_expo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ecae_expo.Name = "NUD_ecae_expo"
        Me.NUD_ecae_expo.Size = New System.Drawing.Size(73, 20)
        Me.NUD_ecae_expo.TabIndex = 470
        Me.NUD_ecae_expo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ecae_expo.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_ecae_m
        '
        Me.NUD_ecae_m.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ecae_m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ecae_m.DecimalPlaces = 1
        Me.NUD_ecae_m.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ecae_m.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ecae_m.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ecae_m.Location = New System.Drawing.Point(75, 56)
        Me.NUD_ecae_m.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ecae_m.Name = "NUD_ecae_m"
        Me.NUD_ecae_m.Size = New System.Drawing.Size(73, 20)
        Me.NUD_ecae_m.TabIndex = 470
        Me.NUD_ecae_m.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ecae_m.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.PB_Die_angle)
        Me.Panel8.Controls.Add(Me.Label28)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.Label36)
        Me.Panel8.Controls.Add(Me.Label26)
        Me.Panel8.Controls.Add(Me.NUD_ecae_die_angle)
        Me.Panel8.Controls.Add(Me.NUD_v0)
        Me.Panel8.Controls.Add(Me.NUD_exit_w)
        Me.Panel8.Controls.Add(Me.Label27)
        Me.Panel8.Controls.Add(Me.NUD_entry_w)
        Me.Panel8.Location = New System.Drawing.Point(5, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(303, 134)
        Me.Panel8.TabIndex = 480
        '
        'PB_Die_angle
        '
        Me.PB_Die_angle.BackgroundImage = CType(resources.GetObject("PB_Die_angle.BackgroundImage"), System.Drawing.Image)
        Me.PB_Die_angle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Die_angle.Location = New System.Drawing.Point(263, 104)
        Me.PB_Die_angle.Name = "PB_Die_angle"
        Me.PB_Die_angle.Size = New System.Drawing.Size(17, 17)
        Me.PB_Die_angle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Die_angle.TabIndex = 479
        Me.PB_Die_angle.TabStop = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(303, 19)
        Me.Label28.TabIndex = 478
        Me.Label28.Text = "ECAE Parameters"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(102, 104)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 15)
        Me.Label39.TabIndex = 469
        Me.Label39.Text = "Die angle [°]:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(23, 79)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(156, 15)
        Me.Label36.TabIndex = 469
        Me.Label36.Text = "Initial velocity (v0) [mm/s]:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(58, 54)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(121, 15)
        Me.Label26.TabIndex = 469
        Me.Label26.Text = "Exit width (c) [mm]:"
        '
        'NUD_ecae_die_angle
        '
        Me.NUD_ecae_die_angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ecae_die_angle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ecae_die_angle.DecimalPlaces = 1
        Me.NUD_ecae_die_angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ecae_die_angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ecae_die_angle.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_ecae_die_angle.Location = New System.Drawing.Point(184, 102)
        Me.NUD_ecae_die_angle.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_ecae_die_angle.Minimum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_ecae_die_angle.Name = "NUD_ecae_die_angle"
        Me.NUD_ecae_die_angle.Size = New System.Drawing.Size(73, 20)
        Me.NUD_ecae_die_angle.TabIndex = 471
        Me.NUD_ecae_die_angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ecae_die_angle.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_v0
        '
        Me.NUD_v0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_v0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_v0.DecimalPlaces = 1
        Me.NUD_v0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_v0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_v0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_v0.Location = New System.Drawing.Point(184, 77)
        Me.NUD_v0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_v0.Name = "NUD_v0"
        Me.NUD_v0.Size = New System.Drawing.Size(73, 20)
        Me.NUD_v0.TabIndex = 471
        Me.NUD_v0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_v0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_exit_w
        '
        Me.NUD_exit_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_exit_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_exit_w.DecimalPlaces = 1
        Me.NUD_exit_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_exit_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_exit_w.Location = New System.Drawing.Point(184, 52)
        Me.NUD_exit_w.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_exit_w.Name = "NUD_exit_w"
        Me.NUD_exit_w.Size = New System.Drawing.Size(73, 20)
        Me.NUD_exit_w.TabIndex = 471
        Me.NUD_exit_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_exit_w.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(49, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 15)
        Me.Label27.TabIndex = 468
        Me.Label27.Text = "Entry width (p) [mm]:"
        '
        'NUD_entry_w
        '
        Me.NUD_entry_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_entry_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_entry_w.DecimalPlaces = 1
        Me.NUD_entry_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_entry_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_entry_w.Location = New System.Drawing.Point(184, 27)
        Me.NUD_entry_w.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_entry_w.Name = "NUD_entry_w"
        Me.NUD_entry_w.Size = New System.Drawing.Size(73, 20)
        Me.NUD_entry_w.TabIndex = 470
        Me.NUD_entry_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_entry_w.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'TP_WIRED
        '
        Me.TP_WIRED.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_WIRED.Controls.Add(Me.CB_opposite_wire)
        Me.TP_WIRED.Controls.Add(Me.NUD_Rot_Angle_wire)
        Me.TP_WIRED.Controls.Add(Me.Label47)
        Me.TP_WIRED.Controls.Add(Me.NUD_Rot_Axe_Z_wire)
        Me.TP_WIRED.Controls.Add(Me.Label49)
        Me.TP_WIRED.Controls.Add(Me.Label50)
        Me.TP_WIRED.Controls.Add(Me.NUD_Rot_Axe_Y_wire)
        Me.TP_WIRED.Controls.Add(Me.Label51)
        Me.TP_WIRED.Controls.Add(Me.NUD_Rot_Axe_X_wire)
        Me.TP_WIRED.Controls.Add(Me.btn_add_vel_wire)
        Me.TP_WIRED.Controls.Add(Me.Panel2)
        Me.TP_WIRED.Controls.Add(Me.Panel1)
        Me.TP_WIRED.Controls.Add(Me.SplitContainer2)
        Me.TP_WIRED.Controls.Add(Me.TextBox1)
        Me.TP_WIRED.Controls.Add(Me.btn_write_wiredrawing)
        Me.TP_WIRED.Location = New System.Drawing.Point(4, 25)
        Me.TP_WIRED.Name = "TP_WIRED"
        Me.TP_WIRED.Size = New System.Drawing.Size(1176, 648)
        Me.TP_WIRED.TabIndex = 5
        Me.TP_WIRED.Text = "WIRE DRAWING"
        '
        'NUD_Rot_Angle_wire
        '
        Me.NUD_Rot_Angle_wire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Angle_wire.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Angle_wire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Angle_wire.DecimalPlaces = 1
        Me.NUD_Rot_Angle_wire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Angle_wire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Angle_wire.Location = New System.Drawing.Point(955, 621)
        Me.NUD_Rot_Angle_wire.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_Rot_Angle_wire.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_Rot_Angle_wire.Name = "NUD_Rot_Angle_wire"
        Me.NUD_Rot_Angle_wire.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Rot_Angle_wire.TabIndex = 517
        Me.NUD_Rot_Angle_wire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(868, 623)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(84, 15)
        Me.Label47.TabIndex = 516
        Me.Label47.Text = "Rot. Angle (°):"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_Z_wire
        '
        Me.NUD_Rot_Axe_Z_wire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_Z_wire.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_Z_wire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_Z_wire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_Z_wire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_Z_wire.Location = New System.Drawing.Point(815, 621)
        Me.NUD_Rot_Axe_Z_wire.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_Z_wire.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_Z_wire.Name = "NUD_Rot_Axe_Z_wire"
        Me.NUD_Rot_Axe_Z_wire.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_Z_wire.TabIndex = 520
        Me.NUD_Rot_Axe_Z_wire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rot_Axe_Z_wire.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(794, 623)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(17, 15)
        Me.Label49.TabIndex = 522
        Me.Label49.Text = "Z:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(723, 623)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(17, 15)
        Me.Label50.TabIndex = 521
        Me.Label50.Text = "Y:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_Y_wire
        '
        Me.NUD_Rot_Axe_Y_wire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_Y_wire.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_Y_wire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_Y_wire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_Y_wire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_Y_wire.Location = New System.Drawing.Point(741, 621)
        Me.NUD_Rot_Axe_Y_wire.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_Y_wire.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_Y_wire.Name = "NUD_Rot_Axe_Y_wire"
        Me.NUD_Rot_Axe_Y_wire.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_Y_wire.TabIndex = 519
        Me.NUD_Rot_Axe_Y_wire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(497, 623)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(172, 15)
        Me.Label51.TabIndex = 515
        Me.Label51.Text = "Apply Sample Rotation Axis X:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_X_wire
        '
        Me.NUD_Rot_Axe_X_wire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_X_wire.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_X_wire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_X_wire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_X_wire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_X_wire.Location = New System.Drawing.Point(672, 621)
        Me.NUD_Rot_Axe_X_wire.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_X_wire.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_X_wire.Name = "NUD_Rot_Axe_X_wire"
        Me.NUD_Rot_Axe_X_wire.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_X_wire.TabIndex = 518
        Me.NUD_Rot_Axe_X_wire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_add_vel_wire
        '
        Me.btn_add_vel_wire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_add_vel_wire.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_vel_wire.FlatAppearance.BorderSize = 0
        Me.btn_add_vel_wire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_vel_wire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_vel_wire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_add_vel_wire.Location = New System.Drawing.Point(310, 619)
        Me.btn_add_vel_wire.Name = "btn_add_vel_wire"
        Me.btn_add_vel_wire.Size = New System.Drawing.Size(178, 22)
        Me.btn_add_vel_wire.TabIndex = 514
        Me.btn_add_vel_wire.Text = "Add to an existing *.vel file"
        Me.btn_add_vel_wire.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label63)
        Me.Panel2.Controls.Add(Me.lbl_wire_eqvm)
        Me.Panel2.Controls.Add(Me.NUD_wire_entry_pourcent)
        Me.Panel2.Controls.Add(Me.lbl_wire_maxstrainrate)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.nud_nbinc_wire)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Location = New System.Drawing.Point(4, 171)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(303, 137)
        Me.Panel2.TabIndex = 503
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(43, 59)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(134, 15)
        Me.Label38.TabIndex = 502
        Me.Label38.Text = "Entry Position (x0) [%]:"
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label63.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label63.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label63.Location = New System.Drawing.Point(0, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(303, 19)
        Me.Label63.TabIndex = 42
        Me.Label63.Text = "Export"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_wire_eqvm
        '
        Me.lbl_wire_eqvm.AutoSize = True
        Me.lbl_wire_eqvm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_wire_eqvm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_wire_eqvm.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_wire_eqvm.Location = New System.Drawing.Point(179, 111)
        Me.lbl_wire_eqvm.Name = "lbl_wire_eqvm"
        Me.lbl_wire_eqvm.Size = New System.Drawing.Size(10, 15)
        Me.lbl_wire_eqvm.TabIndex = 161
        Me.lbl_wire_eqvm.Text = "-"
        '
        'NUD_wire_entry_pourcent
        '
        Me.NUD_wire_entry_pourcent.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_wire_entry_pourcent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_wire_entry_pourcent.DecimalPlaces = 1
        Me.NUD_wire_entry_pourcent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_wire_entry_pourcent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_wire_entry_pourcent.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_wire_entry_pourcent.Location = New System.Drawing.Point(183, 57)
        Me.NUD_wire_entry_pourcent.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_wire_entry_pourcent.Name = "NUD_wire_entry_pourcent"
        Me.NUD_wire_entry_pourcent.Size = New System.Drawing.Size(91, 20)
        Me.NUD_wire_entry_pourcent.TabIndex = 503
        Me.NUD_wire_entry_pourcent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_wire_entry_pourcent.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lbl_wire_maxstrainrate
        '
        Me.lbl_wire_maxstrainrate.AutoSize = True
        Me.lbl_wire_maxstrainrate.BackColor = System.Drawing.Color.Transparent
        Me.lbl_wire_maxstrainrate.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_wire_maxstrainrate.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_wire_maxstrainrate.Location = New System.Drawing.Point(179, 88)
        Me.lbl_wire_maxstrainrate.Name = "lbl_wire_maxstrainrate"
        Me.lbl_wire_maxstrainrate.Size = New System.Drawing.Size(10, 15)
        Me.lbl_wire_maxstrainrate.TabIndex = 161
        Me.lbl_wire_maxstrainrate.Text = "-"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label48.Location = New System.Drawing.Point(41, 32)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(136, 15)
        Me.Label48.TabIndex = 466
        Me.Label48.Text = "Number of increments:"
        '
        'nud_nbinc_wire
        '
        Me.nud_nbinc_wire.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_nbinc_wire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_nbinc_wire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_nbinc_wire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_nbinc_wire.Location = New System.Drawing.Point(183, 30)
        Me.nud_nbinc_wire.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_nbinc_wire.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_nbinc_wire.Name = "nud_nbinc_wire"
        Me.nud_nbinc_wire.Size = New System.Drawing.Size(91, 20)
        Me.nud_nbinc_wire.TabIndex = 467
        Me.nud_nbinc_wire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_nbinc_wire.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Honeydew
        Me.Label45.Location = New System.Drawing.Point(16, 110)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(160, 15)
        Me.Label45.TabIndex = 160
        Me.Label45.Text = "Accumulated Eq. Vm Strain:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Honeydew
        Me.Label46.Location = New System.Drawing.Point(45, 87)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(131, 15)
        Me.Label46.TabIndex = 160
        Me.Label46.Text = "Maximum Strain Rate:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lbl_die_length)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.NUD_wire_die_angle)
        Me.Panel1.Controls.Add(Me.NUD_wire_R2)
        Me.Panel1.Controls.Add(Me.NUD_wire_R1)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.NUD_wire_V0)
        Me.Panel1.Location = New System.Drawing.Point(4, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(303, 160)
        Me.Panel1.TabIndex = 513
        '
        'lbl_die_length
        '
        Me.lbl_die_length.AutoSize = True
        Me.lbl_die_length.BackColor = System.Drawing.Color.Transparent
        Me.lbl_die_length.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_die_length.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_die_length.Location = New System.Drawing.Point(179, 137)
        Me.lbl_die_length.Name = "lbl_die_length"
        Me.lbl_die_length.Size = New System.Drawing.Size(10, 15)
        Me.lbl_die_length.TabIndex = 482
        Me.lbl_die_length.Text = "-"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Honeydew
        Me.Label42.Location = New System.Drawing.Point(73, 137)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(105, 15)
        Me.Label42.TabIndex = 481
        Me.Label42.Text = "Die Length [mm]:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(99, 84)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(79, 15)
        Me.Label35.TabIndex = 479
        Me.Label35.Text = "Die Angle [°]:"
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label58.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label58.Location = New System.Drawing.Point(0, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(303, 19)
        Me.Label58.TabIndex = 478
        Me.Label58.Text = "Die Parameters"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_wire_die_angle
        '
        Me.NUD_wire_die_angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_wire_die_angle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_wire_die_angle.DecimalPlaces = 1
        Me.NUD_wire_die_angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_wire_die_angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_wire_die_angle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_wire_die_angle.Location = New System.Drawing.Point(183, 83)
        Me.NUD_wire_die_angle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_wire_die_angle.Name = "NUD_wire_die_angle"
        Me.NUD_wire_die_angle.Size = New System.Drawing.Size(91, 20)
        Me.NUD_wire_die_angle.TabIndex = 480
        Me.NUD_wire_die_angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_wire_die_angle.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_wire_R2
        '
        Me.NUD_wire_R2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_wire_R2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_wire_R2.DecimalPlaces = 1
        Me.NUD_wire_R2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_wire_R2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_wire_R2.Location = New System.Drawing.Point(183, 57)
        Me.NUD_wire_R2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_wire_R2.Name = "NUD_wire_R2"
        Me.NUD_wire_R2.Size = New System.Drawing.Size(91, 20)
        Me.NUD_wire_R2.TabIndex = 471
        Me.NUD_wire_R2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_wire_R2.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_wire_R1
        '
        Me.NUD_wire_R1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_wire_R1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_wire_R1.DecimalPlaces = 1
    End Sub

End Class

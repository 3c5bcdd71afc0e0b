Partial Class Flowlines
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Flowlines))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.NUD_wire_R1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_wire_R1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_wire_R1.Location = New System.Drawing.Point(183, 32)
        Me.NUD_wire_R1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_wire_R1.Name = "NUD_wire_R1"
        Me.NUD_wire_R1.Size = New System.Drawing.Size(91, 20)
        Me.NUD_wire_R1.TabIndex = 470
        Me.NUD_wire_R1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_wire_R1.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(33, 111)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(145, 15)
        Me.Label55.TabIndex = 469
        Me.Label55.Text = "Exit velocity (Vf) [mm/s]:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(41, 34)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(137, 15)
        Me.Label57.TabIndex = 468
        Me.Label57.Text = "Entry radius (R1) [mm]:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(48, 59)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(130, 15)
        Me.Label56.TabIndex = 469
        Me.Label56.Text = "Exit radius (R2) [mm]:"
        '
        'NUD_wire_V0
        '
        Me.NUD_wire_V0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_wire_V0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_wire_V0.DecimalPlaces = 5
        Me.NUD_wire_V0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_wire_V0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_wire_V0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_wire_V0.Location = New System.Drawing.Point(183, 109)
        Me.NUD_wire_V0.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_wire_V0.Name = "NUD_wire_V0"
        Me.NUD_wire_V0.Size = New System.Drawing.Size(91, 20)
        Me.NUD_wire_V0.TabIndex = 471
        Me.NUD_wire_V0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_wire_V0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(312, 4)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.chart_wire_flowlines)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Chart_LIJ)
        Me.SplitContainer2.Size = New System.Drawing.Size(861, 605)
        Me.SplitContainer2.SplitterDistance = 476
        Me.SplitContainer2.TabIndex = 510
        '
        'chart_wire_flowlines
        '
        Me.chart_wire_flowlines.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chart_wire_flowlines.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.chart_wire_flowlines.BorderlineColor = System.Drawing.Color.Transparent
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
        Me.chart_wire_flowlines.ChartAreas.Add(ChartArea1)
        Me.chart_wire_flowlines.ContextMenuStrip = Me.ContextMenuStrip_flowlines
        Me.chart_wire_flowlines.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chart_wire_flowlines.Location = New System.Drawing.Point(3, 3)
        Me.chart_wire_flowlines.Name = "chart_wire_flowlines"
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
        Me.chart_wire_flowlines.Series.Add(Series1)
        Me.chart_wire_flowlines.Series.Add(Series2)
        Me.chart_wire_flowlines.Series.Add(Series3)
        Me.chart_wire_flowlines.Series.Add(Series4)
        Me.chart_wire_flowlines.Series.Add(Series5)
        Me.chart_wire_flowlines.Series.Add(Series6)
        Me.chart_wire_flowlines.Series.Add(Series7)
        Me.chart_wire_flowlines.Series.Add(Series8)
        Me.chart_wire_flowlines.Series.Add(Series9)
        Me.chart_wire_flowlines.Series.Add(Series10)
        Me.chart_wire_flowlines.Series.Add(Series11)
        Me.chart_wire_flowlines.Series.Add(Series12)
        Me.chart_wire_flowlines.Size = New System.Drawing.Size(470, 599)
        Me.chart_wire_flowlines.TabIndex = 490
        Me.chart_wire_flowlines.Text = "chart_wire_flowlines"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.Honeydew
        Title1.Name = "Title1"
        Me.chart_wire_flowlines.Titles.Add(Title1)
        '
        'Chart_LIJ
        '
        Me.Chart_LIJ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_LIJ.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart_LIJ.BorderlineColor = System.Drawing.Color.Transparent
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
        Me.Chart_LIJ.ChartAreas.Add(ChartArea2)
        Me.Chart_LIJ.ContextMenuStrip = Me.ContextMenuStrip_flowlines
        Me.Chart_LIJ.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Legend1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.ForeColor = System.Drawing.Color.Honeydew
        Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend1.Name = "Legend1"
        Me.Chart_LIJ.Legends.Add(Legend1)
        Me.Chart_LIJ.Location = New System.Drawing.Point(3, 3)
        Me.Chart_LIJ.Name = "Chart_LIJ"
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series13.Legend = "Legend1"
        Series13.MarkerBorderColor = System.Drawing.Color.Red
        Series13.MarkerColor = System.Drawing.Color.Red
        Series13.MarkerSize = 1
        Series13.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series13.Name = "Lrr = Ltt"
        Series14.ChartArea = "ChartArea1"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series14.Legend = "Legend1"
        Series14.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series14.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series14.MarkerSize = 1
        Series14.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series14.Name = "Lzz"
        Series15.ChartArea = "ChartArea1"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series15.Legend = "Legend1"
        Series15.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series15.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series15.MarkerSize = 1
        Series15.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series15.Name = "Lrz"
        Me.Chart_LIJ.Series.Add(Series13)
        Me.Chart_LIJ.Series.Add(Series14)
        Me.Chart_LIJ.Series.Add(Series15)
        Me.Chart_LIJ.Size = New System.Drawing.Size(375, 599)
        Me.Chart_LIJ.TabIndex = 492
        Me.Chart_LIJ.Text = "Chart9"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.ForeColor = System.Drawing.Color.Honeydew
        Title2.Name = "Title1"
        Me.Chart_LIJ.Titles.Add(Title2)
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Honeydew
        Me.TextBox1.Location = New System.Drawing.Point(1145, 624)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox1.Size = New System.Drawing.Size(25, 14)
        Me.TextBox1.TabIndex = 508
        Me.TextBox1.Text = "-"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1.Visible = False
        '
        'btn_write_wiredrawing
        '
        Me.btn_write_wiredrawing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_write_wiredrawing.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_write_wiredrawing.FlatAppearance.BorderSize = 0
        Me.btn_write_wiredrawing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_write_wiredrawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_write_wiredrawing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_write_wiredrawing.Location = New System.Drawing.Point(4, 619)
        Me.btn_write_wiredrawing.Name = "btn_write_wiredrawing"
        Me.btn_write_wiredrawing.Size = New System.Drawing.Size(300, 22)
        Me.btn_write_wiredrawing.TabIndex = 509
        Me.btn_write_wiredrawing.Text = "Export Velocity Gradient for Texture Simulation"
        Me.btn_write_wiredrawing.UseVisualStyleBackColor = False
        '
        'PB_Doi_Rolling
        '
        Me.PB_Doi_Rolling.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Doi_Rolling.BackgroundImage = My.Resources.Resources.DOI_logo
        Me.PB_Doi_Rolling.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Doi_Rolling.Location = New System.Drawing.Point(1042, 8)
        Me.PB_Doi_Rolling.Name = "PB_Doi_Rolling"
        Me.PB_Doi_Rolling.Size = New System.Drawing.Size(20, 20)
        Me.PB_Doi_Rolling.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Doi_Rolling.TabIndex = 474
        Me.PB_Doi_Rolling.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_Doi_Rolling, "Rolling paper")
        '
        'PB_Doi_ecae1
        '
        Me.PB_Doi_ecae1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Doi_ecae1.BackgroundImage = My.Resources.Resources.DOI_logo
        Me.PB_Doi_ecae1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Doi_ecae1.Location = New System.Drawing.Point(1068, 8)
        Me.PB_Doi_ecae1.Name = "PB_Doi_ecae1"
        Me.PB_Doi_ecae1.Size = New System.Drawing.Size(20, 20)
        Me.PB_Doi_ecae1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Doi_ecae1.TabIndex = 475
        Me.PB_Doi_ecae1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_Doi_ecae1, "ECAE first paper")
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 744)
        Me.Panel5.TabIndex = 459
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1174, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 744)
        Me.Panel4.TabIndex = 460
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 743)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1173, 1)
        Me.Panel3.TabIndex = 461
        '
        'PB_Doi_ecae2
        '
        Me.PB_Doi_ecae2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Doi_ecae2.BackgroundImage = My.Resources.Resources.DOI_logo
        Me.PB_Doi_ecae2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Doi_ecae2.Location = New System.Drawing.Point(1094, 8)
        Me.PB_Doi_ecae2.Name = "PB_Doi_ecae2"
        Me.PB_Doi_ecae2.Size = New System.Drawing.Size(20, 20)
        Me.PB_Doi_ecae2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Doi_ecae2.TabIndex = 476
        Me.PB_Doi_ecae2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_Doi_ecae2, "ECAE second paper")
        '
        'PB_Doi_ecae3
        '
        Me.PB_Doi_ecae3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Doi_ecae3.BackgroundImage = My.Resources.Resources.DOI_logo
        Me.PB_Doi_ecae3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Doi_ecae3.Location = New System.Drawing.Point(1120, 8)
        Me.PB_Doi_ecae3.Name = "PB_Doi_ecae3"
        Me.PB_Doi_ecae3.Size = New System.Drawing.Size(20, 20)
        Me.PB_Doi_ecae3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Doi_ecae3.TabIndex = 477
        Me.PB_Doi_ecae3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_Doi_ecae3, "ECAE third paper")
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.DOI_logo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(1146, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 478
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Wire Drawing Ref")
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(104, 27)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 547
        Me.PictureBox_torvatro.TabStop = False
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_ROLLING)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_ECAE)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_WIRE)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(0, 36)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(1177, 42)
        Me.FlowLayoutPanel10.TabIndex = 549
        '
        'Btn_menu_ROLLING
        '
        Me.Btn_menu_ROLLING.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_ROLLING.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_ROLLING.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_ROLLING.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_ROLLING.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_ROLLING.Name = "Btn_menu_ROLLING"
        Me.Btn_menu_ROLLING.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_ROLLING.TabIndex = 0
        Me.Btn_menu_ROLLING.Text = "Rolling"
        Me.Btn_menu_ROLLING.UseVisualStyleBackColor = True
        '
        'Btn_menu_ECAE
        '
        Me.Btn_menu_ECAE.FlatAppearance.BorderSize = 0
        Me.Btn_menu_ECAE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_ECAE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_ECAE.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_ECAE.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_ECAE.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_ECAE.Name = "Btn_menu_ECAE"
        Me.Btn_menu_ECAE.Size = New System.Drawing.Size(316, 27)
        Me.Btn_menu_ECAE.TabIndex = 4
        Me.Btn_menu_ECAE.Text = "Equal Channel Angular Extrusion (ECAE)"
        Me.Btn_menu_ECAE.UseVisualStyleBackColor = True
        '
        'Btn_menu_WIRE
        '
        Me.Btn_menu_WIRE.FlatAppearance.BorderSize = 0
        Me.Btn_menu_WIRE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_WIRE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_WIRE.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_WIRE.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_WIRE.Location = New System.Drawing.Point(486, 3)
        Me.Btn_menu_WIRE.Name = "Btn_menu_WIRE"
        Me.Btn_menu_WIRE.Size = New System.Drawing.Size(163, 27)
        Me.Btn_menu_WIRE.TabIndex = 5
        Me.Btn_menu_WIRE.Text = "Wire Drawing"
        Me.Btn_menu_WIRE.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label67.Location = New System.Drawing.Point(102, 4)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(172, 25)
        Me.Label67.TabIndex = 559
        Me.Label67.Text = "Module for Flowlines"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CB_opposite_roll
        '
        Me.CB_opposite_roll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_opposite_roll.AutoSize = True
        Me.CB_opposite_roll.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_opposite_roll.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_opposite_roll.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_opposite_roll.Location = New System.Drawing.Point(1029, 596)
        Me.CB_opposite_roll.Name = "CB_opposite_roll"
        Me.CB_opposite_roll.Size = New System.Drawing.Size(76, 19)
        Me.CB_opposite_roll.TabIndex = 531
        Me.CB_opposite_roll.Text = "Opposite"
        Me.CB_opposite_roll.UseVisualStyleBackColor = True
        '
        'CB_opposite_ecae
        '
        Me.CB_opposite_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_opposite_ecae.AutoSize = True
        Me.CB_opposite_ecae.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_opposite_ecae.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_opposite_ecae.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_opposite_ecae.Location = New System.Drawing.Point(1037, 622)
        Me.CB_opposite_ecae.Name = "CB_opposite_ecae"
        Me.CB_opposite_ecae.Size = New System.Drawing.Size(76, 19)
        Me.CB_opposite_ecae.TabIndex = 532
        Me.CB_opposite_ecae.Text = "Opposite"
        Me.CB_opposite_ecae.UseVisualStyleBackColor = True
        '
        'CB_opposite_wire
        '
        Me.CB_opposite_wire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_opposite_wire.AutoSize = True
        Me.CB_opposite_wire.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_opposite_wire.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_opposite_wire.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_opposite_wire.Location = New System.Drawing.Point(1032, 622)
        Me.CB_opposite_wire.Name = "CB_opposite_wire"
        Me.CB_opposite_wire.Size = New System.Drawing.Size(76, 19)
        Me.CB_opposite_wire.TabIndex = 533
        Me.CB_opposite_wire.Text = "Opposite"
        Me.CB_opposite_wire.UseVisualStyleBackColor = True
        '
        'Flowlines
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1175, 744)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PB_Doi_ecae3)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PB_Doi_ecae2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PB_Doi_ecae1)
        Me.Controls.Add(Me.Tab_Control_Flowline)
        Me.Controls.Add(Me.PB_Doi_Rolling)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Flowlines"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Flowlines"
        Me.Tab_Control_Flowline.ResumeLayout(False)
        Me.TP_ROLLING.ResumeLayout(False)
        Me.TP_ROLLING.PerformLayout()
        CType(Me.NUD_Rot_Angle_roll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_Z_roll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_Y_roll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_X_roll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_x_start, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.Q_exponent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Yield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_friction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_largeur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_longueur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_reduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Exit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Entry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Roll_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Rolldiam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_exponent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sigma0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_frot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_LargeTole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_LongTole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_reduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Exit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Entry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedratio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedbottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_speedratio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_SpeedLower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_SpeedUpper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_entrypos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_ECAE.ResumeLayout(False)
        Me.TP_ECAE.PerformLayout()
        CType(Me.NUD_Rot_Angle_ecae, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_Z_ecae, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_Y_ecae, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.nud_entrypos_ecae, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_nbinc_ecae, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_X_ecae, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.Chart07, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_flowlines.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.Chart09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart08, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_ecae_k, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ecae_expo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ecae_m, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PB_Die_angle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ecae_die_angle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_v0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_exit_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_entry_w, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_WIRED.ResumeLayout(False)
        Me.TP_WIRED.PerformLayout()
        CType(Me.NUD_Rot_Angle_wire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_Z_wire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_Y_wire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rot_Axe_X_wire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_wire_entry_pourcent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_nbinc_wire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_wire_die_angle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_wire_R2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_wire_R1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_wire_V0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.chart_wire_flowlines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_LIJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_Rolling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_ecae1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_ecae2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_ecae3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

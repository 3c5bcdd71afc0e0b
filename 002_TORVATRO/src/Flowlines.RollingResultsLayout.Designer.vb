Partial Class Flowlines
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim Series37 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series38 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series39 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series40 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series41 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series42 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series43 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series44 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series45 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series46 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series47 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series48 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series49 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series50 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series51 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series52 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series53 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series54 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series55 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series56 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea14 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series57 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series58 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series59 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series60 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series61 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series62 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series63 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series64 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series65 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series66 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea15 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series67 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series68 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series69 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series70 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series71 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series72 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series73 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series74 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series75 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series76 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Series37.ChartArea = "ChartArea1"
        Series37.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series37.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series37.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series37.MarkerSize = 1
        Series37.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series37.Name = "Series1"
        Series38.ChartArea = "ChartArea1"
        Series38.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series38.MarkerBorderColor = System.Drawing.Color.Red
        Series38.MarkerColor = System.Drawing.Color.Red
        Series38.MarkerSize = 1
        Series38.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series38.Name = "Series2"
        Series39.ChartArea = "ChartArea1"
        Series39.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series39.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series39.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series39.MarkerSize = 1
        Series39.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series39.Name = "Series3"
        Series40.ChartArea = "ChartArea1"
        Series40.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series40.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series40.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series40.MarkerSize = 1
        Series40.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series40.Name = "Series4"
        Series41.ChartArea = "ChartArea1"
        Series41.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series41.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series41.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series41.MarkerSize = 1
        Series41.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series41.Name = "Series5"
        Series42.ChartArea = "ChartArea1"
        Series42.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series42.Color = System.Drawing.Color.DeepPink
        Series42.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series42.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series42.MarkerSize = 1
        Series42.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series42.Name = "Series6"
        Series43.ChartArea = "ChartArea1"
        Series43.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series43.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series43.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series43.MarkerSize = 1
        Series43.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series43.Name = "Series7"
        Series44.ChartArea = "ChartArea1"
        Series44.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series44.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series44.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series44.MarkerSize = 1
        Series44.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series44.Name = "Series8"
        Series45.ChartArea = "ChartArea1"
        Series45.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series45.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series45.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series45.MarkerSize = 1
        Series45.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series45.Name = "Series9"
        Series46.ChartArea = "ChartArea1"
        Series46.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series46.MarkerBorderColor = System.Drawing.Color.Bisque
        Series46.MarkerColor = System.Drawing.Color.Bisque
        Series46.MarkerSize = 4
        Series46.Name = "Series10"
        Me.Chart6.Series.Add(Series37)
        Me.Chart6.Series.Add(Series38)
        Me.Chart6.Series.Add(Series39)
        Me.Chart6.Series.Add(Series40)
        Me.Chart6.Series.Add(Series41)
        Me.Chart6.Series.Add(Series42)
        Me.Chart6.Series.Add(Series43)
        Me.Chart6.Series.Add(Series44)
        Me.Chart6.Series.Add(Series45)
        Me.Chart6.Series.Add(Series46)
        Me.Chart6.Size = New System.Drawing.Size(260, 195)
        Me.Chart6.TabIndex = 497
        Me.Chart6.Text = "Chart6"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.Bisque
        Title1.Name = "Title1"
        Me.Chart6.Titles.Add(Title1)
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart1.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea13.AxisX.IsLabelAutoFit = False
        ChartArea13.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea13.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea13.AxisX.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea13.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea13.AxisY.IsLabelAutoFit = False
        ChartArea13.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea13.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea13.AxisY.LineColor = System.Drawing.Color.White
        ChartArea13.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea13.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea13.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea13.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea13.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea13.BorderColor = System.Drawing.Color.White
        ChartArea13.Name = "ChartArea1"
        ChartArea13.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart1.ChartAreas.Add(ChartArea13)
        Me.Chart1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart1.Location = New System.Drawing.Point(3, 204)
        Me.Chart1.Name = "Chart1"
        Series47.ChartArea = "ChartArea1"
        Series47.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series47.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series47.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series47.MarkerSize = 1
        Series47.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series47.Name = "Series1"
        Series48.ChartArea = "ChartArea1"
        Series48.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series48.MarkerBorderColor = System.Drawing.Color.Red
        Series48.MarkerColor = System.Drawing.Color.Red
        Series48.MarkerSize = 1
        Series48.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series48.Name = "Series2"
        Series49.ChartArea = "ChartArea1"
        Series49.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series49.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series49.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series49.MarkerSize = 1
        Series49.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series49.Name = "Series3"
        Series50.ChartArea = "ChartArea1"
        Series50.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series50.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series50.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series50.MarkerSize = 1
        Series50.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series50.Name = "Series4"
        Series51.ChartArea = "ChartArea1"
        Series51.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series51.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series51.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series51.MarkerSize = 1
        Series51.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series51.Name = "Series5"
        Series52.ChartArea = "ChartArea1"
        Series52.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series52.Color = System.Drawing.Color.DeepPink
        Series52.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series52.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series52.MarkerSize = 1
        Series52.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series52.Name = "Series6"
        Series53.ChartArea = "ChartArea1"
        Series53.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series53.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series53.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series53.MarkerSize = 1
        Series53.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series53.Name = "Series7"
        Series54.ChartArea = "ChartArea1"
        Series54.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series54.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series54.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series54.MarkerSize = 1
        Series54.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series54.Name = "Series8"
        Series55.ChartArea = "ChartArea1"
        Series55.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series55.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series55.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series55.MarkerSize = 1
        Series55.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series55.Name = "Series9"
        Series56.ChartArea = "ChartArea1"
        Series56.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series56.MarkerBorderColor = System.Drawing.Color.Bisque
        Series56.MarkerColor = System.Drawing.Color.Bisque
        Series56.MarkerSize = 4
        Series56.Name = "Series10"
        Me.Chart1.Series.Add(Series47)
        Me.Chart1.Series.Add(Series48)
        Me.Chart1.Series.Add(Series49)
        Me.Chart1.Series.Add(Series50)
        Me.Chart1.Series.Add(Series51)
        Me.Chart1.Series.Add(Series52)
        Me.Chart1.Series.Add(Series53)
        Me.Chart1.Series.Add(Series54)
        Me.Chart1.Series.Add(Series55)
        Me.Chart1.Series.Add(Series56)
        Me.Chart1.Size = New System.Drawing.Size(260, 195)
        Me.Chart1.TabIndex = 493
        Me.Chart1.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.ForeColor = System.Drawing.Color.Bisque
        Title2.Name = "Title1"
        Me.Chart1.Titles.Add(Title2)
        '
        'Chart2
        '
        Me.Chart2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart2.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea14.AxisX.IsLabelAutoFit = False
        ChartArea14.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea14.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea14.AxisX.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea14.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea14.AxisY.IsLabelAutoFit = False
        ChartArea14.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea14.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea14.AxisY.LineColor = System.Drawing.Color.White
        ChartArea14.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea14.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea14.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea14.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea14.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea14.BorderColor = System.Drawing.Color.White
        ChartArea14.Name = "ChartArea1"
        ChartArea14.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart2.ChartAreas.Add(ChartArea14)
        Me.Chart2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart2.Location = New System.Drawing.Point(269, 204)
        Me.Chart2.Name = "Chart2"
        Series57.ChartArea = "ChartArea1"
        Series57.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series57.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series57.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series57.MarkerSize = 1
        Series57.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series57.Name = "Series1"
        Series58.ChartArea = "ChartArea1"
        Series58.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series58.MarkerBorderColor = System.Drawing.Color.Red
        Series58.MarkerColor = System.Drawing.Color.Red
        Series58.MarkerSize = 1
        Series58.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series58.Name = "Series2"
        Series59.ChartArea = "ChartArea1"
        Series59.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series59.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series59.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series59.MarkerSize = 1
        Series59.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series59.Name = "Series3"
        Series60.ChartArea = "ChartArea1"
        Series60.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series60.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series60.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series60.MarkerSize = 1
        Series60.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series60.Name = "Series4"
        Series61.ChartArea = "ChartArea1"
        Series61.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series61.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series61.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series61.MarkerSize = 1
        Series61.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series61.Name = "Series5"
        Series62.ChartArea = "ChartArea1"
        Series62.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series62.Color = System.Drawing.Color.DeepPink
        Series62.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series62.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series62.MarkerSize = 1
        Series62.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series62.Name = "Series6"
        Series63.ChartArea = "ChartArea1"
        Series63.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series63.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series63.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series63.MarkerSize = 1
        Series63.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series63.Name = "Series7"
        Series64.ChartArea = "ChartArea1"
        Series64.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series64.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series64.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series64.MarkerSize = 1
        Series64.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series64.Name = "Series8"
        Series65.ChartArea = "ChartArea1"
        Series65.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series65.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series65.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series65.MarkerSize = 1
        Series65.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series65.Name = "Series9"
        Series66.ChartArea = "ChartArea1"
        Series66.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series66.MarkerBorderColor = System.Drawing.Color.Bisque
        Series66.MarkerColor = System.Drawing.Color.Bisque
        Series66.MarkerSize = 4
        Series66.Name = "Series10"
        Me.Chart2.Series.Add(Series57)
        Me.Chart2.Series.Add(Series58)
        Me.Chart2.Series.Add(Series59)
        Me.Chart2.Series.Add(Series60)
        Me.Chart2.Series.Add(Series61)
        Me.Chart2.Series.Add(Series62)
        Me.Chart2.Series.Add(Series63)
        Me.Chart2.Series.Add(Series64)
        Me.Chart2.Series.Add(Series65)
        Me.Chart2.Series.Add(Series66)
        Me.Chart2.Size = New System.Drawing.Size(260, 195)
        Me.Chart2.TabIndex = 494
        Me.Chart2.Text = "Chart2"
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.ForeColor = System.Drawing.Color.Bisque
        Title3.Name = "Title1"
        Me.Chart2.Titles.Add(Title3)
        '
        'Chart3
        '
        Me.Chart3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart3.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea15.AxisX.IsLabelAutoFit = False
        ChartArea15.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea15.AxisX.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea15.AxisY.IsLabelAutoFit = False
        ChartArea15.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea15.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea15.AxisY.LineColor = System.Drawing.Color.White
        ChartArea15.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea15.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea15.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea15.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea15.BorderColor = System.Drawing.Color.White
        ChartArea15.Name = "ChartArea1"
        ChartArea15.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart3.ChartAreas.Add(ChartArea15)
        Me.Chart3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart3.Location = New System.Drawing.Point(535, 204)
        Me.Chart3.Name = "Chart3"
        Series67.ChartArea = "ChartArea1"
        Series67.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series67.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series67.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series67.MarkerSize = 1
        Series67.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series67.Name = "Series1"
        Series68.ChartArea = "ChartArea1"
        Series68.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series68.MarkerBorderColor = System.Drawing.Color.Red
        Series68.MarkerColor = System.Drawing.Color.Red
        Series68.MarkerSize = 1
        Series68.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series68.Name = "Series2"
        Series69.ChartArea = "ChartArea1"
        Series69.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series69.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series69.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series69.MarkerSize = 1
        Series69.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series69.Name = "Series3"
        Series70.ChartArea = "ChartArea1"
        Series70.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series70.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series70.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series70.MarkerSize = 1
        Series70.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series70.Name = "Series4"
        Series71.ChartArea = "ChartArea1"
        Series71.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series71.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series71.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series71.MarkerSize = 1
        Series71.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series71.Name = "Series5"
        Series72.ChartArea = "ChartArea1"
        Series72.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series72.Color = System.Drawing.Color.DeepPink
        Series72.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series72.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series72.MarkerSize = 1
        Series72.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series72.Name = "Series6"
        Series73.ChartArea = "ChartArea1"
        Series73.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series73.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series73.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series73.MarkerSize = 1
        Series73.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series73.Name = "Series7"
        Series74.ChartArea = "ChartArea1"
        Series74.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series74.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series74.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series74.MarkerSize = 1
        Series74.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series74.Name = "Series8"
        Series75.ChartArea = "ChartArea1"
        Series75.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series75.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series75.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series75.MarkerSize = 1
        Series75.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series75.Name = "Series9"
        Series76.ChartArea = "ChartArea1"
        Series76.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series76.MarkerBorderColor = System.Drawing.Color.Bisque
        Series76.MarkerColor = System.Drawing.Color.Bisque
        Series76.MarkerSize = 4
        Series76.Name = "Series10"
        Me.Chart3.Series.Add(Series67)
        Me.Chart3.Series.Add(Series68)
        Me.Chart3.Series.Add(Series69)
        Me.Chart3.Series.Add(Series70)
        Me.Chart3.Series.Add(Series71)
        Me.Chart3.Series.Add(Series72)
        Me.Chart3.Series.Add(Series73)
        Me.Chart3.Series.Add(Series74)
        Me.Chart3.Series.Add(Series75)
        Me.Chart3.Series.Add(Series76)
        Me.Chart3.Size = New System.Drawing.Size(260, 195)
        Me.Chart3.TabIndex = 495
        Me.Chart3.Text = "Chart3"
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.ForeColor = System.Drawing.Color.Bisque
        Title4.Name = "Title1"
        Me.Chart3.Titles.Add(Title4)
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(38, 624)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(107, 15)
        Me.Label23.TabIndex = 466
        Me.Label23.Text = "Entry Position (%):"
        '
        'Panel45
        '
        Me.Panel45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel45.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel45.Controls.Add(Me.lbl_dielong)
        Me.Panel45.Controls.Add(Me.Label20)
        Me.Panel45.Controls.Add(Me.Label19)
        Me.Panel45.Controls.Add(Me.lbl_CoupleLam)
        Me.Panel45.Controls.Add(Me.labl23)
        Me.Panel45.Controls.Add(Me.lbl_angleattaque)
        Me.Panel45.Controls.Add(Me.Label22)
        Me.Panel45.Controls.Add(Me.lbl_ForceLam)
        Me.Panel45.Controls.Add(Me.Label24)
        Me.Panel45.Controls.Add(Me.lbl_rayondef)
        Me.Panel45.Controls.Add(Me.label40)
        Me.Panel45.Controls.Add(Me.lbl_hn)
        Me.Panel45.Controls.Add(Me.label31)
        Me.Panel45.Controls.Add(Me.lbl_xn)
        Me.Panel45.Controls.Add(Me.Label30)
        Me.Panel45.Controls.Add(Me.lbl_PuissanceLam)
        Me.Panel45.Controls.Add(Me.Label32)
        Me.Panel45.Controls.Add(Me.lbl_temps)
        Me.Panel45.Controls.Add(Me.Label15)
        Me.Panel45.Controls.Add(Me.lbl_LXX)
        Me.Panel45.Controls.Add(Me.lbl_Glissement)
        Me.Panel45.Controls.Add(Me.labe)
        Me.Panel45.Controls.Add(Me.lbl_BExV)
        Me.Panel45.Controls.Add(Me.Label18)
        Me.Panel45.Controls.Add(Me.lbl_TExV)
        Me.Panel45.Controls.Add(Me.Label16)
        Me.Panel45.Controls.Add(Me.lbl_BEnV)
        Me.Panel45.Controls.Add(Me.Label12)
        Me.Panel45.Controls.Add(Me.lbl_TEnV)
        Me.Panel45.Controls.Add(Me.Label21)
        Me.Panel45.Controls.Add(Me.Label53)
        Me.Panel45.Location = New System.Drawing.Point(315, 446)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(835, 142)
        Me.Panel45.TabIndex = 480
        '
        'lbl_dielong
        '
        Me.lbl_dielong.AutoSize = True
        Me.lbl_dielong.BackColor = System.Drawing.Color.Transparent
        Me.lbl_dielong.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dielong.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_dielong.Location = New System.Drawing.Point(438, 72)
        Me.lbl_dielong.Name = "lbl_dielong"
        Me.lbl_dielong.Size = New System.Drawing.Size(10, 15)
        Me.lbl_dielong.TabIndex = 181
        Me.lbl_dielong.Text = "-"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(334, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 15)
        Me.Label20.TabIndex = 180
        Me.Label20.Text = "Die length (mm):"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(546, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 15)
        Me.Label19.TabIndex = 179
        Me.Label19.Text = "Eq. von Mises Strain (centre):"
        '
        'lbl_CoupleLam
        '
        Me.lbl_CoupleLam.AutoSize = True
        Me.lbl_CoupleLam.BackColor = System.Drawing.Color.Transparent
        Me.lbl_CoupleLam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CoupleLam.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_CoupleLam.Location = New System.Drawing.Point(718, 73)
        Me.lbl_CoupleLam.Name = "lbl_CoupleLam"
        Me.lbl_CoupleLam.Size = New System.Drawing.Size(10, 15)
        Me.lbl_CoupleLam.TabIndex = 178
        Me.lbl_CoupleLam.Text = "-"
        '
        'labl23
        '
        Me.labl23.AutoSize = True
        Me.labl23.BackColor = System.Drawing.Color.Transparent
        Me.labl23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labl23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.labl23.Location = New System.Drawing.Point(593, 73)
        Me.labl23.Name = "labl23"
        Me.labl23.Size = New System.Drawing.Size(123, 15)
        Me.labl23.TabIndex = 177
        Me.labl23.Text = "Rolling Torque (Nm):"
        '
        'lbl_angleattaque
        '
        Me.lbl_angleattaque.AutoSize = True
        Me.lbl_angleattaque.BackColor = System.Drawing.Color.Transparent
        Me.lbl_angleattaque.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_angleattaque.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_angleattaque.Location = New System.Drawing.Point(438, 50)
        Me.lbl_angleattaque.Name = "lbl_angleattaque"
        Me.lbl_angleattaque.Size = New System.Drawing.Size(10, 15)
        Me.lbl_angleattaque.TabIndex = 176
        Me.lbl_angleattaque.Text = "-"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(361, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 15)
        Me.Label22.TabIndex = 175
        Me.Label22.Text = "Entry Angle:"
        '
        'lbl_ForceLam
        '
        Me.lbl_ForceLam.AutoSize = True
        Me.lbl_ForceLam.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ForceLam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ForceLam.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ForceLam.Location = New System.Drawing.Point(718, 51)
        Me.lbl_ForceLam.Name = "lbl_ForceLam"
        Me.lbl_ForceLam.Size = New System.Drawing.Size(10, 15)
        Me.lbl_ForceLam.TabIndex = 173
        Me.lbl_ForceLam.Text = "-"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(606, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 15)
        Me.Label24.TabIndex = 172
        Me.Label24.Text = "Rolling Force (kN):"
        '
        'lbl_rayondef
        '
        Me.lbl_rayondef.AutoSize = True
        Me.lbl_rayondef.BackColor = System.Drawing.Color.Transparent
        Me.lbl_rayondef.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rayondef.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_rayondef.Location = New System.Drawing.Point(718, 29)
        Me.lbl_rayondef.Name = "lbl_rayondef"
        Me.lbl_rayondef.Size = New System.Drawing.Size(10, 15)
        Me.lbl_rayondef.TabIndex = 171
        Me.lbl_rayondef.Text = "-"
        '
        'label40
        '
        Me.label40.AutoSize = True
        Me.label40.BackColor = System.Drawing.Color.Transparent
        Me.label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.label40.Location = New System.Drawing.Point(579, 29)
        Me.label40.Name = "label40"
        Me.label40.Size = New System.Drawing.Size(137, 15)
        Me.label40.TabIndex = 170
        Me.label40.Text = "Deformed radius (mm):"
        '
        'lbl_hn
        '
        Me.lbl_hn.AutoSize = True
        Me.lbl_hn.BackColor = System.Drawing.Color.Transparent
        Me.lbl_hn.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hn.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_hn.Location = New System.Drawing.Point(438, 116)
        Me.lbl_hn.Name = "lbl_hn"
        Me.lbl_hn.Size = New System.Drawing.Size(10, 15)
        Me.lbl_hn.TabIndex = 169
        Me.lbl_hn.Text = "-"
        '
        'label31
        '
        Me.label31.AutoSize = True
        Me.label31.BackColor = System.Drawing.Color.Transparent
        Me.label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.label31.Location = New System.Drawing.Point(293, 116)
        Me.label31.Name = "label31"
        Me.label31.Size = New System.Drawing.Size(143, 15)
        Me.label31.TabIndex = 168
        Me.label31.Text = "Neutral Thickness (mm):"
        '
        'lbl_xn
        '
        Me.lbl_xn.AutoSize = True
        Me.lbl_xn.BackColor = System.Drawing.Color.Transparent
        Me.lbl_xn.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_xn.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_xn.Location = New System.Drawing.Point(438, 94)
        Me.lbl_xn.Name = "lbl_xn"
        Me.lbl_xn.Size = New System.Drawing.Size(10, 15)
        Me.lbl_xn.TabIndex = 167
        Me.lbl_xn.Text = "-"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(283, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(153, 15)
        Me.Label30.TabIndex = 166
        Me.Label30.Text = "Neutral Point x-axis (mm):"
        '
        'lbl_PuissanceLam
        '
        Me.lbl_PuissanceLam.AutoSize = True
        Me.lbl_PuissanceLam.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PuissanceLam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PuissanceLam.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_PuissanceLam.Location = New System.Drawing.Point(718, 95)
        Me.lbl_PuissanceLam.Name = "lbl_PuissanceLam"
        Me.lbl_PuissanceLam.Size = New System.Drawing.Size(10, 15)
        Me.lbl_PuissanceLam.TabIndex = 165
        Me.lbl_PuissanceLam.Text = "-"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(604, 95)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 15)
        Me.Label32.TabIndex = 164
        Me.Label32.Text = "Rolling Power (W):"
        '
        'lbl_temps
        '
        Me.lbl_temps.AutoSize = True
        Me.lbl_temps.BackColor = System.Drawing.Color.Transparent
        Me.lbl_temps.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_temps.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_temps.Location = New System.Drawing.Point(438, 28)
        Me.lbl_temps.Name = "lbl_temps"
        Me.lbl_temps.Size = New System.Drawing.Size(10, 15)
        Me.lbl_temps.TabIndex = 163
        Me.lbl_temps.Text = "-"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(275, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(161, 15)
        Me.Label15.TabIndex = 162
        Me.Label15.Text = "Estimated Test Duration (s):"
        '
        'lbl_LXX
        '
        Me.lbl_LXX.AutoSize = True
        Me.lbl_LXX.BackColor = System.Drawing.Color.Transparent
        Me.lbl_LXX.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LXX.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_LXX.Location = New System.Drawing.Point(718, 117)
        Me.lbl_LXX.Name = "lbl_LXX"
        Me.lbl_LXX.Size = New System.Drawing.Size(10, 15)
        Me.lbl_LXX.TabIndex = 174
        Me.lbl_LXX.Text = "-"
        '
        'lbl_Glissement
        '
        Me.lbl_Glissement.AutoSize = True
        Me.lbl_Glissement.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Glissement.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Glissement.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Glissement.Location = New System.Drawing.Point(189, 28)
        Me.lbl_Glissement.Name = "lbl_Glissement"
        Me.lbl_Glissement.Size = New System.Drawing.Size(10, 15)
        Me.lbl_Glissement.TabIndex = 161
        Me.lbl_Glissement.Text = "-"
        '
        'labe
        '
        Me.labe.AutoSize = True
        Me.labe.BackColor = System.Drawing.Color.Transparent
        Me.labe.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labe.ForeColor = System.Drawing.Color.DodgerBlue
        Me.labe.Location = New System.Drawing.Point(139, 28)
        Me.labe.Name = "labe"
        Me.labe.Size = New System.Drawing.Size(48, 15)
        Me.labe.TabIndex = 160
        Me.labe.Text = "Gliding:"
        '
        'lbl_BExV
        '
        Me.lbl_BExV.AutoSize = True
        Me.lbl_BExV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_BExV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BExV.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_BExV.Location = New System.Drawing.Point(189, 116)
        Me.lbl_BExV.Name = "lbl_BExV"
        Me.lbl_BExV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_BExV.TabIndex = 159
        Me.lbl_BExV.Text = "-"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(19, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(168, 15)
        Me.Label18.TabIndex = 158
        Me.Label18.Text = "Bottom Exit Velocity (mm/s):"
        '
        'lbl_TExV
        '
        Me.lbl_TExV.AutoSize = True
        Me.lbl_TExV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TExV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TExV.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_TExV.Location = New System.Drawing.Point(189, 94)
        Me.lbl_TExV.Name = "lbl_TExV"
        Me.lbl_TExV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_TExV.TabIndex = 157
        Me.lbl_TExV.Text = "-"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(42, 94)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(145, 15)
        Me.Label16.TabIndex = 156
        Me.Label16.Text = "Top Exit Velocity (mm/s):"
        '
        'lbl_BEnV
        '
        Me.lbl_BEnV.AutoSize = True
        Me.lbl_BEnV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_BEnV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BEnV.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_BEnV.Location = New System.Drawing.Point(189, 72)
        Me.lbl_BEnV.Name = "lbl_BEnV"
        Me.lbl_BEnV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_BEnV.TabIndex = 155
        Me.lbl_BEnV.Text = "-"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(11, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 15)
        Me.Label12.TabIndex = 154
        Me.Label12.Text = "Bottom Entry Velocity (mm/s):"
        '
        'lbl_TEnV
        '
        Me.lbl_TEnV.AutoSize = True
        Me.lbl_TEnV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TEnV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TEnV.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_TEnV.Location = New System.Drawing.Point(189, 50)
        Me.lbl_TEnV.Name = "lbl_TEnV"
        Me.lbl_TEnV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_TEnV.TabIndex = 153
        Me.lbl_TEnV.Text = "-"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(34, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(153, 15)
        Me.Label21.TabIndex = 152
        Me.Label21.Text = "Top Entry Velocity (mm/s):"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label53.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(835, 19)
        Me.Label53.TabIndex = 42
        Me.Label53.Text = "Information"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(9, 598)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 15)
        Me.Label14.TabIndex = 466
        Me.Label14.Text = "Number of increments:"
        '
        'TB_file
        '
        Me.TB_file.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB_file.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_file.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_file.ForeColor = System.Drawing.Color.Beige
        Me.TB_file.Location = New System.Drawing.Point(726, 628)
        Me.TB_file.Name = "TB_file"
        Me.TB_file.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TB_file.Size = New System.Drawing.Size(444, 14)
        Me.TB_file.TabIndex = 463
        Me.TB_file.Text = "-"
        Me.TB_file.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_file.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.Q_exponent)
        Me.Panel7.Controls.Add(Me.Q_Yield)
        Me.Panel7.Controls.Add(Me.Q_friction)
        Me.Panel7.Controls.Add(Me.Q_largeur)
        Me.Panel7.Controls.Add(Me.Q_longueur)
        Me.Panel7.Controls.Add(Me.Q_reduction)
        Me.Panel7.Controls.Add(Me.Q_Exit)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.Q_Entry)
        Me.Panel7.Controls.Add(Me.TB_Roll_Radius)
        Me.Panel7.Controls.Add(Me.PB_Roll_Radius)
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Q_Rolldiam)
        Me.Panel7.Controls.Add(Me.TB_exponent)
        Me.Panel7.Controls.Add(Me.PB_exponent)
        Me.Panel7.Controls.Add(Me.TB_Sigma0)
        Me.Panel7.Controls.Add(Me.PB_Sigma0)
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Controls.Add(Me.TB_frot)
        Me.Panel7.Controls.Add(Me.PB_frot)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.TB_LargeTole)
        Me.Panel7.Controls.Add(Me.PB_LargeTole)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.TB_LongTole)
        Me.Panel7.Controls.Add(Me.PB_LongTole)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.TB_reduction)
        Me.Panel7.Controls.Add(Me.PB_reduction)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Controls.Add(Me.TB_Exit)
        Me.Panel7.Controls.Add(Me.PB_Exit)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.TB_Entry)
        Me.Panel7.Controls.Add(Me.PB_Entry)
        Me.Panel7.Controls.Add(Me.Q_speedratio)
        Me.Panel7.Controls.Add(Me.Q_speedbottom)
        Me.Panel7.Controls.Add(Me.Q_speedUp)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.PB_speedratio)
        Me.Panel7.Controls.Add(Me.TB_speedratio)
        Me.Panel7.Controls.Add(Me.Label5)
    End Sub
End Class

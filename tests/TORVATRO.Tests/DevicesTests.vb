Imports System.Drawing
Imports System.IO
Imports System.Reflection

' The program's Office exports, run against the Office stand-ins in stubs/ (which write what they
' are given as plain text).
Public Class DevicesTests

    Private Shared Function ProgramModule(name As String) As Type
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & name, True)
    End Function

    ' 640 x 320 px at 96 dpi is 480 x 240 pt: on a 960 x 540 slide the width limits the scale to 2,
    ' so the picture is 960 x 480 and centred 30 pt from the top. 80 x 160 px (60 x 120 pt) is
    ' limited by the height to 4.5, so 270 x 540 centred 345 pt from the left.
    <Fact>
    Public Sub PowerPointExportFitsAndCentresEachBitmapOnItsOwnSlide()
        Dim path = IO.Path.GetTempFileName()
        Dim images As New List(Of Bitmap) From {New Bitmap(640, 320), New Bitmap(80, 160)}

        ProgramModule("To_powerpoint").GetMethod("ExportBitmapsToPowerPoint").Invoke(Nothing, New Object() {images, path})

        Dim lines = File.ReadAllLines(path)
        File.Delete(path)
        Assert.Equal({"[Slide 1]", "[Slide 2]"}, lines.Where(Function(l) l.StartsWith("[Slide")).ToArray())
        Assert.EndsWith(" at 0, 30, 960 x 480 pt", lines(2))
        Assert.EndsWith(" at 345, 0, 270 x 540 pt", lines(4))
    End Sub

    ' Distrib's Excel export: a series with fewer than 3 points is left out, and the chart sheets
    ' read the columns of their own series; two series on Y axes of the same title get
    ' "Chart_Frequency" and "Chart_Frequency_1".
    <Fact>
    Public Sub ExcelExportOfALiveChartSkipsShortSeriesAndPointsEachChartAtItsColumns()
        Dim chart As New LiveCharts.WinForms.CartesianChart
        chart.AxisX.Add(New LiveCharts.Wpf.Axis With {.Title = "Size"})
        For Each pts In {({1.0, 2.0, 3.0}), ({7.0, 8.0}), ({4.0, 5.0, 6.0})}
            Dim s As New LiveCharts.Wpf.LineSeries With {.Values = New LiveCharts.ChartValues(Of LiveCharts.Defaults.ObservablePoint)}
            For Each x In pts
                s.Values.Add(New LiveCharts.Defaults.ObservablePoint(x, 10 * x))
            Next
            chart.Series.Add(s)
        Next
        chart.AxisY.Add(New LiveCharts.Wpf.Axis With {.Title = "Frequency"})
        chart.AxisY.Add(New LiveCharts.Wpf.Axis With {.Title = "Frequency"})
        Dim path = IO.Path.GetTempFileName()

        ProgramModule("Chart_to_Excel").GetMethod("ExportLiveChartsToExcel").Invoke(Nothing, New Object() {chart, path})

        Dim lines = File.ReadAllLines(path)
        File.Delete(path)
        Assert.Equal({"[Data]", "Size" & vbTab & "Frequency" & vbTab & "Size" & vbTab & "Frequency", "1" & vbTab & "10" & vbTab & "4" & vbTab & "40"}, lines.Take(3).ToArray())
        Assert.Equal("[Chart_Frequency]", lines(5))
        Assert.Contains(" X 'Data'!A2:A4 Y 'Data'!B2:B4;", lines(6))
        Assert.Equal("[Chart_Frequency_1]", lines(7))
        Assert.Contains(" X 'Data'!C2:C4 Y 'Data'!D2:D4;", lines(8))
    End Sub

    ' A constant background (degree 0) on a scan whose ROI indices are still 0, as the Pulstec
    ' reader leaves them: zone 0..4 selects 120, 95 and 110, so 95 fills the background. The timer
    ' closes the error box that a failed calculation shows.
    <Fact>
    Public Sub ConstantBackgroundOfAScanWithoutRoiIsTheLowestZoneIntensity()
        Dim minuterie As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler minuterie.Tick, Sub()
                                       For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                           f.Close()
                                       Next
                                   End Sub
        minuterie.Start()
        Dim s As New TORVATRO.Scan With {.Nb_Donnees_lu = 6, .BkGd_type = 1, .BkGd_degree = 0,
            .Deux_theta = {10, 11, 12, 13, 14, 15}, .X_intensTOUT = {50, 120, 95, 110, 40, 60},
            .BkGd_zones_debut = {0, -1, -1, -1, -1}, .BkGd_zones_fin = {4, -1, -1, -1, -1}}

        s.Fit_Bgd()

        minuterie.Dispose()
        Assert.Equal(Enumerable.Repeat(95.0F, 6), s.BkGd_intens)
    End Sub

End Class

''' <summary>
''' Shows a tensile test's true stress-strain curve next to its work-hardening rate, the
''' finite-difference slope dσ/dε between consecutive samples. The constructor styles both charts
''' alike, adds their series and gives both chart areas the same layout so their plot regions line
''' up. InitTab must run first: it stores the test, binds the raw curve and binds the slope curve
''' built by GetWorkHardeningRate. Toggling the stress checkbox recomputes the slopes from the
''' stored test with stress instead of strain on the x axis, and retitles that axis. The menu
''' handlers pass either chart to Chartmodule for image, clipboard or text export.
''' </summary>
Public Class HardeningTab
    Private _tensileTest As Metal

    Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill

        Chartmodule.SetChartTheme(Chart_Curve, Chartmodule.ChartTheme.Dark)

        'Initialize chart with units
        With Chart_Curve.ChartAreas.Item(0)
            .AxisX.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
            .AxisY.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
            .AxisX.LabelStyle.Format = "#.00"
            .AxisY.LabelStyle.Format = "#.00"

            .AxisX.Title = String.Format("{0} [{1}]", "True Strain", "-")
            .AxisY.Title = String.Format("{0} [{1}]", "True Stress", "MPa")

            ' Lets the user drag out a selection range on each axis of the curve chart.
            .CursorX.IsUserSelectionEnabled = True
            .CursorY.IsUserSelectionEnabled = True
        End With

        'Add ROI series
        Dim SerieROI = New DataVisualization.Charting.Series() With {
            .Name = "ROI",
            .ChartType = DataVisualization.Charting.SeriesChartType.Range,
            .Color = Color.FromArgb(50, Color.DodgerBlue),
            .BorderWidth = 0
        }
        ' ROI is added before Data, so the data points are drawn over the translucent range band.
        Chart_Curve.Series.Add(SerieROI)
        Dim Serie0 = New DataVisualization.Charting.Series() With {
            .Name = "Data",
            .ChartType = DataVisualization.Charting.SeriesChartType.FastPoint,
            .MarkerSize = 2,
            .Color = Color.GreenYellow
        }
        Chart_Curve.Series.Add(Serie0)


        'Initialize chart with units
        Chartmodule.SetChartTheme(Chart_Hardening, Chartmodule.ChartTheme.Dark)
        With Chart_Hardening.ChartAreas.Item(0)
            .AxisX.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
            .AxisY.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
            .AxisX.LabelStyle.Format = "#.00"
            .AxisY.LabelStyle.Format = "#.00"

            .AxisX.Title = String.Format("{0} [{1}]", "True Strain", "-")
            .AxisY.Title = String.Format("{0} [{1}]", "dσ/dε", "MPa")

            .CursorX.IsUserSelectionEnabled = True
            .CursorY.IsUserSelectionEnabled = True
        End With

        ' It has the same name as the curve chart's series, so code reaches the data of either
        ' chart through Series("Data").
        Dim Serie1 = New DataVisualization.Charting.Series() With {
         .Name = "Data",
         .ChartType = DataVisualization.Charting.SeriesChartType.FastPoint,
         .MarkerSize = 2,
         .Color = Color.GreenYellow
     }
        Chart_Hardening.Series.Add(Serie1)

        ' Positions are percentages of the chart control: the plot sits 12% from the left and 10%
        ' from the top, 80% wide and high. The hardening chart takes the same values so both plots
        ' align.
        Chart_Curve.ChartAreas.Item(0).Position = New DataVisualization.Charting.ElementPosition(0, 0, 100, 90)
        Chart_Curve.ChartAreas.Item(0).InnerPlotPosition = New DataVisualization.Charting.ElementPosition(12, 10, 80, 80)
        Chart_Hardening.ChartAreas.Item(0).Position = Chart_Curve.ChartAreas.Item(0).Position
        Chart_Hardening.ChartAreas.Item(0).InnerPlotPosition = Chart_Curve.ChartAreas.Item(0).InnerPlotPosition
    End Sub

    Public Sub InitTab(TensileTest As Metal)
        _tensileTest = TensileTest
        ' Strain goes on X and stress on Y.
        Chart_Curve.Series("Data").Points.DataBindXY(_tensileTest.Acquisition.TrueStrain.Value, _tensileTest.Acquisition.TrueStress.Value)

        Dim curve = GetWorkHardeningRate(_tensileTest.Acquisition.TrueStrain.Value, _tensileTest.Acquisition.TrueStress.Value)
        Chart_Hardening.Series("Data").Points.DataBindXY(curve.Item1, curve.Item2)
    End Sub

    ''' <summary>
    ''' Slope i - 1 is (yData(i) - yData(i - 1)) / (xData(i) - xData(i - 1)). For example, strains
    ''' 0.01 and 0.02 with stresses 200 and 210 MPa give 10 / 0.01 = 1000 MPa, plotted at x = 0.02
    ''' (or at x = 210 when XAsStrain is False).
    ''' </summary>
    Private Function GetWorkHardeningRate(xData As Double(), yData As Double(), Optional XAsStrain As Boolean = True) As (Double(), Double())
        ' The arrays hold Count - 1 elements. Element i - 1 holds the slope ending at point i.
        Dim XValues = New Double(xData.Count - 2) {}
        Dim YValues = New Double(xData.Count - 2) {}

        ' With fewer than two points this loop does not run.
        For i As Integer = 1 To xData.Count - 1 Step 1
            ' The x value is taken at the end point of each pair. It is strain or stress, while
            ' the slope is always computed against strain.
            XValues(i - 1) = If(XAsStrain, xData(i), yData(i))
            Dim denom As Double = xData(i) - xData(i - 1)

            ' Two samples with equal strain would divide by zero. Their slope is reported as 0
            ' instead.
            If denom = 0 Then
                YValues(i - 1) = 0
            Else
                YValues(i - 1) = (yData(i) - yData(i - 1)) / denom

            End If
        Next

        Return (XValues.ToArray, YValues.ToArray)
    End Function


    Private Sub CheckBox_XAsStress_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_XAsStress.CheckedChanged
        ' Checked means stress on the x axis, so its negation is passed as XAsStrain. This relies
        ' on InitTab having set _tensileTest.
        Dim curve = GetWorkHardeningRate(_tensileTest.Acquisition.TrueStrain.Value, _tensileTest.Acquisition.TrueStress.Value, Not CheckBox_XAsStress.Checked)
        Chart_Hardening.Series("Data").Points.DataBindXY(curve.Item1, curve.Item2)
        Chart_Hardening.ChartAreas.Item(0).AxisX.Title = If(CheckBox_XAsStress.Checked, "True Stress [MPa]", "True Strain [-]")
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Chartmodule.ExportGraphToImage(Chart_Curve, False)
    End Sub
    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Chartmodule.ExportGraphToTxt(Chart_Curve)
    End Sub
    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Chartmodule.ExportGraphToImage(Chart_Curve, True)
    End Sub
    ''' <summary>
    ''' These handlers mirror the ones above but act on Chart_Hardening. The clipboard variant
    ''' passes True, the file variant False.
    ''' </summary>
    Private Sub SaveAsImageToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Chartmodule.ExportGraphToImage(Chart_Hardening, False)
    End Sub
    Private Sub ExportDataToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Chartmodule.ExportGraphToTxt(Chart_Hardening)
    End Sub
    Private Sub CopyToClipboardToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Chartmodule.ExportGraphToImage(Chart_Hardening, True)
    End Sub

End Class

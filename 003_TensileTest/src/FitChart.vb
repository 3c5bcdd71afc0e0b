Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class TensileTest
    ''' <summary>
    ''' Chart of the Fit tab, true stress against true strain. Every chart reports the cursor
    ''' position in chart values through the shared onMouseMoved event, Nothing outside the plot.
    ''' </summary>
    Public Class FitChart
        Inherits Chart

        Public Shared Event onMouseMoved(xVal As Single?, yVal As Single?)

        Public Sub New()
            Dock = DockStyle.Fill
            ChartAreas.Add("chartArea")
            SetChartTheme(Me, ChartTheme.Dark)
            With ChartAreas(0)
                .AxisX.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
                .AxisY.TitleFont = New Font("Segoe UI", 10, FontStyle.Bold)
                .AxisX.LabelStyle.Format = "#.00"
                .AxisY.LabelStyle.Format = "#.00"
                .AxisX.Title = String.Format("{0} [{1}]", "True Strain", "-")
                .AxisY.Title = String.Format("{0} [{1}]", "True Stress", "MPa")
                .CursorX.IsUserSelectionEnabled = True
                .CursorY.IsUserSelectionEnabled = True
            End With
        End Sub

        Private Sub FitChart_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
            Dim area = ChartAreas(0)
            Dim x = area.AxisX.PixelPositionToValue(e.X)
            Dim y = area.AxisY.PixelPositionToValue(e.Y)
            If x >= area.AxisX.Minimum AndAlso x <= area.AxisX.Maximum AndAlso y >= area.AxisY.Minimum AndAlso y <= area.AxisY.Maximum Then
                RaiseEvent onMouseMoved(CSng(x), CSng(y))
            Else
                RaiseEvent onMouseMoved(Nothing, Nothing)
            End If
        End Sub

        ''' <summary>
        ''' Draws the test's curve and marks its yield point, UTS and elongation, which are read
        ''' again after every fit.
        ''' </summary>
        Public Class MetalChart
            Inherits FitChart
            Private ReadOnly _metal As Metal

            Public Sub New(metal As Metal)
                _metal = metal
                Series.Add(New Series With {.Name = "Data", .ChartType = SeriesChartType.FastPoint, .MarkerSize = 2, .Color = Color.White})
                Series("Data").Points.DataBindXY(metal.Acquisition.TrueStrain.Value, metal.Acquisition.TrueStress.Value)
                Series.Add(New Series With {.Name = "Properties", .ChartType = SeriesChartType.Point, .MarkerSize = 9, .MarkerStyle = MarkerStyle.Diamond, .Color = Color.OrangeRed, .LabelForeColor = Color.White})
                UpdateProperties()
                AddHandler FitModelCard.FitDone, AddressOf UpdateProperties
            End Sub

            Private Sub UpdateProperties()
                ' A chart replaced by another test's chart (taken out of its panel) stops listening.
                If IsDisposed OrElse (Created AndAlso Parent Is Nothing) Then
                    RemoveHandler FitModelCard.FitDone, AddressOf UpdateProperties
                    Return
                End If
                Dim points = Series("Properties").Points
                points.Clear()
                For Each p In {("Yield", _metal.Yield), ("UTS", _metal.UTS), ("Elongation", _metal.Elongation)}
                    If p.Item2.Item2 > 0 Then
                        points(points.AddXY(p.Item2.Item2, p.Item2.Item3)).Label = $"{p.Item1} ({p.Item2.Item2:F3}; {p.Item2.Item3:F0})"
                    End If
                Next
            End Sub
        End Class
    End Class
End Class

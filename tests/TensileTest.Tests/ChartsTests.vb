Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>The charts of the module as the user sees them (drawn by the chart stand-in).</summary>
Public Class ChartsTests

    ''' <summary>All curves: a test is drawn in its colour where its data lie, in the image the chart saves.</summary>
    <Fact>
    Public Sub AllCurvesChart_DrawsEachTestWhereItsDataLie()
        Dim test As New Global.TensileTest.TensileTest With {.Color = Color.FromArgb(255, 0, 128)}
        test.Acquisition.Displacement.Value = Enumerable.Range(0, 101).Select(Function(i) i / 10.0).ToArray()
        test.Acquisition.Force.Value = test.Acquisition.Displacement.Value.Select(Function(d) 500 * d).ToArray()
        Using f As New Form With {.Size = New Size(800, 600)}, view As New AllCurvesChart(New List(Of Global.TensileTest.TensileTest) From {test})
            f.Controls.Add(view)
            f.Show()
            Application.DoEvents()
            Dim chart = CType(view.Controls.Find("Chart", True)(0), Chart)
            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "allcurves.png")
            chart.SaveImage(path, Imaging.ImageFormat.Png)
            Using bmp As New Bitmap(path)
                Dim area = chart.ChartAreas(0)
                For Each d In {2.0, 5.0, 8.0}
                    Dim x = CInt(area.AxisX.ValueToPixelPosition(d)), y = CInt(area.AxisY.ValueToPixelPosition(500 * d))
                    Dim near = From dx In {-1, 0, 1} From dy In {-1, 0, 1} Select bmp.GetPixel(x + dx, y + dy)
                    Assert.Contains(near, Function(c) Math.Abs(c.R - 255) + c.G + Math.Abs(c.B - 128) < 90)
                Next
            End Using
        End Using
    End Sub

End Class

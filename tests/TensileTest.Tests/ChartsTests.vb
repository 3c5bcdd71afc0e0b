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

    ''' <summary>A Metal of 400 points whose displacement grows to `reach` mm (10 mm is 20 % strain), gauge 50 mm, section 10 mm².</summary>
    Private Shared Function NewMetal(Optional reach As Double = 10) As Global.TensileTest.TensileTest.Metal
        Dim m As New Global.TensileTest.TensileTest.Metal With {.Name = "synthetic", .DataFileName = "synthetic.txt", .DataCount = 400}
        m.Sample.Length = 50 : m.Sample.Section = 10
        m.Acquisition.Displacement.Value = Enumerable.Range(0, 400).Select(Function(i) reach * (i / 399) ^ 2).ToArray
        m.Acquisition.Force.Value = m.Acquisition.Displacement.Value.Select(Function(d) Math.Min(200000 * Math.Log(1 + d / 50), 300 + 2000 * Math.Log(1 + d / 50)) * 10).ToArray
        m.UpdateValue()
        m.InitRoi()
        Return m
    End Function

    Private Shared Function Find(Of T As Control)(root As Control, name As String) As T
        Return CType(root.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>All curves: a spanning layout holds three charts in its 2 by 2 grid, and the charts it replaces are disposed.</summary>
    <Theory>
    <InlineData("Button_21x2")>
    <InlineData("Button_2x12")>
    Public Sub AllCurveTab_SpanningLayoutHoldsThreeCharts(button As String)
        Using f As New Form With {.Size = New Size(800, 600)}, tab As New AllCurveTab(New List(Of Global.TensileTest.TensileTest) From {NewMetal()})
            f.Controls.Add(tab)
            f.Show()
            Dim grid = Find(Of TableLayoutPanel)(tab, "TableLayoutPanel_Charts")
            Dim old = grid.Controls(0)
            Find(Of Button)(tab, button).PerformClick()
            Application.DoEvents()
            Assert.Equal(3, grid.Controls.Count)
            Assert.Equal(2, grid.RowCount)
            Assert.True(old.IsDisposed)
        End Using
    End Sub

    ''' <summary>All curves: a test lacking the quantity shown on an axis gets a hidden series.</summary>
    <Fact>
    Public Sub AllCurvesChart_TestLackingTheShownQuantityIsHidden()
        Dim withTime As New Global.TensileTest.TensileTest
        withTime.Acquisition.Time.Value = {0, 1, 2}
        withTime.Acquisition.Force.Value = {0, 10, 20}
        Using view As New AllCurvesChart(New List(Of Global.TensileTest.TensileTest) From {NewMetal(), withTime})
            Assert.False(Find(Of Chart)(view, "Chart").Series(withTime.Id).Enabled)
        End Using
    End Sub

    ''' <summary>All curves: after a Y unit is picked, choosing another X quantity keeps Y in that unit.</summary>
    <Fact>
    Public Sub AllCurvesChart_YUnitHoldsWhenXQuantityChanges()
        Dim test As New Global.TensileTest.TensileTest
        test.Acquisition.Displacement.Value = {0, 1, 2}
        test.Acquisition.Force.Value = {0, 1000, 2000}
        test.Acquisition.Time.Value = {0, 10, 20}
        Using f As New Form With {.Size = New Size(800, 600)}, view As New AllCurvesChart(New List(Of Global.TensileTest.TensileTest) From {test})
            f.Controls.Add(view)
            f.Show()
            Dim options = Find(Of TableLayoutPanel)(view, "TableLayoutPanel_DisplayOptions")
            CType(options.GetControlFromPosition(5, 0), ComboBox).SelectedItem = "kN"
            CType(options.GetControlFromPosition(1, 0), ComboBox).SelectedIndex = 2                ' X: Time
            Dim serie = Find(Of Chart)(view, "Chart").Series(test.Id)
            Assert.Equal(20.0, serie.Points(2).XValue)
            Assert.Equal(2.0, serie.Points(2).YValues(0), 6)                                      ' 2000 N in kN
        End Using
    End Sub

    ''' <summary>Cleaning: a zone added after one that ends at the largest strain stays inside the strain range.</summary>
    <Fact>
    Public Sub CleaningTab_ZoneAfterOneEndingAtLargestStrain()
        Dim project As New TENS
        project.TensileTestList.Add(NewMetal())
        Using m As New TensileTestModule(project)
            m.Show()
            Find(Of Button)(m, "ButtonTab_Cleaning").PerformClick()
            Find(Of Button)(m, "Button_AddROIzone").PerformClick()
            Dim to0 = Find(Of NumericUpDown)(m, "NUDTo0")
            to0.Value = to0.Maximum
            Find(Of Button)(m, "Button_AddROIzone").PerformClick()
            Assert.Equal(to0.Maximum, Find(Of NumericUpDown)(m, "NUDTo1").Value)
        End Using
    End Sub

    ''' <summary>Fitting: a test whose elastic zone ends past the largest strain of a short test opens before and after it, its zone kept.</summary>
    <Fact>
    Public Sub FitTab_OpensTestsOfOtherStrainRanges()
        Dim brief = NewMetal(0.05), plain = NewMetal()
        Using f As New Form With {.Size = New Size(1000, 700)}, tab As New FitTab
            f.Controls.Add(tab)
            f.Show()
            Dim elasticTo = plain("Elastic").XTo
            tab.InitTab(plain)
            tab.InitTab(brief)
            tab.InitTab(plain)
            Assert.Equal(elasticTo.Item2, plain("Elastic").XTo.Item2, 9)                         ' round trip through Decimal
            Assert.Equal(elasticTo.Item2, CDbl(Find(Of NumericUpDown)(tab, "NUD_ROITo").Value), 9)
        End Using
    End Sub

End Class

Imports System.IO
Imports System.Windows.Forms

' EBSD_Interface ▸ Instant Plots, "All on the same axis" ticked, a line across the
' boundary saved with "Save to Excel" through the Excel stand-in. The map, its Instant Plots
' window and the line come from EbsdInstantPlotTests; the dialogs are answered by OdfClmnJobTests'
' timer.
<Collection("Fenetres modales")>
Public Class InstantPlotExcelTests

    ' Three quantities share the one Y axis (titled by the first): one data column pair and one
    ' chart sheet per series, each titled by that axis.
    <Fact>
    Public Sub SameAxisLinePlotSavesOneColumnPairAndChartSheetPerSeries()
        Using plot As New EbsdInstantPlotTests
            Dim instant = plot.instant
            For Each q In {"Band Contrast", "Disorientation Point to Point", "Disorientation From Initial point"}
                plot.Coche(q)
            Next
            CType(instant.Controls.Find("CB_same_axis", True)(0), CheckBox).Checked = True
            plot.Ligne(0, 19, 5)
            Dim titre = CType(instant.Controls.Find("CartesianChart_instantplot", True)(0), LiveCharts.WinForms.CartesianChart).AxisY.Single().Title

            Dim xlsx = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
            Using t = OdfClmnJobTests.Repond(New Queue(Of String)({xlsx}), New List(Of String))
                CType(instant.Controls.Find("btn_save_excel", True)(0), Button).PerformClick()
            End Using
            Dim lignes = File.ReadAllLines(xlsx)
            File.Delete(xlsx)
            Assert.Equal(String.Join(vbTab, Enumerable.Repeat("µm" & vbTab & titre, 3)), lignes(1))
            Assert.Equal(3, lignes.Count(Function(l) l.StartsWith("[Chart_")))
            Assert.Equal(3, lignes.Count(Function(l) l.StartsWith("Chart xlXYScatterLines """ & titre & """")))
            Assert.Contains(" X 'Data'!E2:E21 Y 'Data'!F2:F21;", lignes.Last())
        End Using
    End Sub

    ' Integration Mode (column means) with the common axis: one Y axis titled by the first
    ' quantity, one X axis, and each saved Y column headed by that title.
    <Fact>
    Public Sub SameAxisIntegrationHasOneTitledYAxisAndSavesItsTitle()
        Using plot As New EbsdInstantPlotTests
            Dim instant = plot.instant
            For Each q In {"Band Contrast", "Band Slope", "Misorientation Average Deviation"}
                plot.Coche(q)
            Next
            CType(instant.Controls.Find("CB_same_axis", True)(0), CheckBox).Checked = True
            CType(instant.Controls.Find("CB_Integration", True)(0), CheckBox).Checked = True
            Dim graphe = CType(instant.Controls.Find("CartesianChart_instantplot", True)(0), LiveCharts.WinForms.CartesianChart)
            Assert.Equal("Band Contrast", graphe.AxisY.Single().Title)
            Assert.Single(graphe.AxisX)

            Dim xlsx = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
            Using t = OdfClmnJobTests.Repond(New Queue(Of String)({xlsx}), New List(Of String))
                CType(instant.Controls.Find("btn_save_excel", True)(0), Button).PerformClick()
            End Using
            Dim lignes = File.ReadAllLines(xlsx)
            File.Delete(xlsx)
            Assert.Equal(String.Join(vbTab, Enumerable.Repeat(graphe.AxisX(0).Title & vbTab & "Band Contrast", 3)), lignes(1))
        End Using
    End Sub

    ' Integration Mode with Phases ticked after Band Contrast (separate axes): the phase
    ' curve, its column and its axis title take their own place, after Band Contrast's.
    <Fact>
    Public Sub PhasesAfterAnotherMapKeepsItsOwnCurveColumnAndAxis()
        Using plot As New EbsdInstantPlotTests
            Dim instant = plot.instant
            plot.Coche("Band Contrast")
            plot.Coche("Phases")
            CType(instant.Controls.Find("CB_Integration", True)(0), CheckBox).Checked = True
            Dim graphe = CType(instant.Controls.Find("CartesianChart_instantplot", True)(0), LiveCharts.WinForms.CartesianChart)
            Assert.Equal({"Band Contrast", "Phase 1"}, graphe.AxisY.Select(Function(a) a.Title))
            Assert.Equal(20, graphe.Series(0).Values.Count)
            Assert.Equal(Enumerable.Repeat(100.0, 20), graphe.Series(1).Values.Cast(Of LiveCharts.Defaults.ObservablePoint).Select(Function(p) p.Y))
            Dim grille = CType(instant.Controls.Find("DataGridView_instantplot", True)(0), DataGridView)
            Assert.Equal({"Band Contrast; Std. Dev.", "Phase 1 (%)"}, grille.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        End Using
    End Sub

End Class

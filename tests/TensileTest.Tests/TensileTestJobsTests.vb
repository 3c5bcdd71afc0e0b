' Drives the tensile-test module the way a user would: it builds forms, finds controls by name,
' clicks them and then checks the project's data, and it ends with direct checks of unit
' conversion, UTS, domain and hardening rules. Most tests start from NewMetal, whose force is
' derived from the TrueStress law, so stiffness, yield and UTS have known values. Modal dialogs
' are driven by WinForms timers, which tick on the UI thread while the dialog's own message loop
' runs. Parallel test runs are switched off because the tests share open forms, the loader's
' shared dialog and the clipboard.
Imports System.IO
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of the tensile-test module, run as MAIN opens it (behind its licence gate, which these
''' tests start after): one test per job, then rules that are easy to get wrong.
''' </summary>
Public Class TensileTestJobsTests

    ' True stress of the synthetic test: elastic (E = 200 GPa) to 300 MPa, Hollomon-like hardening,
    ' then a drop after 15 % strain so the UTS lies inside the data.
    Private Shared Function TrueStress(eps As Double) As Double
        Dim s = Math.Min(200000 * eps, 300 + 600 * Math.Max(eps - 0.0015, 0) ^ 0.5)
        ' At the largest true strain, ln 1.2 ≈ 0.182, the factor is about 1 − 3·0.032 ≈ 0.90, so
        ' stress falls after 0.15 and the maximum stays inside the data.
        Return If(eps > 0.15, s * (1 - 3 * (eps - 0.15)), s)
    End Function

    ''' <summary>A Metal with 400 points up to 20 % engineering strain, gauge 50 mm, section 10 mm².</summary>
    Private Shared Function NewMetal() As TensileTest.Metal
        Dim m As New TensileTest.Metal With {.Name = "synthetic", .DataFileName = "synthetic.txt", .DataCount = 400}
        m.Sample.Length = 50 : m.Sample.Section = 10
        ' Displacement runs as 10·(i/399)², from 0 to 10 mm, which is 20 % of the 50 mm gauge;
        ' squaring crowds points near zero, where the short elastic part lies.
        m.Acquisition.Displacement.Value = Enumerable.Range(0, 400).Select(Function(i) 10 * (i / 399) ^ 2).ToArray
        ' Force is true stress divided by (1 + e) to give engineering stress, times the 10 mm²
        ' section to give newtons, with true strain ln(1 + d/50).
        m.Acquisition.Force.Value = m.Acquisition.Displacement.Value.Select(Function(d) TrueStress(Math.Log(1 + d / 50)) * 10 / (1 + d / 50)).ToArray
        m.UpdateValue()
        m.InitRoi()
        Return m
    End Function

    Private Shared Function Find(Of T As Control)(root As Control, name As String) As T
        Return CType(root.Controls.Find(name, True)(0), T)
    End Function

    ' Clicks OK on every open module dialog, as a user would.
    Private Shared Function AnswerDialogs() As Timer
        ' A WinForms Timer raises Tick on the UI thread, so it still fires while a modal dialog
        ' blocks the test.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' ToList copies the open forms first, since answering a modal
                               ' dialog can close it and change Application.OpenForms during the
                               ' loop.
                               For Each f In Application.OpenForms.OfType(Of Global.TensileTest.MessageBox).ToList
                                   f.DialogResult = DialogResult.Yes
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub OpenWorkspaceFromMain()
        ' Given no project, the module starts with an empty one, as the asserts below require.
        Using m As New TensileTestModule(Nothing)
            m.Show()
            Assert.Empty(m.Project.TensileTestList)
            Assert.True(Find(Of Control)(m, "EmptyTensileTestCard").Visible)
            Assert.False(Find(Of Button)(m, "Button_SaveProject").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LoaderMapsColumnsAndUnits()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "tt_loader.txt")
        ' One machine line, a header of three names, then three tab-separated rows of time,
        ' displacement and load.
        File.WriteAllLines(path, {"Machine X", "Time" & vbTab & "Disp" & vbTab & "Load", "0" & vbTab & "0" & vbTab & "0",
                                  "1" & vbTab & "0.5" & vbTab & "1.5", "2" & vbTab & "1" & vbTab & "2.5"})
        ' The shared dialog's file name is set before the loader is built.
        TensileTestLoader.Dialog.FileName = path
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of TensileTestLoader).FirstOrDefault
                               ' The tick waits until the loader form is shown, then stops the
                               ' timer so the form is filled only once.
                               If f Is Nothing OrElse Not f.Visible Then Return
                               t.Stop()
                               Find(Of NumericUpDown)(f, "NUD_HeaderOffset").Value = 2       ' the header line has as many columns as the data
                               Dim grid = Find(Of TableLayoutPanel)(f, "TableLayoutPanel_ParserUnit")
                               ' Each tuple gives a column index, a quantity and a unit; row 0 of
                               ' the grid picks the quantity and row 1 picks the unit.
                               For Each col In {(1, "Displacement", "mm"), (2, "Force", "kN")}
                                   CType(grid.GetControlFromPosition(col.Item1, 0), ComboBox).SelectedItem = col.Item2
                                   CType(grid.GetControlFromPosition(col.Item1, 1), ComboBox).SelectedItem = col.Item3
                               Next
                               Find(Of NumericUpDown)(f, "NUD_SpecimenSection").Value = 10
                               Find(Of NumericUpDown)(f, "NUD_SpecimenLength").Value = 50
                               Find(Of Button)(f, "Button_LoadTensileTest").PerformClick()
                           End Sub
        t.Start()
        ' The timer fills in and submits the loader form while it is shown during construction, so
        ' by the next line the data are loaded.
        Using loader As New TensileTestLoader(path)
            Assert.True(loader.IsDataLoaded)
            Dim test = CType(loader.TensileTest, TensileTest.Metal)
            Assert.Equal(3, test.DataCount)
            Assert.Equal({0.0, 1500, 2500}, test.Acquisition.Force.Value)          ' kN read, N stored
            Assert.Equal(0.01, test.Acquisition.EngStrain.Value(1), 6)             ' 0.5 mm / 50 mm
            Assert.Equal(150 * 1.01, test.Acquisition.TrueStress.Value(1), 6)      ' 1500 N / 10 mm² × (1 + e)
            Assert.Null(test.Acquisition.Time.Value)                               ' column left unmapped
            Dim project As New TENS
            project.TensileTestList.Add(test)
            Using m As New TensileTestModule(project), info As New TensileTestInfo(test)
                m.Show()
                ' The only test in the project takes the first palette colour.
                Assert.Equal(Chartmodule.TORVATROPaletteColorList(0), DirectCast(test, TensileTest).Color)
                Assert.Equal("10", Find(Of Label)(info, "Label_GaugeSection").Text)
                ' The button toggles the test's series off in the module's chart.
                Find(Of Button)(m, "Button_ShowHideCurve").PerformClick()
                Assert.False(Find(Of Chart)(m, "Chart").Series(test.Id).Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CleanCurve()
        Dim project As New TENS
        project.TensileTestList.Add(NewMetal())
        Using m As New TensileTestModule(project)
            m.Show()
            Find(Of Button)(m, "ButtonTab_Cleaning").PerformClick()
            Find(Of Button)(m, "Button_DoSmooth").PerformClick()
            Find(Of Button)(m, "Button_removeNPts").PerformClick()                ' keeps every 10th point
            Assert.Equal(40, project.TensileTestList(0).DataCount)
            Find(Of Button)(m, "Button_RemoveSlip").PerformClick()                ' strain only grows: only point 0 goes
            Assert.Equal(39, project.TensileTestList(0).DataCount)
            ' The new ROI zone takes the module's default bounds, and adding the cleaned curve
            ' appends a second test while the original stays at 39 points.
            Find(Of Button)(m, "Button_AddROIzone").PerformClick()
            Find(Of Button)(m, "Button_AddCleanedCurve").PerformClick()
            Assert.Equal(2, project.TensileTestList.Count)
            Assert.True(project.TensileTestList(1).DataCount < 39)                 ' the ROI zone's points are gone
        End Using
    End Sub

    <Fact>
    Public Sub FitHardeningLaws()
        Dim metal = NewMetal()
        Dim project As New TENS
        project.TensileTestList.Add(metal)
        Using m As New TensileTestModule(project)
            m.Show()
            Find(Of Button)(m, "ButtonTab_Fitting").PerformClick()
            Find(Of Button)(m, "Button_FitAll").PerformClick()                     ' Elastic: Linear
            Find(Of ComboBox)(m, "ComboBox_DomainSelector").SelectedItem = "Plastic"
            Find(Of Button)(m, "Button_FitAll").PerformClick()                     ' Hollomon, Swift, Voce, Bouaziz
        End Using
        ' The module has been disposed by now, but the fit results stay on the Metal.
        Assert.All(metal.FitModelList, Sub(f) Assert.True(f.IsParamFound AndAlso f.R2 > 0.9, f.Name))
        Assert.InRange(metal.Stiffness, 150000, 220000)                        ' the elastic ROI ends at 0.2 % strain, a little past the elastic limit
        ' The range brackets 300 MPa, where the elastic line of TrueStress meets the hardening
        ' curve.
        Assert.InRange(metal.Yield.Item3, 280, 380)
        ' The range brackets 0.15, where TrueStress starts to fall.
        Assert.InRange(metal.UTS.Item2, 0.14, 0.16)
        Assert.InRange(metal.Elongation.Item2, 0.14, 0.15)                         ' UTS strain less its elastic part
    End Sub

    <Fact>
    Public Sub PlotsAndExports()
        Dim project As New TENS
        project.TensileTestList.Add(NewMetal())
        Using m As New TensileTestModule(project), t = AnswerDialogs()
            m.Show()
            ' The 2x2 layout fills its grid with four charts.
            Find(Of Button)(m, "Button_2x2").PerformClick()
            Assert.Equal(4, m.Controls.Find("TableLayoutPanel_Charts", True)(0).Controls.Count)
            Dim hardening = Find(Of Chart)(m, "Chart_Hardening")
            ' In the elastic part dσ/dε is E = 200 GPa.
            Assert.InRange(hardening.Series("Data").Points(2).YValues(0), 190000, 210000)
            Chartmodule.ExportGraphToImage(hardening, True)
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndReopenProject()
        ' The GUID here keeps its dashed default format; the name only needs to be unique.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), $"tt_{Guid.NewGuid}.h5atex")
        Dim project As New TENS With {.Name = "Steel", .H5FilePath = path}
        Dim metal = NewMetal()
        ' The Linear fit is set by hand and marked found, so saved fit state can be checked
        ' without running a fit.
        metal.FitModel("Linear").Params = {200000, 0}
        metal.FitModel("Linear").IsParamFound = True
        project.TensileTestList.Add(metal)
        project.ToH5atex()

        Dim reopened As New TENS
        ' The project is read back under the dataset name the saved project reports.
        Assert.True(reopened.FromH5atex(path, project.H5DataSetName))
        Dim back = CType(reopened.TensileTestList.Single, TensileTest.Metal)
        Assert.Equal("Steel", reopened.Name)
        Assert.Equal(metal.Acquisition.TrueStress.Value, back.Acquisition.TrueStress.Value)
        Assert.Equal(metal("Plastic").XFrom, back("Plastic").XFrom)
        Assert.True(back.FitModel("Linear").IsParamFound)
        Assert.Equal(metal.Yield, back.Yield)
        ' Opening the module on the reopened project must build all its views without error.
        Using m As New TensileTestModule(reopened)
            m.Show()
        End Using
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub YieldWithoutFitOrOffsetStrainIsZero()
        Dim m As New TensileTest.Metal With {.DataCount = 3}                      ' a test stopped at 0.1 % strain
        m.Sample.Length = 50 : m.Sample.Section = 10
        m.Acquisition.Displacement.Value = {0, 0.02, 0.05}
        m.Acquisition.Force.Value = {0, 200, 500}
        m.UpdateValue()
        m.InitRoi()
        ' With no fit found and data ending at 0.1 % strain, Yield stays all zeros.
        Assert.Equal((0, 0F, 0F), m.Yield)
    End Sub

    <Fact>
    Public Sub InfoListsOnlyMappedDataSets()
        Using info As New TensileTestInfo(NewMetal())                             ' Time is unmapped
            Dim grid = Find(Of TableLayoutPanel)(info, "TableLayoutPanel_AcquisitionProps")
            ' Time is unmapped, so the grid has six rows, and Engineering Strain sits at row 2.
            Assert.Equal(6, grid.RowCount)
            Assert.Equal("Engineering Strain", grid.GetControlFromPosition(0, 2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoaderPreviewsAShortLastLine()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "tt_short.txt")
        ' There are 24 full lines of i, i and 3i, then a last line with only two fields.
        File.WriteAllLines(path, {"Machine X"}.Concat(Enumerable.Range(0, 24).Select(Function(i) $"{i}{vbTab}{i}{vbTab}{3 * i}")).Concat(
                           {"24" & vbTab & "24"}))                                 ' the last line was cut short
        TensileTestLoader.Dialog.FileName = path
        Dim err As Exception = Nothing, cell As Object = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of TensileTestLoader).FirstOrDefault
                               If f Is Nothing OrElse Not f.Visible Then Return
                               t.Stop()
                               Try
                                   ' Thirty lines exceeds the 25 data lines, so the grid previews
                                   ' the whole file, including the short line.
                                   Find(Of NumericUpDown)(f, "NUD_LineDisplayed").Value = 30  ' the whole file
                                   ' Row 24, third cell: the field that the short line lacks.
                                   cell = Find(Of DataGridView)(f, "DataGridView_ParserData").Rows(24).Cells(2).Value
                               Catch ex As Exception
                                   err = ex
                               End Try
                               ' Closing the form lets the loader's constructor return.
                               f.Close()
                           End Sub
        t.Start()
        Using loader As New TensileTestLoader(path)
        End Using
        Assert.Null(err)
        ' The missing field is previewed as an empty string, and no exception was raised.
        Assert.Equal("", cell)
    End Sub

    <Fact>
    Public Sub ClosingTheModuleReleasesItsTabs()
        Dim project As New TENS
        project.TensileTestList.Add(NewMetal())
        Using m As New TensileTestModule(project), t = AnswerDialogs()
            m.Show()
            ' The children of both panels are gathered before closing, because after disposal they
            ' can no longer be found.
            Dim tabs = Find(Of Panel)(m, "Panel_MainView").Controls.Cast(Of Control).Concat(Find(Of Panel)(m, "Panel_Project").Controls.Cast(Of Control)).ToList
            m.Close()                                                               ' answered Yes
            Assert.True(m.IsDisposed)
            Assert.Equal(5, tabs.Count)
            Assert.All(tabs, Sub(c) Assert.True(c.IsDisposed, c.Name))
        End Using
    End Sub

    ' ---------------------------------------------------------------- rules

    <Fact>
    Public Sub UnitsConvertThroughSIWithPrefixes()
        ' 1500 mm / 25.4 mm per inch = 59.055 in, so the default unit here is millimetres.
        Assert.Equal(59.055, New PhysicalQuantity.Length().ConvertTo({1500}, "in")(0), 3)  ' mm → in
        Dim t As New PhysicalQuantity.Temperature With {.Unit = "°C"}
        ' 25 °C × 9/5 + 32 = 77 °F, an offset conversion, not just a scale.
        Assert.Equal(77, t.ConvertTo({25}, "°F")(0), 6)
        Dim f As New PhysicalQuantity.Force With {.Unit = "kN"}
        Assert.Equal(1000, f.ConvertTo({1}, "N")(0), 6)
        ' An unknown unit throws, and Assert.Throws requires exactly Exception, not a subclass.
        Assert.Throws(Of Exception)(Function() f.ConvertTo({1}, "furlong"))
    End Sub

    <Fact>
    Public Sub UtsKeepsTheFirstOfEqualMaxima()
        Dim m As New TensileTest.Metal With {.DataCount = 4}
        m.Sample.Length = 1 : m.Sample.Section = 1
        m.Acquisition.Displacement.Value = {0, 0.25, 1, 1.5}
        ' Engineering stress times (1 + e): 80 × 1.25 and 50 × 2 both give 100, so indices 1 and 2
        ' tie and the first one is kept.
        m.Acquisition.Force.Value = {0, 80, 50, 20}                                 ' true stress 0, 100, 100, 50
        m.UpdateValue()
        Assert.Equal(1, m.UTS.Item1)
    End Sub

    <Fact>
    Public Sub DomainRoiAndEnergyFollowTheBounds()
        Dim m = NewMetal()
        Dim elastic = m("Elastic")
        ' The first item of each bound is a point index, so 0 to 2 covers three points.
        elastic.XFrom = (0, 0) : elastic.XTo = (2, 0)
        Assert.Equal(3, elastic.XROI.Length)
        ' Work of the force over 0 → d(2), in joules.
        Dim d = m.Acquisition.Displacement.Value, f = m.Acquisition.Force.Value
        ' A trapezoidal sum of N × mm, divided by 1000 to give joules.
        Assert.Equal(((f(0) + f(1)) * (d(1) - d(0)) + (f(1) + f(2)) * (d(2) - d(1))) / 2 / 1000, elastic.Energy, 9)
        Assert.Null(m("elastic"))                                                   ' names match case-sensitively
    End Sub

    <Fact>
    Public Sub HardeningRateHasOneSlopePerStepFromTheFirst()
        Dim m = NewMetal()
        Using tab As New HardeningTab
            tab.InitTab(m)
            Dim points = Find(Of Chart)(tab, "Chart_Hardening").Series("Data").Points
            ' Each step between neighbouring points gives one slope, so n points give n − 1, with
            ' the first placed at point 1's strain.
            Assert.Equal(m.DataCount - 1, points.Count)
            Assert.Equal(m.Acquisition.TrueStrain.Value(1), points(0).XValue)
            Assert.InRange(points(0).YValues(0), 190000, 210000)                   ' elastic slope, not a point at the origin
        End Using
    End Sub

    <Fact>
    Public Sub AreaUnitsConvertWithSquaredPrefix()
        ' Dimension 2 makes the prefix apply squared, so mm² to m² is a factor of 1e-6.
        Dim area As New PhysicalQuantity.Length With {.Dimension = 2}
        Assert.Equal(0.00001, area.ConvertTo({10}, "m")(0), 12)                    ' 10 mm² = 1e-5 m²
        Assert.Equal(10, area.ConvertTo({10}, "mm")(0), 9)
    End Sub

End Class

Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Jobs tested: the Distrib histogram of a plotted map drawn and saved as PNG (LiveCharts chart),
' the instant graph drawn and saved as PNG (MS Chart), Traction's Start acquisition and Orange's
' Camera On without a device, and the EBSD report of a map. The program's dialogs are modal: a
' timer answers them (file name for a save dialog, the first button otherwise) and keeps their text.
' The timer sees every open window, so these tests run alone.
<CollectionDefinition("Fenetres modales", DisableParallelization:=True)>
Public Class FenetresModales
End Class

<Collection("Fenetres modales")>
Public Class ChartsAndDevicesJobsTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Membre(o As Object, name As String) As Object
        Return o.GetType().GetProperty(name, Tous).GetValue(o)
    End Function

    Private Shared Sub Appelle(o As Object, name As String, ParamArray args As Object())
        o.GetType().GetMethod(name, Tous).Invoke(o, args)
    End Sub

    Private Shared Function Tous_Controles(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each k As Control In c.Controls
            l.Add(k)
            l.AddRange(Tous_Controles(k))
        Next
        Return l
    End Function

    ' A dialog is answered on the tick after it is first seen, once Mono's file view has settled.
    Private Shared Function Repond(saveAs As String, dit As List(Of String)) As Timer
        Dim vus As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 400}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                    If vus.Add(f) Then Continue For
                    Dim cs = Tous_Controles(f)
                    Dim nom = cs.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*"))
                    Dim save = cs.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                    If nom IsNot Nothing AndAlso save IsNot Nothing Then
                        nom.Text = saveAs
                        save.PerformClick()
                    Else
                        dit.AddRange(cs.Select(Function(c) c.Text))
                        dit.AddRange(f.GetType().GetFields(Tous).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f))))
                        f.DialogResult = DialogResult.Yes
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ' Pixels of a strong colour: the curve, not the white, grey or black of the axes and text.
    Private Shared Function PixelsColores(fichier As String) As Integer
        Dim n = 0
        Using b As New Bitmap(fichier)
            For x = 0 To b.Width - 1
                For y = 0 To b.Height - 1
                    Dim c = b.GetPixel(x, y)
                    If Math.Max(c.R, Math.Max(c.G, c.B)) - Math.Min(c.R, Math.Min(c.G, c.B)) > 100 Then n += 1
                Next
            Next
        End Using
        Return n
    End Function

    ' A 20 x 20 single-phase map whose values spread around 10, current and listed, as the EBSD
    ' window leaves it after drawing a map.
    Private Shared Function CarteCourante() As TORVATRO.MAP
        Dim e As New TORVATRO.EBSD With {.NbpixX = 20, .NbpixY = 20, .Nbphase = 1, .nbpix = 400, .stepX = 1, .stepY = 1}
        e.les_phases = {New TORVATRO.Structure_Phase With {.Nom = "Iron"}}
        Dim m As New TORVATRO.MAP With {.titre = "Test map", .limage = New Bitmap(20, 20)}
        ReDim e.Phase(19, 19), m.lesdonneesdelamap(19, 19)
        For i = 0 To 19
            For j = 0 To 19
                e.Phase(i, j) = 1
                m.lesdonneesdelamap(i, j) = 10 + 3 * Math.Sin(i * 7 + j * 13)
                m.limage.SetPixel(i, j, Color.FromArgb(200, 20, CInt(m.lesdonneesdelamap(i, j) * 15)))
            Next
        Next
        TORVATRO.ModulepublicDeclarations.lo_EBSD = e
        TORVATRO.ModulepublicDeclarations.listmap.Clear()
        TORVATRO.ModulepublicDeclarations.listmap.Add(m)
        TORVATRO.ModulepublicDeclarations.currentmap = m
        Return m
    End Function

    <Fact>
    Public Sub DistribDrawsTheHistogramOfTheCurrentMapAndSavesItAsPng()
        CarteCourante()
        Dim png = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        Dim dit As New List(Of String)
        Dim d As New TORVATRO.Distrib
        d.Show()
        Dim serie = Membre(d, "CartesianChart1").Series(0)
        Assert.Equal("Iron", serie.Title)
        Assert.True(serie.Values.Count > 5)

        Using t = Repond(png, dit)
            Appelle(d, "save_as_png")
        End Using
        d.Close()

        Assert.Contains("The graphic has been saved", dit)
        Assert.True(PixelsColores(png) > 200)
        File.Delete(png)
    End Sub

    ' Distrib on a map of two phases (left half 1, right half 2). With K.D.E. on, each phase keeps
    ' its x, value and integral columns and the K.D.E. columns follow them all (phase 1's K.D.E.
    ' was written under phase 2's x). Uncorrelated grain disorientations of phase 2 are binned
    ' (they were stored after phase 1's pairs, where its row was read as empty).
    <Fact>
    Public Sub DistribOfATwoPhaseMapKeepsEachPhaseInItsColumns()
        Dim m = CarteCourante()
        Dim e = TORVATRO.ModulepublicDeclarations.lo_EBSD
        e.Nbphase = 2
        e.les_phases = {New TORVATRO.Structure_Phase With {.Nom = "Iron"}, New TORVATRO.Structure_Phase With {.Nom = "Nickel"}}
        For i = 10 To 19
            For j = 0 To 19
                e.Phase(i, j) = 2
            Next
        Next
        Dim sym As New System.Data.DataTable
        For c = 0 To 8 : sym.Columns.Add("m" & c, GetType(Double)) : Next
        sym.Rows.Add(1.0, 0.0, 0.0, 0.0, 1.0, 0.0, 0.0, 0.0, 1.0)
        e.LesMatSyms = {sym, sym}
        Dim dit As New List(Of String)
        Dim d As New TORVATRO.Distrib
        Try
            d.Show()
            Dim grille = CType(Membre(d, "DataGridView1"), DataGridView)
            CType(Membre(d, "CB_Kernel_Density_Estimation"), CheckBox).Checked = True
            d.faitlhisto(m.titre, False)
            Assert.Equal(8, grille.ColumnCount)
            For r = 0 To grille.RowCount - 1
                Assert.Equal(grille.Rows(r).Cells(0).Value, grille.Rows(r).Cells(3).Value)
                Assert.IsType(Of Single)(grille.Rows(r).Cells(6).Value)
                Assert.IsType(Of Single)(grille.Rows(r).Cells(7).Value)
            Next
            Assert.Equal({m.titre, "K.D.E.", "K.D.E."}, {grille.Columns(3).HeaderText, grille.Columns(6).HeaderText, grille.Columns(7).HeaderText})

            ' Grains 1-3 of phase 1 at 0, 10 and 20 degrees about ND, grains 4-5 of phase 2 at 0 and 30.
            CType(Membre(d, "CB_Kernel_Density_Estimation"), CheckBox).Checked = False
            TORVATRO.ModulepublicDeclarations.nbgrain = 5
            TORVATRO.ModulepublicDeclarations.GrPhase = {0, 1, 1, 1, 2, 2}
            TORVATRO.ModulepublicDeclarations.surface = {0, 1, 1, 1, 1, 1}
            TORVATRO.ModulepublicDeclarations.GrSize = {0, 1, 1, 1, 1, 1}
            ReDim TORVATRO.ModulepublicDeclarations.GrEul(5)
            For Each g In {2, 3, 5}
                TORVATRO.ModulepublicDeclarations.GrEul(g).fi1 = CSng({0, 0, 10, 20, 0, 30}(g) * Math.PI / 180)
            Next
            Using t = Repond("", dit)
                d.faitlhisto("Grains Disor. Uncorrelated", False)
            End Using
            Dim phase2 = grille.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells(4).Value)).ToList()
            Assert.True(phase2.Last() > 0, "phase 2's 30-degree pair not binned: " & String.Join(" ", phase2))
        Finally
            d.Close()
            TORVATRO.ModulepublicDeclarations.nbgrain = 0
            TORVATRO.ModulepublicDeclarations.GrPhase = Nothing
            TORVATRO.ModulepublicDeclarations.surface = Nothing
            TORVATRO.ModulepublicDeclarations.GrSize = Nothing
            TORVATRO.ModulepublicDeclarations.GrEul = Nothing
        End Try
    End Sub

    ' Mean, skewness and kurtosis of a histogram of 1, 1 and 2 counts in classes of width 2 from
    ' -10 and from 10, each computed twice: mean -6.5 or 13.5 (a positive minimum was not added
    ' back; a negative one was, but skewness and kurtosis then took centres from the minimum),
    ' skewness -0.4934 and excess kurtosis -1.3719 each time (they were summed on top of the last).
    <Fact>
    Public Sub DistribStatisticsOfAShiftedHistogramAreTakenFromItsOrigin()
        Dim d As New TORVATRO.Distrib
        Dim champ = Function(nom As String) d.GetType().GetField(nom, Tous)
        champ("HistAmpl").SetValue(d, 2.0F)
        champ("HistClas").SetValue(d, 3)
        champ("HistValNb").SetValue(d, New Single(,) {{1}, {1}, {2}})
        For Each mini In {-10.0F, 10.0F}
            champ("HistMin").SetValue(d, mini)
            For fois = 1 To 2
                Appelle(d, "calcecartype")
                Assert.Equal(mini + 3.5, CSng(champ("moyenne").GetValue(d)), 3)
                Assert.Equal(-0.4934, CSng(champ("skewness").GetValue(d)), 3)
                Assert.Equal(-1.3719, CSng(champ("kurtosis").GetValue(d)), 3)
            Next
        Next
        d.Dispose()
    End Sub

    <Fact>
    Public Sub InstantGraphDrawsGivenPointsAndSavesThemAsPng()
        Dim png = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        Dim dit As New List(Of String)
        Dim g As New TORVATRO.instantgraph
        g.select_type(2)
        g.Show()
        Dim chart = Membre(g, "Chart1")
        For i = 0 To 99
            chart.Series(0).Points.AddXY(i, 50 + 40 * Math.Sin(i / 10))
        Next
        chart.Visible = True

        Using t = Repond(png, dit)
            Appelle(g, "SaveAsImageToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        End Using
        g.Close()

        Assert.Contains(dit, Function(s) s IsNot Nothing AndAlso s.Contains("The graphic has been saved"))
        Assert.True(PixelsColores(png) > 200)
        File.Delete(png)
    End Sub

    <Fact>
    Public Sub TractionStartAcquisitionWithoutBoardShowsTheDaqErrorMessage()
        Dim avant = Directory.GetFiles(".", "data_*.csv")
        Dim dit As New List(Of String)
        Using t = Repond(Nothing, dit)
            Dim f As New TORVATRO.Traction
            f.Show()
            Appelle(f, "startButton_Click_1", Nothing, EventArgs.Empty)
            f.Close()
        End Using
        For Each fichier In Directory.GetFiles(".", "data_*.csv").Except(avant)
            File.Delete(fichier)
        Next

        Assert.Contains(dit, Function(s) s IsNot Nothing AndAlso s.StartsWith("Erreur lors de l'ouverture de la carte d'aquisition") AndAlso s.Contains("No DAQ device"))
    End Sub

    <Fact>
    Public Sub TractionStartWithAnEmptyLengthBoxSaysSoAndGivesTheBoxesBack()
        Dim avant = Directory.GetFiles(".", "data_*.csv")
        Dim dit As New List(Of String)
        Using t = Repond(Nothing, dit)
            Dim f As New TORVATRO.Traction
            f.Show()
            Membre(f, "TxtB_Longueur").Text = ""
            Appelle(f, "startButton_Click_1", Nothing, EventArgs.Empty)
            Assert.True(Membre(f, "TxtB_Longueur").Enabled)
            f.Close()
        End Using
        For Each fichier In Directory.GetFiles(".", "data_*.csv").Except(avant)
            File.Delete(fichier)
        Next

        Assert.Contains(dit, Function(s) s IsNot Nothing AndAlso s.Contains("format"))
    End Sub

    ' A recording as Traction writes it (7 header lines, then time, displacement and force
    ' voltages), replayed with the Relecture button in a folder holding the given ini lines.
    Private Shared Function Rejoue(s As String, n As Integer, ini As String()) As TORVATRO.Traction
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        If ini IsNot Nothing Then File.WriteAllLines(Path.Combine(dossier, "INI_FILE_TORVATRO_Traction.ini"), ini)
        Dim lignes As New List(Of String) From {"01/01/2026 10:00:00", " Longueur ini" & s & " Largeur ini" & s & " Epaisseur ini", "100" & s & "10" & s & "1",
            " Gamme Deplacement" & s & " Gamme Force", "50" & s & "10500", " Temps(ms) " & s & "V(deplacement)" & s & " V(Force)", " 0 " & s & "-5" & s & "-5"}
        For i = 0 To n - 1
            lignes.Add((i * 20).ToString & s & (i Mod 5).ToString & s & (i Mod 7).ToString)
        Next
        Dim csv = Path.Combine(dossier, "essai.csv")
        File.WriteAllLines(csv, lignes)
        Dim courant = Environment.CurrentDirectory
        Dim f As New TORVATRO.Traction
        Try
            Environment.CurrentDirectory = dossier
            Using t = OdfClmnJobTests.Repond(New Queue(Of String)({csv}), New List(Of String))
                f.Show()
                Appelle(f, "Btn_Relecture_Click", Nothing, EventArgs.Empty)
            End Using
        Finally
            Environment.CurrentDirectory = courant
        End Try
        Return f
    End Function

    <Fact>
    Public Sub TractionReplaysARecordingOfMoreThan5000Lines()
        Dim f = Rejoue(vbTab, 6000, Nothing)
        Dim chart = CType(Membre(f, "Chart1"), DataVisualization.Charting.Chart)
        Assert.Equal(1, chart.Series.Count)
        Assert.Equal(4999, chart.Series(0).Points.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub TractionReplaysACommaSeparatedRecordingWhenTheIniSaysVirgule()
        Dim f = Rejoue(",", 100, {"USB-6008", "Dev1/ai0:1", "-5", "5", "20", "1000", "0.5", "Virgule", "-5", "-5"})
        Dim chart = CType(Membre(f, "Chart1"), DataVisualization.Charting.Chart)
        Assert.Equal(1, chart.Series.Count)
        Assert.Equal(98, chart.Series(0).Points.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub TractionReplaysARecordingWithTooFewPointsAndSaysSo()
        Dim f = Rejoue(vbTab, 3, Nothing)
        Assert.Contains("Trop peu de points", CStr(Membre(f, "Lbl_Info").Text))
        f.Close()
    End Sub

    <Fact>
    Public Sub OrangeCameraOnWithoutCameraSaysNoneIsConnected()
        Dim dit As New List(Of String)
        Using t = Repond(Nothing, dit)
            Dim f As New TORVATRO.Orange
            f.Show()
            Appelle(f, "btn_camera_tkd_on_Click", Nothing, EventArgs.Empty)
            f.Close()
        End Using

        Assert.Contains("There is no Lumenera camera connected.", dit)
    End Sub

    ' The ticked band-contrast map goes to the report folder as a PNG, and the Word document
    ' (written as text by the stand-in) names it as its picture.
    <Fact>
    Public Sub EbsdReportWritesTheTickedMapAndTheDocumentInTheReportFolder()
        TORVATRO.ModulepublicDeclarations.map_BC = CarteCourante()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dossier)
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        TORVATRO.ModulepublicDeclarations.FileSansExt = "essai"
        Dim dit As New List(Of String)
        Dim r As New TORVATRO.report_EBSD
        r.Show()
        Membre(r, "CB_band_Contrast").Checked = True

        Using t = Repond(Nothing, dit)
            Appelle(r, "Btn_do_report_Click", Nothing, EventArgs.Empty)
        End Using
        r.Close()

        Dim rapport = Path.Combine(dossier, "essai_report")
        Assert.Contains("Your report is over, it is located in " & rapport, dit)
        Assert.True(PixelsColores(Path.Combine(rapport, "01_Test map.png")) > 1000)
        Assert.Contains("[picture " & Path.Combine(rapport, "01_Test map.png"), File.ReadAllText(Path.Combine(rapport, "essai_report.pdf")))
        Directory.Delete(dossier, True)
    End Sub
    ' --- instantgraph.vb ---
    ' Copy to clipboard draws the chart in print colours (blue series) and gives the screen colours
    ' back afterwards, the series' own colour included.
    <Fact>
    Public Sub InstantGraphCopyToClipboardGivesTheSeriesColourBack()
        Dim g As New TORVATRO.instantgraph
        g.select_type(2)
        g.Show()
        Try
            Dim chart = Membre(g, "Chart1")
            For i = 0 To 19
                chart.Series(0).Points.AddXY(i, 50 + i)
            Next
            chart.Series(0).Color = Color.GreenYellow
            Appelle(g, "CopyToClipboardToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Assert.Equal(Color.GreenYellow.ToArgb(), CType(chart.Series(0).Color, Color).ToArgb())
            Assert.True(CBool(chart.Visible))
        Finally
            g.Close()
        End Try
    End Sub

    ' Copy to Clipboard on the profile table puts its cells on the clipboard as text, which other
    ' programs paste.
    <Fact>
    Public Sub InstantGraphTableCopyPutsTheCellsAsText()
        Dim g As New TORVATRO.instantgraph
        g.select_type(2)
        g.Show()
        Try
            Dim table = CType(Membre(g, "DataGridView1"), DataGridView)
            table.ColumnCount = 3
            table.RowCount = 2
            table.Rows(0).SetValues(10.5, 20.5, 123.25)
            table.Rows(1).SetValues(11.5, 21.5, 456.75)
            Clipboard.Clear()
            Appelle(g, "CopyToClipboardToolStripMenuItem1_Click", Nothing, EventArgs.Empty)
            Dim texte = Clipboard.GetText()
            Assert.Contains(456.75.ToString(), texte)
        Finally
            g.Close()
        End Try
    End Sub
    ' --- end instantgraph.vb ---

    ' --- Orange.FormLoadAndDmdRedraw.vb ---
    ' Each mask redraw (every settings change, every camera frame) shows a new DMD preview; the
    ' preview it replaces is released instead of piling up.
    <Fact>
    Public Sub OrangeMaskRedrawReleasesThePreviousDmdPreview()
        Dim dit As New List(Of String)
        Using t = Repond(Nothing, dit)
            Dim f As New TORVATRO.Orange
            f.Show()
            Try
                Dim apercu = CType(Membre(f, "PictureBox_DMD"), PictureBox)
                Membre(f, "Nud_Mask_Circulaire").Value = 100
                Dim ancienne = apercu.BackgroundImage
                Assert.NotNull(ancienne)
                Membre(f, "Nud_Mask_Circulaire").Value = 120
                Assert.NotSame(ancienne, apercu.BackgroundImage)
                Assert.Throws(Of ArgumentException)(Function() ancienne.Width)
            Finally
                f.Close()
            End Try
        End Using
    End Sub
    ' --- end Orange.FormLoadAndDmdRedraw.vb ---

    ' --- Orange.TiffExportAndNiDevices / Orange.TkdCameraControls / Orange.ViewModesAndIniSettings ---
    ' The Kikuchi TIFF that Orange's scans save (Save_TIF) names its description text and 1/100
    ' resolutions by offsets that hold them, and lists its tags in ascending order.
    <Fact>
    Public Sub OrangeScanTiffHoldsItsDescriptionAndResolution()
        Dim chemin = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".tif")
        Dim f As New TORVATRO.Orange
        Appelle(f, "Save_TIF", chemin, 2, 2, 32, New Single(1, 1) {{1, 2}, {3, 4}})
        f.Dispose()
        Dim b = File.ReadAllBytes(chemin)
        File.Delete(chemin)
        Dim tags = Enumerable.Range(0, BitConverter.ToUInt16(b, 8)).Select(Function(k) 10 + 12 * k).ToDictionary(Function(e) CInt(BitConverter.ToUInt16(b, e)), Function(e) e)
        Assert.Equal(tags.Keys.OrderBy(Function(k) k), tags.Keys)
        Dim e270 = tags(270)
        Assert.Equal("Kikuchi from TORVATRO", System.Text.Encoding.ASCII.GetString(b, BitConverter.ToInt32(b, e270 + 8), BitConverter.ToInt32(b, e270 + 4)))
        Dim r282 = BitConverter.ToInt32(b, tags(282) + 8)
        Assert.Equal({1UI, 100UI}, {BitConverter.ToUInt32(b, r282), BitConverter.ToUInt32(b, r282 + 4)})
    End Sub

    ' A map of 1000 x 1000 points, step 1 and 100 ms exposure takes 100000 s: the expected time
    ' counts the day in its hours.
    <Fact>
    Public Sub OrangeExpectedTimeOfAScanOverADayCountsAllItsHours()
        Dim f As New TORVATRO.Orange
        Membre(f, "NUD_TKD_stepszie").Value = 1D
        Membre(f, "NUD_TKD_exposure").Value = 100D
        Membre(f, "NUD_TKD_pointX").Value = 1000D
        Membre(f, "NUD_TKD_pointY").Value = 1000D
        Assert.Equal("27 hours, 46 minutes and 40 seconds", CStr(Membre(f, "lbl_expected_time").Text))
        f.Dispose()
    End Sub

    ' An Orange ini file that exists but cannot be opened (held by another program) is reported
    ' and the default settings are used.
    <Fact>
    Public Sub OrangeIniThatCannotBeOpenedGivesTheDefaults()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        Dim ini = Path.Combine(dossier, "INI_FILE_TORVATRO_Orange.ini")
        File.WriteAllLines(ini, {"USB-6008", "Dev7"})
        Dim declaration = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.Declaration", True).GetField("Device_ID")
        declaration.SetValue(Nothing, "Dev7")
        Dim courant = Environment.CurrentDirectory
        Dim dit As New List(Of String)
        Dim f As New TORVATRO.Orange
        Try
            Environment.CurrentDirectory = dossier
            Using verrou = File.Open(ini, FileMode.Open, FileAccess.ReadWrite, FileShare.None), t = Repond(Nothing, dit)
                Appelle(f, "lecture_ini")
            End Using
        Finally
            Environment.CurrentDirectory = courant
            f.Dispose()
            Directory.Delete(dossier, True)
        End Try

        Assert.Contains(dit, Function(s) s IsNot Nothing AndAlso s.Contains("An error occured when reading the '*.ini' file."))
        Assert.Equal("Dev1", CStr(declaration.GetValue(Nothing)))
    End Sub
    ' --- end Orange.TiffExportAndNiDevices / Orange.TkdCameraControls / Orange.ViewModesAndIniSettings ---

    ' Rolling at the window's defaults (1000 rpm): the power is the torque times the roll's
    ' angular speed, 1000 x 2 pi / 60 rad/s, not the surface speed over the flattened radius.
    <Fact>
    Public Sub RollingPowerIsTheTorqueTimesTheRollAngularSpeed()
        Dim dossier = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, "ROLLING")
        Dim avant = If(Directory.Exists(dossier), Directory.GetFiles(dossier), {})
        Dim f As New TORVATRO.Rolling
        f.Show()
        Dim couple = CDbl(Membre(f, "lbl_CoupleLam").Text)
        Dim puissance = CDbl(Membre(f, "lbl_PuissanceLam").Text)
        f.Close()
        For Each fichier In Directory.GetFiles(dossier).Except(avant)
            File.Delete(fichier)
        Next

        Assert.True(couple > 1, couple.ToString)
        Assert.InRange(puissance, (couple - 0.05) * 1000 * 2 * Math.PI / 60, (couple + 0.05) * 1000 * 2 * Math.PI / 60)
    End Sub

End Class

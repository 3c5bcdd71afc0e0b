Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' X-ray profile jobs (MAIN ▸ Import data ▸ X-ray ▸ profiles): generic text .dat files go through
' PROF_Imports into a .h5atex file, which MAIN opens in PROFILES; then peaks, fits, austenite,
' all-scan views and exports are run from PROFILES' own buttons, the dialogs answered as a user does.
Public Class ProfilesJobTests
    Implements IDisposable

    Private Shared ReadOnly Programme As Assembly = GetType(TORVATRO.ModulepublicDeclarations).Assembly
    Private ReadOnly vus As New List(Of String)
    Private ReadOnly fautes As New List(Of String)
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly minuterie As New Timer With {.Interval = 200}
    Private ReadOnly garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
    ' The name the next save dialog gets.
    Private aSauver As String

    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Directory.CreateDirectory(dossier)
        AddHandler Application.ThreadException, garde
        AddHandler minuterie.Tick, AddressOf Repond
        minuterie.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        minuterie.Stop()
        RemoveHandler Application.ThreadException, garde
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Directory.Delete(dossier, True)
    End Sub

    ' The program's default instance of a form (My.Forms), as MAIN and its windows name them.
    Private Shared Function Defaut(nom As String) As Form
        Dim formes = Programme.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(formes.GetType().GetProperty(nom).GetValue(formes), Form)
    End Function

    ' A click on a button or menu item, also on the pages the window keeps hidden until its menu
    ' shows them.
    Private Shared Sub Clique(f As Form, nom As String)
        Dim cible = f.GetType().GetProperty(nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
        Dim base As Type = If(TypeOf cible Is Control, GetType(Control), GetType(ToolStripItem))
        base.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cible, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Function Ctrl(Of T As Control)(f As Control, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    ' Answers the modal dialogs: a file dialog gets aSauver, the program's messages get OK / Yes,
    ' Mono's message boxes are closed; each text is kept in vus.
    Private Sub Repond(sender As Object, e As EventArgs)
        Const champs = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "DialogForm" Then
                Dim dlg = f.GetType().GetField("owner", champs).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", champs).GetValue(dlg), ComboBox).Text = aSauver
                CType(GetType(FileDialog).GetField("openSaveButton", champs).GetValue(dlg), Button).PerformClick()
            ElseIf TypeOf f Is TORVATRO.MessageBox Then
                vus.Add(Ctrl(Of Label)(f, "Label_info").Text)
                Ctrl(Of Button)(f, "btn_OK").PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                vus.Add(CStr(f.GetType().GetField("msgbox_text", champs).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    ' A 2θ scan (step 0.05°) with a "lambda = ..." header line and Gaussian peaks (2θ, height,
    ' FWHM) on 20 counts.
    Private Function Scan(nom As String, lambda As Double, debut As Double, fin As Double, ParamArray pics As Double()()) As String
        Dim lignes As New List(Of String) From {"# synthetic scan", "lambda = " & lambda.ToString(Globalization.CultureInfo.InvariantCulture)}
        For k = 0 To CInt((fin - debut) / 0.05)
            Dim t = debut + 0.05 * k
            lignes.Add(t.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & " " & (20 + pics.Sum(Function(p) p(1) * Math.Exp(-Math.Log(2) * ((t - p(0)) / (p(2) / 2)) ^ 2))).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        Next
        Dim f = Path.Combine(dossier, nom)
        File.WriteAllLines(f, lignes)
        Return f
    End Function

    ' MAIN ▸ profiles ▸ SELBEVEL ▸ DAT: the files are chosen in the import window's dialog, the
    ' columns it found are imported, the .h5atex is saved and MAIN opens it in PROFILES.
    Private Function Importe(nbPhases As Integer, ParamArray fichiers As String()) As Form
        Appelle(Defaut("MAIN"), "Btn_Open_PROF_Click", Nothing, EventArgs.Empty)
        Dim imp = Defaut("PROF_Imports")
        Application.DoEvents()
        Ctrl(Of NumericUpDown)(imp, "NUD_nbphase_prof").Value = nbPhases
        Ctrl(Of Button)(imp, "btn_SELBEVEL").PerformClick()
        Ctrl(Of ComboBox)(imp, "CB_filetypePF").SelectedItem = "DAT"
        Dim dlg = CType(imp.GetType().GetField("_OpenFileDialogPROF", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(imp), OpenFileDialog)
        dlg.Multiselect = True
        dlg.FileName = fichiers(0)
        GetType(FileDialog).GetField("fileNames", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dlg, fichiers)
        GetType(FileDialog).GetMethod("OnFileOk", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, {New System.ComponentModel.CancelEventArgs()})
        Application.DoEvents()
        aSauver = Path.Combine(dossier, "profils.h5atex")
        Ctrl(Of Button)(imp, "Btn_Import_XRAY").PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "PROFILES")
    End Function

    Private Shared Sub Appelle(cible As Object, nom As String, ParamArray args As Object())
        cible.GetType().GetMethod(nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(cible, args)
    End Sub

    Private Sub PasDeFaute()
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.False(vus.Any(Function(v) v.Contains("rror") OrElse v.Contains("could not") OrElse v.Contains("went wrong")), String.Join(" | ", vus))
    End Sub

    ' A Cu scan of aluminium ((111) and (200) peaks) opens in PROFILES with its 601 points
    ' and the Cu wave lengths.
    <Fact>
    Public Sub DatScanIsImportedAndOpensInProfiles()
        Dim pr = Importe(1, Scan("al.dat", 1.5406, 30, 60, {38.45, 1000, 0.3}, {44.7, 480, 0.3}))
        PasDeFaute()
        Assert.True(pr.Visible)
        Dim lu = TORVATRO.ModulepublicDeclarations.lo_PROF
        Assert.Equal(601, lu.les_scans(0).Nb_Donnees_lu)
        Assert.Equal(1.540592, lu.les_scans(0).Long_Onde_Ka1, 6)
        Assert.Equal(38.45F, lu.les_scans(0).Deux_theta(169), 3)
        Assert.Equal(1020.0F, lu.les_scans(0).X_intensTOUT(169), 0)
    End Sub

    ' Find peaks puts (111) and (200) of the aluminium phase in the first two peak rows;
    ' with the two rows, the fitting method and the region of interest set, the Gauss fit and then
    ' the Lorentz fit give back a = 0.405 nm; Advanced shows the fit settings.
    <Fact>
    Public Sub PeaksAreFoundAndGaussAndLorentzFitsGiveTheLattice()
        Dim pr = Importe(1, Scan("al.dat", 1.5406, 30, 60, {38.45, 1000, 0.3}, {44.7, 480, 0.3}))
        Clique(pr, "btn_find_peaks")
        Assert.Equal({1D, 1D, 1D, 2D, 0D, 0D}, {"NUD_h_0", "NUD_k_0", "NUD_l_0", "NUD_h_1", "NUD_k_1", "NUD_l_1"}.Select(Function(n) Ctrl(Of NumericUpDown)(pr, n).Value))
        Ctrl(Of NumericUpDown)(pr, "NUD_prof_nbpeak").Value = 2
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_max").Value = 60
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_min").Value = 30
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        Dim sc = TORVATRO.ModulepublicDeclarations.lo_PROF.les_scans(0)
        For Each modele In {"Gauss", "Lorentz"}
            Ctrl(Of ComboBox)(pr, "CB_Math_Func_prof").SelectedItem = modele
            Clique(pr, "btn_prof_fit")
            Assert.Equal(0.405, sc.Fit_param_a(0), 3)
            Assert.InRange(sc.Fit_FWHM(0, 0), 0.2F, 0.32F)
        Next
        Clique(pr, "Btn_Prof_advanced")
        PasDeFaute()
        Assert.Equal(5000D, Ctrl(Of NumericUpDown)(Defaut("PROF_Param_Fit"), "NUD_Nb_calls").Value)
    End Sub

    ' On a scan where the phase has no reflection (aluminium, Cu, 20 to 30°), find peaks
    ' leaves the ten peak rows as they were, instead of filling them all with plane 0 of phase 0
    ' and a 0 to 1.25° window.
    <Fact>
    Public Sub FindPeaksWithNoReflectionInTheScanLeavesThePeakRows()
        Dim pr = Importe(1, Scan("al.dat", 1.5406, 20, 30, {25, 100, 0.3}))
        Dim noms = Enumerable.Range(0, 10).SelectMany(Function(i) {"NUD_h_" & i, "NUD_k_" & i, "NUD_l_" & i, "NUD_pic_sta_" & i, "NUD_pic_end_" & i}).ToArray()
        Dim avant = noms.Select(Function(n) Ctrl(Of NumericUpDown)(pr, n).Value).ToArray()
        Clique(pr, "btn_find_peaks")
        PasDeFaute()
        Assert.Equal(avant, noms.Select(Function(n) Ctrl(Of NumericUpDown)(pr, n).Value).ToArray())
    End Sub

    ' PROFILES.TiffExport3DViewer: on a scan that holds (200) and (220) of aluminium but not
    ' (111), find peaks run a second time still puts both in the first two peak rows.
    <Fact>
    Public Sub FindPeaksTwiceKeepsTheReflectionsOfTheScan()
        Dim pr = Importe(1, Scan("al.dat", 1.5406, 40, 70, {44.7, 480, 0.3}, {65.1, 300, 0.3}))
        Clique(pr, "btn_find_peaks")
        Clique(pr, "btn_find_peaks")
        PasDeFaute()
        Assert.Equal({2D, 0D, 0D, 1D, 2D, 2D, 0D, 1D}, {"h_0", "k_0", "l_0", "Ph_0", "h_1", "k_1", "l_1", "Ph_1"}.Select(Function(n) Ctrl(Of NumericUpDown)(pr, "NUD_" & n).Value))
    End Sub

    ' With a Cr tube, a ferrite (211) and an austenite (220) peak fitted in two phases (the
    ' lattice boxes set to 0.2866 and 0.3593 nm), the austenite window gives the austenite share.
    <Fact>
    Public Sub AusteniteWindowOpensOnFerriteAndAustenitePeaks()
        Dim pr = Importe(2, Scan("acier.dat", 2.2897, 120, 165, {156.1, 800, 0.8}, {128.7, 300, 0.8}))
        Ctrl(Of NumericUpDown)(pr, "NUD_a_1").Value = 0.2866D
        Ctrl(Of NumericUpDown)(pr, "NUD_a_2").Value = 0.3593D
        ' The import keeps the fit values of the first phase only: the second one's peak shape
        ' factor is typed in as the first one's.
        Ctrl(Of NumericUpDown)(pr, "NUD_SF_2").Value = Ctrl(Of NumericUpDown)(pr, "NUD_SF_1").Value
        Ctrl(Of NumericUpDown)(pr, "NUD_prof_nbpeak").Value = 2
        For Each r In {({"0", "2", "1", "1", "154.5", "157.5", "1"}), ({"1", "2", "2", "0", "127", "130.4", "2"})}
            Ctrl(Of NumericUpDown)(pr, "NUD_Ph_" & r(0)).Value = CDec(r(6))
            Ctrl(Of NumericUpDown)(pr, "NUD_h_" & r(0)).Value = CDec(r(1))
            Ctrl(Of NumericUpDown)(pr, "NUD_k_" & r(0)).Value = CDec(r(2))
            Ctrl(Of NumericUpDown)(pr, "NUD_l_" & r(0)).Value = CDec(r(3))
            Ctrl(Of NumericUpDown)(pr, "NUD_pic_end_" & r(0)).Value = CDec(r(5))
            Ctrl(Of NumericUpDown)(pr, "NUD_pic_sta_" & r(0)).Value = CDec(r(4))
        Next
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_max").Value = 165
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_min").Value = 120
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        Ctrl(Of ComboBox)(pr, "CB_Math_Func_prof").SelectedItem = "Gauss"
        Clique(pr, "btn_prof_fit")
        Clique(pr, "btn_PROF_Austenite")
        PasDeFaute()
        Dim aus = Defaut("PROF_Austenite")
        Assert.True(aus.Visible)
        ' Same widths: the fitted areas go as the heights, 300 / (800 + 300) = 27 %.
        Dim texte = Ctrl(Of Label)(aus, "lbl_Moyenne_Intens_Fit").Text
        Assert.InRange(CDbl(Text.RegularExpressions.Regex.Match(texte, "[0-9.]+").Value), 25, 29)
    End Sub

    ' Two scans to one map (all_scans.bmp, a row per scan) and to the multi-profile graph,
    ' whose series go to a csv file and which is saved as png.
    <Fact>
    Public Sub AllScansGoToOneMapAndToTheMultiProfileGraph()
        Dim pr = Importe(1, Scan("a.dat", 1.5406, 30, 60, {38.45, 1000, 0.3}), Scan("b.dat", 1.5406, 30, 60, {38.45, 500, 0.3}))
        Assert.Equal(2, TORVATRO.ModulepublicDeclarations.lo_PROF.Nb_Scans)
        Clique(pr, "SaveAllScansToOneImageToolStripMenuItem")
        Using carte As New Drawing.Bitmap(Path.Combine(dossier, "all_scans.bmp"))
            Assert.Equal(601, carte.Width)
            Assert.Equal(2, carte.Height)
        End Using
        Clique(pr, "Btn_Multi_Profile")
        Dim multi = Defaut("PROF_Multi_Graph")
        aSauver = Path.Combine(dossier, "Graph_profile.csv")
        Clique(multi, "btn_Export_Series")
        Assert.True(File.ReadLines(aSauver).Count() > 600)
        aSauver = Path.Combine(dossier, "Graph_profile.png")
        Clique(multi, "btn_savegraphinstantplot")
        PasDeFaute()
        Assert.True(File.Exists(aSauver))
    End Sub

    ' The sum and current scan go to _SUM.txt / JSON, the graph to png, and the profile is
    ' saved to a new .h5atex that MAIN opens again in PROFILES.
    <Fact>
    Public Sub ProfileIsExportedAndSavedToH5Again()
        Dim pr = Importe(1, Scan("al.dat", 1.5406, 30, 60, {38.45, 1000, 0.3}, {44.7, 480, 0.3}))
        Clique(pr, "ExportSumAndCurrentProfileToFileToolStripMenuItem")
        Dim somme = Directory.GetFiles(dossier, "*_SUM.txt").Single()
        Assert.Equal(603, File.ReadLines(somme).Count())
        aSauver = Path.Combine(dossier, "graphe.png")
        Clique(pr, "SaveGraphToImageToolStripMenuItem")
        Assert.True(File.Exists(aSauver))
        aSauver = Path.Combine(dossier, "copie.h5atex")
        Dim avant = TORVATRO.ModulepublicDeclarations.lo_PROF
        Clique(pr, "btn_PROF_Save_Param")
        PasDeFaute()
        Assert.True(File.Exists(aSauver))
        Assert.NotSame(avant, TORVATRO.ModulepublicDeclarations.lo_PROF)
        Assert.Equal(601, TORVATRO.ModulepublicDeclarations.lo_PROF.les_scans(0).Nb_Donnees_lu)
        Assert.True(Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "PROFILES").Visible)
    End Sub

    ' A PULSETEC ring (cos α) file, 36 scans of a ferrite (211) peak whose 2θ follows
    ' 156.1 + 0.3 cos α, is imported, fitted on all scans (Gauss) and opens the strain window.
    <Fact>
    Public Sub PulstecRingIsFittedAndOpensTheStrainWindow()
        Const n = 201
        Dim angles = Enumerable.Range(0, n).Select(Function(k) 162 - 0.06 * k).ToArray()
        Dim lignes As New List(Of String) From {"Sample distance(Monitor),40.0 mm", "Sample distance(Analysis),40.0 mm", "X-ray incidence angle,35.0 deg", "Profile", "Pixel",
            String.Join(",", Enumerable.Range(1, n + 2)), String.Join(",", angles.Select(Function(a) a.ToString("0.00", Globalization.CultureInfo.InvariantCulture))), "start,0"}
        For i = 0 To 35
            Dim centre = 156.1 + 0.3 * Math.Cos(i * 10 * Math.PI / 180)
            lignes.Add("alpha " & (i * 10) & "," & String.Join(",", angles.Select(Function(a) CInt(1000 * (20 + 800 * Math.Exp(-Math.Log(2) * ((a - centre) / 0.4) ^ 2))))))
        Next
        Dim f = Path.Combine(dossier, "anneau.csv")
        File.WriteAllLines(f, lignes)
        Appelle(Defaut("MAIN"), "Btn_Open_PROF_Click", Nothing, EventArgs.Empty)
        Dim imp = Defaut("PROF_Imports")
        Application.DoEvents()
        Ctrl(Of Button)(imp, "Btn_PulseTec").PerformClick()
        Ctrl(Of ComboBox)(imp, "CB_filetypePF").SelectedItem = "CSV"
        Dim dlg = CType(imp.GetType().GetField("_OpenFileDialogPROF", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(imp), OpenFileDialog)
        dlg.FileName = f
        aSauver = Path.Combine(dossier, "anneau.h5atex")
        GetType(FileDialog).GetMethod("OnFileOk", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, {New System.ComponentModel.CancelEventArgs()})
        Application.DoEvents()
        Dim pr = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "PROFILES")
        Assert.Equal(36, TORVATRO.ModulepublicDeclarations.lo_PROF.Nb_Scans)
        Ctrl(Of ComboBox)(pr, "CB_Math_Func_prof").SelectedItem = "Gauss"
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        Ctrl(Of NumericUpDown)(pr, "NUD_a_1").Value = 0.2866D
        Ctrl(Of NumericUpDown)(pr, "NUD_Ph_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_h_0").Value = 2
        Ctrl(Of NumericUpDown)(pr, "NUD_k_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_l_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_end_0").Value = 157.7D
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_sta_0").Value = 154.5D
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_max").Value = 162
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_min").Value = 150
        Clique(pr, "btn_prof_fit")
        Clique(pr, "Btn_PROF_Apply_To_All")
        Clique(pr, "PB_play")
        Dim sc = TORVATRO.ModulepublicDeclarations.lo_PROF.les_scans
        ' The peak sits higher at α = 0 than at 180°: a smaller lattice spacing there.
        Assert.True(sc(0).Fit_param_a(0) < sc(18).Fit_param_a(0))
        Clique(pr, "btn_PROF_Strain")
        Dim st = TORVATRO.ModulepublicDeclarations.lo_PROF.Les_Strains
        ' A cos α term only: the cos fit carries the strain, the sin fit none.
        Assert.True(Math.Abs(st.Regress_Lin_Eps1_a) > 20 * Math.Abs(st.Regress_Lin_Eps2_a))
        Assert.True(Math.Abs(st.Sigma(0, 0)) > 10)
        PasDeFaute()
        Assert.True(Defaut("PROF_Strain").Visible)
    End Sub

    ' sin²ψ: five scans of the aluminium (111) peak at ψ = 0 to 60°, the peak 0.3° higher
    ' at sin²ψ = 1, are fitted (one scan, applied to all, all scans) and the sin²ψ window opens on
    ' them. The .dat reader gives no ψ: the profile gets the sin²ψ type and ψ a sin²ψ set carries.
    <Fact>
    Public Sub SinSquarePsiScansOpenTheSin2Window()
        Dim psis = {0, 15, 30, 45, 60}
        Dim pr = Importe(1, psis.Select(Function(p) Scan("psi" & p & ".dat", 1.5406, 34, 43, {38.45 + 0.3 * Math.Sin(p * Math.PI / 180) ^ 2, 1000, 0.3})).ToArray())
        Dim lu = TORVATRO.ModulepublicDeclarations.lo_PROF
        lu.type_scan = 201
        For i = 0 To 4
            lu.khi(i) = psis(i)
            lu.les_scans(i).Khi = psis(i)
        Next
        Ctrl(Of ComboBox)(pr, "CB_Math_Func_prof").SelectedItem = "Gauss"
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        Ctrl(Of NumericUpDown)(pr, "NUD_Ph_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_h_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_k_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_l_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_end_0").Value = 40
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_sta_0").Value = 37
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_max").Value = 43
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_min").Value = 34
        Clique(pr, "btn_prof_fit")
        Clique(pr, "Btn_PROF_Apply_To_All")
        Clique(pr, "PB_play")
        Clique(pr, "btn_PROF_Strain")
        PasDeFaute()
        Assert.True(Defaut("PROF_Strain_Sin2").Visible)
        ' ε against sin²ψ: the slope is -cot θ Δθ = -cot 19.2° · 0.15° = -0.0075.
        Assert.InRange(lu.Les_Strains.Regress_Lin_a(0), -0.008F, -0.007F)
    End Sub

    ' PROFILES.RegularGridPoleFigures: five scans of the aluminium (111) peak at ψ = 0 to 60° (φ = 0),
    ' integrated on the regular 5° grid, put into each ψ cell the counts summed over the peak
    ' window, the last scan's cell too, and a cell that one scan falls in is not halved.
    <Fact>
    Public Sub RegularGridIntegrationPutsEachScanWholeInItsCell()
        Dim psis = {0, 15, 30, 45, 60}
        Dim pr = Importe(1, psis.Select(Function(p) Scan("psi" & p & ".dat", 1.5406, 34, 43, {38.45, 1000, 0.3})).ToArray())
        Dim lu = TORVATRO.ModulepublicDeclarations.lo_PROF
        For i = 0 To 4
            lu.khi(i) = psis(i)
            lu.les_scans(i).Khi = psis(i)
        Next
        Ctrl(Of NumericUpDown)(pr, "NUD_Ph_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_h_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_k_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_l_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_end_0").Value = 40
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_sta_0").Value = 37
        Ctrl(Of RadioButton)(pr, "RB_Integration").Checked = True
        Ctrl(Of RadioButton)(pr, "RB_Integration_Regular_Grid").Checked = True
        aSauver = Path.Combine(dossier, "grille.h5atex")
        Clique(pr, "PB_play")
        PasDeFaute()
        ' The window runs from the first point above 37° to the first point above 40°.
        Dim t = lu.les_scans(0).Deux_theta
        Dim aire = Enumerable.Range(Array.FindIndex(t, Function(x) x > 37), Array.FindIndex(t, Function(x) x > 40) - Array.FindIndex(t, Function(x) x > 37) + 1).Sum(Function(n) lu.les_scans(0).X_intensTOUT(n))
        Dim pf = CType(pr.GetType().GetField("lo_expf_local", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pr), TORVATRO.EXPF).List_PF(0)
        Assert.All(psis, Sub(p) Assert.Equal(aire, pf.intensite_reg(p \ 5 + 1, 1), 0))
    End Sub

    ' PROFILES.InitAndProfileDrawing: one peak (44 to 46°) in the middle of the region of interest (30 to
    ' 60°) leaves two free gaps of the same width: Auto background puts one zone in each of them
    ' (2° in from their edges), not twice the same one.
    <Fact>
    Public Sub AutoBackgroundUsesBothGapsOfTheSameWidth()
        Dim pr = Importe(1, Scan("al.dat", 1.5406, 30, 60, {45, 1000, 0.3}))
        Ctrl(Of NumericUpDown)(pr, "NUD_prof_nbpeak").Value = 2
        Ctrl(Of NumericUpDown)(pr, "NUD_prof_nbpeak").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_max").Value = 60
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_min").Value = 30
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_end_0").Value = 46
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_sta_0").Value = 44
        Clique(pr, "Btn_Autobgd")
        PasDeFaute()
        Assert.Equal({48D, 58D, 32D, 42D}, {"NUD_bgd_sta_0", "NUD_bgd_end_0", "NUD_bgd_sta_1", "NUD_bgd_end_1"}.Select(Function(n) Ctrl(Of NumericUpDown)(pr, n).Value))
    End Sub

    ' PROFILES.PoleFigureCalculation: four scans of one peak at 39.7° (ψ = 0 to 60°), the second of them
    ' measured from 34.5° and the others from 34°, integrated to a CRM pole figure over 37 to 40°:
    ' the two scans after the shifted one are summed over their own 37 to 40° window, not over the
    ' shifted scan's indices, so they give the first scan's intensity.
    <Fact>
    Public Sub CrmIntegrationFindsThePeakWindowOfEachScan()
        Dim debuts = {34, 34.5, 34, 34}
        Dim pr = Importe(1, Enumerable.Range(0, 4).Select(Function(k) Scan("s" & k & ".dat", 1.5406, debuts(k), debuts(k) + 9, {39.7, 1000, 0.3})).ToArray())
        Dim lu = TORVATRO.ModulepublicDeclarations.lo_PROF
        For i = 0 To 3
            lu.khi(i) = 20 * i
            lu.les_scans(i).Khi = 20 * i
        Next
        Ctrl(Of NumericUpDown)(pr, "NUD_Ph_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_h_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_k_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_l_0").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_end_0").Value = 40
        Ctrl(Of NumericUpDown)(pr, "NUD_pic_sta_0").Value = 37
        Ctrl(Of RadioButton)(pr, "RB_Integration").Checked = True
        Ctrl(Of RadioButton)(pr, "RB_Integration_CRM").Checked = True
        aSauver = Path.Combine(dossier, "crm.h5atex")
        Clique(pr, "PB_play")
        PasDeFaute()
        Dim pf = CType(pr.GetType().GetField("lo_expf_local", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pr), TORVATRO.EXPF).List_PF(0)
        Assert.Equal(4, pf.Int_crm.Length)
        Assert.Equal({pf.Int_crm(0), pf.Int_crm(0)}, {pf.Int_crm(2), pf.Int_crm(3)})
    End Sub

    ' PROF_Imports.TextAndDesyReaders: a scan shorter than 500 lines (101 points from 30 to 35°) keeps
    ' its first point: the empty slot after its last line is no header line.
    <Fact>
    Public Sub ShortDatScanKeepsItsFirstPoint()
        Importe(1, Scan("court.dat", 1.5406, 30, 35, {32.5, 1000, 0.3}))
        PasDeFaute()
        Dim sc = TORVATRO.ModulepublicDeclarations.lo_PROF.les_scans(0)
        Assert.Equal(101, sc.Nb_Donnees_lu)
        Assert.Equal(30.0F, sc.Deux_theta(0), 3)
    End Sub

    ' PROF_Imports.TextAndDesyReaders: two scans of different lengths (601 and 801 points) are each
    ' counted on their own file and read whole.
    <Fact>
    Public Sub DatScansOfDifferentLengthsAreReadWhole()
        Importe(1, Scan("a.dat", 1.5406, 30, 60, {38.45, 1000, 0.3}), Scan("b.dat", 1.5406, 30, 70, {38.45, 500, 0.3}))
        PasDeFaute()
        Dim lu = TORVATRO.ModulepublicDeclarations.lo_PROF
        Assert.Equal(601, lu.les_scans(0).Nb_Donnees_lu)
        Assert.Equal(801, lu.les_scans(1).Nb_Donnees_lu)
    End Sub

    ' PROF_Imports.DatAndRawReaders: a wave length outside the listed tubes (1.0 Å) is kept for Ka1, Ka2
    ' and Kb, not replaced by the import window's default Cu one.
    <Fact>
    Public Sub UnlistedWaveLengthIsKeptForKa1Ka2AndKb()
        Importe(1, Scan("al.dat", 1.0, 20, 40, {25.0, 1000, 0.3}))
        PasDeFaute()
        Dim sc = TORVATRO.ModulepublicDeclarations.lo_PROF.les_scans(0)
        Assert.Equal(1.0, sc.Long_Onde_Ka1, 6)
        Assert.Equal(1.0, sc.Long_Onde_Ka2, 6)
        Assert.Equal(1.0, sc.Long_Onde_Kb, 6)
    End Sub

    ' PROF_Multi_Graph: a custom list naming one scan past the last ("1;3" of two scans)
    ' draws scan 1 alone, and in 2D Image mode a list repeating the scans ("1-2;1-2") gives one
    ' image row per entry; both stopped the redraw with an index out of range.
    <Fact>
    Public Sub MultiProfileCustomListsPastTheLastScanOrRepeatedAreDrawn()
        Dim pr = Importe(1, Scan("a.dat", 1.5406, 30, 60, {38.45, 1000, 0.3}), Scan("b.dat", 1.5406, 30, 60, {38.45, 500, 0.3}))
        Clique(pr, "Btn_Multi_Profile")
        Dim multi = Defaut("PROF_Multi_Graph")
        Ctrl(Of CheckBox)(multi, "CB_custom_range").Checked = True
        Ctrl(Of TextBox)(multi, "TB_custom_range").Text = "1;3"
        Clique(multi, "Btn_Redraw")
        Assert.Equal(1, Ctrl(Of DataVisualization.Charting.Chart)(multi, "Chart_prof").Series.Count)
        Ctrl(Of TextBox)(multi, "TB_custom_range").Text = "1-2;1-2"
        Ctrl(Of ComboBox)(multi, "CB_charttype").SelectedItem = "2D Image"
        Clique(multi, "Btn_Redraw")
        PasDeFaute()
        Assert.Equal(4, Ctrl(Of PictureBox)(multi, "PictureBox_2D_Image").BackgroundImage.Height)
    End Sub

    ' PROF_Strain_Sin2.ReplotStrainChart: on the five sin²ψ scans of SinSquarePsiScansOpenTheSin2Window, the Epsilon(Psi) view plots
    ' the strain of each scan against ψ, not its peak width.
    <Fact>
    Public Sub SinSquarePsiEpsilonViewShowsTheStrains()
        Dim psis = {0, 15, 30, 45, 60}
        Dim pr = Importe(1, psis.Select(Function(p) Scan("psi" & p & ".dat", 1.5406, 34, 43, {38.45 + 0.3 * Math.Sin(p * Math.PI / 180) ^ 2, 1000, 0.3})).ToArray())
        Dim lu = TORVATRO.ModulepublicDeclarations.lo_PROF
        lu.type_scan = 201
        For i = 0 To 4
            lu.khi(i) = psis(i)
            lu.les_scans(i).Khi = psis(i)
        Next
        Ctrl(Of ComboBox)(pr, "CB_Math_Func_prof").SelectedItem = "Gauss"
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        For Each r In {({"Ph_0", 1D}), ({"h_0", 1D}), ({"k_0", 1D}), ({"l_0", 1D}), ({"pic_end_0", 40D}), ({"pic_sta_0", 37D}), ({"Interest_max", 43D}), ({"Interest_min", 34D})}
            Ctrl(Of NumericUpDown)(pr, "NUD_" & CStr(r(0))).Value = CDec(r(1))
        Next
        Clique(pr, "btn_prof_fit")
        Clique(pr, "Btn_PROF_Apply_To_All")
        Clique(pr, "PB_play")
        Clique(pr, "btn_PROF_Strain")
        Dim sin2 = Defaut("PROF_Strain_Sin2")
        Ctrl(Of ComboBox)(sin2, "CB_drawmode").SelectedItem = "Epsilon(Psi)"
        PasDeFaute()
        Dim eps = lu.Les_Strains.Epsilon
        Assert.Equal(Enumerable.Range(0, 5).Select(Function(i) CDbl(eps(i, 0))), Ctrl(Of DataVisualization.Charting.Chart)(sin2, "Chart1").Series(0).Points.Select(Function(p) p.YValues(0)))
    End Sub

End Class

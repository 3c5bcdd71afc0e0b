Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq

' Faults of the X-ray profile jobs, met from MAIN ▸ Import data ▸ X-Ray Diffraction Profiles with a
' PANalytical .xrdml and a Bruker RAW1.01 file of five aluminium (422) scans at ψ = 0/20/30/40/50°
' (Cu, goniometer radius 240 mm, peaks built with σ = −200 MPa, E = 70 GPa, ν = 0.33), and a Cr-tube
' steel .xrdml with ferrite and austenite peaks. A timer answers the dialogs as a user does: the
' .h5atex name to the save dialog, OK to the program's messages (their texts are kept), and closes
' Mono's message boxes.
Public Class ProfilesFaultsTests
    Implements IDisposable

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Private Shared ReadOnly Psis As Integer() = {0, 20, 30, 40, 50}
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly fichiers As New Queue(Of String)
    Private ReadOnly dit As New List(Of String)
    Private ReadOnly fautes As New List(Of String)
    Private ReadOnly garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
    Private ReadOnly minuterie As New Timer With {.Interval = 200}

    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Directory.CreateDirectory(dossier)
        AddHandler Application.ThreadException, garde
        AddHandler minuterie.Tick, AddressOf Repond
        minuterie.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        minuterie.Dispose()
        RemoveHandler Application.ThreadException, garde
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Directory.Delete(dossier, True)
    End Sub

    Private Sub Repond(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "DialogForm" Then
                Dim dlg = f.GetType().GetField("owner", Tous).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", Tous).GetValue(dlg), ComboBox).Text = fichiers.Dequeue()
                CType(GetType(FileDialog).GetField("openSaveButton", Tous).GetValue(dlg), Button).PerformClick()
            ElseIf TypeOf f Is TORVATRO.MessageBox Then
                dit.Add(Ctrl(Of Label)(f, "Label_info").Text)
                Ctrl(Of Button)(f, "btn_OK").PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                dit.Add(CStr(f.GetType().GetField("msgbox_text", Tous).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    Private Shared Function Defaut(nom As String) As Form
        Dim formes = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", Tous Or BindingFlags.Static).GetValue(Nothing)
        Return CType(formes.GetType().GetProperty(nom).GetValue(formes), Form)
    End Function

    Private Shared Function Ctrl(Of T As Control)(f As Control, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    ' A click on a button or menu item of a window, also on its pages that are not shown.
    Private Shared Sub Clique(f As Form, nom As String)
        Dim cible = f.GetType().GetProperty(nom, Tous).GetValue(f)
        Dim base As Type = If(TypeOf cible Is Control, GetType(Control), GetType(ToolStripItem))
        base.GetMethod("OnClick", Tous).Invoke(cible, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' Counts at 2θ of the aluminium (422) Kα1 / Kα2 doublet (FWHM 0.3°) at ψ, on 20 counts.
    Private Shared Function Coups(deuxTheta As Double, psi As Integer) As Single
        Dim d = 4.0495 / Math.Sqrt(24) * (1 - 1.33 / 70000 * 200 * Math.Sin(psi * Math.PI / 180) ^ 2 + 0.66 / 70000 * 200)
        Return CSng(20 + {({1.540598, 1000.0}), ({1.544426, 500.0})}.Sum(Function(r) r(1) * Math.Exp(-Math.Log(2) * ((deuxTheta - 360 / Math.PI * Math.Asin(r(0) / 2 / d)) / 0.15) ^ 2)))
    End Function

    ' One .xrdml file of the five scans, 451 points from 133 to 142° (the reader's grid start +
    ' n·span/451), ψ given as the scans' Psi axis.
    Private Function Xrdml() As String
        Dim x As XNamespace = "http://www.xrdml.com/XRDMeasurement/1.5"
        Dim pos = Function(axe As String, v As Object) New XElement(x + "positions", New XAttribute("axis", axe), v)
        Dim doc = New XElement(x + "xrdMeasurements",
            New XElement(x + "sample", New XElement(x + "id", "AL422"), New XElement(x + "name", "aluminium")),
            New XElement(x + "xrdMeasurement",
                New XElement(x + "usedWavelength", New XElement(x + "kAlpha1", "1.540598"), New XElement(x + "kAlpha2", "1.544426"), New XElement(x + "kBeta", "1.39225"), New XElement(x + "ratioKAlpha2KAlpha1", "0.5")),
                New XElement(x + "incidentBeamPath", New XElement(x + "radius", "240"), New XElement(x + "xRayTube", New XElement(x + "tension", "40"), New XElement(x + "current", "40"), New XElement(x + "anodeMaterial", "Cu"))),
                New XElement(x + "diffractedBeamPath", New XElement(x + "radius", "240")),
                Psis.Select(Function(p) New XElement(x + "scan", New XAttribute("status", "Completed"), New XElement(x + "dataPoints",
                    pos("2Theta", {New XElement(x + "startPosition", "133"), New XElement(x + "endPosition", "142")}),
                    pos("Omega", {New XElement(x + "startPosition", "66.5"), New XElement(x + "endPosition", "71")}),
                    pos("Psi", New XElement(x + "commonPosition", p)),
                    New XElement(x + "intensities", String.Join(" ", Enumerable.Range(0, 451).Select(Function(n) CInt(Coups(133 + n * 9 / 451, p))))))))))
        Dim f = Path.Combine(dossier, "al.xrdml")
        doc.Save(f)
        Return f
    End Function

    ' The same five scans as a Bruker RAW1.01 file, field by field as PROF.readRAW and
    ' PROF_Imports.readHeader_Raw read it: 451 points from 133° by 0.02°, scan type 201 (sin²ψ), the
    ' wavelengths in Å.
    Private Function Raw() As String
        Dim f = Path.Combine(dossier, "al.raw")
        Using w As New BinaryWriter(File.Create(f))
            Dim zeros = Sub(n As Integer) w.Write(New Byte(n - 1) {})
            w.Write("RAW1.01".ToCharArray()) : zeros(1)
            w.Write(1) : w.Write(Psis.Length)
            zeros(20 + 72 + 218 + 60 + 162)
            w.Write(40) : w.Write(40) : w.Write(0) : w.Write(0) : w.Write(240.0F) : zeros(40)
            w.Write("Cu".ToCharArray()) : zeros(6)
            For Each v In {(1.540598 + 1.544426 * 0.5) / 1.5, 1.540598, 1.544426, 1.39225, 0.5}
                w.Write(v)
            Next
            w.Write("A".ToCharArray()) : zeros(3 + 8 + 44)
            For Each p In Psis
                w.Write(0) : w.Write(451) : w.Write(66.5) : w.Write(133.0) : w.Write(CDbl(p)) : zeros(8 * 5 + 24 + 4 + 68)
                w.Write(201) : zeros(4) : w.Write(0.02) : zeros(8) : w.Write(1.0F) : w.Write(0) : zeros(56) : w.Write(0) : zeros(44)
                For n = 0 To 450
                    w.Write(Coups(133 + 0.02 * n, p))
                Next
            Next
        End Using
        Return f
    End Function

    ' MAIN ▸ Import data ▸ X-Ray Diffraction Profiles ▸ the maker's button ▸ the file; the .h5atex
    ' is saved next to it and MAIN opens it in PROFILES.
    Private Function Importe(bouton As String, fichier As String) As Form
        Dim main = Defaut("MAIN")
        main.GetType().GetMethod("Btn_Open_PROF_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
        Dim imp = Defaut("PROF_Imports")
        Ctrl(Of Button)(imp, bouton).PerformClick()
        Dim dlg = CType(imp.GetType().GetField("_OpenFileDialogPROF", Tous).GetValue(imp), OpenFileDialog)
        dlg.FileName = fichier
        fichiers.Enqueue(Path.ChangeExtension(fichier, "h5atex"))
        GetType(FileDialog).GetMethod("OnFileOk", Tous).Invoke(dlg, {New System.ComponentModel.CancelEventArgs()})
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "PROFILES")
    End Function

    ' One .xrdml file (Cr tube, radius 240 mm) of two scans at ψ = 0 and 20°, 901 points from 120 to
    ' 165°: ferrite (211) at 156.1° and austenite (220) at 128.7°, FWHM 0.8°, the austenite taking
    ' 10 % then 30 % of the 1000 counts of height.
    Private Function Acier() As String
        Dim x As XNamespace = "http://www.xrdml.com/XRDMeasurement/1.5"
        Dim pic = Function(t As Double, c As Double, h As Double) h * Math.Exp(-Math.Log(2) * ((t - c) / 0.4) ^ 2)
        Dim coups = Function(n As Integer, part As Double) CInt(pic(120 + n * 45 / 901, 156.1, 1000 * (1 - part)) + pic(120 + n * 45 / 901, 128.7, 1000 * part))
        Dim pos = Function(axe As String, v As Object) New XElement(x + "positions", New XAttribute("axis", axe), v)
        Dim doc = New XElement(x + "xrdMeasurements",
            New XElement(x + "sample", New XElement(x + "id", "ACIER"), New XElement(x + "name", "steel")),
            New XElement(x + "xrdMeasurement",
                New XElement(x + "usedWavelength", New XElement(x + "kAlpha1", "2.28970"), New XElement(x + "kAlpha2", "2.29361"), New XElement(x + "kBeta", "2.08487"), New XElement(x + "ratioKAlpha2KAlpha1", "0.5")),
                New XElement(x + "incidentBeamPath", New XElement(x + "radius", "240"), New XElement(x + "xRayTube", New XElement(x + "tension", "30"), New XElement(x + "current", "10"), New XElement(x + "anodeMaterial", "Cr"))),
                New XElement(x + "diffractedBeamPath", New XElement(x + "radius", "240")),
                {(0, 0.1), (20, 0.3)}.Select(Function(s) New XElement(x + "scan", New XAttribute("status", "Completed"), New XElement(x + "dataPoints",
                    pos("2Theta", {New XElement(x + "startPosition", "120"), New XElement(x + "endPosition", "165")}),
                    pos("Omega", {New XElement(x + "startPosition", "60"), New XElement(x + "endPosition", "82.5")}),
                    pos("Psi", New XElement(x + "commonPosition", s.Item1)),
                    New XElement(x + "intensities", String.Join(" ", Enumerable.Range(0, 901).Select(Function(n) coups(n, s.Item2)))))))))
        Dim f = Path.Combine(dossier, "acier.xrdml")
        doc.Save(f)
        Return f
    End Function

    ' A JSON object file read as XML by the framework's JSON reader, which takes only well-formed
    ' JSON but stops at the end of the object: the file must end there too.
    Private Shared Function Json(fichier As String) As XElement
        Assert.EndsWith("}", File.ReadAllText(fichier).TrimEnd())
        Using lu = Runtime.Serialization.Json.JsonReaderWriterFactory.CreateJsonReader(File.ReadAllBytes(fichier), Xml.XmlDictionaryReaderQuotas.Max)
            Return XElement.Load(lu)
        End Using
    End Function

    ' The member of a JSON object by its key (the reader names it by the key, or by an "item"
    ' attribute when the key is no XML name).
    Private Shared Function Cle(o As XElement, nom As String) As XElement
        Return o.Elements().Single(Function(e) If(CStr(e.Attribute("item")), e.Name.LocalName) = nom)
    End Function

    ' On the .xrdml scans (goniometer radius 240 mm) the austenite window opens and
    ' goes on to its own check of the phases, where it ended the program before.
    <Fact>
    Public Sub AusteniteWindowOpensOnXrdmlScans()
        Dim pr = Importe("btn_Pana", Xrdml())
        Clique(pr, "btn_PROF_Austenite")
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.Contains("Two phases should be present (ferrite and austenite), only one is listed. The austenite fraction cannot be calculated.", dit)
    End Sub

    ' "Export sum and current profile" on the .xrdml scans writes a _PROF.JSON
    ' (header and five scans) and a _SUM.JSON (the summed scan) that a JSON reader takes, and a
    ' _SUM.txt whose header names the summed profiles and the one in its third column.
    <Fact>
    Public Sub ExportsAreJsonAndTheSumNamesItsProfiles()
        Dim pr = Importe("btn_Pana", Xrdml())
        Ctrl(Of NumericUpDown)(pr, "NUD_profil").Value = 3
        Clique(pr, "ExportSumAndCurrentProfileToFileToolStripMenuItem")
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Dim tout = Json(Directory.GetFiles(dossier, "*_PROF.JSON").Single())
        Assert.Equal("240", Cle(Cle(tout, "Main header"), "Gonio Radius").Value)
        Assert.Equal({"0", "20", "30", "40", "50"}, Cle(tout, "scans").Elements().Select(Function(sc) Cle(Cle(sc, "Scan header"), "Khi").Value))
        Assert.All(Cle(tout, "scans").Elements(), Sub(sc) Assert.Equal(451, Cle(sc, "data").Elements().Count()))
        Assert.Equal(451, Cle(Json(Directory.GetFiles(dossier, "*_SUM.JSON").Single()), "data").Elements().Count())
        Assert.Equal({"Sum from profile 1 to 5", "2theta(°)  /  Sum  /  Profile n°: 3"}, File.ReadLines(Directory.GetFiles(dossier, "*_SUM.txt").Single()).Take(2))
    End Sub

    ' The (422) peaks of the RAW file, Gauss-fitted on every scan, give the lattice
    ' parameter of aluminium (about 0.405 nm, as from .xrdml or text), not a tenth of it; the
    ' sin²ψ slope, hence the stress, is that of σ = −200 MPa.
    <Fact>
    Public Sub RawScansGiveTheLatticeParameterInNanometres()
        Dim pr = Importe("btn_BRUKER", Raw())
        Ctrl(Of ComboBox)(pr, "CB_Math_Func_prof").SelectedItem = "Gauss"
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        For Each r In {({"Ph_0", 1D}), ({"h_0", 4D}), ({"k_0", 2D}), ({"l_0", 2D}), ({"pic_end_0", 138.8D}), ({"pic_sta_0", 136.2D}), ({"Interest_max", 142D}), ({"Interest_min", 133D})}
            Ctrl(Of NumericUpDown)(pr, "NUD_" & r(0)).Value = CDec(r(1))
        Next
        Clique(pr, "btn_prof_fit")
        Clique(pr, "Btn_PROF_Apply_To_All")
        Clique(pr, "PB_play")
        Clique(pr, "btn_PROF_Strain")
        Dim lu = TORVATRO.ModulepublicDeclarations.lo_PROF
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.All(lu.les_scans, Sub(s) Assert.InRange(CDbl(s.Fit_param_a(0)), 0.404, 0.407))
        Assert.InRange(lu.Les_Strains.Regress_Lin_a(0), -0.0040F, -0.0036F)
        Assert.True(Defaut("PROF_Strain_Sin2").Visible)
    End Sub

    ' The scans fitted with ferrite and austenite give the austenite share of each scan
    ' (raw intensities); with the phase count then set to 1, the austenite window says two phases
    ' are needed and the program goes on.
    <Fact>
    Public Sub OnePhaseFittedGivesTheTwoPhasesMessage()
        Dim pr = Importe("btn_Pana", Acier())
        Ctrl(Of NumericUpDown)(pr, "NUD_nbphase_prof").Value = 2
        Ctrl(Of NumericUpDown)(pr, "NUD_a_1").Value = 0.2866D
        Ctrl(Of NumericUpDown)(pr, "NUD_a_2").Value = 0.3593D
        Ctrl(Of NumericUpDown)(pr, "NUD_prof_nbpeak").Value = 2
        For Each r In {({"0", "2", "1", "1", "154.5", "157.5", "1"}), ({"1", "2", "2", "0", "127", "130.4", "2"})}
            Ctrl(Of NumericUpDown)(pr, "NUD_Ph_" & r(0)).Value = CDec(r(6))
            Ctrl(Of NumericUpDown)(pr, "NUD_h_" & r(0)).Value = CDec(r(1))
            Ctrl(Of NumericUpDown)(pr, "NUD_k_" & r(0)).Value = CDec(r(2))
            Ctrl(Of NumericUpDown)(pr, "NUD_l_" & r(0)).Value = CDec(r(3))
            Ctrl(Of NumericUpDown)(pr, "NUD_pic_end_" & r(0)).Value = CDec(r(5))
            Ctrl(Of NumericUpDown)(pr, "NUD_pic_sta_" & r(0)).Value = CDec(r(4))
        Next
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_max").Value = 164
        Ctrl(Of NumericUpDown)(pr, "NUD_Interest_min").Value = 121
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        Ctrl(Of ComboBox)(pr, "CB_Math_Func_prof").SelectedItem = "Gauss"
        Clique(pr, "btn_prof_fit")
        Clique(pr, "Btn_PROF_Apply_To_All")
        Clique(pr, "btn_PROF_Austenite")
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Dim grille = Ctrl(Of DataGridView)(Defaut("PROF_Austenite"), "DataGridView1")
        Assert.Equal({"9.99", "30.00"}, {1, 2}.Select(Function(j) CStr(grille.Rows(j).Cells(1).Value)))
        Defaut("PROF_Austenite").Close()
        Ctrl(Of NumericUpDown)(pr, "NUD_nbphase_prof").Value = 1
        Clique(pr, "btn_PROF_Austenite")
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.Contains("Two phases should be present (ferrite and austenite), only one is listed. The austenite fraction cannot be calculated.", dit)
    End Sub

    ' The phases are set for the scan shown only; with scan 2 looked at while one phase
    ' was set, then two phases (ferrite and austenite) set on scan 1, the austenite window says two
    ' phases are needed and the program goes on.
    <Fact>
    Public Sub ScanLeftWithOnePhaseGivesTheTwoPhasesMessage()
        Dim pr = Importe("btn_Pana", Acier())
        Ctrl(Of RadioButton)(pr, "RB_fittinf").Checked = True
        Ctrl(Of NumericUpDown)(pr, "NUD_a_1").Value = 0.2866D
        Ctrl(Of NumericUpDown)(pr, "NUD_profil").Value = 2
        Ctrl(Of NumericUpDown)(pr, "NUD_profil").Value = 1
        Ctrl(Of NumericUpDown)(pr, "NUD_nbphase_prof").Value = 2
        Ctrl(Of NumericUpDown)(pr, "NUD_a_2").Value = 0.3593D
        Clique(pr, "btn_PROF_Austenite")
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.Contains("Two phases should be present (ferrite and austenite), only one is listed. The austenite fraction cannot be calculated.", dit)
    End Sub

    ' A rhombohedral cell (code 4) has d = a·√(1 − 3cos²α + 2cos³α) / √(...): the
    ' primitive cell of aluminium (a = 0.40495/√2 nm, α = 60°) puts its (100) where the cubic cell
    ' puts (111), at 38.47° with Cu Kα1.
    <Fact>
    Public Sub RhombohedralCellOfAluminiumPutsItsPeakAtTheCubicOne()
        Dim a = CSng(0.40495 / Math.Sqrt(2)), al = CSng(Math.PI / 3)
        Assert.Equal(38.47F, New TORVATRO.PROF().Fonct_Dtheta(0.15406F, a, a, a, al, al, al, 4, 1, 0, 0), 1)
    End Sub

    ' Savitzky-Golay smoothing of a parabola gives the parabola back at every centre point, for
    ' each degree and width the chart offers (widths 5, 7 and 9).
    <Fact>
    Public Sub SavitzkyGolayKeepsAParabolaAtEveryWidth()
        Dim lu As New TORVATRO.PROF()
        lu.les_scans.Add(New TORVATRO.Scan With {.Nb_Donnees_lu = 21, .X_intensTOUT = Enumerable.Range(0, 21).Select(Function(i) CSng(i * i)).ToArray()})
        For Each r In {({2, 5}), ({2, 7}), ({2, 9}), ({4, 7}), ({4, 9})}
            lu.Savitzky_Golay(0, r(0), r(1))
            For i = r(1) \ 2 To 20 - r(1) \ 2
                Assert.Equal(i * i, lu.I_Smooth(i), 2)
            Next
        Next
    End Sub

    ' Degree 4 on five points keeps each point (a quartic through five points is the points), and
    ' an even width is refused with the program's message, rather than dividing by a zero row.
    <Fact>
    Public Sub SavitzkyGolayQuarticOfFivePointsAndEvenWidths()
        Dim lu As New TORVATRO.PROF()
        lu.les_scans.Add(New TORVATRO.Scan With {.Nb_Donnees_lu = 21, .X_intensTOUT = Enumerable.Range(0, 21).Select(Function(i) CSng(i * i)).ToArray()})
        lu.Savitzky_Golay(0, 4, 5)
        Assert.Equal(100.0F, lu.I_Smooth(10))
        lu.Savitzky_Golay(0, 2, 6)
        Assert.Contains("The width of the Savitzky-Golay smoothing Is out of range.", dit)
        Assert.Equal(0F, lu.I_Smooth(10))
    End Sub

    ' Lorentz fit of a Cr-tube steel scan (901 points from 120 to 165 degrees) with a weak
    ' austenite (220) peak of 4 counts listed first and a ferrite (211) peak whose window starts
    ' at its top: the ferrite window is centred on that top and gives the ferrite lattice
    ' parameter, rather than being moved onto the austenite peak.
    <Fact>
    Public Sub LorentzFitCentresAWindowStartingAtItsPeakTop()
        Dim lu As New TORVATRO.PROF With {.Nb_Donnees_lu = 901, .Long_Onde_Moy = 2.291}
        Dim sc As New TORVATRO.Scan With {.Nb_Donnees_lu = 901, .Long_Onde_Moy = 2.291, .Fit_nb_phase = 2, .BkGd_intens = New Single(900) {},
            .Deux_theta = Enumerable.Range(0, 901).Select(Function(n) CSng(120 + n * 0.05)).ToArray()}
        sc.X_intensTOUT = sc.Deux_theta.Select(Function(t) CSng(4 / (1 + ((t - 128.78) / 0.4) ^ 2) + 1000 / (1 + ((t - 156.49) / 0.4) ^ 2))).ToArray()
        For Each r In {({0, 0.3593, 2, 2, 0, 127, 130.4}), ({1, 0.2866, 2, 1, 1, 156.5, 159})}
            Dim i = CInt(r(0))
            sc.Code_Phase(i) = 7 : sc.Fit_nb_planParPhase(i) = 1 : sc.Fit_param_a(i) = CSng(r(1))
            sc.Fit_hkl(i, 0, 0) = CInt(r(2)) : sc.Fit_hkl(i, 0, 1) = CInt(r(3)) : sc.Fit_hkl(i, 0, 3) = CInt(r(4))
            sc.Fit_peak_deb(i, 0) = CSng(r(5)) : sc.Fit_peak_fin(i, 0) = CSng(r(6))
            sc.Fit_FWHM(i, 0) = 0.8F : sc.Fit_intens(i, 0) = 500
        Next
        lu.les_scans.Add(sc)
        lu.Fit_Lorentz(0)
        Assert.InRange((sc.Fit_peak_deb(1, 0) + sc.Fit_peak_fin(1, 0)) / 2, 156.3F, 156.7F)
        Assert.InRange(sc.Fit_param_a(1), 0.2862F, 0.287F)
    End Sub

    ' Clearing the h (or u) box of the hexagonal index calculator and leaving it keeps i (or t)
    ' as it was, rather than throwing out of the Validated event.
    <Fact>
    Public Sub ClearedHexagonalIndexKeepsItsSum()
        Using f As New TORVATRO.PROF_Fit_Param()
            For Each r In {({"tb_calc_h", "tb_calc_k", "tb_calc_i"}), ({"tb_calc_u", "tb_calc_v", "tb_calc_t"})}
                Dim quitte = Sub() GetType(Control).GetMethod("OnValidated", Tous).Invoke(Ctrl(Of TextBox)(f, r(0)), {EventArgs.Empty})
                Ctrl(Of TextBox)(f, r(0)).Text = "1"
                Ctrl(Of TextBox)(f, r(1)).Text = "2"
                quitte()
                Ctrl(Of TextBox)(f, r(0)).Text = ""
                quitte()
                Assert.Equal("-3", Ctrl(Of TextBox)(f, r(2)).Text)
            Next
        End Using
    End Sub

    ' A scan saved before any fit (Fit_nb_phase 0) reads back with its points and its Wrp:
    ' read_bin takes the four phase slots that write_bin always writes. FileOpen keeps its file
    ' numbers per assembly, so the test's open file is handed to the program's table.
    <Fact>
    Public Sub UnfittedScanReadsBackItsPoints()
        Dim f = Path.Combine(dossier, "scan.bin")
        Dim sc As New TORVATRO.Scan With {.Nb_Donnees_lu = 451, .Fit_Wrp = 12.5F,
            .Deux_theta = Enumerable.Range(0, 451).Select(Function(n) CSng(133 + n * 0.02)).ToArray()}
        sc.X_intensTOUT = sc.Deux_theta.Select(Function(t) Coups(t, 20)).ToArray()
        Dim lu As New TORVATRO.Scan
        For Each etape As Action(Of Integer) In {Sub(n As Integer) sc.write_bin(n), Sub(n As Integer) lu.read_bin(n)}
            FileOpen(78, f, OpenMode.Binary)
            Try
                EbsdJobTests.CanalDuProgramme(78, f)
                etape(78)
            Finally
                EbsdJobTests.CanalDuProgramme(78, Nothing)
                FileClose(78)
            End Try
        Next
        Assert.Equal(12.5F, lu.Fit_Wrp)
        Assert.Equal(451L, lu.Nb_Donnees_lu)
        Assert.Equal(sc.X_intensTOUT, lu.X_intensTOUT)
        Assert.Equal(sc.Deux_theta, lu.Deux_theta)
    End Sub

End Class

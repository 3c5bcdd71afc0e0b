Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq

' Retained austenite, from MAIN ▸ Import data ▸ X-Ray Diffraction Profiles with a PANalytical
' .xrdml of two Cr-tube steel scans, a ferrite (211) and an austenite (220) peak in each (10 % and
' 30 % of the peak area austenite). A timer answers the dialogs as a user does: the .h5atex name
' to the save dialog, OK to the program's messages (their texts are kept).
<Collection("Fenetres modales")>
Public Class AusteniteTests
    Implements IDisposable

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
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
                CType(GetType(FileDialog).GetField("fileNameComboBox", Tous).GetValue(dlg), ComboBox).Text = Path.Combine(dossier, "acier.h5atex")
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

    Private Shared Sub Clique(f As Form, nom As String)
        Dim cible = f.GetType().GetProperty(nom, Tous).GetValue(f)
        Dim base As Type = If(TypeOf cible Is Control, GetType(Control), GetType(ToolStripItem))
        base.GetMethod("OnClick", Tous).Invoke(cible, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' One .xrdml file (Cr tube, radius 240 mm) of two scans at ψ = 0 and 20°, 901 points from 120 to
    ' 165°: ferrite (211) at 156.1° and austenite (220) at 128.7°, FWHM 0.8°, the austenite taking
    ' 10 % then 30 % of the 1000 counts of height.
    Private Function Xrdml() As String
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

    ' Issue 34: the scans fitted with ferrite and austenite give the austenite share of each scan
    ' (raw intensities); with the phase count then set to 1, the austenite window says two phases
    ' are needed and the program goes on.
    <Fact>
    Public Sub OnePhaseFittedGivesTheTwoPhasesMessage()
        Dim main = Defaut("MAIN")
        main.GetType().GetMethod("Btn_Open_PROF_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
        Dim imp = Defaut("PROF_Imports")
        Ctrl(Of Button)(imp, "btn_Pana").PerformClick()
        Dim dlg = CType(imp.GetType().GetField("_OpenFileDialogPROF", Tous).GetValue(imp), OpenFileDialog)
        dlg.FileName = Xrdml()
        GetType(FileDialog).GetMethod("OnFileOk", Tous).Invoke(dlg, {New System.ComponentModel.CancelEventArgs()})
        Application.DoEvents()
        Dim pr = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "PROFILES")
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

End Class

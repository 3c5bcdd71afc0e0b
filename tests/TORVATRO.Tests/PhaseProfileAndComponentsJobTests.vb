Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' The simulated diffraction profile of a phase (Phase_Plan_Param), and the ideal texture
' components of an EBSD map (Components_EBSD), run through the windows' own controls. A timer answers
' the save dialog and the program's messages, so these tests run with the other modal-window tests.
<Collection("Fenetres modales")>
Public Class PhaseProfileAndComponentsJobTests
    Implements IDisposable

    Private ReadOnly fautes As New List(Of String)
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly minuterie As New Timer With {.Interval = 300}
    Private ReadOnly garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
    Private aSauver As String

    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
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

    Private Shared Function Ctrl(Of T As Control)(f As Control, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    ' A save dialog gets aSauver, the program's messages are answered OK.
    Private Sub Repond(sender As Object, e As EventArgs)
        Const champs = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "DialogForm" Then
                Dim dlg = f.GetType().GetField("owner", champs).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", champs).GetValue(dlg), ComboBox).Text = aSauver
                CType(GetType(FileDialog).GetField("openSaveButton", champs).GetValue(dlg), Button).PerformClick()
            ElseIf TypeOf f Is TORVATRO.MessageBox Then
                Ctrl(Of Button)(f, "btn_OK").PerformClick()
            End If
        Next
    End Sub

    <Fact>
    Public Sub ProfileOfTheDefaultPhaseWithCobaltIsComputedAndExported()
        Dim fenetre As New TORVATRO.Phase_Plan_Param
        fenetre.Show()
        Application.DoEvents()
        Ctrl(Of ComboBox)(fenetre, "CmB_Lambda").SelectedItem = "Co"
        Dim calcul = Ctrl(Of Button)(fenetre, "btn_calcul_plans")
        fenetre.ActiveControl = calcul
        calcul.PerformClick()
        Dim plans = Ctrl(Of DataGridView)(fenetre, "DataGridView_Planes")
        ' Aluminium (Fm-3m, a = 0.40495 nm): (1 1 1) at 2theta = 2 asin(0.1792803 / (2 d111)).
        Assert.Equal("(1 1 1)", plans.Rows(0).Cells(0).Value)
        Assert.Equal("45.090", plans.Rows(0).Cells(3).Value)
        aSauver = Path.Combine(dossier, "profil.csv")
        Dim menu = CType(fenetre.GetType().GetProperty("ExportValuesToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fenetre), ToolStripMenuItem)
        menu.PerformClick()
        Dim lignes = File.ReadAllLines(aSauver)
        Assert.Equal("Wave length: ; 0.1792803", lignes(4))
        ' The highest point of the exported profile is the (1 1 1) peak.
        Dim profil = lignes.SkipWhile(Function(l) Not l.StartsWith("Theta-2Theta")).Skip(1).Select(Function(l) l.Split(";"c).Select(AddressOf Double.Parse).ToArray()).ToList()
        Assert.InRange(profil.OrderByDescending(Function(p) p(1)).First()(0), 45.0, 45.2)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' A 40 x 30 iron map: 25 columns of cube orientation, 15 of Goss, saved as .h5atex.
    Private Function Carte() As String
        Dim lignes As New List(Of String) From {"Channel Text File", "Prj" & vbTab & "test.cpr", "Author" & vbTab & "[Unknown]", "JobMode" & vbTab & "Grid",
            "XCells" & vbTab & "40", "YCells" & vbTab & "30", "XStep" & vbTab & "1", "YStep" & vbTab & "1", "AcqE1" & vbTab & "0", "AcqE2" & vbTab & "0", "AcqE3" & vbTab & "0",
            "Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & "100" & vbTab & "KV" & vbTab & "20",
            "Phases" & vbTab & "1", "2.866;2.866;2.866" & vbTab & "90;90;90" & vbTab & "Iron bcc" & vbTab & "11" & vbTab & "229",
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
        For y = 0 To 29
            For x = 0 To 39
                lignes.Add(String.Join(vbTab, "1", x, y, "8", "0", If(x < 25, "0" & vbTab & "0" & vbTab & "0", "0" & vbTab & "45" & vbTab & "0"), "0.5", "150", "200"))
            Next
        Next
        Dim ctf = Path.Combine(dossier, "grains.ctf")
        File.WriteAllLines(ctf, lignes)
        Dim import As New TORVATRO.EBSD_Imports
        import.read_CTF_header(ctf, dossier, "grains___")
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
        GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod("Save_un_dataset_h5").Invoke(Nothing, {import.read_CTF_file_to_EBSD(ctf), False})
        Return Path.Combine(dossier, "grains__.h5atex")
    End Function

    <Fact>
    Public Sub GossAndCubeComponentsGiveTheirAreaFractions()
        ' As MAIN's start-up does in the unlicensed edition: the mask the maps are drawn over.
        Dim main = GetType(TORVATRO.MAIN)
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Runtime.Serialization.FormatterServices.GetUninitializedObject(main), Nothing)
        Call New TORVATRO.MAIN().OPEN_H5TORVATRO_FILE(Carte())
        Application.DoEvents()
        Dim fenetre As New TORVATRO.Components_EBSD
        fenetre.Show()
        Application.DoEvents()
        ' Goss typed as Euler angles, cube picked from the defined components.
        Ctrl(Of TextBox)(fenetre, "TB_NAME").Text = "Go"
        Ctrl(Of TextBox)(fenetre, "TB_P0").Text = "45"
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Ctrl(Of RadioButton)(fenetre, "RB_single").Checked = True
        Ctrl(Of ComboBox)(fenetre, "CB_Ideal").SelectedItem = "Cube"
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Ctrl(Of Button)(fenetre, "btn_createmapideal").PerformClick()
        Dim table = Ctrl(Of DataGridView)(fenetre, "DataGridView1")
        Assert.Equal("Go", table.Columns(0).HeaderText)
        Assert.Equal(37.5F, CSng(table.Rows(0).Cells(0).Value), 3)
        Assert.Equal(62.5F, CSng(table.Rows(0).Cells(1).Value), 3)
        Assert.Equal("Components Map", TORVATRO.ModulepublicDeclarations.currentmap.titre)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' ---- Components_EBSD.EulerMillerConversion, Components_EBSD.ComponentSetPresets and Components_EBSD.ComponentMapCalculation ----

    ' The 40 x 30 map of Carte, opened as GossAndCubeComponentsGiveTheirAreaFractions does, with
    ' columns 25 to 39 of a second phase (copper, cube orientation, unless phase2 and euler2 give
    ' another); the components window is shown.
    Private Function FenetreSurDeuxPhases(Optional phase2 As String = "3.615;3.615;3.615" & vbTab & "90;90;90" & vbTab & "Copper" & vbTab & "11" & vbTab & "225",
                                          Optional euler2 As String = "0" & vbTab & "0" & vbTab & "0") As TORVATRO.Components_EBSD
        Dim lignes As New List(Of String) From {"Channel Text File", "Prj" & vbTab & "test.cpr", "Author" & vbTab & "[Unknown]", "JobMode" & vbTab & "Grid",
            "XCells" & vbTab & "40", "YCells" & vbTab & "30", "XStep" & vbTab & "1", "YStep" & vbTab & "1", "AcqE1" & vbTab & "0", "AcqE2" & vbTab & "0", "AcqE3" & vbTab & "0",
            "Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & "100" & vbTab & "KV" & vbTab & "20",
            "Phases" & vbTab & "2", "2.866;2.866;2.866" & vbTab & "90;90;90" & vbTab & "Iron bcc" & vbTab & "11" & vbTab & "229",
            phase2,
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
        For y = 0 To 29
            For x = 0 To 39
                lignes.Add(String.Join(vbTab, If(x < 25, "1", "2"), x, y, "8", "0", If(x < 25, "0" & vbTab & "45" & vbTab & "0", euler2), "0.5", "150", "200"))
            Next
        Next
        Dim ctf = Path.Combine(dossier, "deux.ctf")
        File.WriteAllLines(ctf, lignes)
        Dim import As New TORVATRO.EBSD_Imports
        import.read_CTF_header(ctf, dossier, "deux___")
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        TORVATRO.ModulepublicDeclarations.FileSansExt = "deux__"
        GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod("Save_un_dataset_h5").Invoke(Nothing, {import.read_CTF_file_to_EBSD(ctf), False})
        Dim main = GetType(TORVATRO.MAIN)
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Runtime.Serialization.FormatterServices.GetUninitializedObject(main), Nothing)
        Call New TORVATRO.MAIN().OPEN_H5TORVATRO_FILE(Path.Combine(dossier, "deux__.h5atex"))
        Application.DoEvents()
        Dim fenetre As New TORVATRO.Components_EBSD
        fenetre.Show()
        Application.DoEvents()
        Return fenetre
    End Function

    <Fact>
    Public Sub AComponentOfTheSecondPhaseListedLastLeavesTheFirstPhaseItsArea()
        Dim fenetre = FenetreSurDeuxPhases()
        Ctrl(Of TextBox)(fenetre, "TB_NAME").Text = "Go"
        Ctrl(Of TextBox)(fenetre, "TB_P0").Text = "45"
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Ctrl(Of TextBox)(fenetre, "TB_NAME").Text = "Cu"
        Ctrl(Of TextBox)(fenetre, "TB_P0").Text = "0"
        Ctrl(Of NumericUpDown)(fenetre, "NUDPhase").Value = 2
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Ctrl(Of Button)(fenetre, "btn_createmapideal").PerformClick()
        Dim table = Ctrl(Of DataGridView)(fenetre, "DataGridView1")
        Assert.Equal(62.5F, CSng(table.Rows(0).Cells(0).Value), 3)
        Assert.Equal(37.5F, CSng(table.Rows(0).Cells(1).Value), 3)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    <Fact>
    Public Sub MillerIndicesWithPhi1Of180GiveTheirEulerAngles()
        Dim fenetre = FenetreSurDeuxPhases()
        ' (0 1 1)[-1 0 0] is phi1 = 180, PHI = 45, phi2 = 0.
        Ctrl(Of RadioButton)(fenetre, "RB_Miller").Checked = True
        For Each boite In {"TB_Mh:0", "TB_Mk:1", "TB_Ml:1", "TB_Mu:-1", "TB_Mv:0", "TB_Mw:0", "TB_NAME:G2"}
            Ctrl(Of TextBox)(fenetre, boite.Split(":"c)(0)).Text = boite.Split(":"c)(1)
        Next
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Assert.StartsWith("G2: [-1 0 0](0 1 1) (180, 45, 0) ", Ctrl(Of ListView)(fenetre, "ListView_compo_ebsd").Items(0).Text)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    <Fact>
    Public Sub AUserFileWithAnEulerFibreListsItsAngleRanges()
        Dim fenetre = FenetreSurDeuxPhases()
        aSauver = Path.Combine(dossier, "fibre.dat")
        File.WriteAllLines(aSauver, {"components", "1 components", "=====", "o", "Bf", "255 0 128 255", "1", "1", "5",
            "10", "90", "0", "0", "1", "1", "1", "0", "0", "20", "90", "180", "10", "90", "0",
            "True", "True", "False", "False", "False", "Triclinic"})
        Ctrl(Of RadioButton)(fenetre, "RB_list").Checked = True
        Ctrl(Of ComboBox)(fenetre, "CB_Components").SelectedItem = "User Defined"
        Assert.Equal("Bf:  (10-20, 90-90, 0-180) 5 Ph. 1 Triclinic", Ctrl(Of ListView)(fenetre, "ListView_compo_ebsd").Items(0).Text)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' ---- end Components_EBSD.EulerMillerConversion, Components_EBSD.ComponentSetPresets and Components_EBSD.ComponentMapCalculation ----

    ' ---- the same fault in Components_EBSD.ComponentMapCalculation.vb (Miller fibre angle) ----
    ' The copper pixels of FenetreSurDeuxPhases have the cube orientation, so their [0 2 3]
    ' direction lies on the sample axis [0 2 3]: a direction fibre [0 2 3] // [0 2 3] of copper
    ' holds them all, 37.5 % of the map.
    <Fact>
    Public Sub ADirectionFibreHoldsThePixelsWhoseDirectionLiesOnItsAxis()
        Dim fenetre = FenetreSurDeuxPhases()
        Ctrl(Of CheckBox)(fenetre, "CB_fibre").Checked = True
        Ctrl(Of RadioButton)(fenetre, "RB_Miller").Checked = True
        Ctrl(Of RadioButton)(fenetre, "RB_mil_fibre_direction").Checked = True
        Ctrl(Of RadioButton)(fenetre, "RB_parallele").Checked = True
        Ctrl(Of NumericUpDown)(fenetre, "NUDPhase").Value = 2
        For Each boite In {"TB_NAME:F", "TB_hu_fibre:0", "TB_kv_fibre:2", "TB_lw_fibre:3", "TB_SA_X:0", "TB_SA_Y:2", "TB_SA_Z:3"}
            Ctrl(Of TextBox)(fenetre, boite.Split(":"c)(0)).Text = boite.Split(":"c)(1)
        Next
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Ctrl(Of Button)(fenetre, "btn_createmapideal").PerformClick()
        Assert.Equal(37.5F, CSng(Ctrl(Of DataGridView)(fenetre, "DataGridView1").Rows(0).Cells(0).Value), 3)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' A second phase of titanium (hexagonal) at phi1 = 30°. With x along a (the default) its a axis
    ' is 30° from X, so a normal of its (1 0 0) prism planes lies on X and a plane fibre (1 0 0) // X
    ' holds all its pixels, 37.5 % of the map; with y along a that normal is 30° from X and the
    ' fibre holds none. (The 30° turn of phi2 was made under y along a: x along a found none. Made
    ' under x along a alone, y along a still took the normals of sym 2 and found them all.)
    <Fact>
    Public Sub APrismPlaneFibreOfAHexagonalPhaseFollowsTheAxisConvention()
        Dim fenetre = FenetreSurDeuxPhases("2.95;2.95;4.68" & vbTab & "90;90;120" & vbTab & "Titanium" & vbTab & "9" & vbTab & "194", "30" & vbTab & "0" & vbTab & "0")
        Ctrl(Of CheckBox)(fenetre, "CB_fibre").Checked = True
        Ctrl(Of RadioButton)(fenetre, "RB_Miller").Checked = True
        Ctrl(Of RadioButton)(fenetre, "RB_mil_fibre_plane").Checked = True
        Ctrl(Of RadioButton)(fenetre, "RB_parallele").Checked = True
        Ctrl(Of NumericUpDown)(fenetre, "NUDPhase").Value = 2
        For Each boite In {"TB_NAME:P", "TB_hu_fibre:1", "TB_kv_fibre:0", "TB_lw_fibre:0", "TB_SA_X:1", "TB_SA_Y:0", "TB_SA_Z:0"}
            Ctrl(Of TextBox)(fenetre, boite.Split(":"c)(0)).Text = boite.Split(":"c)(1)
        Next
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Dim carte = EbsdMapFaultsTests.Carte()
        Try
            For Each cas In {"RB_x_in_a:37.5", "RB_y_in_a:0"}
                Ctrl(Of RadioButton)(carte, cas.Split(":"c)(0)).Checked = True
                Ctrl(Of Button)(fenetre, "btn_createmapideal").PerformClick()
                Assert.Equal(CSng(cas.Split(":"c)(1)), CSng(Ctrl(Of DataGridView)(fenetre, "DataGridView1").Rows(0).Cells(0).Value), 3)
            Next
        Finally
            Ctrl(Of RadioButton)(carte, "RB_x_in_a").Checked = True
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub
    ' ---- end (Components_EBSD.ComponentMapCalculation.vb) ----

    ' Components map on the M. A. D. background, Goss only: the cube pixels are in no component and
    ' show the MAD grey over the whole MAD range, white at the largest (they got the raw MAD, black).
    <Fact>
    Public Sub MadBackgroundOfAPixelInNoComponentSpansTheWholeGreyScale()
        Dim main = GetType(TORVATRO.MAIN)
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Runtime.Serialization.FormatterServices.GetUninitializedObject(main), Nothing)
        Call New TORVATRO.MAIN().OPEN_H5TORVATRO_FILE(Carte())
        Application.DoEvents()
        Dim e = TORVATRO.ModulepublicDeclarations.lo_EBSD
        e.MAD(0, 0) = 1.5F
        e.MADMin = 0.5F
        e.MADMax = 1.5F
        Dim fenetre As New TORVATRO.Components_EBSD
        fenetre.Show()
        Application.DoEvents()
        Ctrl(Of ComboBox)(fenetre, "ComboBoxColoringBGideal").SelectedItem = "M. A. D."
        Ctrl(Of TextBox)(fenetre, "TB_NAME").Text = "Go"
        Ctrl(Of TextBox)(fenetre, "TB_P0").Text = "45"
        Ctrl(Of Button)(fenetre, "btn_Add").PerformClick()
        Ctrl(Of Button)(fenetre, "btn_createmapideal").PerformClick()
        Dim couleurs = TORVATRO.ModulepublicDeclarations.map_COMPO.lescouleurdelamap
        Assert.Equal(255, CInt(couleurs(0, 0).R))
        Assert.Equal(0, CInt(couleurs(1, 0).R))
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Electrons at 200 kV (lambda 0.002508 nm): the (1 1 1) plane of aluminium (d = 2.338 A) reflects
    ' at 2theta = 0.615 deg. The voltage was taken as a wavelength of 200 nm, so no plane reflected.
    <Fact>
    Public Sub ElectronsAt200kVGiveTheirSmallBraggAngles()
        Dim fenetre As New TORVATRO.Phase_Plan_Param
        fenetre.Show()
        Application.DoEvents()
        Ctrl(Of ComboBox)(fenetre, "CmB_Lambda").SelectedItem = "Electrons"
        Ctrl(Of NumericUpDown)(fenetre, "NUD_Param_Lambda").Value = 200
        Dim calcul = Ctrl(Of Button)(fenetre, "btn_calcul_plans")
        fenetre.ActiveControl = calcul
        calcul.PerformClick()
        Dim plans = Ctrl(Of DataGridView)(fenetre, "DataGridView_Planes")
        Assert.Equal("(1 1 1)", plans.Rows(0).Cells(0).Value)
        Assert.Equal(".615", plans.Rows(0).Cells(3).Value)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub
End Class

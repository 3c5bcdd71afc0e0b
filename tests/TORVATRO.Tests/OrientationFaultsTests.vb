Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' An orientation list exported twice to text, an orientation-list
' import whose column settings are wrong, texture components of X-ray pole figures
' and the ODF import from MAIN. OdfClmnJobTests' timer answers the dialogs.
<Collection("Fenetres modales")>
Public Class OrientationFaultsTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' A KU Velvitec .pvh file of C(l,m,n) coefficients of a cubic phase, even l up to 8.
    Private Const Pvh As String = "cube texture sample" & vbLf & "    8    1    4    2   12    0" & vbLf & " 1.0" & vbLf &
        "1.2" & vbLf & "0.4" & vbLf & "-0.2" & vbLf & "-0.8" & vbLf & "0.3" & vbLf & "0.1" & vbLf & "-0.1" & vbLf & "0.9" & vbLf & "-0.2" & vbLf & "0.15" & vbLf & "0.05" & vbLf & "-0.05" & vbLf

    Private Shared Sub Dans_Un_Dossier(job As Action(Of String))
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        ' The program's file dialogs open in the working directory.
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            job(dossier)
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(dossier, True)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' The program's default instance of a form (My.Forms), as MAIN and XRAY_PF name them.
    Private Shared Function Defaut(nom As String) As Form
        Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(formes.GetType().GetProperty(nom).GetValue(formes), Form)
    End Function

    Private Shared Function Controle(fenetre As String, nom As String) As Control
        Return Application.OpenForms(fenetre).Controls.Find(nom, True).Single()
    End Function

    ' "Export TXT" used to convert the list in memory to degrees, so the second export
    ' differed from the first and later pole figures were wrong.
    <Fact>
    Public Sub ExportingAnOrientationListTwiceWritesTheSameFileAndKeepsTheList()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
                Dim h5 = Path.Combine(dossier, "liste.h5atex")
                Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .formule = "Fe", .temperature = "20", .Spatial_Grp = 229,
                    .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
                Dim liste As New TORVATRO.ORLI With {.nbpoint_orli = 3, .Origine = "test", .phi1 = {0.1F, 1, 2}, .phi0 = {0.5F, 0.7F, 0.2F},
                    .phi2 = {0.3F, 0.4F, 1.2F}, .volfrac = {0.2F, 0.3F, 0.5F}, .C1 = {1, 1, 1}, .C2 = {0, 0, 0}, .C3 = {0, 0, 0}, .C4 = {0, 0, 0}, .C5 = {0, 0, 0}, .laphase = phase}
                Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {h5, 2UL, 0L, 0L}))
                programme.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
                programme.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod("write_torvatro_hdf5_ORLI").Invoke(Nothing, {fileId, liste, -1})
                programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})
                TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_ORLI"
                Dim main As New TORVATRO.MAIN()
                main.open_un_dataset_dun_fichier_h5(h5)
                Application.DoEvents()
                Dim exports As New List(Of String)
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
                    For i = 1 To 2
                        CType(Controle("ORIENTATION_LIST", "Btn_Export_Txt"), Button).PerformClick()
                        exports.Add(File.ReadAllText(Directory.GetFiles(dossier, "*.torvatro.txt").Single()))
                    Next
                End Using
                Assert.Equal(exports(0), exports(1))
                Assert.Equal({0.1F, 1, 2}, TORVATRO.ModulepublicDeclarations.lo_ORLI.phi1)
            End Sub)
    End Sub

    ' A file whose lines don't split into the chosen columns gave its message and was then
    ' deleted. Here the header count is left at 0, so the title line sets one column count and the
    ' data another; importing it again with the right header works.
    <Fact>
    Public Sub AListWhoseColumnsAreNotDetectedIsKeptAndImportsOnceTheHeaderIsRight()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim txt = Path.Combine(dossier, "grains.txt"), h5 = Path.Combine(dossier, "grains.h5atex")
                File.WriteAllText(txt, "Euler angles and weights" & vbLf & "phi1" & vbTab & "Phi" & vbTab & "phi2" & vbTab & "weight" & vbLf & "10" & vbTab & "20" & vbTab & "30" & vbTab & "1" & vbLf &
                                  "100" & vbTab & "45" & vbTab & "60" & vbTab & "2" & vbLf & "-90" & vbTab & "90" & vbTab & "5" & vbTab & "1" & vbLf)
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                For Each entete In {"0", "2"}
                    ' This dialog names no folder of its own: it is started in the list's folder.
                    Dim import = Defaut("import_ORLI")
                    CType(import.GetType().GetProperty("OpenFileDialog_orli", Tous).GetValue(import), OpenFileDialog).InitialDirectory = dossier
                    Using t = OdfClmnJobTests.Repond(New Queue(Of String)({txt}), dit)
                        main.GetType().GetMethod("Btn_Open_ORLI_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                        Application.DoEvents()
                    End Using
                    Dim fenetre = Application.OpenForms("import_ORLI")
                    Controle("import_ORLI", "TextBoxNbLineHeader").Text = entete
                    fenetre.GetType().GetMethod("TextBoxNbLineHeader_Leave", Tous).Invoke(fenetre, {Nothing, EventArgs.Empty})
                    For Each c In {"NUDEuler1", "NUDEuler2", "NUDEuler3", "NUDMAD"}.Select(Function(n, i) (n, i))
                        CType(Controle("import_ORLI", c.n), NumericUpDown).Value = c.i + 1
                    Next
                    Using t = OdfClmnJobTests.Repond(New Queue(Of String)(If(entete = "2", {h5}, New String() {})), dit)
                        CType(Controle("import_ORLI", "btn_run"), Button).PerformClick()
                        Application.DoEvents()
                    End Using
                    Assert.True(File.Exists(txt))
                Next
                Assert.Contains("On line 1 : Columns can not be detected, please check the separator", dit)
                Assert.Equal(3, TORVATRO.ModulepublicDeclarations.lo_ORLI.nbpoint_orli)
            End Sub)
    End Sub

    ' X-ray pole figures open with TORVATRO_TYPE "EXPF" (MAIN.OpenH5Dataset.vb); once XRAY_PF has
    ' computed their ODF, its components window used to evaluate nothing for them.
    <Fact>
    Public Sub ComponentsOfXrayPoleFiguresAreEvaluatedFromTheirOdf()
        Dans_Un_Dossier(
            Sub(dossier)
                File.WriteAllText(Path.Combine(dossier, "cube.pvh"), Pvh)
                Dim lecteur As New TORVATRO.KU_Velvitec_File
                lecteur.Read_pvh(Path.Combine(dossier, "cube.pvh"))
                TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE = "EXPF"
                TORVATRO.ModulepublicDeclarations.lo_XIPF = New TORVATRO.XIPF
                TORVATRO.ModulepublicDeclarations.lo_XIPF.l_ODF = lecteur.Convert_to_CLMN()
                TORVATRO.ModulepublicDeclarations.lo_XIPF.Lo_Sample.la_Phase = TORVATRO.ModulepublicDeclarations.lo_XIPF.l_ODF.la_phase
                Defaut("Components_XIPF").Show()
                CType(Controle("Components_XIPF", "btn_Mode_ODF"), Button).PerformClick()
                Controle("Components_XIPF", "TB_NAME").Text = "Cube"
                CType(Controle("Components_XIPF", "NUD_Spread"), NumericUpDown).Value = 15
                CType(Controle("Components_XIPF", "btn_Add"), Button).PerformClick()
                CType(Controle("Components_XIPF", "btn_EXE"), Button).PerformClick()
                Dim grille = CType(Controle("Components_XIPF", "DataGridView1"), DataGridView)
                Assert.True(CSng(grille.Rows(1).Cells(0).Value) > 1, "volume fraction of the cube: " & Convert.ToString(grille.Rows(1).Cells(0).Value))
            End Sub)
    End Sub

    ' The ODF import announced a never-written .codf.torvatro and, answered Yes, closed
    ' the ODF_CLMN window it had just opened.
    <Fact>
    Public Sub AnImportedOdfNamesOnlyTheFileWrittenAndStaysOpen()
        Dans_Un_Dossier(
            Sub(dossier)
                File.WriteAllText(Path.Combine(dossier, "cube.pvh"), Pvh)
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({Path.Combine(dossier, "cube.pvh"), Path.Combine(dossier, "cube.h5atex")}), dit)
                    main.GetType().GetMethod("Btn_Open_CLMN_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                    Application.DoEvents()
                End Using
                Assert.DoesNotContain(dit, Function(s) s.Contains(".codf.torvatro"))
                Assert.Empty(Directory.GetFiles(dossier, "*.codf.torvatro"))
                Assert.Single(Application.OpenForms.Cast(Of Form), Function(f) f.Name = "ODF_CLMN")
            End Sub)
    End Sub

    ' Components_XIPF: texture components typed in the window's own boxes.
    Private Shared Sub Composantes_D_Une_Liste(phi1 As Single, phi0 As Single, phi2 As Single)
        Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .SystemCrist = "Cubic", .Spatial_Grp = 229,
            .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
        Dim r = CSng(Math.PI / 180)
        TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE = "ORLI"
        TORVATRO.ModulepublicDeclarations.lo_ORLI = New TORVATRO.ORLI With {.nbpoint_orli = 1, .phi1 = {phi1 * r}, .phi0 = {phi0 * r}, .phi2 = {phi2 * r},
            .volfrac = {1}, .C1 = {1}, .C2 = {0}, .C3 = {0}, .C4 = {0}, .C5 = {0}, .laphase = phase}
        Defaut("Components_XIPF").Show()
        Application.DoEvents()
    End Sub

    Private Shared Sub Angles(ParamArray boites() As String)
        For i = 0 To boites.Length - 1 Step 2
            Controle("Components_XIPF", boites(i)).Text = boites(i + 1)
        Next
    End Sub

    ' The Euler angles of (-1 1 0)[1 1 0] came out as those of (1 1 0)[1 -1 0].
    <Fact>
    Public Sub MillerIndicesWithANegativeHGiveTheirOwnEulerAngles()
        Dans_Un_Dossier(
            Sub(dossier)
                Composantes_D_Une_Liste(0, 0, 0)
                CType(Controle("Components_XIPF", "RB_Miller"), RadioButton).Checked = True
                Angles("TB_NAME", "M", "TB_Mh", "-1", "TB_Mk", "1", "TB_Ml", "0", "TB_Mu", "1", "TB_Mv", "1", "TB_Mw", "0")
                CType(Controle("Components_XIPF", "btn_Add"), Button).PerformClick()
                Assert.Equal({"0", "90", "-45"}, {"TB_P1", "TB_P0", "TB_P2"}.Select(Function(n) Controle("Components_XIPF", n).Text))
            End Sub)
    End Sub

    ' A fibre typed with an empty or non-numeric angle left the component count one
    ' ahead of the list, so the next fibre could not be added.
    <Fact>
    Public Sub AFibreIsAddedAfterAFibreWithAWrongAngleWasRefused()
        Dans_Un_Dossier(
            Sub(dossier)
                Composantes_D_Une_Liste(0, 0, 0)
                CType(Controle("Components_XIPF", "CB_fibre"), CheckBox).Checked = True
                CType(Controle("Components_XIPF", "RB_Euler"), RadioButton).Checked = True
                Dim ajoute = CType(Controle("Components_XIPF", "btn_Add"), Button)
                Angles("TB_NAME", "F", "TB_P1", "0", "TB_P1max", "", "TB_P0", "20", "TB_P0max", "20", "TB_P2", "0", "TB_P2max", "0")
                Assert.ThrowsAny(Of Exception)(Sub() ajoute.PerformClick())
                Angles("TB_P1", "a", "TB_P1max", "90")
                Assert.ThrowsAny(Of Exception)(Sub() ajoute.PerformClick())
                Angles("TB_P1", "0")
                ajoute.PerformClick()
                Assert.Single(CType(Controle("Components_XIPF", "ListView1"), ListView).Items.Cast(Of ListViewItem))
            End Sub)
    End Sub

    ' Saving a fibre whose start angle is not a number stopped Modify with an exception.
    <Fact>
    Public Sub AFibreWithANonNumericAngleIsNotSavedAndTheUserIsTold()
        Dans_Un_Dossier(
            Sub(dossier)
                Composantes_D_Une_Liste(0, 0, 0)
                CType(Controle("Components_XIPF", "CB_fibre"), CheckBox).Checked = True
                CType(Controle("Components_XIPF", "RB_Euler"), RadioButton).Checked = True
                Angles("TB_NAME", "F", "TB_P1", "0", "TB_P1max", "90", "TB_P0", "20", "TB_P0max", "20", "TB_P2", "0", "TB_P2max", "0")
                CType(Controle("Components_XIPF", "btn_Add"), Button).PerformClick()
                Dim liste = CType(Controle("Components_XIPF", "ListView1"), ListView)
                liste.FocusedItem = liste.Items(0)
                Angles("TB_P1", "a")
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
                    CType(Controle("Components_XIPF", "Btn_Modify"), Button).PerformClick()
                End Using
                Assert.Contains("Euler angles have To be numeric values, please check the angles.", dit)
            End Sub)
    End Sub

    ' With Monoclinic / X sample symmetry an Euler fibre was compared only with its
    ' mirrored variant, so an orientation lying on the fibre itself was not counted.
    <Fact>
    Public Sub AnOrientationOnAMonoclinicFibreCountsForIt()
        Dans_Un_Dossier(
            Sub(dossier)
                Composantes_D_Une_Liste(10, 20, 0)
                CType(Controle("Components_XIPF", "CB_fibre"), CheckBox).Checked = True
                CType(Controle("Components_XIPF", "RB_Euler"), RadioButton).Checked = True
                Angles("TB_NAME", "F", "TB_P1", "0", "TB_P1max", "90", "TB_P0", "20", "TB_P0max", "20", "TB_P2", "0", "TB_P2max", "0")
                CType(Controle("Components_XIPF", "CB_SampleSymIdeal"), ComboBox).SelectedItem = "Monoclinic / X"
                CType(Controle("Components_XIPF", "NUD_Spread"), NumericUpDown).Value = 5
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
                    CType(Controle("Components_XIPF", "btn_Add"), Button).PerformClick()
                    CType(Controle("Components_XIPF", "btn_EXE"), Button).PerformClick()
                End Using
                Assert.Empty(dit)
                Dim grille = CType(Controle("Components_XIPF", "DataGridView1"), DataGridView)
                Assert.Equal(100.0F, CSng(grille.Rows(0).Cells(0).Value), 3)
            End Sub)
    End Sub

    ' Picking the Beta-fibre fills the angle boxes with its range: phi2 from 0 to 90 between the
    ' path's ends (35.3, 45, 0) and (35.3, 45, 90).
    <Fact>
    Public Sub TheBetaFibreFillsTheBoxesWithItsRange()
        Dans_Un_Dossier(
            Sub(dossier)
                Composantes_D_Une_Liste(0, 0, 0)
                CType(Controle("Components_XIPF", "CB_Ideal"), ComboBox).SelectedItem = "Beta-fibre"
                Assert.True(CType(Controle("Components_XIPF", "CB_fibre"), CheckBox).Checked)
                Assert.Equal({35.3F, 35.3F, 45.0F, 45.0F, 0.0F, 90.0F},
                             {"TB_P1", "TB_P1max", "TB_P0", "TB_P0max", "TB_P2", "TB_P2max"}.Select(Function(n) CSng(Controle("Components_XIPF", n).Text)))
            End Sub)
    End Sub

    ' A half-turn typed as Euler angles took its axis from the rounding noise of the
    ' Euler matrix, so (300, 90, 240) turned the list about Z instead of about its own axis.
    <Fact>
    Public Sub AHalfTurnTypedAsEulerAnglesTurnsTheListAboutItsOwnAxis()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .SystemCrist = "Cubic", .Spatial_Grp = 229,
                    .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
                TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE = "ORLI"
                TORVATRO.ModulepublicDeclarations.lo_ORLI = New TORVATRO.ORLI With {.nbpoint_orli = 1, .phi1 = {0}, .phi0 = {0}, .phi2 = {0},
                    .volfrac = {1}, .C1 = {1}, .C2 = {0}, .C3 = {0}, .C4 = {0}, .C5 = {0}, .laphase = phase}
                Defaut("ORIENTATION_LIST").Show()
                Application.DoEvents()
                CType(Controle("ORIENTATION_LIST", "Rb_Euler_Angle_ebsd"), RadioButton).Checked = True
                CType(Controle("ORIENTATION_LIST", "NUD_CLMN_Rot_Axe_X_ebsd"), NumericUpDown).Value = 300
                CType(Controle("ORIENTATION_LIST", "NUD_CLMN_Rot_Axe_Y_ebsd"), NumericUpDown).Value = 90
                CType(Controle("ORIENTATION_LIST", "NUD_CLMN_Rot_Axe_Z_ebsd"), NumericUpDown).Value = 240
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
                    CType(Controle("ORIENTATION_LIST", "btn_rot_data"), Button).PerformClick()
                End Using
                ' The orientation (0, 0, 0) turned by this half-turn is (300, 90, 240) itself.
                Dim l = TORVATRO.ModulepublicDeclarations.lo_ORLI
                Assert.Equal({300.0, 90.0, 240.0}, {l.phi1(0), l.phi0(0), l.phi2(0)}.Select(Function(a) Math.Round(a * 180 / Math.PI)))
            End Sub)
    End Sub

    ' The crystal rotation of a list, saved, wrote the unrotated angles into the file it
    ' named _ROTATED. (0, 0, 0) turned by 30° about its [001] is (330, 0, 0).
    <Fact>
    Public Sub TheSavedCrystalRotationOfAListHoldsTheRotatedAngles()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .SystemCrist = "Cubic", .Spatial_Grp = 229,
                    .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
                TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE = "ORLI"
                TORVATRO.ModulepublicDeclarations.FileSansExt = "liste"
                TORVATRO.ModulepublicDeclarations.lo_ORLI = New TORVATRO.ORLI With {.nbpoint_orli = 1, .phi1 = {0}, .phi0 = {0}, .phi2 = {0},
                    .volfrac = {1}, .C1 = {1}, .C2 = {0}, .C3 = {0}, .C4 = {0}, .C5 = {0}, .laphase = phase}
                Defaut("ORIENTATION_LIST").Show()
                Application.DoEvents()
                Dim onglets = CType(Controle("ORIENTATION_LIST", "TabControl1"), TabControl)
                onglets.SelectedTab = onglets.TabPages("TabPage2")
                CType(Controle("ORIENTATION_LIST", "CB_equivalent"), CheckBox).Checked = False
                CType(Controle("ORIENTATION_LIST", "NUD_rot_u"), NumericUpDown).Value = 0
                CType(Controle("ORIENTATION_LIST", "NUD_rot_v"), NumericUpDown).Value = 0
                CType(Controle("ORIENTATION_LIST", "NUD_rot_om"), NumericUpDown).Value = 30
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
                    CType(Controle("ORIENTATION_LIST", "btn_rot_crystal"), Button).PerformClick()
                End Using
                Dim ligne = File.ReadAllLines(Path.Combine(dossier, "liste_ROTATED.orli.torvatro.txt"))(3).Split(" "c)
                Assert.Equal({330.0, 0.0, 0.0}, ligne.Take(3).Select(Function(a) Math.Round(CDbl(a))))
            End Sub)
    End Sub

    ' "Export ODF" of a list divided by a count of 0 for an order with no imaginary
    ' coefficient above the threshold (l = 0 has none), and saved NaN in its spectrum.
    <Fact>
    Public Sub TheOdfExportedFromAListHasNoNaNInItsSpectrum()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .SystemCrist = "Cubic", .Spatial_Grp = 229,
                    .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
                TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE = "ORLI"
                TORVATRO.ModulepublicDeclarations.lo_ORLI = New TORVATRO.ORLI With {.nbpoint_orli = 1, .phi1 = {0}, .phi0 = {0}, .phi2 = {0},
                    .volfrac = {1}, .C1 = {1}, .C2 = {0}, .C3 = {0}, .C4 = {0}, .C5 = {0}, .laphase = phase}
                Defaut("ORIENTATION_LIST").Show()
                Application.DoEvents()
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
                    CType(Controle("ORIENTATION_LIST", "Btn_Export_ODF"), Button).PerformClick()
                End Using
                Dim odf = TORVATRO.ModulepublicDeclarations.Lo_xipf_trace.l_ODF
                Assert.DoesNotContain(odf.Spectre_Reel.Concat(odf.Spectre_Imag), Function(v) Single.IsNaN(v))
            End Sub)
    End Sub

    ' Schmid factor window: picking a family in its list while the lattice window was never opened
    ' leaves that window unmade (asking whether it existed made it, and here making it failed).
    <Fact>
    Public Sub PickingASchmidFamilyDoesNotMakeTheLatticeWindow()
        EbsdMapFaultsTests.Sur_La_Carte(
            Sub(dossier, fichiers, dit)
                EbsdMapFaultsTests.Clique(EbsdMapFaultsTests.Carte(), "btn_schmid_fam_Click")
                Dim f = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Name = "Schmid_factor")
                EbsdMapFaultsTests.Champ(Of ComboBox)(f, "CB_Ideal").SelectedItem = "(111)<110>"
                EbsdMapFaultsTests.Clique(f, "btn_Add_Click")
                EbsdMapFaultsTests.Champ(Of ListView)(f, "ListView1").Items(0).Selected = True
                Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                Assert.Null(formes.GetType().GetField("m_Lattice3D").GetValue(formes))
            End Sub)
    End Sub

    ' Burgers vector directions plotted in the sample frame (in-sample ticked, no integration): the
    ' figure is drawn (the Euler angles it turns each direction by were never set: null reference).
    <Fact>
    Public Sub BurgersVectorDirectionsAreDrawnInTheSampleFrame()
        EbsdMapFaultsTests.Sur_La_Carte(
            Sub(dossier, fichiers, dit)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim dans_l_echantillon = CType(Defaut("instantplot").Controls.Find("CB_in_sample", True).Single(), CheckBox)
                dans_l_echantillon.Checked = True
                Try
                    EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_WBV_plot_WBV_arrows").Checked = False
                    EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_WBV_plot_WBV_IPF").Checked = True
                    EbsdMapFaultsTests.Clique(f, "btn_WBV_Click")
                    Assert.NotNull(CType(Controle("WBV_IPF", "PictureBox_IPF"), PictureBox).Image)
                Finally
                    dans_l_echantillon.Checked = False
                End Try
            End Sub)
    End Sub

    ' Burgers vector directions of two phases, dots coloured by the current map: the dots of phase 1,
    ' in the sample frame and in the crystal frame, take their own directions' colours (the list
    ' filtered to one phase was read in the whole list, so a dot took another direction's colour).
    <Fact>
    Public Sub BurgersVectorDotsOfOnePhaseTakeTheirOwnColours()
        EbsdMapFaultsTests.Sur_La_Carte(
            Sub(dossier, fichiers, dit)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim dans_l_echantillon = CType(Defaut("instantplot").Controls.Find("CB_in_sample", True).Single(), CheckBox)
                EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_WBV_plot_WBV_arrows").Checked = False
                EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_WBV_plot_WBV_IPF").Checked = True
                EbsdMapFaultsTests.Clique(f, "btn_WBV_Click")
                ' The last but one direction lies in a grain of a second phase, with a colour of its own.
                Dim dirs = TORVATRO.ModulepublicDeclarations.wbv_dir
                dirs(dirs.Length - 2).phase = 2
                dirs(dirs.Length - 2).col = Drawing.Color.Magenta
                Try
                    For Each echantillon In {True, False}
                        dans_l_echantillon.Checked = echantillon
                        CType(Controle("WBV_IPF", "btn_play"), Button).PerformClick()
                        Dim image = CType(CType(Controle("WBV_IPF", "PictureBox_IPF"), PictureBox).Image, Drawing.Bitmap)
                        Assert.DoesNotContain(Drawing.Color.Magenta.ToArgb(), Enumerable.Range(0, image.Width * image.Height).Select(Function(p) image.GetPixel(p Mod image.Width, p \ image.Width).ToArgb()))
                    Next
                Finally
                    dans_l_echantillon.Checked = False
                End Try
            End Sub)
    End Sub

End Class

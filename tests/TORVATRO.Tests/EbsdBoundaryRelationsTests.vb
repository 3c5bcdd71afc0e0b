Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Windows.Forms

' CSL and orientation-relationship detection on a 16 x 10 map opened from MAIN in EBSD_Interface: a bcc matrix M holding a bcc
' grain T twinned to it (60 degrees about <111>, in the top-left corner) and, on the bottom rows, a
' bcc grain C (x 4 to 7) against an fcc grain E (x 8 to 11) in exact Kurdjumov-Sachs relation.
<Collection("Fenetres modales")>
Public Class EbsdBoundaryRelationsTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Sub New()
        Dim main = GetType(TORVATRO.MAIN)
        main.GetMethod("faislemask", Tous).Invoke(FormatterServices.GetUninitializedObject(main), Nothing)
    End Sub

    Private Shared Function Hdf5(methode As String, ParamArray args() As Object) As Object
        Return GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod(methode).Invoke(Nothing, args)
    End Function

    ' Writes the map as an Oxford .ctf, imports it into ors_____.h5atex and opens that from MAIN.
    Private Shared Function Carte(dossier As String, Optional choix As Func(Of Integer, Integer, String) = Nothing) As Form
        Dim lignes As New List(Of String) From {"Channel Text File", "Prj" & vbTab & "ors.cpr", "Author" & vbTab & "[Unknown]", "JobMode" & vbTab & "Grid",
            "XCells" & vbTab & "16", "YCells" & vbTab & "10", "XStep" & vbTab & "1", "YStep" & vbTab & "1", "AcqE1" & vbTab & "0", "AcqE2" & vbTab & "0", "AcqE3" & vbTab & "0",
            "Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & "100" & vbTab & "KV" & vbTab & "20", "Phases" & vbTab & "2",
            "3.6;3.6;3.6" & vbTab & "90;90;90" & vbTab & "Iron fcc" & vbTab & "11" & vbTab & "225", "2.866;2.866;2.866" & vbTab & "90;90;90" & vbTab & "Iron bcc" & vbTab & "11" & vbTab & "229",
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
        For y = 0 To 9
            For x = 0 To 15
                Dim grain = If(y >= 6 AndAlso x >= 8 AndAlso x <= 11, "1 0 0 0", If(y >= 6 AndAlso x >= 4 AndAlso x <= 7, "2 5.7685 48.1897 5.7685",
                               If(x <= 2 AndAlso y <= 2, "2 345.4064 70.5420 60.6233", "2 37 52 71"))).Split(" "c)
                If choix IsNot Nothing Then grain = choix(x, y).Split(" "c)
                lignes.Add(String.Join(vbTab, grain(0), x, y, "8", "0", grain(1), grain(2), grain(3), "0.5", "150", "200"))
            Next
        Next
        Dim ctf = Path.Combine(dossier, "ors.ctf"), h5 = Path.Combine(dossier, "ors_____.h5atex")
        File.WriteAllLines(ctf, lignes)
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        TORVATRO.ModulepublicDeclarations.FileSansExt = "ors_____"
        Dim import As New TORVATRO.EBSD_Imports
        import.read_CTF_header(ctf, dossier, "ors_____")
        Hdf5("Save_un_dataset_h5", import.read_CTF_file_to_EBSD(ctf), False)
        TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_EBSD"
        Call New TORVATRO.MAIN().open_un_dataset_dun_fichier_h5(h5)
        Application.DoEvents()
        Return Application.OpenForms("EBSD_Interface")
    End Function

    ' The C.S.L. / O.R. tab, then its button.
    Private Shared Function Fenetre(carte As Form, bouton As String, nom As String) As Form
        CType(carte.Controls.Find("Btn_CSL_OR", True).Single(), Button).PerformClick()
        CType(carte.Controls.Find(bouton, True).Single(), Button).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms(nom)
    End Function

    ' K-S matches the 4 C|E segments of the 12 bcc/fcc ones, Bain none. Export writes one subset,
    ' ors______OR_K-S.h5atex, of the 2 x 4 pixels on both sides of those segments; Bain gets none.
    <Fact>
    Public Sub ExportWritesOneSubsetPerMatchedRelationship()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Dim f = Fenetre(Carte(dossier), "btn_OR", "EBSD_Orientation_Relationship")
                For Each relation In {"K.-S.: {111}g//{110}a - <1-10>g//<1-11>a", "Bain: {010}g//{010}a - <001>g//<101>a"}
                    CType(f.Controls.Find("CB_CSL", True).Single(), ComboBox).SelectedItem = relation
                    CType(f.Controls.Find("btn_Add", True).Single(), Button).PerformClick()
                Next
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)(), dit)
                    CType(f.Controls.Find("btn_createmapideal", True).Single(), Button).PerformClick()
                    CType(f.Controls.Find("btn_subset_OR", True).Single(), Button).PerformClick()
                    Application.DoEvents()
                End Using
                Assert.Equal(33.33, CDbl(CType(f.Controls.Find("DataGridView1", True).Single(), DataGridView).Rows(0).Cells(0).Value), 2)
                Assert.Equal({"ors______OR_K-S.h5atex"}, Directory.GetFiles(dossier, "*_OR_*").Select(Function(n) Path.GetFileName(n)))
                Dim sous As TORVATRO.EBSD = Hdf5("read_torvatro_hdf5_EBSD", Path.Combine(dossier, "ors______OR_K-S.h5atex"), "1_EBSD")
                Assert.Equal({2, 4}, {sous.NbpixX, sous.NbpixY})
                ' Column 0 is C (bcc, phase 2), column 1 is E (fcc, phase 1), on every row.
                Assert.Equal({2.0F, 1, 2, 1}, {sous.Phase(0, 0), sous.Phase(1, 0), sous.Phase(0, 3), sous.Phase(1, 3)})
            End Sub)
    End Sub

    ' The M|T twin is 6 of the 14 bcc boundary segments, on every "Do Map".
    <Fact>
    Public Sub CslPercentagesAreTheSameOnASecondRun()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Dim f = Fenetre(Carte(dossier), "Btn_CSL_Detect", "CSL_Detection")
                CType(f.Controls.Find("NUDPhase", True).Single(), NumericUpDown).Value = 2
                CType(f.Controls.Find("CB_CSL", True).Single(), ComboBox).SelectedItem = "3 - 60° / [111]"
                CType(f.Controls.Find("RB_select_both", True).Single(), RadioButton).Checked = True
                Dim grille = CType(f.Controls.Find("DataGridView1", True).Single(), DataGridView)
                Dim parts As New List(Of Double)
                For i = 1 To 2
                    CType(f.Controls.Find("btn_createmapideal", True).Single(), Button).PerformClick()
                    parts.Add(Math.Round(CDbl(grille.Rows(0).Cells(0).Value), 2))
                Next
                Assert.Equal({42.86, 42.86}, parts)
            End Sub)
    End Sub

    ' --- CSL_Detection.CslBoundaryDetection.vb: the type loop and the AXIS best match ---
    ' Adds each relation for its phase, in order, with the axis tolerance given, runs "Do Map" in
    ' AXIS mode and reads the length fractions (%) of the grid's first row.
    Private Shared Function PartsCsl(dossier As String, tolerance As Integer, ParamArray types() As String) As Double()
        Dim f = Fenetre(Carte(dossier), "Btn_CSL_Detect", "CSL_Detection")
        CType(f.Controls.Find("NUD_AxeTolAng", True).Single(), NumericUpDown).Value = tolerance
        For Each t In types
            CType(f.Controls.Find("NUDPhase", True).Single(), NumericUpDown).Value = CInt(t.Split("|"c)(0))
            CType(f.Controls.Find("CB_CSL", True).Single(), ComboBox).SelectedItem = t.Split("|"c)(1)
        Next
        CType(f.Controls.Find("RB_select_axis", True).Single(), RadioButton).Checked = True
        CType(f.Controls.Find("btn_createmapideal", True).Single(), Button).PerformClick()
        Dim grille = CType(f.Controls.Find("DataGridView1", True).Single(), DataGridView)
        Return Enumerable.Range(0, types.Length).Select(Function(i) Math.Round(CDbl(grille.Rows(0).Cells(i).Value), 2)).ToArray()
    End Function

    ' A type of the fcc phase listed first does not hide the bcc phase's twin.
    <Fact>
    Public Sub CslTypeOfAnotherPhaseListedFirstLeavesTheTwinFound()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Assert.Equal({0, 42.86}, PartsCsl(dossier, 8, "1|5 - 36.86° / [100]", "2|3 - 60° / [111]"))
            End Sub)
    End Sub

    ' With a 40 degree tolerance the twin (60 degrees about <111>) also fits Σ33c (59 degrees about
    ' <110>, 35.3 degrees off); AXIS gives it to Σ3, whose axis is the nearer one.
    <Fact>
    Public Sub CslAxisModeGivesTheBoundaryToTheNearestAxis()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Assert.Equal({0, 42.86}, PartsCsl(dossier, 40, "2|33c - 59° / [110]", "2|3 - 60° / [111]"))
            End Sub)
    End Sub
    ' --- end CSL_Detection.CslBoundaryDetection.vb ---

    ' --- EBSD_Orientation_Relationship.PlaneDirectionOrSearch.vb ---
    ' Runs "Do Map" on the O.R. window with the relations given as "name|phase1|phase2|plane1|
    ' plane2|dir1|dir2" (indices as "h k l") and returns grid row "row" (%).
    Private Shared Function PartsOr(carte As Form, row As Integer, ParamArray relations() As String) As Double()
        Dim f = Fenetre(carte, "btn_OR", "EBSD_Orientation_Relationship")
        For Each r In relations
            Dim p = r.Split("|"c)
            CType(f.Controls.Find("NUDPhase1", True).Single(), NumericUpDown).Value = CInt(p(1))
            CType(f.Controls.Find("NUDPhase2", True).Single(), NumericUpDown).Value = CInt(p(2))
            For Each c In {"Plane1_h|3|0", "Plane1_k|3|1", "Plane1_l|3|2", "Plane2_h|4|0", "Plane2_k|4|1", "Plane2_l|4|2",
                           "Dir1_u|5|0", "Dir1_v|5|1", "Dir1_w|5|2", "Dir2_u|6|0", "Dir2_v|6|1", "Dir2_w|6|2"}
                Dim q = c.Split("|"c)
                CType(f.Controls.Find("NUD_" & q(0), True).Single(), NumericUpDown).Value = CInt(p(CInt(q(1))).Split(" "c)(CInt(q(2))))
            Next
            CType(f.Controls.Find("TB_NAME", True).Single(), TextBox).Text = p(0)
            CType(f.Controls.Find("btn_Add", True).Single(), Button).PerformClick()
        Next
        Using t = OdfClmnJobTests.Repond(New Queue(Of String)(), New List(Of String))
            CType(f.Controls.Find("btn_createmapideal", True).Single(), Button).PerformClick()
            Application.DoEvents()
        End Using
        Dim grille = CType(f.Controls.Find("DataGridView1", True).Single(), DataGridView)
        Return Enumerable.Range(0, relations.Length).Select(Function(i) Math.Round(CDbl(grille.Rows(row).Cells(i).Value), 2)).ToArray()
    End Function

    ' The M|T twin entered as a relation of the bcc phase with itself, (112)[11-1] // (112)[-1-11]:
    ' its 6 segments over the 258 bcc/bcc neighbour pairs, each pair counted once (was 1.16%).
    <Fact>
    Public Sub OrOfAPhaseWithItselfCountsEachPairOnce()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Assert.Equal({2.33}, PartsOr(Carte(dossier), 0, "Tw|2|2|1 1 2|1 1 2|1 1 -1|-1 -1 1"))
            End Sub)
    End Sub

    ' C above E on the last two rows, x 4 to 7, in K-S relation under M: the 4 C|E segments are 4
    ' of the 12 boundaries of the map, those of the last row pair included (was 4 of 8: 50%).
    <Fact>
    Public Sub OrShareOfAllBoundariesCountsTheLastRowPair()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Dim plan = Carte(dossier, Function(x, y) If(x < 4 OrElse x > 7 OrElse y < 8, "2 37 52 71", If(y = 8, "2 5.7685 48.1897 5.7685", "1 0 0 0")))
                Assert.Equal({33.33}, PartsOr(plan, 1, "K-S|1|2|1 1 1|1 1 0|1 -1 0|1 -1 1"))
            End Sub)
    End Sub
    ' --- end ---

    ' Grain detection on a map of bcc only, whose fcc phase 1 has no grain: that phase's average
    ' grain sizes are 0 (0 grains gave 0 / 0, NaN).
    <Fact>
    Public Sub AverageGrainSizesOfAPhaseWithoutGrainsAreZero()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Carte(dossier, Function(x, y) If(x < 8, "2 37 52 71", "2 0 0 0"))
                Call New TORVATRO.Grain_Detection().detectgr(False, False, False, False)
                Assert.Equal({0.0F, 0.0F}, {TORVATRO.ModulepublicDeclarations.AverageGrainSize_phase(1), TORVATRO.ModulepublicDeclarations.AverageGrainSizeSurf_phase(1)})
            End Sub)
    End Sub

    ' Twin variants of (10.2)<10.1> hcp, of the orientation in the spin boxes (0, 0, 0: grain E),
    ' then of every parent grain, twice (the second run opens PixInGrainTwins.Bin again as file 44).
    ' Each set fills a new components window, whose map takes them as single orientations: one
    ' variant of E lies within its spread of E, which is 10% of the map.
    <Fact>
    Public Sub TwinVariantsCanBeMadeAgainAndMapped()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Dim f = Carte(dossier)
                Dim parts = Function()
                                Dim compo = Application.OpenForms("Components_EBSD")
                                CType(compo.Controls.Find("btn_createmapideal", True).Single(), Button).PerformClick()
                                Dim ligne = CType(compo.Controls.Find("DataGridView1", True).Single(), DataGridView).Rows(0)
                                Return {CInt(compo.GetType().GetField("nbcomp", Tous).GetValue(compo)), CInt(ligne.Cells.Cast(Of DataGridViewCell).Sum(Function(c) CDbl(c.Value)))}
                            End Function
                For Each angle In {"NUD_Twin_Var_phi1", "NUD_Twin_Var_phi0", "NUD_Twin_Var_phi2"}
                    CType(f.Controls.Find(angle, True).Single(), NumericUpDown).Value = 0
                Next
                CType(f.Controls.Find("CB_Ideal", True).Single(), ComboBox).SelectedIndex = 0
                f.GetType().GetMethod("Button25_Click", Tous).Invoke(f, {Nothing, EventArgs.Empty})
                Assert.Equal({6, 10}, parts())
                CType(f.Controls.Find("CB_Twin_Variant_Fullmap", True).Single(), ComboBox).SelectedIndex = 0
                f.GetType().GetMethod("twin_detection").Invoke(f, {True, True})
                f.GetType().GetMethod("genere_twin_variant_fullmap").Invoke(f, Nothing)
                Assert.Equal({6 * TORVATRO.ModulepublicDeclarations.nbgrainTwins, 10}, parts())
            End Sub)
    End Sub

End Class

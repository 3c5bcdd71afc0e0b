Imports System.IO
Imports System.Reflection

' MAIN's version label opens Dico_Indexation on the loaded map's Kikuchi patterns;
' a phase goes in, the dictionary is made and the point's pattern is indexed.
Public Class DicoIndexationJobTests
    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Membre(o As Object, nom As String) As Object
        Dim p = o.GetType().GetProperty(nom, Tous)
        Return If(p IsNot Nothing, p.GetValue(o), o.GetType().GetField(nom, Tous).GetValue(o))
    End Function

    Private Shared Sub Appelle(o As Object, nom As String, ParamArray args() As Object)
        o.GetType().GetMethod(nom, Tous).Invoke(o, args)
    End Sub

    <Fact>
    Public Sub PatternOfAMapPointIsIndexedWithTheDictionary()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim cliches(2 * 160 * 120 - 1) As Byte
        Dim f = OuvreDico(dir)
        Try
            Assert.True(TORVATRO.ModulepublicDeclarations.flagkiku)
            MetLesPhases(f, {"TORVATRO_Fe_alpha.xml"}, {2})
            Dim reflecteurs As Windows.Forms.TreeView = Membre(f, "TreeView_reflectors")
            Assert.True(reflecteurs.Nodes(0).Nodes.Cast(Of Windows.Forms.TreeNode).Any(Function(n) n.Checked))

            ' Create the dictionary on a 10-degree grid (simulated Kikuchi bands, zone axes).
            CType(Membre(f, "nud_step_phi"), Windows.Forms.NumericUpDown).Value = 10
            Appelle(f, "btn_simul_pattern_Click", f, EventArgs.Empty)
            Dim dico As Array = CType(Membre(f, "le_dico"), Array).GetValue(0)
            Dim zones = Function(i As Integer, j As Integer, k As Integer) CType(dico.GetValue(i, j, k), IEnumerable).Cast(Of Object).Select(Function(z) Membre(z, "X").ToString & "," & Membre(z, "Y").ToString).ToList()

            ' The first point's pattern: bright squares on the zone axes of (30, 20, 40).
            Dim attendu = zones(3, 2, 4)
            For Each z In CType(dico.GetValue(3, 2, 4), IEnumerable)
                Dim w As Integer = Membre(z, "W")
                For y = CInt(Membre(z, "Y")) - w To CInt(Membre(z, "Y")) + w - 1
                    For x = CInt(Membre(z, "X")) - w To CInt(Membre(z, "X")) + w - 1
                        cliches(y * 160 + x) = 255
                    Next
                Next
            Next
            EcritKiku(dir, cliches)
            Appelle(f, "btn_index_point_Click", f, EventArgs.Empty)
            Dim trouve = Function(nom As String) CInt(CDec(CType(Membre(f, nom), Windows.Forms.NumericUpDown).Value) / 10)
            ' The orientation found (or a symmetric one) puts its zone axes on the same squares.
            Assert.Equal(attendu, zones(trouve("NUD_phi1"), trouve("NUD_phi0"), trouve("NUD_phi2")))
            ' The simulated Kikuchi pattern of that orientation is drawn.
            Appelle(f, "Tra_kikuchi")
            Dim sim As Drawing.Bitmap = CType(Membre(f, "PB_pattern_sim"), Windows.Forms.PictureBox).Image
            Assert.True(Enumerable.Range(0, sim.Width).Any(Function(x) sim.GetPixel(x, sim.Height \ 2).A > 0))
        Finally
            FermeDico(f, dir)
        End Try
    End Sub

    ' ---- Dico_Indexation.OptionsAndInputReading, Dico_Indexation.HexagonalPlaneFamilies and Dico_Indexation.DictionaryBuildAndIndexing: phases, reflector families and dictionary ----

    ' A 2 x 1 map opened from dir/map.h5atex, with one 160 x 120 8-bit pattern per point in the
    ' map.kiku.torvatro file next to it (blank at first), and the window opened on it from MAIN.
    Private Shared Function OuvreDico(dir As String) As TORVATRO.Dico_Indexation
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 200).ToArray()
        Dim carte As New TORVATRO.EBSD With {.NbpixX = 2, .NbpixY = 1, .nbpix = 2, .stepX = 1, .stepY = 1, .Tension = 20, .TiltAngle = 70, .Pattern_Width = 160, .Pattern_Height = 120}
        carte.Phi1 = New Single(1, 0) {} : carte.Phi0 = New Single(1, 0) {} : carte.Phi2 = New Single(1, 0) {}
        carte.DD = New Single(,) {{0.6}, {0.6}} : carte.PCX = New Single(,) {{0.5}, {0.5}} : carte.PCY = New Single(,) {{0.5}, {0.5}}
        TORVATRO.ModulepublicDeclarations.lo_EBSD = carte
        TORVATRO.ModulepublicDeclarations.map_BC = New TORVATRO.MAP With {.limage = New Drawing.Bitmap(2, 1)}
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        TORVATRO.ModulepublicDeclarations.H5TORVATRO_File_Info = TORVATRO.MOD_File_and_Directory.Extract_OpenDialogInfo_from_fullpath(Path.Combine(dir, "map.h5atex"), 7)
        EcritKiku(dir, New Byte(2 * 160 * 120 - 1) {})
        Using principal As New TORVATRO.MAIN
            ' What Load does first; without the patterns it would wait on its message.
            principal.check_if_kiku_H5()
            Appelle(principal, "lbl_version_licence_Click", principal, EventArgs.Empty)
        End Using
        Return Windows.Forms.Application.OpenForms.OfType(Of TORVATRO.Dico_Indexation).Single()
    End Function

    ' The patterns file laid out as Read_kiku2 reads it.
    Private Shared Sub EcritKiku(dir As String, cliches As Byte())
        Using w As New BinaryWriter(New FileStream(Path.Combine(dir, "map.kiku.torvatro"), FileMode.Create, FileAccess.Write, FileShare.ReadWrite))
            w.Write(Text.Encoding.ASCII.GetBytes("ATEXFILE" & "CODE_TORVATRO_DEB KIKU"))
            w.Write(0.0F) ' code 0: the patterns of any map
            w.Write(Text.Encoding.ASCII.GetBytes("OXFORDEBSD__"))
            For Each v In {160, 120, 1, 2, 2, 1, 2} ' width, height, bytes per pixel, count, map of pattern numbers
                w.Write(v)
            Next
            w.Write(82L) ' where the first pattern starts
            w.Write(cliches)
        End Using
    End Sub

    ' phases_test, the phase chooser, hosts WPF and cannot open under Mono: the phases go in as
    ' btn_add_phase_Click puts them, one grid column each, with the d_hkl and F limits 0.9 and
    ' 0.05 and the given maximum index; the families and the tree are then made.
    Private Shared Sub MetLesPhases(f As TORVATRO.Dico_Indexation, fichiers As String(), indices As Integer())
        Dim lire = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.Phases_IO", True).GetMethod("phase_from_fichier_xml")
        Dim phases(fichiers.Length - 1) As TORVATRO.Structure_Phase
        Dim grille As Windows.Forms.DataGridView = Membre(f, "DGW_Indexation_Phases")
        grille.ColumnCount = fichiers.Length : grille.RowCount = 12
        For i = 0 To fichiers.Length - 1
            phases(i) = lire.Invoke(Nothing, {TORVATRO.ModulepublicDeclarations.mypath & "\phases\" & fichiers(i), 3})
            phases(i).Motif = TORVATRO.ModulepublicDeclarations.les_spaces_groupes(phases(i).Spatial_Grp - 1).Motif
            grille.Rows(3).Cells(i).Value = 0.9 : grille.Rows(4).Cells(i).Value = 0.05 : grille.Rows(5).Cells(i).Value = indices(i)
        Next
        f.GetType().GetField("les_phases", Tous).SetValue(f, phases)
        TORVATRO.Declaration_indexation.NbPhases = fichiers.Length
        Appelle(f, "actualise_phase_famille")
    End Sub

    Private Shared Sub FermeDico(f As TORVATRO.Dico_Indexation, dir As String)
        If f IsNot Nothing Then f.Close()
        FileClose(66)
        TORVATRO.ModulepublicDeclarations.flagkiku = False
        Directory.Delete(dir, True)
    End Sub

    ' A primitive (hexagonal) phase lists 43 index rows whatever the maximum index; with maximum
    ' index 1, or before a centred phase of maximum index 3, its families are still made.
    <Theory>
    <InlineData(1, 0)>
    <InlineData(2, 3)>
    Public Sub FamiliesOfAPrimitivePhaseAreMadeForAnyMaximumIndex(indiceTi As Integer, indiceFe As Integer)
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Try
            f = OuvreDico(dir)
            If indiceFe = 0 Then
                MetLesPhases(f, {"TORVATRO_Ti_alpha.xml"}, {indiceTi})
            Else
                MetLesPhases(f, {"TORVATRO_Ti_alpha.xml", "TORVATRO_Fe_alpha.xml"}, {indiceTi, indiceFe})
            End If
            Dim reflecteurs As Windows.Forms.TreeView = Membre(f, "TreeView_reflectors")
            For Each phase As Windows.Forms.TreeNode In reflecteurs.Nodes
                Assert.True(phase.Nodes.Count > 0)
            Next
        Finally
            FermeDico(f, dir)
        End Try
    End Sub

    ' Planes checked under one phase are that phase's only: with none checked under the second
    ' phase, the second phase has no reflector.
    <Fact>
    Public Sub EachPhaseGetsOnlyTheReflectorsCheckedUnderIt()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Try
            f = OuvreDico(dir)
            MetLesPhases(f, {"TORVATRO_Fe_alpha.xml", "TORVATRO_Fe_gamma.xml"}, {2, 2})
            Dim reflecteurs As Windows.Forms.TreeView = Membre(f, "TreeView_reflectors")
            For Each plan As Windows.Forms.TreeNode In reflecteurs.Nodes(1).Nodes
                plan.Checked = False
            Next
            Appelle(f, "Tra_kikuchi")
            Dim plans As Array = Membre(f, "les_plans")
            Assert.NotEmpty(CType(plans.GetValue(0), IEnumerable).Cast(Of Object))
            Assert.Empty(CType(plans.GetValue(1), IEnumerable).Cast(Of Object))
        Finally
            FermeDico(f, dir)
        End Try
    End Sub

    ' A plane ticked alone, the second one under the second phase, gets that family's d_hkl and
    ' structure factor, not those of a family of the first phase.
    <Fact>
    Public Sub ATickedPlaneGetsTheDSpacingOfItsOwnFamily()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Try
            f = OuvreDico(dir)
            MetLesPhases(f, {"TORVATRO_Fe_alpha.xml", "TORVATRO_Fe_gamma.xml"}, {2, 2})
            Dim reflecteurs As Windows.Forms.TreeView = Membre(f, "TreeView_reflectors")
            For Each phase As Windows.Forms.TreeNode In reflecteurs.Nodes
                For Each plan As Windows.Forms.TreeNode In phase.Nodes
                    plan.Checked = (phase.Index = 1 And plan.Index = 1)
                Next
            Next
            Appelle(f, "read_donnees")
            Dim famille = CType(Membre(f, "les_phases"), TORVATRO.Structure_Phase())(1).famille(1)
            Assert.Equal(famille.d_hkl, CType(Membre(f, "plan_dhkl"), Single())(0))
            Assert.Equal(famille.Struct_Fact, CType(Membre(f, "plan_Fact_Struct"), Single())(0))
        Finally
            FermeDico(f, dir)
        End Try
    End Sub

    ' Of the families (1 1 0), (1 0 1) and (2 2 0) of a non-cubic phase, only (2 2 0), parallel
    ' to (1 1 0), is unticked in the tree; (1 0 1) has the same scaled length but stays ticked.
    <Fact>
    Public Sub OnlyParallelFamiliesAreUntickedInTheReflectorTree()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Try
            f = OuvreDico(dir)
            MetLesPhases(f, {"TORVATRO_Fe_alpha.xml"}, {1})
            CType(Membre(f, "les_phases"), TORVATRO.Structure_Phase())(0).famille = {
                New TORVATRO.Declaration_indexation.plan_famille With {.h = 1, .k = 1, .d_hkl = 2, .Struct_Fact = 1},
                New TORVATRO.Declaration_indexation.plan_famille With {.h = 1, .l = 1, .d_hkl = 2, .Struct_Fact = 0.8},
                New TORVATRO.Declaration_indexation.plan_famille With {.h = 2, .k = 2, .d_hkl = 1, .Struct_Fact = 0.5}}
            Appelle(f, "actualise_treeview_reflectors")
            Dim plans = CType(Membre(f, "TreeView_reflectors"), Windows.Forms.TreeView).Nodes(0).Nodes
            Assert.Equal({True, True, False}, plans.Cast(Of Windows.Forms.TreeNode).Select(Function(n) n.Checked).ToArray())
        Finally
            FermeDico(f, dir)
        End Try
    End Sub

    ' With zone boxes of 40 pixels on a 160 x 120 pattern, few band crossings fall inside the
    ' margin; the dictionary is still made and keeps the crossings found.
    <Fact>
    Public Sub DictionaryIsMadeWhenFewerThanThreeZoneAxesFallInsideTheMargin()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Try
            f = OuvreDico(dir)
            MetLesPhases(f, {"TORVATRO_Fe_alpha.xml"}, {2})
            CType(Membre(f, "nud_step_phi"), Windows.Forms.NumericUpDown).Value = 10
            CType(Membre(f, "nud_size_zones"), Windows.Forms.NumericUpDown).Value = 40
            Appelle(f, "btn_simul_pattern_Click", f, EventArgs.Empty)
            Dim dico As Array = CType(Membre(f, "le_dico"), Array).GetValue(0)
            Dim nombres = dico.Cast(Of IEnumerable).Select(Function(c) c.Cast(Of Object).Count()).ToList()
            Assert.Contains(nombres, Function(n) n < 3)
            Assert.All(nombres, Sub(n) Assert.True(n <= 3))
        Finally
            FermeDico(f, dir)
        End Try
    End Sub

    ' Indexing the whole 2 x 1 map (bounds as the window sets them: 0 to NbpixX, 0 to NbpixY) or
    ' refining it indexes its 2 pixels; the rate shown after the time is pixels per second. The
    ' save dialog that follows is cancelled.
    <Theory>
    <InlineData("btn_index_la_map_Click", "lbl_time_fullmap")>
    <InlineData("btn_refine_Click", "lbl_time_refine")>
    Public Sub IndexingTheMapShowsThePixelsIndexedPerSecond(bouton As String, etiquette As String)
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Dim t As New Windows.Forms.Timer With {.Interval = 400}
        AddHandler t.Tick, Sub()
                               For Each d In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(x) x.Modal).ToArray()
                                   d.DialogResult = Windows.Forms.DialogResult.Cancel
                                   d.Close()
                               Next
                           End Sub
        Try
            f = OuvreDico(dir)
            MetLesPhases(f, {"TORVATRO_Fe_alpha.xml"}, {2})
            CType(Membre(f, "nud_step_phi"), Windows.Forms.NumericUpDown).Value = 10
            CType(Membre(f, "NUD_phi_refine"), Windows.Forms.NumericUpDown).Value = 10
            Appelle(f, "btn_simul_pattern_Click", f, EventArgs.Empty)
            t.Start()
            Appelle(f, bouton, f, EventArgs.Empty)
            t.Stop()
            Dim texte = CType(Membre(f, etiquette), Windows.Forms.Label).Text.Split({" secondes - "}, StringSplitOptions.None)
            Assert.Equal(2.0, CDbl(texte(0)) * CDbl(texte(1)), 0)
        Finally
            t.Stop()
            FermeDico(f, dir)
        End Try
    End Sub
    ' ---- end ----

    ' Indexation.BandsAndDataTree: a phase chosen in the Indexation window lists each atom once, with its
    ' own X/Y/Z under it.
    <Fact>
    Public Sub IndexationPhaseTreeGivesEachAtomOneCoordinateLine()
        TORVATRO.Declaration_indexation.les_phases_lues = {New TORVATRO.Structure_Phase With {.Nom = "FeC", .NbAtome = 2,
            .NomAtome = {"Fe", "C"}, .Coord_X = {0, 0.5F}, .Coord_Y = {0, 0.5F}, .Coord_Z = {0, 0.5F}}}
        Using f As New TORVATRO.Indexation
            Dim choix As Windows.Forms.ComboBox = Membre(f, "CmB_Phases_lues")
            choix.Items.Add("FeC")
            choix.SelectedIndex = 0
            Dim atomes = CType(Membre(f, "TV_phases"), Windows.Forms.TreeView).Nodes(4).Nodes.Cast(Of Windows.Forms.TreeNode)
            Assert.Equal({"X/Y/Z: 0 / 0 / 0", "X/Y/Z: 0.5 / 0.5 / 0.5"}, atomes.SelectMany(Function(n) n.Nodes.Cast(Of Windows.Forms.TreeNode)).Select(Function(n) n.Text))
        End Using
    End Sub

    ' Indexation.BandsAndDataTree: calibrating before any phase is chosen only says so; the map's
    ' calibration file is left as it was.
    <Fact>
    Public Sub IndexationCalibrationWithoutAPhaseKeepsTheCalibrationFile()
        Dim dir = KikuchiPatternsTests.Carte(2, 1)
        TORVATRO.ModulepublicDeclarations.datafilefull_KIKU = Path.Combine(dir, "map.kiku.torvatro")
        Dim info = TORVATRO.ModulepublicDeclarations.TORVATRO_File_Info
        Dim cali = info.folder & info.filename_sans_ext & TORVATRO.GV_EBSD.Ext_CALI
        File.WriteAllText(cali, "good")
        TORVATRO.Declaration_indexation.NbPhases = 0
        Dim t = KikuchiPatternsTests.Repond_Oui(New Queue(Of String))
        Try
            Using f As New TORVATRO.Indexation
                Appelle(f, "Btn_Load_Pattern_Calib_Click", f, EventArgs.Empty)
            End Using
            Assert.Equal("good", File.ReadAllText(cali))
        Finally
            t.Stop()
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Its progress bar, told of a loop of no steps.
    <Fact>
    Public Sub IndexationProgressBarTakesAMaximumOfZero()
        Using f As New TORVATRO.Indexation
            f.active_PGB_indexation(0, 0)
        End Using
    End Sub

    ' "Calibration on map" stopped by a fault (here no map drawn) still lets go of calibrationX.txt.
    <Fact>
    Public Sub MapCalibrationStoppedByAFaultReleasesItsFile()
        Dim dir = KikuchiPatternsTests.Carte(2, 1)
        TORVATRO.ModulepublicDeclarations.mypath = dir
        Try
            Using f As New TORVATRO.Indexation
                Assert.ThrowsAny(Of Exception)(Sub() Appelle(f, "calibration_3"))
            End Using
            File.Open(Path.Combine(dir, "calibrationX.txt"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The indexing window's families of a primitive (hexagonal) phase of maximum index 1: its 43
    ' rows are made, and keep their Cartesian components (k = √3/2 for (0 1 -1 0)).
    <Fact>
    Public Sub IndexingFamiliesOfAPrimitivePhaseOfMaximumIndex1KeepTheirCartesianComponents()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 200).ToArray()
        Dim lire = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.Phases_IO", True).GetMethod("phase_from_fichier_xml")
        Dim ti As TORVATRO.Structure_Phase = lire.Invoke(Nothing, {TORVATRO.ModulepublicDeclarations.mypath & "\phases\TORVATRO_Ti_alpha.xml", 3})
        ti.Motif = "P" : ti.max_indices_reflecteurs = 1 : ti.seuil_dhkl = 0.9 : ti.seuil_fact_struct = 0.05
        TORVATRO.Declaration_indexation.les_phases = {ti} : TORVATRO.Declaration_indexation.les_phases_lues = {ti}
        TORVATRO.Declaration_indexation.NbPhases = 1
        TORVATRO.Indexation_Module.Generation_Familles_newHEXA(3)
        Assert.Contains(ti.famille, Function(p) Math.Abs(p.k - Math.Round(p.k)) > 0.1)
    End Sub

    ' Plane triplets of families (1 0 0), (0 1 0) and the parallel (2 0 0): the pair of parallel
    ' planes, the last one kept, makes triplets with (0 1 0).
    <Fact>
    Public Sub PlaneTripletsKeepTheLastPairOfPlanes()
        Dim id As Single() = {1, 0, 0, 0, 1, 0, 0, 0, 1}
        Dim phase As New TORVATRO.Structure_Phase With {.Nb_Famille = 3, .famille = {
            New TORVATRO.Declaration_indexation.plan_famille With {.h = 1, .nbysm = 1, .LesMatSyms = id},
            New TORVATRO.Declaration_indexation.plan_famille With {.k = 1, .nbysm = 1, .LesMatSyms = id},
            New TORVATRO.Declaration_indexation.plan_famille With {.h = 2, .nbysm = 1, .LesMatSyms = id}}}
        TORVATRO.Declaration_indexation.les_phases = {phase} : TORVATRO.Declaration_indexation.NbPhases = 1
        TORVATRO.Indexation_Module.construit_triplets_plans()
        Assert.True(phase.nb_triplet_plan > 0)
    End Sub

    ' The Hough lines of an odd-sized (5 x 5) pattern: with one coordinate per row, a line at
    ' 89.5° holds one row of 5 pixels.
    <Fact>
    Public Sub HoughLinesOfAnOddSizedPatternHoldOneRowEach()
        TORVATRO.Declaration_indexation.Largeur = 5 : TORVATRO.Declaration_indexation.Hauteur = 5
        TORVATRO.Declaration_indexation.Radon_Step_theta = 1 : TORVATRO.Declaration_indexation.Radon_Step_rho = 1
        TORVATRO.Indexation_Module.Pre_Radon_FORTRAN()
        Dim n = TORVATRO.Declaration_indexation.NB_Indices_Hough_2D
        Assert.Equal(5, Enumerable.Range(0, TORVATRO.Declaration_indexation.Nb_Rho).Max(Function(r) n(89, r)))
    End Sub
End Class

Imports System.IO

' Phase files read by the program's own reader (Phases_IO.phase_from_fichier_xml), which every job
' that loads a phase calls, with no WPF window loaded.
Public Class PhaseFilesTests

    ' Ferrite: bcc, a = 0.28665 nm, Im-3m (229), iron on 2a. The second 2a site (1/2,1/2,1/2),
    ' built from the Wyckoff table, cancels the {100} reflection and doubles {110}.
    <Fact>
    Public Sub FerritePhaseFileGivesItsLatticeAndSpaceGroup()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        ' MAIN's start-up fills the 24-colour family palette that the reader hands out.
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Dim lire = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Phases_IO", True).GetMethod("phase_from_fichier_xml")
        Dim p = lire.Invoke(Nothing, New Object() {Path.Combine(TORVATRO.ModulepublicDeclarations.mypath, "phases", "TORVATRO_Fe_alpha.xml"), 3})
        Assert.NotNull(p)
        Assert.Equal(0.28665F, CSng(p.latt_a))
        Assert.Equal(229, CInt(p.Spatial_Grp))
        Assert.Equal(0, CInt(p.les_familles_de_plans(0).h + p.les_familles_de_plans(0).k))
        Assert.True(p.les_familles_de_plans(0).fact_structure_pour_1VOLT < 0.001F)
        Assert.True(p.les_familles_de_plans(1).fact_structure_pour_1VOLT > 1.0F)
    End Sub

    ' Wyckoff operator terms in thirds: 0+1/3 is 1/3, 0.5+2/3 wraps to 1/6, 0.75+2/3 wraps to 5/12.
    <Fact>
    Public Sub WyckoffThirdsGiveTheirTranslations()
        Dim decortique = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Phases_IO", True).GetMethod("Decortique_sym")
        Dim m = CType(decortique.Invoke(Nothing, New Object() {"(0+0.3333,0.5+0.6666,0.75+0.6666)"}), Single(,))
        Assert.Equal(1 / 3, m(0, 3), 3)
        Assert.Equal(1 / 6, m(1, 3), 3)
        Assert.Equal(5 / 12, m(2, 3), 3)
    End Sub

    ' --- Phases_IO.PlaneFamilies.vb (hexagonal families) ---
    ' Magnesium, hexagonal (P6_3/mmc): the {10-11} family, stored as (0,1,1), holds its twelve
    ' planes, those with l = -1 as well, so (1,0,-1) is listed.
    <Fact>
    Public Sub MagnesiumPyramidalFamilyHoldsItsTwelvePlanes()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Dim lire = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Phases_IO", True).GetMethod("phase_from_fichier_xml")
        Dim p = lire.Invoke(Nothing, New Object() {Path.Combine(TORVATRO.ModulepublicDeclarations.mypath, "phases", "TORVATRO_Mg.xml"), 1})
        Assert.NotNull(p)
        Dim familles = CType(p.les_familles_de_plans, IEnumerable(Of TORVATRO.phases_test.une_famille_de_plan))
        Dim f011 = familles.Single(Function(f) f.h = 0 AndAlso f.k = 1 AndAlso f.l = 1)
        Assert.Equal(12, f011.les_plans.Count)
        Assert.Contains(f011.les_plans, Function(pl) pl.h = 1 AndAlso pl.k = 0 AndAlso pl.l = -1)
    End Sub

    ' A triclinic phase (space group 2, no atoms): a family holds only a plane and its negation, and
    ' (1,-1,0), of another spacing than (1,1,0), is a family of its own.
    <Fact>
    Public Sub TriclinicFamilyHoldsOnlyThePlaneAndItsNegation()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Dim xml = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        File.WriteAllText(xml, "<material><general><name>P-1</name></general><crystallographic_info><space_groupe>2</space_groupe>" &
                          "<lattice_parameters><a>0.5</a><b>0.6</b><c>0.7</c><alpha>80</alpha><beta>95</beta><gamma>105</gamma></lattice_parameters>" &
                          "<number_of_kind_of_atome>0</number_of_kind_of_atome></crystallographic_info></material>")
        Try
            Dim lire = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Phases_IO", True).GetMethod("phase_from_fichier_xml")
            Dim p = lire.Invoke(Nothing, New Object() {xml, 1})
            Assert.NotNull(p)
            Dim familles = CType(p.les_familles_de_plans, IEnumerable(Of TORVATRO.phases_test.une_famille_de_plan))
            Dim f110 = familles.Single(Function(f) f.h = 1 AndAlso f.k = 1 AndAlso f.l = 0)
            Assert.Equal({"1 1 0", "-1 -1 0"}, f110.les_plans.Select(Function(pl) pl.h & " " & pl.k & " " & pl.l))
            Dim f1m10 = familles.Single(Function(f) f.h = 1 AndAlso f.k = -1 AndAlso f.l = 0)
            Assert.NotEqual(f110.dhkl, f1m10.dhkl)
        Finally
            File.Delete(xml)
        End Try
    End Sub

    ' Reads a phase of space group sg with no atoms from a temporary file; the families by name.
    Private Function FamillesDe(sg As Integer, a As String, c As String, al As Integer, be As Integer, ga As Integer) As IEnumerable(Of TORVATRO.phases_test.une_famille_de_plan)
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Dim xml = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        File.WriteAllText(xml, "<material><general><name>X</name></general><crystallographic_info><space_groupe>" & sg & "</space_groupe>" &
                          "<lattice_parameters><a>" & a & "</a><b>0.6</b><c>" & c & "</c><alpha>" & al & "</alpha><beta>" & be & "</beta><gamma>" & ga & "</gamma></lattice_parameters>" &
                          "<number_of_kind_of_atome>0</number_of_kind_of_atome></crystallographic_info></material>")
        Try
            Dim lire = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Phases_IO", True).GetMethod("phase_from_fichier_xml")
            Dim p = lire.Invoke(Nothing, New Object() {xml, 2})
            Assert.NotNull(p)
            Return CType(p.les_familles_de_plans, IEnumerable(Of TORVATRO.phases_test.une_famille_de_plan))
        Finally
            File.Delete(xml)
        End Try
    End Function

    ' A trigonal phase (R-3, hexagonal axes): (0,1,0) belongs to the family of (1,0,0), so no plane
    ' is listed in two families, and the family of (1,1,-1), which holds (2,-1,1), is there.
    <Fact>
    Public Sub TrigonalPlanesEachInOneFamily()
        Dim plans = FamillesDe(148, "0.5", "1.4", 90, 90, 120).SelectMany(Function(f) f.les_plans.Select(Function(pl) pl.h & " " & pl.k & " " & pl.l)).ToList()
        Assert.Equal(plans.Count, plans.Distinct().Count)
        Assert.Contains("2 -1 1", plans)
    End Sub

    ' A monoclinic phase (P2_1/c, beta = 100): (1,0,-1) is not of the family of (1,0,1), whose
    ' spacing differs; it is a family of its own.
    <Fact>
    Public Sub MonoclinicFamilyKeepsTheSignOfHWithL()
        Dim familles = FamillesDe(14, "0.5", "0.7", 90, 100, 90)
        Dim f101 = familles.Single(Function(f) f.h = 1 AndAlso f.k = 0 AndAlso f.l = 1)
        Assert.Equal({"1 0 1", "-1 0 -1"}, f101.les_plans.Select(Function(pl) pl.h & " " & pl.k & " " & pl.l))
        Assert.NotEqual(f101.dhkl, familles.Single(Function(f) f.h = 1 AndAlso f.k = 0 AndAlso f.l = -1).dhkl)
    End Sub
    ' --- end Phases_IO.PlaneFamilies.vb ---

End Class

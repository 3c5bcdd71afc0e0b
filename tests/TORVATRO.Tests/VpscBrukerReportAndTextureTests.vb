Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization

' VPSC hardening and twinning, Bruker XML maps, the session report and the
' cubic X-ray texture analysis, through the program's own code. (HR_EBSD holds WPF fields, so it
' cannot load under Mono.)
Public Class VpscBrukerReportAndTextureTests

    Private Const Tout As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    Private Shared Function Programme(name As String) As Type
        Return GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO." & name, True)
    End Function

    Private Shared Sub Pose(objet As Object, champ As String, valeur As Object)
        objet.GetType().GetField(champ, Tout).SetValue(objet, valeur)
    End Sub

    Private Shared Function Lit(objet As Object, champ As String) As Object
        Return objet.GetType().GetField(champ, Tout).GetValue(objet)
    End Function

    Private Shared Function Appelle(objet As Object, methode As String, ParamArray args() As Object) As Object
        Return objet.GetType().GetMethods(Tout).First(Function(m) m.Name = methode AndAlso m.GetParameters().Length = args.Length).Invoke(objet, args)
    End Function

    ' One grain, two systems slipping at 0.5 and -0.5: the accumulated shear grows by the step's
    ' shear, a system below saturation hardens, one above it softens towards it.
    <Fact>
    Public Sub Bronkhorst_HardeningTendsToSaturation()
        Dim vpsc = Activator.CreateInstance(Programme("VPSC_Fortran"), True)
        Dim gamdot = CType(Lit(vpsc, "gamdot"), Double(,))
        Dim crss = CType(Lit(vpsc, "crss"), Double(,))
        gamdot(1, 1) = 0.5 : gamdot(2, 1) = -0.5
        crss(1, 1) = 10 : crss(2, 1) = 30
        Pose(vpsc, "tausat", 20.0) : Pose(vpsc, "h0", 100.0) : Pose(vpsc, "ap", 1.0)

        Appelle(vpsc, "hard", 1, 2, 0.01)

        Assert.Equal(0.01, CType(Lit(vpsc, "gamma"), Double())(1), 10)
        Assert.Equal(10.5, crss(1, 1), 10)
        Assert.Equal(29.5, crss(2, 1), 10)
    End Sub

    ' Twinning on a system whose axis is z turns the crystal 180 degrees about z.
    <Fact>
    Public Sub Twin_TurnsCrystalHalfAboutItsAxis()
        Dim vpsc = Activator.CreateInstance(Programme("VPSC_Fortran"), True)
        Dim a(3, 3), axes(3, 60) As Double
        a(1, 1) = 1 : a(2, 2) = 1 : a(3, 3) = 1
        axes(3, 4) = 2.0

        Appelle(vpsc, "twinor", 4.0, 1, a, axes)

        Assert.Equal(-1.0, a(1, 1), 10)
        Assert.Equal(-1.0, a(2, 2), 10)
        Assert.Equal(1.0, a(3, 3), 10)
        Assert.Equal(0.0, a(1, 2), 10)
    End Sub

    ' A strongly flattened grain (log strain -3, past the -2 edge of the table) takes the table's
    ' first row.
    <Fact>
    Public Sub Interp_StrainBelowTableTakesFirstRow()
        Dim vpsc = Activator.CreateInstance(Programme("VPSC_Fortran"), True)
        CType(Lit(vpsc, "f"), Double(,,))(1, 1, 21) = 5.0
        Dim v(6) As Double

        Appelle(vpsc, "interp", -3.0, 0.0, v, 0)

        Assert.Equal(5.0, v(1), 10)
    End Sub

    ' The neighbour matrices computed by voisin reach gp_cls, which cluster reads: with no
    ' rotation the (3, 3) entry is 1/sqr2 * 6/240 * sqr2 = 0.025.
    <Fact>
    Public Sub Voisin_FillsTheClusterMatrices()
        Dim vpsc = Activator.CreateInstance(Programme("VPSC_Fortran"), True)
        Pose(vpsc, "VPSC_26", New StreamReader(New MemoryStream(Text.Encoding.ASCII.GetBytes(String.Concat(Enumerable.Repeat("0 0" & vbLf, 14))))))

        Appelle(vpsc, "vecten")
        Appelle(vpsc, "voisin")

        Assert.Equal(0.025, CType(Lit(vpsc, "gp_cls"), Double(,,))(3, 3, 1), 10)
    End Sub

    ' A Bruker XML map: the element's Base64 gives one Single a pixel.
    <Fact>
    Public Sub BrukerXmlMap_ReadAsSingles()
        Dim valeurs = {0.25F, 7.0F, -1.0F}
        Dim b64 = Convert.ToBase64String(valeurs.SelectMany(Function(v) BitConverter.GetBytes(v)).ToArray())
        Dim fichier = Path.Combine(Path.GetTempPath(), "bcf_" & Guid.NewGuid().ToString("N") & ".xml")
        File.WriteAllText(fichier, "<Root><Map><PhaseMap>" & b64 & "</PhaseMap><PQMap>AAAA</PQMap></Map></Root>" & vbNullChar & "junk")

        Dim lu = CType(Programme("EBSD").GetMethod("findxmlbalise", Tout).Invoke(Nothing, New Object() {"PhaseMap", fichier}), Single())

        Assert.Equal(valeurs, lu)
    End Sub

    ' Two figures added to the session report: one report file, both titles in order.
    <Fact>
    Public Sub SessionReport_GathersTheAddedFigures()
        Dim decl = Programme("ModulepublicDeclarations")
        Dim dossier = Path.Combine(Path.GetTempPath(), "report_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        decl.GetField("DIR_REPORT").SetValue(Nothing, dossier)
        decl.GetField("RPT_ouvert").SetValue(Nothing, False)
        Dim ajoute = Programme("Rapport_Functions").GetMethod("Ajoute_image_au_rapport", Tout)

        ajoute.Invoke(Nothing, New Object() {New Drawing.Bitmap(8, 6), "Distribution: GOS"})
        ajoute.Invoke(Nothing, New Object() {New Drawing.Bitmap(4, 4), "Pole figures: sample"})

        Dim texte = File.ReadAllText(Path.Combine(dossier, "TORVATRO_report.pdf"))
        Assert.True(texte.IndexOf("Distribution: GOS") >= 0)
        Assert.True(texte.IndexOf("Pole figures: sample") > texte.IndexOf("Distribution: GOS"))
        Assert.True(File.Exists(Path.Combine(dossier, "TORVATRO_report_2.png")))
    End Sub

    ' The tables of an irregular pole figure whose points sit at cell centres of the standard
    ' 5-degree grid are those of the grid: P(l,n) and its ring integral at the point's
    ' declination, cos of the azimuth orders at the point.
    <Fact>
    Public Sub XrayIrregularTables_MatchTheGridAtCellCentres()
        Dim tf = Activator.CreateInstance(Programme("Texturex_Fortran"), True)
        Dim pas = 5 * Math.PI / 180
        Pose(tf, "Lmaxp", 6) : Pose(tf, "Nb_Case", 72) : Pose(tf, "Nb_Couronne", 18) : Pose(tf, "Nb_Couronne_Exp", 18)
        Pose(tf, "Pas_Azimuth_deg", 5.0F) : Pose(tf, "Pas_Azimuth_rad", pas) : Pose(tf, "Pas_Decli_deg", 5.0F) : Pose(tf, "Pas_Decli_rad", pas)
        For Each t In {"TCOS", "TSIN", "PCOS", "PSIN"}
            Pose(tf, t, New Double(72, 47) {})
        Next
        Appelle(tf, "Calcul_Qlmn")
        Appelle(tf, "CALCSP_XRAY_GR")
        Dim plnk = CType(CType(Lit(tf, "PLNK"), Double(,)).Clone(), Double(,))
        Dim pplnk = CType(CType(Lit(tf, "PPLNK"), Double(,)).Clone(), Double(,))
        ' Point 1 in ring 4 (17.5 degrees), point 2 in ring 13 (62.5 degrees), cell 3 (12.5 degrees).
        Dim decli(2, 1), azim(2, 1), pas_d(2, 1), pas_a(2, 1) As Double
        decli(1, 1) = 3.5 * pas : decli(2, 1) = 12.5 * pas
        For k = 1 To 2
            azim(k, 1) = 2.5 * pas : pas_d(k, 1) = pas : pas_a(k, 1) = pas
        Next
        Pose(tf, "Decli_Rec", decli) : Pose(tf, "Azimuth_Rec", azim) : Pose(tf, "Pas_Decli_Rec", pas_d) : Pose(tf, "Pas_Azimuth_Rec", pas_a)
        CType(Lit(tf, "Nb_data_Rec"), Integer())(1) = 2

        Appelle(tf, "CALCSP_Xray", 1)

        Dim plnk_i = CType(Lit(tf, "PLNK_irreg"), Double(,,))
        Dim pplnk_i = CType(Lit(tf, "PPLNK_irreg"), Double(,,))
        ' Rows of PLNK: degree 2 orders 0..2 are 1..3, degree 4 orders 0..4 are 4..8, degree 6 9..15.
        For Each ligne In {({1, 1, 1}), ({3, 1, 3}), ({4, 2, 1}), ({6, 2, 3}), ({13, 3, 5})}
            Assert.Equal(plnk(ligne(0), 4), plnk_i(ligne(1), ligne(2), 1), 9)
            Assert.Equal(plnk(ligne(0), 13), plnk_i(ligne(1), ligne(2), 2), 9)
            Assert.Equal(pplnk(ligne(0), 4), pplnk_i(ligne(1), ligne(2), 1), 9)
            Assert.Equal(pplnk(ligne(0), 13), pplnk_i(ligne(1), ligne(2), 2), 9)
        Next
        Assert.Equal(Math.Cos(3 * 2.5 * pas), CType(Lit(tf, "TCOS"), Double(,))(1, 4), 9)
    End Sub

    ' Cubic X-ray analysis: the pole figure coefficients computed from a cubic ODF (degrees 4 to 8)
    ' for the (100), (111) and (110) figures give that ODF back through the least-squares fit.
    <Fact>
    Public Sub CubicPoleFigureCoefficients_GiveTheOdfBack()
        Dim tf = Activator.CreateInstance(Programme("Texturex_Fortran"), True)
        Dim pas = 5 * Math.PI / 180
        Pose(tf, "Lmaxp", 8) : Pose(tf, "Nb_Case", 72) : Pose(tf, "Nb_Couronne", 18) : Pose(tf, "Nb_Couronne_Exp", 18)
        Pose(tf, "Pas_Azimuth_deg", 5.0F) : Pose(tf, "Pas_Azimuth_rad", pas) : Pose(tf, "Pas_Decli_deg", 5.0F) : Pose(tf, "Pas_Decli_rad", pas)
        Pose(tf, "NbFigure", 3) : Pose(tf, "Nb_Figure_Exp", 3) : Pose(tf, "Nb_Figure_Sup", 0)
        For Each t In {"TCOS", "TSIN", "PCOS", "PSIN"}
            Pose(tf, t, New Double(72, 47) {})
        Next
        Pose(tf, "vfpp", New Double(72, 19, 3) {})
        Appelle(tf, "MdeL_Cub", Lit(tf, "MdL"))
        Appelle(tf, "Calcul_Qlmn")
        Appelle(tf, "CSYMP", 8)
        Appelle(tf, "CALCSP_XRAY_GR")
        Dim hir = CType(Lit(tf, "HIR"), Double(,))
        hir(2, 1) = Math.PI / 4 : hir(2, 2) = Math.Acos(1 / Math.Sqrt(3))
        hir(3, 2) = Math.PI / 4
        Appelle(tf, "CKLMHi")
        Dim c = CType(Lit(tf, "Coef_C"), Double(,,)), ci = CType(Lit(tf, "Coef_CI"), Double(,,))
        Dim mdl = CType(Lit(tf, "MdL"), Integer())
        Dim hasard As New Random(3)
        Dim odf(8, 1, 9), odf_i(8, 1, 9) As Double
        For l = 4 To 8 Step 2
            For n = 1 To l + 1
                odf(l, 1, n) = hasard.NextDouble() - 0.5
                If n > 1 Then odf_i(l, 1, n) = hasard.NextDouble() - 0.5
                c(l, 1, n) = odf(l, 1, n) : ci(l, 1, n) = odf_i(l, 1, n)
            Next
        Next
        For k = 1 To 3
            Appelle(tf, "CALFPW_XRAY_CUB_GR", k, 0)
        Next
        Array.Clear(c, 0, c.Length) : Array.Clear(ci, 0, ci.Length)

        Appelle(tf, "CLMUNC_CUB")

        For l = 4 To 8 Step 2
            Assert.Equal(1, mdl(l))
            For n = 1 To l + 1
                Assert.Equal(odf(l, 1, n), c(l, 1, n), 8)
                Assert.Equal(odf_i(l, 1, n), ci(l, 1, n), 8)
            Next
        Next
    End Sub

    ' A cubic ODF with orthotropic sample symmetry keeps the real coefficients of even sample
    ' order (slots 1, 3, 5 for orders 0, 2, 4) and loses the others and every imaginary part.
    <Fact>
    Public Sub CubicOrthotropicSymmetrisation_KeepsTheEvenSampleOrders()
        Dim tf = Activator.CreateInstance(Programme("Texturex_Fortran"), True)
        Pose(tf, "la_Phase", New TORVATRO.Structure_Phase With {.SYM = "O"})
        Pose(tf, "TSymE", "ORTH") : Pose(tf, "lmin", 4) : Pose(tf, "Lmaxp", 4)
        Dim c = CType(Lit(tf, "Coef_C"), Double(,,)), ci = CType(Lit(tf, "Coef_CI"), Double(,,))
        For m = 1 To 5
            c(4, 1, m) = 1 : ci(4, 1, m) = 1
        Next

        Appelle(tf, "Symmetrise_CLMN_Convolution")

        Assert.Equal(New Double() {1, 0, 1, 0, 1}, Enumerable.Range(1, 5).Select(Function(m) c(4, 1, m)))
        Assert.Equal(New Double(4) {}, Enumerable.Range(1, 5).Select(Function(m) ci(4, 1, m)))
    End Sub

    ' Mirroring a 72-cell ring about Y pairs cell 37 (182.5 degrees) with cell 72 (357.5 degrees).
    <Fact>
    Public Sub GridMirroredAboutY_PairsTheCellsOfTheSecondHalf()
        Dim tf = Activator.CreateInstance(Programme("Texturex_Fortran"), True)
        Pose(tf, "TSymE", "MONY") : Pose(tf, "Nb_Figure_Exp", 1) : Pose(tf, "Nb_Couronne_Exp", 1) : Pose(tf, "Nb_Case_Exp", 72)
        Dim grille(72, 1, 1) As Double
        grille(37, 1, 1) = 1
        Pose(tf, "Fdp_Exp_GR", grille)

        Appelle(tf, "Symmetrise_FDP_GR")

        Assert.Equal(0.5, grille(37, 1, 1))
        Assert.Equal(0.5, grille(72, 1, 1))
        Assert.Equal(0.0, grille(71, 1, 1))
    End Sub

    ' Mirroring a measured point at 200 degrees about Y gives a copy at 340 degrees.
    <Fact>
    Public Sub PointMirroredAboutY_LandsAtTheYMirrorAzimuth()
        Dim tf = Activator.CreateInstance(Programme("Texturex_Fortran"), True)
        Pose(tf, "TSymE", "MONY") : Pose(tf, "Nb_Figure_Exp", 1)
        CType(Lit(tf, "Nb_data_Exp"), Integer())(1) = 1
        Dim azim(1, 1) As Double
        azim(1, 1) = 200 * Math.PI / 180
        Pose(tf, "Azimuth_Exp", azim)
        For Each t In {"Fdp_Exp", "Decli_Exp", "Pas_Decli_Exp", "Pas_Azimuth_Exp"}
            Pose(tf, t, New Double(1, 1) {})
        Next

        Appelle(tf, "Symmetrise_FDP_Irreg")

        Assert.Equal(340, CType(Lit(tf, "Azimuth_Exp"), Double(,))(2, 1) * 180 / Math.PI, 6)
    End Sub

    ' Euler angles read back from the orientation matrix of a turn about the sample normal, and of
    ' one with Phi = 180 degrees, are those of the matrix (Bunge, as EULER_DP builds it).
    <Fact>
    Public Sub EulerAnglesOfMatricesWithPhiAtItsEnds_AreThoseOfTheMatrix()
        Dim tf = Activator.CreateInstance(Programme("Texturex_Fortran"), True)
        Dim deg = Math.PI / 180
        ' phi1, Phi, phi2 of the matrix, then the phi1 read back with phi2 = 0.
        For Each cas In {({30.0, 0.0, 0.0, 30.0}), ({40.0, 180.0, 10.0, 30.0})}
            Dim g = Programme("Common_Functions").GetMethod("EULER_DP").Invoke(Nothing, New Object() {cas(0) * deg, cas(1) * deg, cas(2) * deg})
            Dim args As Object() = {g, 0.0, 0.0, 0.0}
            tf.GetType().GetMethod("MatToEuler_rad", Tout).Invoke(tf, args)
            Assert.Equal(cas(3), CDbl(args(1)) / deg, 6)
            Assert.Equal(cas(1), CDbl(args(2)) / deg, 6)
            Assert.Equal(0.0, CDbl(args(3)) / deg, 6)
        Next
    End Sub

    ' Jalrotec's Lankford outputs: an m of 0.125 lies halfway between the Taylor table's rows for
    ' 0.1 and 0.15, so the reference factor is their mean and a factor equal to it gives 1.
    <Fact>
    Public Sub JalrotecReferenceTaylorFactor_LiesBetweenItsBracketingRows()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dossier, "vpsc"))
        TORVATRO.ModulepublicDeclarations.mypath = dossier
        File.WriteAllLines(Path.Combine(dossier, "vpsc", "texout.dat"), {"head"}.Concat(Enumerable.Repeat("1 1 1 1 0 0 2.81134725", 33)).Concat({"0 0 0 0 0"}))
        Using jal As New TORVATRO.Jalrotec()
            Pose(jal, "Taylorfact_mvalue", New Single() {0.05F, 0.1F, 0.15F, 0.2F, 0.25F, 0.3F, 0.35F})
            Pose(jal, "Taylorfact_random", New Single() {2.9198055F, 2.8529167F, 2.7697778F, 2.728889F, 2.666861F, 2.5572777F, 2.32125F})
            Pose(jal, "mvalue_user", 0.125F)
            Pose(jal, "LANK_LANK", New Single() {1.0F})
            Appelle(jal, "read_yieldsurface")
            Assert.Equal(1.0, CType(Lit(jal, "TAYLFACT"), Single())(0), 4)
        End Using
        Directory.Delete(dossier, True)
    End Sub

    ' The plasticity window reading a two-orientation temp.smt back: the program's orientation
    ' list then holds both orientations, in radians.
    <Fact>
    Public Sub PlasticitySmtReadBack_BecomesTheOrientationList()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dossier, "vpsc"))
        TORVATRO.ModulepublicDeclarations.mypath = dossier
        File.WriteAllLines(Path.Combine(dossier, "vpsc", "temp.smt"), {"head", "", "", "B  2", "10  20  30  1", "90  45  60  1"})
        Dim avant = TORVATRO.ModulepublicDeclarations.lo_ORLI
        TORVATRO.ModulepublicDeclarations.lo_ORLI = Nothing
        Try
            ' The window's own constructor needs an EBSD map; the Form part alone is built here.
            Dim cp = FormatterServices.GetUninitializedObject(Programme("Crystal_Plasticity_EBSD"))
            GetType(Windows.Forms.Form).GetConstructor(Type.EmptyTypes).Invoke(cp, Nothing)
            Appelle(cp, "writeorli")
            Dim lu = TORVATRO.ModulepublicDeclarations.lo_ORLI
            Assert.NotNull(lu)
            Assert.Equal(2, lu.nbpoint_orli)
            Assert.Equal(Math.PI / 2, lu.phi1(1), 5)
            Assert.Equal(Math.PI / 3, lu.phi2(1), 5)
        Finally
            TORVATRO.ModulepublicDeclarations.lo_ORLI = avant
            Directory.Delete(dossier, True)
        End Try
    End Sub

    ' A Jalrotec components file that ends inside its first component: the read fails, the file
    ' is closed again and the components already loaded stay.
    <Fact>
    Public Sub JalrotecTruncatedComponentsFile_IsClosedAndKeepsTheList()
        Dim f = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".dat")
        File.WriteAllLines(f, {"Components", "1", "=====", "S"})
        Using jal As New TORVATRO.Jalrotec()
            jal.lo_Components_JALROTEC.Add(New TORVATRO.Texture_Component())
            Assert.ThrowsAny(Of Exception)(Sub() Appelle(jal, "read_component_file", f))
            Assert.Equal(1, jal.lo_Components_JALROTEC.Count)
            File.Open(f, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
        End Using
        File.Delete(f)
    End Sub

End Class

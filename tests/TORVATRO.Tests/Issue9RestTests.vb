Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization

' The rest of issue 9: VPSC hardening and twinning, Bruker XML maps and the session report,
' through the program's own code. (HR_EBSD holds WPF fields, so it cannot load under Mono.)
Public Class Issue9RestTests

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

End Class

Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization

' The rest of issue 9: VPSC hardening and twinning, the HR-EBSD progress and merge of the cores'
' files, Bruker XML maps and the session report, through the program's own code.
Public Class Issue9RestTests

    Private Const Tout As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    Private Shared Function Programme(name As String) As Type
        Return Assembly.Load("TORVATRO").GetType("TORVATRO." & name, True)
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

    Private Shared Function Hr_Ebsd_sur(dossier As String, nb_cores As Integer, nb_taches As Integer, nb_points As Integer) As Object
        Dim hr = FormatterServices.GetUninitializedObject(Programme("HR_EBSD"))
        Pose(hr, "Path_Folder_PARA", dossier & Path.DirectorySeparatorChar)
        Pose(hr, "Path_Folder_PARA_Merge", Path.Combine(dossier, "Merge") & Path.DirectorySeparatorChar)
        Pose(hr, "Path_Folder_HREMtmp", dossier & Path.DirectorySeparatorChar)
        Pose(hr, "Fich_RESU", "results.hrem") : Pose(hr, "Fich_DICM", "dic_measures.hrem")
        Pose(hr, "Fich_Core_RESU_sans_ext", "RESU_core") : Pose(hr, "Fich_Core_RESU_Ext", ".hrem")
        Pose(hr, "Fich_Core_DICM_sans_ext", "DICM_core") : Pose(hr, "Fich_Core_DICM_Ext", ".hrem")
        Pose(hr, "Fich_Core_PRG_sans_ext", "prg_core") : Pose(hr, "Fich_Core_PRG_Ext", ".txt")
        Pose(hr, "TAB_Sol_PC_NbCoresUsed", nb_cores)
        Pose(hr, "PARA_Tasks_Nb", nb_taches)
        Pose(hr, "PARA_NbPts_To_Analyze", nb_points)
        Pose(hr, "TAB_Sol_Cmp_Time", New Integer() {0, 0, 0, 10})
        For k = 1 To nb_cores
            Directory.CreateDirectory(Path.Combine(dossier, "Core_" & k))
        Next
        Return hr
    End Function

    ' Core 1 has finished tasks 1 and 2 (40 points), core 2 is half through task 3 (10 of 20):
    ' 2 tasks of 4 completed, 50 of 100 points, 5 points per second over 10 s.
    <Fact>
    Public Sub HrEbsdProgress_ReadFromTheCoresFiles()
        Dim dossier = Path.Combine(Path.GetTempPath(), "hrebsd_prg_" & Guid.NewGuid().ToString("N"))
        Dim hr = Hr_Ebsd_sur(dossier, 2, 4, 100)
        File.WriteAllText(Path.Combine(dossier, "Core_1", "prg_core.txt"), "-1" & vbLf & "40" & vbLf & "2" & vbLf & "1 20" & vbLf & "2 20" & vbLf)
        File.WriteAllText(Path.Combine(dossier, "Core_2", "prg_core.txt"), "3" & vbLf & "10 of 20" & vbLf & "0" & vbLf & "0" & vbLf)
        Dim args() As Object = {True}

        Appelle(hr, "Computation___Update_Progress_GV", args)

        Assert.False(CBool(args(0)))
        Dim prct = CType(Lit(hr, "PARA_PRG_AllTasks_Prct"), Single())
        Assert.Equal(100.0F, prct(1)) : Assert.Equal(100.0F, prct(2)) : Assert.Equal(50.0F, prct(3)) : Assert.Equal(0.0F, prct(4))
        Assert.Equal(2, CInt(Lit(hr, "PARA_PRG_NbTasksCompleted")))
        Assert.Equal(50.0F, CSng(Lit(hr, "PARA_PRG_Total_Prct")))
        Assert.Equal(5.0F, CSng(Lit(hr, "PARA_PRG_Avrg_Speed")))
    End Sub

    ' Two cores' result files, same header, each with its own pixels (zeros elsewhere): the
    ' merged file holds the header and both cores' values.
    <Fact>
    Public Sub HrEbsdMerge_JoinsTheCoresPixels()
        Dim dossier = Path.Combine(Path.GetTempPath(), "hrebsd_merge_" & Guid.NewGuid().ToString("N"))
        Dim hr = Hr_Ebsd_sur(dossier, 2, 2, 4)
        Dim entete() As Byte = Text.Encoding.ASCII.GetBytes("HREBSDRESULTS_FILE____")
        Dim pixels1 = {1.5F, 0.0F, -2.25F, 0.0F}
        Dim pixels2 = {0.0F, 3.0F, 0.0F, 1.0E-20F}
        For Each c In {1, 2}
            Dim p = If(c = 1, pixels1, pixels2)
            Dim octets = entete.Concat(p.SelectMany(Function(v) BitConverter.GetBytes(v))).ToArray()
            File.WriteAllBytes(Path.Combine(dossier, "Core_" & c, "RESU_core.hrem"), octets)
        Next
        Dim args() As Object = {True}

        Appelle(hr, "Computation___Merge_Core_RESU_and_DICM_Files", args)

        Assert.False(CBool(args(0)))
        Dim fusion = File.ReadAllBytes(Path.Combine(dossier, "results.hrem"))
        Assert.Equal("HREBSDRESULTS_FILE____", Text.Encoding.ASCII.GetString(fusion, 0, 22))
        Dim attendu = {1.5F, 3.0F, -2.25F, 1.0E-20F}
        For i = 0 To 3
            Assert.Equal(attendu(i), BitConverter.ToSingle(fusion, 22 + 4 * i))
        Next
        Assert.False(File.Exists(Path.Combine(dossier, "dic_measures.hrem")))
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

Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' The pattern windows' data panel shows the maker and the depth of the patterns of the
' map's .kiku.torvatro file. The map and its patterns are made and imported with
' KikuchiPatternsTests' helpers; the test stays in a class of its own (each class runs in a test host
' of its own), as KikuchiPatternsTests' import, run after it in one host, wrote no file.
<Collection("Fenetres modales")>
Public Class PatternInfoTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' SELBEVEL 8-bit BMP patterns imported into a 4 x 3 map, as from the map window's "Import
    ' Patterns"; MAIN then opens Dico_Indexation, which reads the pattern file back.
    <Fact>
    Public Sub DicoIndexationShowsTheSystemAndDepthOfImportedSelbevelPatterns()
        Dim dir = KikuchiPatternsTests.Carte(4, 3)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 200).ToArray()
        Dim ebsd = TORVATRO.ModulepublicDeclarations.lo_EBSD
        ebsd.Pattern_Width = 40 : ebsd.Pattern_Height = 30
        ebsd.DD = New Single(3, 2) {} : ebsd.PCX = New Single(3, 2) {} : ebsd.PCY = New Single(3, 2) {}
        TORVATRO.ModulepublicDeclarations.map_BC = New TORVATRO.MAP With {.limage = New Drawing.Bitmap(4, 3)}
        Dim t As Timer = Nothing
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Try
            KikuchiPatternsTests.Cliches(dir)
            Using imp As New TORVATRO.import_patterns
                imp.Show()
                KikuchiPatternsTests.Appelle(imp, "Btn_SELBEVEL_Click")
                t = KikuchiPatternsTests.Repond_Oui(New Queue(Of String)({Path.Combine(dir, "pats", "pat_0_0.BMP")}))
                KikuchiPatternsTests.Appelle(imp, "Btn_import_Pattern_Click")
                t.Stop()
            End Using
            Using principal As New TORVATRO.MAIN
                KikuchiPatternsTests.Appelle(principal, "lbl_version_licence_Click")
            End Using
            f = Application.OpenForms.OfType(Of TORVATRO.Dico_Indexation).Single()
            ' The labels through the form's WithEvents properties of those names.
            Dim texte = Function(nom As String) CType(f.GetType().GetProperty(nom, Tous).GetValue(f), Label).Text
            Assert.Equal("SELBEVEL", texte("lbl_EBSD_System"))
            Assert.Equal("8 bits", texte("lbl_Pattern_Depth"))
        Finally
            If t IsNot Nothing Then t.Stop()
            If f IsNot Nothing Then f.Close()
            FileClose(66)
            TORVATRO.ModulepublicDeclarations.flagkiku = False
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class

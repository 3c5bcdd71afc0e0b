Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Issue 35: the pattern windows' data panel shows the maker and the depth of the patterns of the
' map's .kiku.torvatro file.
<Collection("Fenetres modales")>
Public Class PatternInfoTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Sub Appelle(o As Object, nom As String)
        o.GetType().GetMethod(nom, Tous).Invoke(o, {o, EventArgs.Empty})
    End Sub

    ' A label's text, through the form's WithEvents property of that name.
    Private Shared Function Texte(f As Form, nom As String) As String
        Return CType(f.GetType().GetProperty(nom, Tous).GetValue(f), Label).Text
    End Function

    ' SELBEVEL 8-bit BMP patterns imported into a 4 x 3 map, as from the map window's "Import
    ' Patterns"; MAIN then opens Dico_Indexation, which reads the pattern file back.
    <Fact>
    Public Sub DicoIndexationShowsTheSystemAndDepthOfImportedSelbevelPatterns()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 200).ToArray()
        Dim carte As New TORVATRO.EBSD With {.NbpixX = 4, .NbpixY = 3, .nbpix = 12, .stepX = 0.5, .stepY = 0.5, .lecodefichier = 1234, .Pattern_Width = 40, .Pattern_Height = 30}
        carte.DD = New Single(3, 2) {} : carte.PCX = New Single(3, 2) {} : carte.PCY = New Single(3, 2) {}
        TORVATRO.ModulepublicDeclarations.lo_EBSD = carte
        TORVATRO.ModulepublicDeclarations.map_BC = New TORVATRO.MAP With {.limage = New Drawing.Bitmap(4, 3)}
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "pats"))
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        Dim info = TORVATRO.MOD_File_and_Directory.Extract_OpenDialogInfo_from_fullpath(Path.Combine(dir, "map.h5atex"), 7)
        TORVATRO.ModulepublicDeclarations.H5TORVATRO_File_Info = info
        TORVATRO.ModulepublicDeclarations.TORVATRO_File_Info = info
        TORVATRO.ModulepublicDeclarations.KIKU_File_Info = info
        ' 40 x 30 grey BMPs named pat_<y>_<x>.BMP.
        For y = 0 To 2
            For x = 0 To 3
                Using b As New BinaryWriter(File.Create(Path.Combine(dir, "pats", "pat_" & y & "_" & x & ".BMP")))
                    b.Write(Text.Encoding.ASCII.GetBytes("BM")) : b.Write(1078 + 1200) : b.Write(0) : b.Write(1078)
                    For Each v In {40, 40, 30} : b.Write(v) : Next
                    b.Write(CShort(1)) : b.Write(CShort(8))
                    For Each v In {0, 1200, 2835, 2835, 256, 256} : b.Write(v) : Next
                    For i = 0 To 255 : b.Write(New Byte() {CByte(i), CByte(i), CByte(i), 0}) : Next
                    b.Write(Enumerable.Repeat(CByte(10 + 10 * x + 20 * y), 1200).ToArray())
                End Using
            Next
        Next
        Dim t As Timer = Nothing
        Dim f As TORVATRO.Dico_Indexation = Nothing
        Try
            Using imp As New TORVATRO.import_patterns
                imp.Show()
                Appelle(imp, "Btn_SELBEVEL_Click")
                t = Repond_Oui(Path.Combine(dir, "pats", "pat_0_0.BMP"))
                Appelle(imp, "Btn_import_Pattern_Click")
                t.Stop()
            End Using
            Using principal As New TORVATRO.MAIN
                Appelle(principal, "lbl_version_licence_Click")
            End Using
            f = Application.OpenForms.OfType(Of TORVATRO.Dico_Indexation).Single()
            Assert.Equal("SELBEVEL", Texte(f, "lbl_EBSD_System"))
            Assert.Equal("8 bits", Texte(f, "lbl_Pattern_Depth"))
        Finally
            If t IsNot Nothing Then t.Stop()
            If f IsNot Nothing Then f.Close()
            FileClose(66)
            TORVATRO.ModulepublicDeclarations.flagkiku = False
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' Answers the modal dialogs on the tick after each is seen: the file dialog with the given file,
    ' any message with Yes.
    Private Shared Function Repond_Oui(fichier As String) As Timer
        Dim vus As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 400}
        AddHandler t.Tick,
            Sub()
                For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                    If vus.Add(m) Then Continue For
                    Dim cs = OdfClmnJobTests.Descendants(m).ToList()
                    Dim nom = cs.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    Dim ok = cs.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                    If nom IsNot Nothing AndAlso ok IsNot Nothing AndAlso fichier IsNot Nothing Then
                        nom.Text = fichier
                        fichier = Nothing
                        ok.PerformClick()
                    Else
                        m.DialogResult = DialogResult.Yes
                        m.Close()
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function
End Class

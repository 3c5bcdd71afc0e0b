Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Issue 32 on a 40 x 30 iron map, four grains, 0.5 µm step: an Oxford .ctf read by the import
' window's routines, saved as .h5atex and opened as MAIN opens it, then the map window's own
' handlers. A timer presses OK in the folder browser and closes the other modal windows.
<Collection("Fenetres modales")>
Public Class EbsdMapWindowTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Carte() As Form
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "EBSD_Interface")
    End Function

    Private Shared Sub Clique(f As Form, handler As String)
        f.GetType().GetMethod(handler, Tous).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Champ(Of T As Control)(f As Form, nom As String) As T
        Return CType(f.Controls.Find(nom, True).Single(), T)
    End Function

    ' Writes the map in a fresh folder, opens it from MAIN and runs the job; fails on any fault the
    ' windows raise, then closes them.
    Private Shared Sub Sur_La_Carte(job As Action(Of String))
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim dossier = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim lignes As New List(Of String) From {"Channel Text File", "Prj" & vbTab & "test.cpr", "Author" & vbTab & "[Unknown]", "JobMode" & vbTab & "Grid",
            "XCells" & vbTab & "40", "YCells" & vbTab & "30", "XStep" & vbTab & "0.5", "YStep" & vbTab & "0.5",
            "AcqE1" & vbTab & "0", "AcqE2" & vbTab & "0", "AcqE3" & vbTab & "0",
            "Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & "100" & vbTab & "KV" & vbTab & "20",
            "Phases" & vbTab & "1", "2.866;2.866;2.866" & vbTab & "90;90;90" & vbTab & "Iron bcc" & vbTab & "11" & vbTab & "229",
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
        For y = 0 To 29
            For x = 0 To 39
                Dim eul = If(y < 15, If(x < 20, {0, 45, 0}, {0, 0, 0}), If(x < 20, {10, 30, 20}, {30, 0, 0}))
                lignes.Add(String.Join(vbTab, "1", 0.5 * x, 0.5 * y, "8", "0", eul(0), eul(1), eul(2), "0.5", 100 + x, "200"))
            Next
        Next
        Dim ctf = Path.Combine(dossier, "fer.ctf")
        File.WriteAllLines(ctf, lignes)
        Dim import As New TORVATRO.EBSD_Imports
        import.read_CTF_header(ctf, dossier, "fer_____")
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        TORVATRO.ModulepublicDeclarations.FileSansExt = "fer_____"
        GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod("Save_un_dataset_h5").Invoke(Nothing, {import.read_CTF_file_to_EBSD(ctf), False})

        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Dim t As New Timer With {.Interval = 400}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                    Dim cs = OdfClmnJobTests.Descendants(f).ToList()
                    If cs.OfType(Of TreeView)().Any() Then
                        cs.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                    Else
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Try
            Call New TORVATRO.MAIN().OPEN_H5TORVATRO_FILE(Path.Combine(dossier, "fer_____.h5atex"))
            job(dossier)
        Finally
            t.Stop()
            RemoveHandler Application.ThreadException, garde
            TORVATRO.ModulepublicDeclarations.lo_NANO = Nothing
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(dossier, True)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Properties > Compute with its maps ticked, from the map window's Properties button.
    Private Shared Sub Calcule_Proprietes()
        Clique(Carte(), "btn_properties_Click")
        Dim prop = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "properties_ebsd")
        Champ(Of ComboBox)(prop, "CB_Material").SelectedItem = "Fe_alpha"
        For Each cb In {"Bulk", "Shear", "Young"}
            Champ(Of CheckBox)(prop, "CB_Prop_Map_" & cb & "_Modulus").Checked = True
        Next
        Clique(prop, "Btn_prop_CE_Click")
    End Sub

    ' Each map picked in My Maps once maps have been added is the one made current, so drawn and
    ' exported (the lookup took the item's place from before the list was sorted by name).
    <Fact>
    Public Sub EachMapPickedInMyMapsIsTheOneMadeCurrent()
        Sur_La_Carte(
            Sub(dossier)
                Calcule_Proprietes()
                For Each item As ListViewItem In Champ(Of ListView)(Carte(), "ListView1").Items
                    item.Selected = True
                    Assert.Equal(item.Text, TORVATRO.ModulepublicDeclarations.currentmap.nommap)
                Next
            End Sub)
    End Sub

    ' Properties > Compute ends on the Young's modulus map it has just made (it showed a map
    ' that nothing built).
    <Fact>
    Public Sub ComputeShowsTheYoungModulusMapItMade()
        Sur_La_Carte(
            Sub(dossier)
                Calcule_Proprietes()
                Assert.Same(TORVATRO.ModulepublicDeclarations.map_prop_Young, TORVATRO.ModulepublicDeclarations.currentmap)
            End Sub)
    End Sub

    ' A 2 x 2 indent grid 10 µm apart loads on the small map and its grid is drawn (the point
    ' size, ten times the indent step in layer pixels, went past its control's maximum).
    <Fact>
    Public Sub IndentFolderLoadsOnASmallMapAndDrawsItsGrid()
        Sur_La_Carte(
            Sub(dossier)
                Dim noms = String.Join(vbTab, Enumerable.Range(0, 31).Select(Function(i) "Q" & i))
                Dim unites = String.Join(vbTab, Enumerable.Repeat("u", 31))
                For i = 0 To 3
                    Dim valeurs = Enumerable.Repeat("1", 31).ToArray()
                    valeurs(5) = CStr(10 * (i \ 2))
                    valeurs(6) = CStr(10 * (i Mod 2))
                    File.WriteAllLines(Path.Combine(dossier, "indent_" & (i + 1) & ".txt"), {"FT-NMT04", "", noms, unites, String.Join(vbTab, valeurs), String.Join(vbTab, valeurs)})
                Next
                Dim f = Carte()
                Clique(f, "btn_nano_loaddata_Click")
                Assert.Equal(2D, Champ(Of NumericUpDown)(f, "NUD_Nano_NbPtX").Value)
                Assert.Equal(2D, Champ(Of NumericUpDown)(f, "NUD_Nano_NbPtY").Value)
                Clique(f, "Button2_Click")
                Assert.Contains(TORVATRO.ModulepublicDeclarations.listlayer, Function(l) l.nommap = "Nano Grid")
            End Sub)
    End Sub
End Class

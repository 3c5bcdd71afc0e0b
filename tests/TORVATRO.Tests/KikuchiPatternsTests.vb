Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Kikuchi patterns loaded from the map window's "Import Patterns" (import_patterns) into the
' map's .kiku.torvatro file, and shown by "Show Patterns" (ShowKiku) through the pattern filters.
<Collection("Fenetres modales")>
Public Class KikuchiPatternsTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Friend Shared Sub Appelle(o As Object, nom As String)
        o.GetType().GetMethod(nom, Tous).Invoke(o, {o, EventArgs.Empty})
    End Sub

    Private Shared Function Controle(Of T As Control)(f As Form, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    ' Answers the modal dialogs on the tick after each is seen: a file dialog with the next file, any
    ' message with Yes.
    Friend Shared Function Repond_Oui(fichiers As Queue(Of String)) As Timer
        Dim vus As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 400}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                    If vus.Add(f) Then Continue For
                    Dim cs = OdfClmnJobTests.Descendants(f).ToList()
                    Dim nom = cs.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    Dim ok = cs.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                    If nom IsNot Nothing AndAlso ok IsNot Nothing AndAlso fichiers.Count > 0 Then
                        nom.Text = fichiers.Dequeue()
                        ok.PerformClick()
                    Else
                        f.DialogResult = DialogResult.Yes
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ' A map of nx x ny points opened from dir/map.h5atex, as MAIN leaves it.
    Friend Shared Function Carte(nx As Integer, ny As Integer) As String
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        TORVATRO.ModulepublicDeclarations.lo_EBSD = New TORVATRO.EBSD With {.NbpixX = nx, .NbpixY = ny, .nbpix = nx * ny, .stepX = 0.5, .stepY = 0.5, .lecodefichier = 1234}
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        Dim info = TORVATRO.MOD_File_and_Directory.Extract_OpenDialogInfo_from_fullpath(Path.Combine(dir, "map.h5atex"), 7)
        TORVATRO.ModulepublicDeclarations.H5TORVATRO_File_Info = info
        TORVATRO.ModulepublicDeclarations.TORVATRO_File_Info = info
        TORVATRO.ModulepublicDeclarations.KIKU_File_Info = info
        Return dir
    End Function

    ' An 8-bit grey BMP of w x h, rows as given (padded to 4 bytes by the caller), with the colour
    ' count of its header.
    Private Shared Sub Bmp(chemin As String, w As Integer, h As Integer, pixels As Byte(), Optional couleurs As Integer = 256)
        Using b As New BinaryWriter(File.Create(chemin))
            b.Write(Text.Encoding.ASCII.GetBytes("BM")) : b.Write(1078 + w * h) : b.Write(0) : b.Write(1078)
            For Each v In {40, w, h} : b.Write(v) : Next
            b.Write(CShort(1)) : b.Write(CShort(8))
            For Each v In {0, w * h, 2835, 2835, couleurs, couleurs} : b.Write(v) : Next
            For i = 0 To 255 : b.Write(New Byte() {CByte(i), CByte(i), CByte(i), 0}) : Next
            b.Write(pixels)
        End Using
    End Sub

    ' One 40 x 30 BMP pattern per point of a 4 x 3 map, dir/pats/pat_<y>_<x>.BMP, each of one grey level.
    Friend Shared Sub Cliches(dir As String)
        Directory.CreateDirectory(Path.Combine(dir, "pats"))
        For y = 0 To 2
            For x = 0 To 3
                Bmp(Path.Combine(dir, "pats", "pat_" & y & "_" & x & ".BMP"), 40, 30, Enumerable.Repeat(CByte(10 + 10 * x + 20 * y), 1200).ToArray())
            Next
        Next
    End Sub

    ' SELBEVEL BMP patterns, one per point of a 4 x 3 map: the import writes map.kiku.torvatro, which
    ' "Show Patterns" then finds, and a second import overwrites it while the program holds it open.
    <Fact>
    Public Sub BmpPatternsAreImportedIntoThePatternFileOfTheMap()
        Dim dir = Carte(4, 3)
        Dim t As Timer = Nothing
        Try
            Cliches(dir)
            For passe = 1 To 2
                Using f As New TORVATRO.import_patterns
                    f.Show()
                    Appelle(f, "Btn_SELBEVEL_Click")
                    ' The dialog shows the map's size.
                    Assert.Equal(4D, Controle(Of NumericUpDown)(f, "NUD_Map_NbPixX").Value)
                    Assert.Equal(3D, Controle(Of NumericUpDown)(f, "NUD_Map_NbPixY").Value)
                    t = Repond_Oui(New Queue(Of String)({Path.Combine(dir, "pats", "pat_0_0.BMP")}))
                    Appelle(f, "Btn_import_Pattern_Click")
                    t.Stop()
                End Using
                Assert.True(File.Exists(Path.Combine(dir, "map.kiku.torvatro")))
                Using principal As New TORVATRO.MAIN
                    principal.check_if_kiku_H5()
                End Using
                Assert.True(TORVATRO.ModulepublicDeclarations.flagkiku)
                Dim carte = TORVATRO.ModulepublicDeclarations.lo_EBSD
                Assert.Equal({40, 30, 12}, {carte.KIKU_largeur, carte.KIKU_hauteur, carte.KIKU_Number})
                Assert.Equal(Enumerable.Range(1, 12).ToArray(), carte.KIKU_coormap)
                ' The last point's pattern, read where the file says the patterns start.
                Dim octets = File.ReadAllBytes(Path.Combine(dir, "map.kiku.torvatro"))
                Assert.Equal(CByte(80), octets(CInt(carte.KIKU_Shift) + 11 * 1200))
            Next
        Finally
            If t IsNot Nothing Then t.Stop()
            FileClose(66)
            TORVATRO.ModulepublicDeclarations.flagkiku = False
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' "Show Patterns" on a 2 x 1 map: the map window hands it the point under the mouse, and each
    ' filter redraws that point's pattern.
    <Fact>
    Public Sub ShowPatternsDrawsThePointUnderTheMouseWithEachFilter()
        Dim dir = Carte(2, 1)
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Dim vue As Form = Nothing
        Try
            ' Two 80 x 60 patterns over a slope: a vertical band (point 0), a horizontal one (point 1).
            Dim cliches(2 * 4800 - 1) As Byte
            For y = 0 To 59
                For x = 0 To 79
                    cliches(y * 80 + x) = CByte(40 + x + If(Math.Abs(x - 40) < 4, 100, 0))
                    cliches(4800 + y * 80 + x) = CByte(40 + x + If(Math.Abs(y - 30) < 4, 100, 0))
                Next
            Next
            Using w As New BinaryWriter(File.Create(Path.Combine(dir, "map.kiku.torvatro")))
                w.Write(Text.Encoding.ASCII.GetBytes("ATEXFILE" & "CODE_TORVATRO_DEB KIKU"))
                w.Write(0.0F)
                w.Write(Text.Encoding.ASCII.GetBytes("SELBEVEBSD__"))
                For Each v In {80, 60, 1, 2, 2, 1, 2} ' width, height, bytes per pixel, count, map of pattern numbers
                    w.Write(v)
                Next
                w.Write(82L)
                w.Write(cliches)
            End Using
            Using principal As New TORVATRO.MAIN
                principal.check_if_kiku_H5()
            End Using
            ' xunit runs a shadow copy of the program, where Mono looks for the native library first.
            Dim copie = Path.Combine(Path.GetDirectoryName(GetType(TORVATRO.MAIN).Assembly.Location), "libPattern_Correction_Quick.so")
            If Not File.Exists(copie) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "libPattern_Correction_Quick.so"), copie)
            Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
            vue = CType(formes.GetType().GetProperty("ShowKiku").GetValue(formes), Form)
            vue.Show()
            Dim image = Function() CType(Controle(Of PictureBox)(vue, "PB_ShowKiku").BackgroundImage, Drawing.Bitmap)
            ' Grey level at a fraction of the pattern's width and height.
            Dim gris = Function(fx As Double, fy As Double) CInt(image().GetPixel(CInt(fx * (image().Width - 1)), CInt(fy * (image().Height - 1))).R)
            Dim montre As TORVATRO.ShowKiku = vue
            Controle(Of RadioButton)(vue, "RB_RawPattern").PerformClick()
            montre.ShowKiku_MAIN(1)
            Assert.True(gris(0.2, 0.5) > gris(0.2, 0.25) + 50) ' the horizontal band of point 1
            Dim brut = Enumerable.Range(0, 100).Select(Function(i) gris((i Mod 10) / 10 + 0.05, (i \ 10) / 10 + 0.05)).ToList()
            Controle(Of RadioButton)(vue, "RB_FilteredPattern").PerformClick()
            For Each filtre In {"Binning-based", "Gaussian blurr", "FFT Bandpass"}
                Controle(Of ComboBox)(vue, "CbB_FilterType").SelectedItem = filtre
                Dim filtree = Enumerable.Range(0, 100).Select(Function(i) gris((i Mod 10) / 10 + 0.05, (i \ 10) / 10 + 0.05)).ToList()
                Assert.NotEqual(brut, filtree)
                Assert.True(gris(0.2, 0.5) > gris(0.2, 0.25), filtre)
            Next
        Finally
            RemoveHandler Application.ThreadException, garde
            If vue IsNot Nothing Then vue.Close()
            FileClose(66)
            TORVATRO.ModulepublicDeclarations.flagkiku = False
            Directory.Delete(dir, True)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' A grey 8-bit BMP chosen as background image (ShowKiku, HR-EBSD) is read at one byte per pixel,
    ' so it matches 8-bit patterns.
    <Fact>
    Public Sub BmpBackgroundImageIsReadAtOneBytePerPixel()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim chemin = Path.Combine(dir, "fond.bmp")
            Bmp(chemin, 40, 30, Enumerable.Range(0, 1200).Select(Function(i) CByte(i Mod 200)).ToArray())
            Dim args As Object() = {TORVATRO.MOD_File_and_Directory.Extract_OpenDialogInfo_from_fullpath(chemin, 4), Nothing, 0, 0, 0}
            GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.MOD_Image", True).GetMethod("Img___Read_File_to_Sng1D").Invoke(Nothing, args)
            Assert.Equal({40, 30, 1}, {CInt(args(2)), CInt(args(3)), CInt(args(4))})
            Assert.Equal(Enumerable.Range(0, 1200).Select(Function(i) CSng(i Mod 200)).ToArray(), CType(args(1), Single()))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An imported 8-bit BMP pattern whose header gives 0 colours (a full 256-entry palette) and whose
    ' rows of 6 pixels are padded to 8 bytes: pixels are read from the data offset, row by row.
    <Fact>
    Public Sub EightBitBmpWithFullPaletteAndPaddedRowsIsRead()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim chemin = Path.Combine(dir, "pat.BMP")
            Bmp(chemin, 6, 2, New Byte() {1, 2, 3, 4, 5, 6, 0, 0, 11, 12, 13, 14, 15, 16, 0, 0}, 0) ' bottom row first
            Dim lu = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.MOD_Image", True).GetMethod("Img___Read_BMP").Invoke(Nothing, {chemin})
            Assert.Equal(New Byte() {11, 12, 13, 14, 15, 16, 1, 2, 3, 4, 5, 6}, CType(lu.GetType().GetField("intens").GetValue(lu), Byte()))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' An imported 8-bit TIFF pattern of 4 x 2 pixels written big-endian ("MM"): its header and tags
    ' are read in the file's byte order.
    <Fact>
    Public Sub BigEndianTiffPatternIsRead()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim chemin = Path.Combine(dir, "pat.tif")
            Dim be = Function(v As Integer, n As Integer) Enumerable.Range(0, n).Select(Function(k) CByte((v >> (8 * (n - 1 - k))) And 255))
            Dim o As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("MM"))
            o.AddRange(be(42, 2)) : o.AddRange(be(8, 4)) : o.AddRange(be(5, 2))
            For Each e In {New Integer() {256, 4}, New Integer() {257, 2}, New Integer() {258, 8}, New Integer() {259, 1}}
                o.AddRange(be(e(0), 2)) : o.AddRange(be(3, 2)) : o.AddRange(be(1, 4)) : o.AddRange(be(e(1), 2)) : o.AddRange(be(0, 2))
            Next
            o.AddRange(be(273, 2)) : o.AddRange(be(4, 2)) : o.AddRange(be(1, 4)) : o.AddRange(be(74, 4)) ' pixels after the 66-byte IFD
            o.AddRange(be(0, 4))
            o.AddRange(New Byte() {10, 20, 30, 40, 50, 60, 70, 80})
            File.WriteAllBytes(chemin, o.ToArray())
            Dim lu = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.MOD_Image", True).GetMethod("Img___Read_TIFF").Invoke(Nothing, {chemin})
            Dim champ = Function(nom As String) lu.GetType().GetField(nom).GetValue(lu)
            Assert.Equal({4, 2, 1}, {CInt(champ("NbpixX_CCD")), CInt(champ("NbpixY_CCD")), CInt(champ("Nb_Oct_Pixel"))})
            Assert.Equal(New Byte() {10, 20, 30, 40, 50, 60, 70, 80}, CType(champ("Intensite_lu"), Byte()))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
    ' PatternAnal's Compute button on a 1 x 1 map whose one pattern is 64 x 64 pixels of 1 in the
    ' map's pattern file, the window's fields set as its Load sets them; the controls are set first.
    Private Shared Function PatternAnal_Calcule(regle As Action(Of Form)) As Form
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim kiku = Path.Combine(dir, "map.kiku.torvatro")
        File.WriteAllBytes(kiku, Enumerable.Repeat(CByte(1), 64 * 64).ToArray())
        TORVATRO.ModulepublicDeclarations.lo_EBSD = New TORVATRO.EBSD With {.NbpixX = 1, .NbpixY = 1, .nbpix = 1, .stepX = 1, .stepY = 1, .KIKU_largeur = 64, .KIKU_hauteur = 64, .KIKU_pixoct = 1, .KIKU_coormap = {1}}
        TORVATRO.ModulepublicDeclarations.datafilefull_KIKU = kiku
        TORVATRO.ModulepublicDeclarations.datafilefull_TORVATRO = kiku
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        TORVATRO.ModulepublicDeclarations.FileSansExt = "map"
        TORVATRO.ModulepublicDeclarations.TORVATRO_TYPE = ""
        Dim f As New TORVATRO.PatternAnal
        For Each c In {"largeur", "hauteur"} : f.GetType().GetField(c, Tous).SetValue(f, 64.0F) : Next
        For Each c In {"pat_nbpixX", "pat_nbpixY"} : f.GetType().GetField(c, Tous).SetValue(f, 1) : Next
        Controle(Of PictureBox)(f, "PatternImage").Image = New Drawing.Bitmap(64, 64)
        Controle(Of NumericUpDown)(f, "NuD_Centre_X").Value = 32
        Controle(Of NumericUpDown)(f, "NuD_Centre_Y").Value = 32
        regle(f)
        Appelle(f, "btn_compute_Click")
        Return f
    End Function

    ' A custom sector typed in the third column only, centred 20 pixels right of the beam centre,
    ' 90 degrees wide and Ray 10 wide, sums its band from radius 15 to 25: about 314 pixels.
    <Fact>
    Public Sub PatternAnalCustomSectorInALaterColumnSumsItsWholeBand()
        Using f = PatternAnal_Calcule(
            Sub(fa)
                Controle(Of NumericUpDown)(fa, "NUD_custom_sector").Value = 3
                Dim g = Controle(Of DataGridView)(fa, "DataGridView2")
                g.RowCount = 4
                For r = 0 To 3 : g.Rows(r).Cells(2).Value = {"20", "0", "90", "10"}(r) : Next
                Controle(Of CheckBox)(fa, "Chk_Mask_Secteur_custom").Checked = True
            End Sub)
            Dim somme = CType(f.GetType().GetField("Intens_Integree_Secteur_custom", Tous).GetValue(f), Single(,,))(0, 0, 0)
            Assert.InRange(somme, 280.0F, 350.0F)
        End Using
    End Sub

    ' The moving average on a 1 x 1 map, whose 3 x 3 kernel is clipped to the point itself, is the
    ' pattern itself: the circular mask of radius 10 sums one per pixel inside it.
    <Fact>
    Public Sub PatternAnalKernelClippedToOnePointKeepsThePattern()
        Dim dedans = (From x In Enumerable.Range(22, 21) From y In Enumerable.Range(22, 21) Where (x - 32) ^ 2 + (y - 32) ^ 2 < 100).Count()
        Using f = PatternAnal_Calcule(
            Sub(fa)
                Controle(Of NumericUpDown)(fa, "Nud_Mask_Circulaire").Value = 10
                Controle(Of CheckBox)(fa, "ChK_Mask_Circulaire").Checked = True
                Controle(Of CheckBox)(fa, "CB_kernel").Checked = True
                Controle(Of NumericUpDown)(fa, "NUD_kernel_size").Value = 3
            End Sub)
            Assert.Equal(CSng(dedans), CType(f.GetType().GetField("Intens_Integree_Circ", Tous).GetValue(f), Single(,))(0, 0))
        End Using
    End Sub
End Class

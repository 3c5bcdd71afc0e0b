Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Windows.Forms

' EBSD_Interface ▸ Statistics ▸ Instant Plots, a line drawn with two clicks on a
' map of two grains opened as MAIN opens a TORVATRO file. The save dialogs and the program's
' messages are answered by OdfClmnJobTests' timer, so these tests run with the modal-window tests.
<Collection("Fenetres modales")>
Public Class EbsdInstantPlotTests
    Implements IDisposable

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly fautes As New List(Of String)
    Private ReadOnly garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
    Private ReadOnly carte As Form
    Friend ReadOnly instant As Form

    ' A 20 x 10 iron map, step 0.5: columns 0-11 one grain (band contrast rising 100 + 5x), 12-19
    ' another (band contrast 200), imported, saved as .h5atex and opened from MAIN; then its
    ' Instant Plots window.
    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim main = GetType(TORVATRO.MAIN)
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FormatterServices.GetUninitializedObject(main), Nothing)
        Directory.CreateDirectory(dossier)
        AddHandler Application.ThreadException, garde
        Dim lignes As New List(Of String) From {"Channel Text File", "Prj" & vbTab & "test.cpr", "Author" & vbTab & "[Unknown]", "JobMode" & vbTab & "Grid",
            "XCells" & vbTab & "20", "YCells" & vbTab & "10", "XStep" & vbTab & "0.5", "YStep" & vbTab & "0.5", "AcqE1" & vbTab & "0", "AcqE2" & vbTab & "0", "AcqE3" & vbTab & "0",
            "Euler angles refer to Sample Coordinate system (CS0)!" & vbTab & "Mag" & vbTab & "100" & vbTab & "KV" & vbTab & "20",
            "Phases" & vbTab & "1", "2.866;2.866;2.866" & vbTab & "90;90;90" & vbTab & "Iron bcc" & vbTab & "11" & vbTab & "229",
            "Phase" & vbTab & "X" & vbTab & "Y" & vbTab & "Bands" & vbTab & "Error" & vbTab & "Euler1" & vbTab & "Euler2" & vbTab & "Euler3" & vbTab & "MAD" & vbTab & "BC" & vbTab & "BS"}
        For y = 0 To 9
            For x = 0 To 19
                lignes.Add(String.Join(vbTab, "1", x * 0.5, y * 0.5, "8", "0", If(x < 12, "10" & vbTab & "20" & vbTab & "30", "120" & vbTab & "45" & vbTab & "60"), "0.5", If(x < 12, 100 + 5 * x, 200), "200"))
            Next
        Next
        Dim ctf = Path.Combine(dossier, "grains.ctf")
        File.WriteAllLines(ctf, lignes)
        Dim import As New TORVATRO.EBSD_Imports
        import.read_CTF_header(ctf, dossier, "grains___")
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dossier
        TORVATRO.ModulepublicDeclarations.FileSansExt = "grains__"
        GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True).GetMethod("Save_un_dataset_h5").Invoke(Nothing, {import.read_CTF_file_to_EBSD(ctf), False})
        Call New TORVATRO.MAIN().OPEN_H5TORVATRO_FILE(Path.Combine(dossier, "grains__.h5atex"))
        Application.DoEvents()
        carte = Fenetre("EBSD_Interface")
        Ctrl(Of Button)(carte, "Btn_Statistics").PerformClick()
        Ctrl(Of Button)(carte, "Btn_instantplots").PerformClick()
        Application.DoEvents()
        instant = Fenetre("instantplot")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, garde
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Directory.Delete(dossier, True)
    End Sub

    Private Shared Function Fenetre(nom As String) As Form
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = nom AndAlso Not f.IsDisposed)
    End Function

    Private Shared Function Ctrl(Of T As Control)(f As Control, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    Friend Sub Coche(texte As String)
        Ctrl(Of TreeView)(instant, "TreeView_instant_plot").Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Single(Function(n) n.Text = texte).Checked = True
    End Sub

    ' Two left clicks on the map, at the centres of map pixels (x1, y) and (x2, y).
    Friend Sub Ligne(x1 As Integer, x2 As Integer, y As Integer)
        Dim image = Ctrl(Of PictureBox)(carte, "PictureBox1")
        Dim pas = image.BackgroundImage.Width / 20
        For Each x In {x1, x2}
            image.GetType().GetMethod("OnMouseDown", Tous).Invoke(image, {New MouseEventArgs(MouseButtons.Left, 1, CInt((x + 0.5) * pas), CInt((y + 0.5) * pas), 0)})
        Next
    End Sub

    Private Function Grille() As DataGridView
        Return Ctrl(Of DataGridView)(instant, "DataGridView_instantplot")
    End Function

    ' A line across the grain boundary gives the band contrast map's own pixel values and a
    ' disorientation from the first point that steps up at the boundary (column 12); the values go
    ' to the text file and, through the Excel stand-in, to the workbook.
    <Fact>
    Public Sub LineAcrossTheBoundaryGivesTheMapValuesSavedAsTextAndExcel()
        Coche("Band Contrast")
        Coche("Disorientation From Initial point")
        Ligne(0, 19, 5)
        Dim contraste = TORVATRO.ModulepublicDeclarations.listmap.Single(Function(m) m.titre = "Band Contrast")
        Dim colonnes = Grille().Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToList()
        Dim deso = colonnes.IndexOf("Disorientation From Initial point"), bc = colonnes.IndexOf("Band Contrast")
        Assert.Equal(20, Grille().RowCount)
        For x = 0 To 19
            Assert.Equal(contraste.lesdonneesdelamap(x, 5), CSng(Grille().Rows(x).Cells(bc).Value))
            Assert.Equal(x >= 12, CSng(Grille().Rows(x).Cells(deso).Value) > 1)
        Next
        Dim graphe = Ctrl(Of LiveCharts.WinForms.CartesianChart)(instant, "CartesianChart_instantplot")
        Assert.Equal(20, graphe.Series(bc).Values.Count)

        Dim txt = Path.Combine(dossier, "profil.txt"), xlsx = Path.Combine(dossier, "profil.xlsx")
        Dim dit As New List(Of String)
        Using t = OdfClmnJobTests.Repond(New Queue(Of String)({txt, xlsx}), dit)
            CType(instant.GetType().GetProperty("SaveValuesInTextFileToolStripMenuItem", Tous).GetValue(instant), ToolStripMenuItem).PerformClick()
            Ctrl(Of Button)(instant, "btn_save_excel").PerformClick()
        End Using
        Dim lignes = File.ReadAllLines(txt)
        Assert.Equal(21, lignes.Length)
        Assert.Equal(contraste.lesdonneesdelamap(13, 5), Single.Parse(lignes(14).Split(" "c)(bc + 1)))
        Assert.Contains("Band Contrast", File.ReadAllText(xlsx))
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' The Custom Points' button draws the line between the pixels typed (1-based): a click reaches
    ' it with plain EventArgs.
    <Fact>
    Public Sub CustomPointsButtonDrawsTheLineBetweenThePixelsTyped()
        Coche("Band Contrast")
        Ctrl(Of CheckBox)(instant, "CB_custom_point_instant_plot").Checked = True
        Ctrl(Of NumericUpDown)(instant, "NUD_trim_X1_CC").Value = 3
        Ctrl(Of NumericUpDown)(instant, "NUD_trim_Y1_CC").Value = 2
        Ctrl(Of NumericUpDown)(instant, "NUD_trim_X2_CC").Value = 16
        Ctrl(Of NumericUpDown)(instant, "NUD_trim_Y2_CC").Value = 2
        Ctrl(Of Button)(instant, "btn_plothisto").PerformClick()
        Dim contraste = TORVATRO.ModulepublicDeclarations.listmap.Single(Function(m) m.titre = "Band Contrast")
        Assert.Equal(14, Grille().RowCount)
        Assert.Equal(contraste.lesdonneesdelamap(2, 1), CSng(Grille().Rows(0).Cells(0).Value))
        Assert.Equal(contraste.lesdonneesdelamap(15, 1), CSng(Grille().Rows(13).Cells(0).Value))
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' "Plot Euler Sections": the sections open on the orientations of the line's points only.
    <Fact>
    Public Sub EulerSectionsShowTheOrientationsOfTheLine()
        Coche("Band Contrast")
        Ctrl(Of CheckBox)(instant, "CB_instantplot_EulerSec").Checked = True
        Ligne(0, 19, 5)
        Assert.Single(Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name = "Euler_Sections"))
        Assert.Equal(20, TORVATRO.ModulepublicDeclarations.Lo_xipf_trace.Euler_Phi1.Length)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' instantplot.HistogramAndExcelExport.vb: with only "Disorientation Point to Point" checked, ticking "Plot
    ' Disorientation Axis" keeps that one curve alone under On Pixels.
    <Fact>
    Public Sub DisorientationAxisBoxKeepsTheOneCheckedCurve()
        Coche("Disorientation Point to Point")
        Ctrl(Of CheckBox)(instant, "CB_show_dis_axis").Checked = True
        Dim pixels = Ctrl(Of TreeView)(instant, "TreeView_instant_plot").Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "On Pixels")
        Assert.Equal({"Disorientation Point to Point"}, pixels.Nodes.Cast(Of TreeNode).Where(Function(n) n.Checked).Select(Function(n) n.Text))
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Choosing the TXT export after the CTF one enables the orientation count and sets it to every
    ' pixel of the map, as the other formats that use it do.
    <Fact>
    Public Sub TextExportEnablesTheOrientationCount()
        Ctrl(Of RadioButton)(carte, "RB_export_to_ctf").Checked = True
        Ctrl(Of RadioButton)(carte, "RB_export_to_txt").Checked = True
        Dim nbor = Ctrl(Of NumericUpDown)(carte, "NUD_export_nbor")
        Assert.True(nbor.Enabled)
        Assert.Equal(200D, nbor.Value)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' The grain CSV lists each neighbour once, and it is written in full when the disorientation
    ' averages were computed for one grain less (entries 0 to nbgrain - 1).
    <Fact>
    Public Sub GrainCsvListsEachNeighbourOnceAndIsWrittenWhenTheAveragesHoldOneGrainLess()
        Dim csv = Path.Combine(dossier, "TORVATRO_OUT_InfosGrains.csv")
        Using t = OdfClmnJobTests.Repond(New Queue(Of String), New List(Of String))
            carte.GetType().GetMethod("btn_writeout_grainfile_Click", Tous).Invoke(carte, {Nothing, EventArgs.Empty})
        End Using
        Dim n = TORVATRO.ModulepublicDeclarations.nbgrain
        Assert.Equal(2, n)
        Assert.Equal({"1", "2"}, File.ReadAllLines(csv)(1).Split(","c).Skip(33))
        TORVATRO.ModulepublicDeclarations.avdesoaver = New Single(n - 1) {}
        TORVATRO.ModulepublicDeclarations.avdesoaverMAX = New Single(n - 1) {}
        TORVATRO.ModulepublicDeclarations.avdesograv = New Single(n - 1) {}
        TORVATRO.ModulepublicDeclarations.avdesogravMAX = New Single(n - 1) {}
        carte.GetType().GetMethod("writeinfosgrains2", Tous).Invoke(carte, {0, 0})
        Assert.Equal(n + 1, File.ReadAllLines(csv).Length)
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Every pixel of the 20 x 10 map gets the same IPF colour, returned, and an arrow half a pixel
    ' long along x.
    Private Shared Function Fleches_IPF() As Drawing.Color
        Dim ipf = Drawing.Color.FromArgb(255, 10, 200, 30)
        TORVATRO.ModulepublicDeclarations.couleurIPFaxes = New Drawing.Color(19, 9) {}
        TORVATRO.ModulepublicDeclarations.quiverX = New Single(19, 9) {}
        TORVATRO.ModulepublicDeclarations.quiverY = New Single(19, 9) {}
        For x = 0 To 19
            For y = 0 To 9
                TORVATRO.ModulepublicDeclarations.couleurIPFaxes(x, y) = ipf
                TORVATRO.ModulepublicDeclarations.quiverX(x, y) = 0.5F
            Next
        Next
        Return ipf
    End Function

    ' EBSD_Interface.ExportFormatAxisArrows.vb: drawing the disorientation-axis arrows in a custom
    ' colour leaves the stored IPF colours as they were, for when I. P. F. is chosen again.
    <Fact>
    Public Sub CustomColourArrowsKeepTheStoredIpfColours()
        Dim ipf = Fleches_IPF()
        Dim fond = Ctrl(Of PictureBox)(carte, "PictureBox1").BackgroundImage
        Dim couche As New TORVATRO.LAYER With {.limage = New Drawing.Bitmap(fond.Width, fond.Height)}
        couche.legraphic = Drawing.Graphics.FromImage(couche.limage)
        TORVATRO.ModulepublicDeclarations.layer_desoaxis = couche
        Try
            Ctrl(Of CheckBox)(carte, "CB_all_phase_internal_axes_deso").Checked = True
            Using t = OdfClmnJobTests.Repond(New Queue(Of String), New List(Of String))
                Ctrl(Of ComboBox)(carte, "combo_arrows_axes_color").SelectedItem = "Custom Color..."
            End Using
            CType(carte.GetType().GetProperty("ColorDialog_proj_axis", Tous).GetValue(carte), ColorDialog).Color = Drawing.Color.Blue
            carte.GetType().GetMethod("plot_deso_axis_as_arrows", Tous).Invoke(carte, {couche.legraphic, 0F, 0F, 1})
            Assert.All(TORVATRO.ModulepublicDeclarations.couleurIPFaxes.Cast(Of Drawing.Color), Sub(c) Assert.Equal(ipf, c))
        Finally
            TORVATRO.ModulepublicDeclarations.layer_desoaxis = Nothing
            couche.libere()
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Common_Functions.vb dessine_fleches: the callers give arrow starts and vectors in layer pixels,
    ' already times layer_scale, so the last map pixel's arrow starts at its centre on the layer.
    <Fact>
    Public Sub AxisArrowsStartAtTheirPixelCentresOnTheLayer()
        Dim ipf = Fleches_IPF()
        Dim fond = Ctrl(Of PictureBox)(carte, "PictureBox1").BackgroundImage
        Dim ancien = TORVATRO.ModulepublicDeclarations.layer_scale
        TORVATRO.ModulepublicDeclarations.layer_scale = 4
        Dim couche As New TORVATRO.LAYER With {.limage = New Drawing.Bitmap(fond.Width * 4, fond.Height * 4)}
        couche.legraphic = Drawing.Graphics.FromImage(couche.limage)
        TORVATRO.ModulepublicDeclarations.layer_desoaxis = couche
        Try
            Ctrl(Of CheckBox)(carte, "CB_all_phase_internal_axes_deso").Checked = True
            carte.GetType().GetMethod("plot_deso_axis_as_arrows", Tous).Invoke(carte, {couche.legraphic, 0F, 0F, 4})
            Dim t = fond.Width / 20 * 4
            Dim p = CType(couche.limage, Drawing.Bitmap).GetPixel(CInt(19.5 * t) + 2, CInt(9.5 * t))
            Assert.Equal(ipf.ToArgb(), p.ToArgb())
        Finally
            TORVATRO.ModulepublicDeclarations.layer_scale = ancien
            TORVATRO.ModulepublicDeclarations.layer_desoaxis = Nothing
            couche.libere()
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

End Class

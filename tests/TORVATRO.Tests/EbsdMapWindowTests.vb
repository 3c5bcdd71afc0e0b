Imports System.Windows.Forms

' On a 40 x 30 iron map, four grains, 0.5 µm step, written and opened from MAIN by
' EbsdMapFaultsTests' helpers, then the map window's own handlers.
<Collection("Fenetres modales")>
Public Class EbsdMapWindowTests

    ' The map window on the 40 x 30 map, as EbsdMapFaultsTests opens its own.
    Private Shared Sub Sur_La_Carte(job As Action(Of String))
        EbsdMapFaultsTests.Sur_La_Carte(Sub(dossier, fichiers, dit) job(dossier), 40, 30, 0.5)
    End Sub

    ' Properties > Compute with its maps ticked, from the map window's Properties button.
    Private Shared Sub Calcule_Proprietes()
        EbsdMapFaultsTests.Clique(EbsdMapFaultsTests.Carte(), "btn_properties_Click")
        Dim prop = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "properties_ebsd")
        EbsdMapFaultsTests.Champ(Of ComboBox)(prop, "CB_Material").SelectedItem = "Fe_alpha"
        For Each cb In {"Bulk", "Shear", "Young"}
            EbsdMapFaultsTests.Champ(Of CheckBox)(prop, "CB_Prop_Map_" & cb & "_Modulus").Checked = True
        Next
        EbsdMapFaultsTests.Clique(prop, "Btn_prop_CE_Click")
    End Sub

    ' Each map picked in My Maps once maps have been added is the one made current, so drawn and
    ' exported (the lookup took the item's place from before the list was sorted by name).
    <Fact>
    Public Sub EachMapPickedInMyMapsIsTheOneMadeCurrent()
        Sur_La_Carte(
            Sub(dossier)
                Calcule_Proprietes()
                For Each item As ListViewItem In EbsdMapFaultsTests.Champ(Of ListView)(EbsdMapFaultsTests.Carte(), "ListView1").Items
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
                EbsdMapFaultsTests.Ecrit_Indents(dossier, 4, 2)
                Dim f = EbsdMapFaultsTests.Carte()
                EbsdMapFaultsTests.Clique(f, "btn_nano_loaddata_Click")
                Assert.Equal(2D, EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_Nano_NbPtX").Value)
                Assert.Equal(2D, EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_Nano_NbPtY").Value)
                EbsdMapFaultsTests.Clique(f, "Button2_Click")
                Assert.Contains(TORVATRO.ModulepublicDeclarations.listlayer, Function(l) l.nommap = "Nano Grid")
            End Sub)
    End Sub

    ' Save As Image (map only) draws the boundaries once, at the export size: no shrunken copy of
    ' the on-screen layer picture (its cross at its middle) over the top left, and the window
    ' keeps its layers after the save.
    <Fact>
    Public Sub SavedMapImageHasNoShrunkenLayerCopyAndWindowKeepsItsLayers()
        EbsdMapFaultsTests.Sur_La_Carte(
            Sub(dossier, fichiers, dit)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim pb = EbsdMapFaultsTests.Champ(Of PictureBox)(f, "PictureBox1")
                Dim ecran = pb.Image.Size
                EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_Map_Only").Checked = True
                fichiers.Enqueue(IO.Path.Combine(dossier, "carte.png"))
                EbsdMapFaultsTests.Clique(f, "SaveAsImageToolStripMenuItem_Click")
                Using png As New Drawing.Bitmap(IO.Path.Combine(dossier, "carte.png"))
                    Assert.NotEqual(Drawing.Color.Black.ToArgb(), png.GetPixel(ecran.Width \ 2, ecran.Height \ 4).ToArgb())
                End Using
                Assert.NotNull(pb.Image)
            End Sub, 40, 30, 0.5)
    End Sub

    ' Redrawing the pole figure for another pixel releases the picture it replaces (each new pixel
    ' left one bitmap behind in the picture box).
    <Fact>
    Public Sub PoleFigureForAnotherPixelReleasesThePictureItReplaces()
        Sur_La_Carte(
            Sub(dossier)
                Dim pb = EbsdMapFaultsTests.Champ(Of PictureBox)(EbsdMapFaultsTests.Carte(), "PB_FDP")
                Using p As New TORVATRO.projstereo_EBSD()
                    p.traceaxefdp(0, 0, 0, 1, 5, 5, pb, 1, 1, 0, True, False, False, False, False, 1, 1, 1, 0, False, False, 1, TORVATRO.ModulepublicDeclarations.currentmap)
                    Dim avant = pb.Image
                    p.traceaxefdp(0, 0, 0, 1, 6, 5, pb, 1, 1, 0, True, False, False, False, False, 1, 1, 1, 0, False, False, 1, TORVATRO.ModulepublicDeclarations.currentmap)
                    Assert.NotSame(avant, pb.Image)
                    Assert.Throws(Of ArgumentException)(Function() avant.Width)
                End Using
            End Sub)
    End Sub

    ' The IPF Miller label of a direction with one zero index and two of opposite signs keeps
    ' their signs ([0 1 -2] read [0 -1 1], [-1 2 0] read [1 -2 0]: the divisor was the signed
    ' minimum).
    <Theory>
    <InlineData(0.0, 0.4472136, -0.8944272, 0, 1, -2)>
    <InlineData(-0.4472136, 0.8944272, 0.0, -1, 2, 0)>
    Public Sub IpfMillerLabelKeepsTheSignsOfADirectionWithAZeroIndex(x As Double, y As Double, z As Double, h As Integer, k As Integer, l As Integer)
        Using p As New TORVATRO.projstereo_EBSD()
            Assert.Equal({h, k, l}, CType(p.Vect_to_Miller_IPF(x, y, z), Integer()))
        End Using
    End Sub

    ' Line intercepts on a map whose rows are twice as far apart as its columns: the horizontal
    ' chart spans the rows at the row step and the vertical chart the columns at the column step,
    ' and the exported distances from top and from left use the same steps (the steps were
    ' swapped, cutting off or squeezing the points).
    <Fact>
    Public Sub LineInterceptChartsAndFileUseTheRowStepForRowsAndTheColumnStepForColumns()
        EbsdMapFaultsTests.Sur_La_Carte(
            Sub(dossier, fichiers, dit)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim e = TORVATRO.ModulepublicDeclarations.lo_EBSD
                e.stepY = 2 * e.stepX
                EbsdMapFaultsTests.Clique(f, "btn_intercetps_Click")
                Assert.Equal(CDbl(e.NbpixY * e.stepY), EbsdMapFaultsTests.Champ(Of DataVisualization.Charting.Chart)(f, "Chart_intercepts_X").ChartAreas(0).AxisX.Maximum, 3)
                Assert.Equal(CDbl(e.NbpixX * e.stepX), EbsdMapFaultsTests.Champ(Of DataVisualization.Charting.Chart)(f, "Chart_intercepts_Y").ChartAreas(0).AxisX.Maximum, 3)
                EbsdMapFaultsTests.Clique(f, "btn_export_line_intercepts_Click")
                Dim lignes = IO.File.ReadAllLines(IO.Path.Combine(dossier, "TORVATRO_OUT_LINE_INTERCEPTS.txt"))
                Dim vertical = Array.FindIndex(lignes, Function(l) l.Contains("VERTICAL INTEGRATION"))
                Assert.StartsWith((3 * e.stepY).ToString & "  ", lignes(10 + 3))
                Assert.StartsWith((3 * e.stepX).ToString & "  ", lignes(vertical + 10 + 3))
            End Sub, 40, 30, 0.5)
    End Sub

    ' Boundaries coloured by their disorientation axis, after the pixel left of the Goss / cube
    ' boundary became unindexed (phase 0) with its boundary angle kept: the layer is drawn, the
    ' rest of that boundary with it (the phase-0 pixel looked up symmetry table -1 and the
    ' drawing stopped).
    <Fact>
    Public Sub AxisColouredBoundariesSkipAnUnindexedPixelAndDrawTheRest()
        Sur_La_Carte(
            Sub(dossier)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim e = TORVATRO.ModulepublicDeclarations.lo_EBSD
                If e.ttheta Is Nothing Then e.desoaxecarte(False)
                EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_GB_only").Checked = False
                Assert.InRange(e.ttheta(5 * e.NbpixX + 19, 0), 40 * Math.PI / 180, 50 * Math.PI / 180)
                e.Phase(19, 5) = 0
                Dim fond = EbsdMapFaultsTests.Champ(Of PictureBox)(f, "PictureBox1").BackgroundImage
                Dim pas = fond.Width / e.NbpixX
                Using image As New Drawing.Bitmap(fond.Width, fond.Height, Drawing.Imaging.PixelFormat.Format32bppArgb)
                    f.GetType().GetMethod("draw_TALLAZA_AXES_COLOR", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Drawing.Graphics.FromImage(image), 0.0F, 0.0F, 1, Drawing.Color.Black, False, 0, 0})
                    Assert.True(image.GetPixel(CInt(20 * pas), CInt(6.5 * pas)).A > 0)
                End Using
            End Sub)
    End Sub

    ' Sample X against the hexagonal directions [1 0 0] and [0 1 0] (a1 and a2) with x along a, on
    ' the pixels of unrotated orientation: both angles are 0° (the loaded HEXAGONAL phase missed
    ' the hexagonal conversion, and the conversion put [1 0 0] 49° off x).
    <Fact>
    Public Sub AngleOfSampleXToAHexagonalAAxisIsZeroWithXAlongA()
        Sur_La_Carte(
            Sub(dossier)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim e = TORVATRO.ModulepublicDeclarations.lo_EBSD
                e.LesSyms(0) = "HEXAGONAL"
                e.LesMatSyms(0) = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Modulepublicfunction", True).GetMethod("SymMatLoad_3d").Invoke(Nothing, {"Hexagonal"})
                Assert.True(EbsdMapFaultsTests.Champ(Of RadioButton)(f, "RB_x_in_a").Checked)
                EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_angleaxis_X").Value = 1
                EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_angleaxis_Y").Value = 0
                EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_angleaxis_Z").Value = 0
                EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_angleaxis_W").Value = 0
                For Each uv In {New Integer() {1, 0}, New Integer() {0, 1}}
                    EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_angleaxis_U").Value = uv(0)
                    EbsdMapFaultsTests.Champ(Of NumericUpDown)(f, "NUD_angleaxis_V").Value = uv(1)
                    EbsdMapFaultsTests.Clique(f, "btn_plot_AngleAxis_Click")
                    Assert.InRange(TORVATRO.ModulepublicDeclarations.currentmap.lesdonneesdelamap(30, 5), 0.0F, 0.5F)
                Next
            End Sub)
    End Sub

    ' A colour picked (red) with the ellipses' "Same color" interior button colours that button
    ' and leaves the border button's colour (the pick went to the border button).
    <Fact>
    Public Sub EllipseInteriorColourPickColoursTheInteriorButtonAndKeepsTheBorder()
        Sur_La_Carte(
            Sub(dossier)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim bord = EbsdMapFaultsTests.Champ(Of Button)(f, "btn_ellipse_bordercolor").BackColor
                CType(f.GetType().GetProperty("ColorDialog1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), ColorDialog).Color = Drawing.Color.Red
                Dim t As New Timer With {.Interval = 100}
                AddHandler t.Tick,
                    Sub()
                        For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                            OdfClmnJobTests.Descendants(d).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                        Next
                    End Sub
                t.Start()
                Try
                    EbsdMapFaultsTests.Clique(f, "btn_ellipse_intcolor_samecolor_Click")
                Finally
                    t.Stop()
                End Try
                Assert.Equal(Drawing.Color.Red.ToArgb(), EbsdMapFaultsTests.Champ(Of Button)(f, "btn_ellipse_intcolor_samecolor").BackColor.ToArgb())
                Assert.Equal(bord, EbsdMapFaultsTests.Champ(Of Button)(f, "btn_ellipse_bordercolor").BackColor)
            End Sub)
    End Sub

    ' The disorientation-axis layer named, drawn at scale 1 on a picture the size of the map's.
    Private Shared Function Trace_Axes(f As Form, nom As String) As Drawing.Bitmap
        Dim fond = EbsdMapFaultsTests.Champ(Of PictureBox)(f, "PictureBox1").BackgroundImage
        Dim image As New Drawing.Bitmap(fond.Width, fond.Height, Drawing.Imaging.PixelFormat.Format32bppArgb)
        TORVATRO.ModulepublicDeclarations.layer_scale = 1
        f.GetType().GetMethod(nom, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Drawing.Graphics.FromImage(image), 0.0F, 0.0F, 1, Drawing.Color.Black, False, 0, 0})
        Return image
    End Function

    ' The disorientation-axis arrows, after the pixel left of the Goss / cube boundary became
    ' unindexed (phase 0) with its boundary angle kept: the layer is drawn, the arrow of the pixel
    ' below with it (the phase-0 pixel looked up symmetry table -1 and the drawing stopped).
    <Fact>
    Public Sub AxisArrowsSkipAnUnindexedPixelAndDrawTheRest()
        Sur_La_Carte(
            Sub(dossier)
                Dim f = EbsdMapFaultsTests.Carte()
                Dim e = TORVATRO.ModulepublicDeclarations.lo_EBSD
                If e.ttheta Is Nothing Then e.desoaxecarte(False)
                EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_GB_only").Checked = False
                e.Phase(19, 5) = 0
                Using image = Trace_Axes(f, "draw_TALLAZA_AXES_PROJ")
                    Dim pas = image.Width / e.NbpixX
                    Assert.True(image.GetPixel(CInt(19.5 * pas), CInt(6.5 * pas)).A > 0)
                End Using
            End Sub)
    End Sub

    ' On this map every edge in the angle band parts two grains, so the axis-coloured boundaries
    ' come out the same with "GB only" ticked as without (with it, the stored axis, 2 sin(angle)
    ' long, was coloured without being made a unit vector).
    <Fact>
    Public Sub AxisColouredBoundariesAreTheSameWithGrainBoundariesOnly()
        Sur_La_Carte(
            Sub(dossier)
                Dim f = EbsdMapFaultsTests.Carte()
                TORVATRO.ModulepublicDeclarations.lo_EBSD.desoaxecarte(False)
                Dim png = Function(avec As Boolean)
                              EbsdMapFaultsTests.Champ(Of CheckBox)(f, "CB_GB_only").Checked = avec
                              Using image = Trace_Axes(f, "draw_TALLAZA_AXES_COLOR"), flux As New IO.MemoryStream()
                                  image.Save(flux, Drawing.Imaging.ImageFormat.Png)
                                  Return Convert.ToBase64String(flux.ToArray())
                              End Using
                          End Function
                Dim avecGB = png(True)
                Assert.True(avecGB = png(False))
            End Sub)
    End Sub
End Class

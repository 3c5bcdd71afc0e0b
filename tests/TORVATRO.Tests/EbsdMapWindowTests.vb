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
End Class

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' MAIN ▸ Tools ▸ Tools for Images (Microscope_Optique) with a micrograph loaded by its Import Image
' button: hardness detection after a threshold, the planimetry mean, and the Sample tab's microscope
' controls with the microscope INI the program ships. OdfClmnJobTests' timer answers the dialogs.
<Collection("Fenetres modales")>
Public Class ImageToolsFaultsTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Ctrl(Of T As Control)(f As Form, nom As String) As T
        Return CType(f.Controls.Find(nom, True).Single(), T)
    End Function

    Private Shared Sub Clique(f As Form, nom As String)
        Ctrl(Of Button)(f, nom).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Sub Coche(f As Form, nom As String)
        Ctrl(Of RadioButton)(f, nom).Checked = True
    End Sub

    ' Opens Tools for Images from MAIN, imports a grey BMP whose level at (x, y) is niveau(x, y), runs
    ' job on the window and fails on any fault the windows raise. With analyses, Image Analyses is
    ' opened beside it and given the image and the job instead.
    Private Shared Sub Avec_Image(l As Integer, h As Integer, niveau As Func(Of Integer, Integer, Integer), job As Action(Of Form), Optional analyses As Boolean = False)
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Color.OrangeRed, 24).ToArray()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        Dim image = Path.Combine(dossier, "micrographie.bmp")
        Using b As New Bitmap(l, h, PixelFormat.Format24bppRgb)
            For x = 0 To l - 1
                For y = 0 To h - 1
                    Dim v = niveau(x, y)
                    b.SetPixel(x, y, Color.FromArgb(v, v, v))
                Next
            Next
            b.Save(image, ImageFormat.Bmp)
        End Using
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            Dim main As New TORVATRO.MAIN()
            main.GetType().GetMethod("btn_Optical_Microscopy_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
            Application.DoEvents()
            Dim f = Application.OpenForms("Microscope_Optique")
            If analyses Then
                f = New TORVATRO.IMAGES_Analyses()
                f.Show()
            End If
            ' Mono's file dialog starts in a Desktop folder that does not exist here: it is sent to
            ' the folder first, then given the file.
            Using t = OdfClmnJobTests.Repond(New Queue(Of String)({dossier, image}), New List(Of String))
                Clique(f, "btn_load_maps")
            End Using
            job(f)
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(dossier, True)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' A dark diamond indent of 5101 px (diagonals of 101 px) is thresholded (Otsu, then
    ' Invert, an 8 bpp indexed image) and Detect measures its diagonal at the image's pixel size.
    <Fact>
    Public Sub Hardness_indent_is_measured_on_the_thresholded_image()
        Avec_Image(400, 300, Function(x, y) If(Math.Abs(x - 200) + Math.Abs(y - 150) <= 50, 30, 200),
            Sub(f)
                Clique(f, "Btn_menu_Treatement")
                Coche(f, "RdB_Seuillage_Otsu") : Clique(f, "Btn_Apply_Seuillage")
                Coche(f, "RdB_Math_Invert") : Clique(f, "Btn_Maths_Apply")
                Assert.Equal(PixelFormat.Format8bppIndexed, CType(f.GetType().GetField("image_actuelle", Tous).GetValue(f), Bitmap).PixelFormat)
                Clique(f, "Btn_Add_to_List")
                Clique(f, "Btn_menu_Analysis")
                Coche(f, "RdB_Vickers") : Clique(f, "Btn_Detect_Durete")
                Dim pixel = TORVATRO.ModulepublicDeclarations.lo_OPTI.Les_Images(0).Objectif.Taille_Pixel_X
                Assert.Equal(Math.Sqrt(2 * 5101) * pixel / 1000, CDbl(Ctrl(Of NumericUpDown)(f, "NUD_Lg_Durete_X").Value), 4)
            End Sub)
    End Sub

    ' Six equal grains with dark boundaries: the planimetry's mean grain surface is the mean of the
    ' six, so it lies between the smallest and the largest.
    <Fact>
    Public Sub Planimetry_mean_grain_surface_lies_between_the_smallest_and_largest()
        Avec_Image(600, 400, Function(x, y) If(x Mod 200 < 2 OrElse x Mod 200 > 197 OrElse y Mod 200 < 2 OrElse y Mod 200 > 197, 20, 150 + 10 * (x \ 200 + 3 * (y \ 200))),
            Sub(f)
                Clique(f, "Btn_menu_Treatement")
                Coche(f, "RdB_Seuillage_Otsu") : Clique(f, "Btn_Apply_Seuillage")
                Clique(f, "Btn_Add_to_List")
                Coche(f, "RdB_Morpho_Connect_Compo") : Clique(f, "Btn_Apply_Openning")
                Clique(f, "Btn_menu_Analysis")
                Coche(f, "RdB_Planimetry_image") : Clique(f, "Btn_Analyse_Image_Planimetrie")
                Dim surface = Function(nom As String) Double.Parse(Ctrl(Of Label)(f, nom).Text.Split(" "c)(0), Globalization.CultureInfo.InvariantCulture)
                Assert.Equal("6", Ctrl(Of Label)(f, "Lbl_Surface_Nb_Grains").Text)
                Assert.InRange(surface("Lbl_Surface_Mean_Gr_Surf"), surface("Lbl_Surface_Min_Gr"), surface("Lbl_Surface_Max_Gr"))
            End Sub)
    End Sub

    ' The Sample tab with the shipped INI: the default microscope starts on its first objective; each
    ' objective button of the chosen microscope shows its objective's name and pixel size; "Same"
    ' ties Y to X, and Apply gives the listed image the sizes shown.
    <Fact>
    Public Sub Microscope_and_objective_set_the_pixel_size_shown()
        Avec_Image(64, 48, Function(x, y) 4 * x,
            Sub(f)
                Clique(f, "Btn_Add_to_List")
                Clique(f, "Btn_menu_Sample")
                Dim x = Ctrl(Of NumericUpDown)(f, "NUD_Microscope_Pix_Size_X"), y = Ctrl(Of NumericUpDown)(f, "NUD_Microscope_Pix_Size_Y")
                Assert.Equal(5D, x.Value)
                Ctrl(Of ComboBox)(f, "CB_Microscope").SelectedItem = "Reichert"
                Dim vus As New List(Of String)
                For Each b In {"X25", "X5", "X10", "X20", "X50", "X100"}.Select(Function(n) Ctrl(Of RadioButton)(f, "RdB_Objectif_" & n))
                    b.Checked = True
                    vus.Add(b.Text & "=" & x.Value.ToString(Globalization.CultureInfo.InvariantCulture))
                Next
                Assert.Equal("X2.5=5 X5=5 X10=2.4 X20=1.26 X50=0.51 X100=0.26", String.Join(" ", vus))
                x.Value = 1.5D
                Assert.Equal(1.5D, y.Value)
                Ctrl(Of CheckBox)(f, "ChkB_Microscope_Same").Checked = False
                Assert.True(y.Enabled)
                y.Value = 0.7D
                Clique(f, "Btn_Microscope_Apply")
                Dim objectif = TORVATRO.ModulepublicDeclarations.lo_OPTI.Les_Images(0).Objectif
                Assert.Equal({1.5F, 0.7F}, {objectif.Taille_Pixel_X, objectif.Taille_Pixel_Y})
            End Sub)
    End Sub

    ' Sauvola with the window's K = 0.2 and R = 128 on a grey 100 field with one dark pixel of 70:
    ' the dark pixel turns black, and the field 5 px beside it stays white.
    <Fact>
    Public Sub Sauvola_takes_K_and_R_from_their_own_boxes()
        Avec_Image(64, 48, Function(x, y) If(x = 32 AndAlso y = 24, 70, 100),
            Sub(f)
                Clique(f, "Btn_menu_Treatement")
                Coche(f, "RdB_Seuillage_Sauvola") : Clique(f, "Btn_Apply_Seuillage")
                Dim b = CType(f.GetType().GetField("image_actuelle", Tous).GetValue(f), Bitmap)
                Assert.Equal({0, 255}, {CInt(b.GetPixel(32, 24).R), CInt(b.GetPixel(37, 24).R)})
            End Sub)
    End Sub

    ' Johnson-Mehl with 20 grains on a 60 x 60 map: nucleation stops at the 20 grains asked for.
    <Fact>
    Public Sub Johnson_Mehl_with_fewer_grains_than_nuclei_drawn()
        Avec_Image(64, 48, Function(x, y) 100,
            Sub(f)
                Clique(f, "Btn_menu_Miscellaneous")
                Coche(f, "RdB_Genere_Johnson_Mehl")
                Ctrl(Of NumericUpDown)(f, "NUD_Genere_NbPix_X").Value = 60
                Ctrl(Of NumericUpDown)(f, "NUD_Genere_NbPix_Y").Value = 60
                Ctrl(Of NumericUpDown)(f, "NUD_Genere_Nb_Grains").Value = 20
                Clique(f, "Btn_Genere")
                Assert.Equal(60, CType(f.GetType().GetField("image_actuelle", Tous).GetValue(f), Bitmap).Width)
            End Sub)
    End Sub

    ' A dark image (level 40) added to the list gets a dark thumbnail, not a white one.
    <Fact>
    Public Sub Listed_image_thumbnail_keeps_its_grey_level()
        Avec_Image(64, 48, Function(x, y) 40,
            Sub(f)
                Clique(f, "Btn_Add_to_List")
                Dim vignette = CType(Ctrl(Of ListView)(f, "ListView1").LargeImageList.Images(1), Bitmap)
                Assert.InRange(CInt(vignette.GetPixel(vignette.Width \ 2, vignette.Height \ 2).R), 0, 127)
            End Sub)
    End Sub

    ' A saved file whose microscope is not the INI's default (Olympus GX53) opens on its own
    ' microscope, Reichert.
    <Fact>
    Public Sub Opened_file_keeps_its_microscope()
        Dim o As New TORVATRO.OPTI
        o.Microscope.Nom = "Reichert"
        TORVATRO.ModulepublicDeclarations.lo_OPTI = o
        Try
            Avec_Image(64, 48, Function(x, y) 100,
                Sub(f) Assert.Equal("Reichert", CStr(Ctrl(Of ComboBox)(f, "CB_Microscope").SelectedItem)))
        Finally
            TORVATRO.ModulepublicDeclarations.lo_OPTI = Nothing
        End Try
    End Sub

    ' Four grains split by dark lines, labelled; a Grain ID click on the bottom-right corner of the
    ' shown (enlarged) image names the corner grain.
    <Fact>
    Public Sub Grain_ID_click_on_the_image_corner()
        Avec_Image(64, 48, Function(x, y) If(x = 32 OrElse y = 24, 20, 200),
            Sub(f)
                Clique(f, "Btn_menu_Treatement")
                Coche(f, "RdB_Seuillage_Otsu") : Clique(f, "Btn_Apply_Seuillage")
                Coche(f, "RdB_Morpho_Connect_Compo") : Clique(f, "Btn_Apply_Openning")
                CType(f.GetType().GetProperty("ToolStripBtn_Grain_ID", Tous).GetValue(f), ToolStripButton).Checked = True
                Dim fond = Ctrl(Of PictureBox)(f, "PictureBox1").BackgroundImage
                f.GetType().GetMethod("PictureBox1_MouseDown", Tous).Invoke(f, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, fond.Width, fond.Height, 0)})
                Assert.StartsWith("Grain number: ", Ctrl(Of Label)(f, "Lbl_Panel_Image").Text)
            End Sub)
    End Sub

    ' With the grid on and no image in the list yet, a two-click measure draws its bar and grid.
    <Fact>
    Public Sub Measure_with_grid_before_any_image_is_listed()
        TORVATRO.ModulepublicDeclarations.lo_OPTI = Nothing
        Avec_Image(64, 48, Function(x, y) 100,
            Sub(f)
                CType(f.GetType().GetProperty("ToolStripBtnGrid", Tous).GetValue(f), ToolStripButton).Checked = True
                CType(f.GetType().GetProperty("ToolStripMeasure", Tous).GetValue(f), ToolStripButton).Checked = True
                Dim clic = f.GetType().GetMethod("PictureBox1_MouseDown", Tous)
                clic.Invoke(f, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
                clic.Invoke(f, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, 60, 40, 0)})
                Assert.Equal(0, CInt(f.GetType().GetField("nbclick", Tous).GetValue(f)))
            End Sub)
    End Sub

    ' Six grains of about 256 px each and a minimum grain size of 1000 px: no grain is retained, and
    ' the planimetry says so instead of failing on the empty grain list.
    <Fact>
    Public Sub Planimetry_with_no_grain_above_the_minimum_size_says_so()
        Avec_Image(60, 40, Function(x, y) If(x Mod 20 < 2 OrElse x Mod 20 > 17 OrElse y Mod 20 < 2 OrElse y Mod 20 > 17, 20, 150 + 10 * (x \ 20 + 3 * (y \ 20))),
            Sub(f)
                Clique(f, "Btn_menu_Treatement")
                Coche(f, "RdB_Seuillage_Otsu") : Clique(f, "Btn_Apply_Seuillage")
                Clique(f, "Btn_Add_to_List")
                Coche(f, "RdB_Morpho_Connect_Compo") : Clique(f, "Btn_Apply_Openning")
                Clique(f, "Btn_menu_Analysis")
                Ctrl(Of NumericUpDown)(f, "NUD_Taille_Grain_Mini").Value = 1000
                Coche(f, "RdB_Planimetry_image")
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)(), dit)
                    Clique(f, "Btn_Analyse_Image_Planimetrie")
                End Using
                Assert.Contains(dit, Function(s) s.Contains("No grain is retained"))
            End Sub)
    End Sub

    ' A white field whose first column is black: the rising Heyn line that reaches the last column
    ' crosses no boundary, so it counts no intercept.
    <Fact>
    Public Sub Heyn_rising_line_at_the_right_edge_counts_no_false_intercept()
        Avec_Image(100, 100, Function(x, y) If(x = 0, 0, 200),
            Sub(f)
                Clique(f, "Btn_menu_Treatement")
                Coche(f, "RdB_Seuillage_Otsu") : Clique(f, "Btn_Apply_Seuillage")
                Clique(f, "Btn_Add_to_List")
                Clique(f, "Btn_menu_Analysis")
                Ctrl(Of NumericUpDown)(f, "NUD_Intercepts_Diameter").Value = 100
                Ctrl(Of NumericUpDown)(f, "NUD_Intercepts_X_center").Value = 60
                Ctrl(Of NumericUpDown)(f, "NUD_Intercepts_Y_center").Value = 50
                Coche(f, "RdB_Intercepts_Heyn")
                Dim dit As New List(Of String)
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)(), dit)
                    Clique(f, "Btn_Analyse_Image_Intercepts")
                End Using
                Assert.True(dit.Count = 0, String.Join(vbLf, dit))
                Assert.Equal(0.0F, TORVATRO.ModulepublicDeclarations.lo_OPTI.Les_Images(0).Intercepts_Heyn.Nb_intersect(3))
            End Sub)
    End Sub

    ' A 200 x 100 image binned (Max) to 100 x 50, in Tools for Images and in Image Analyses: the
    ' measure tool's first click redraws the binned image, so the view keeps the binned image's scale.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Measure_after_binning_redraws_the_binned_image(analyses As Boolean)
        Avec_Image(200, 100, Function(x, y) x,
            Sub(f)
                If Not analyses Then Clique(f, "Btn_Add_to_List")
                Clique(f, "Btn_menu_Sample")
                Coche(f, "RdB_Pre_Max") : Clique(f, "Btn_Binning_Apply")
                Dim echelle = f.GetType().GetField("divideBy", Tous)
                Dim binnee = CDbl(echelle.GetValue(f))
                CType(f.GetType().GetProperty("ToolStripMeasure", Tous).GetValue(f), ToolStripButton).Checked = True
                f.GetType().GetMethod("PictureBox1_MouseDown", Tous).Invoke(f, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
                Assert.Equal(binnee, CDbl(echelle.GetValue(f)))
            End Sub, analyses)
    End Sub

    ' MAIN ▸ Optical Microscopy (Optical_Microscopy_Interface): the black-and-white conversion
    ' thresholds the mean of R, G and B at 128, so a grey of 100 turns black and a grey of 200 white.
    <Fact>
    Public Sub Optical_microscopy_black_and_white_thresholds_the_grey_mean()
        Using f As New TORVATRO.Optical_Microscopy_Interface(), b As New Bitmap(2, 1)
            b.SetPixel(0, 0, Color.FromArgb(100, 100, 100))
            b.SetPixel(1, 0, Color.FromArgb(200, 200, 200))
            f.ToBlackAndWhiteForDarkerImages(b)
            Assert.Equal(Color.Black.ToArgb(), b.GetPixel(0, 0).ToArgb())
            Assert.Equal(Color.White.ToArgb(), b.GetPixel(1, 0).ToArgb())
        End Using
    End Sub

    ' Optical Microscopy with a grey image of 100 shown: brightness stepped to 10 then 20 gives a
    ' grey of 120, not 130.
    <Fact>
    Public Sub Optical_microscopy_brightness_steps_do_not_add_up()
        Using f As New TORVATRO.Optical_Microscopy_Interface(), b As New Bitmap(8, 8, PixelFormat.Format24bppRgb)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.FromArgb(100, 100, 100))
            End Using
            f.les_images = {New TORVATRO.Optical_Microscopy_Interface.Une_Image With {.IMAGE_L_Image = b, .IMAGE_largeur = 8, .IMAGE_hauteur = 8, .OBJECTIF_Taille_Pixel_X = 1}}
            f.GetType().GetMethod("active_mode_image", Tous).Invoke(f, Nothing)
            Dim luminosite = Ctrl(Of NumericUpDown)(f, "NUD_brightness")
            luminosite.Value = 10
            luminosite.Value = 20
            Assert.Equal(120, CInt(f.les_images(0).IMAGE_L_Image.GetPixel(4, 4).R))
        End Using
    End Sub

    ' Optical Microscopy with a measurement on a 400x200 image: exporting it twice gives the same
    ' picture, the measurement at the same place.
    <Fact>
    Public Sub Optical_microscopy_second_export_draws_the_measurement_in_the_same_place()
        Using f As New TORVATRO.Optical_Microscopy_Interface(), b As New Bitmap(400, 200, PixelFormat.Format24bppRgb)
            b.SetResolution(96, 96)
            f.les_images = {New TORVATRO.Optical_Microscopy_Interface.Une_Image With {.IMAGE_L_Image = b, .IMAGE_largeur = 400, .IMAGE_hauteur = 200, .OBJECTIF_Taille_Pixel_X = 1}}
            CType(f.GetType().GetProperty("ToolStripMeasure", Tous).GetValue(f), ToolStripButton).Checked = True
            For Each p In {"x1_last", "y1_last", "y2_last"}
                f.GetType().GetField(p, Tous).SetValue(f, 100)
            Next
            f.GetType().GetField("x2_last", Tous).SetValue(f, 300)
            Dim premiere = CType(f.draw_save_map(), Bitmap), seconde = CType(f.draw_save_map(), Bitmap)
            Assert.NotNull(premiere)
            Dim ecarts = 0
            For x = 0 To premiere.Width - 1
                For y = 0 To premiere.Height - 1
                    If premiere.GetPixel(x, y) <> seconde.GetPixel(x, y) Then ecarts += 1
                Next
            Next
            Assert.Equal(0, ecarts)
        End Using
    End Sub

    ' Image Analyses, Brinell with a 10 mm ball, 5000 N and a 3 mm indent:
    ' HB = 0.204·F / (π·D·(D − √(D² − d²))) = 70.5.
    <Fact>
    Public Sub Image_analyses_Brinell_hardness_of_a_3_mm_indent()
        Using f As New TORVATRO.IMAGES_Analyses()
            Coche(f, "RdB_Brinell")
            Ctrl(Of NumericUpDown)(f, "NUD_Diam_Brinell").Value = 10
            Ctrl(Of NumericUpDown)(f, "NUD_Charge_Durete").Value = 5000
            Ctrl(Of NumericUpDown)(f, "NUD_Lg_Durete_X").Value = 3
            f.GetType().GetMethod("Calcul_Durete", Tous).Invoke(f, Nothing)
            Assert.Equal(70.49, CDbl(CSng(f.GetType().GetField("Hardness", Tous).GetValue(f))), 2)
        End Using
    End Sub

    ' Image Analyses' grain-boundary trace on a 5 x 4 map whose boundary is its first column: from
    ' (0, 0) it marks the whole column, from the first row to the last; from (1, 3), with no
    ' boundary right of it on the last row, it marks nothing.
    <Fact>
    Public Sub Image_analyses_boundary_trace_along_the_map_edges()
        Using f As New TORVATRO.IMAGES_Analyses()
            Dim trace = Function(x0 As Integer, y0 As Integer)
                            Dim args As Object() = {Enumerable.Range(0, 20).Select(Function(i) If(i Mod 5 = 0, 0.0, 1.0)).ToArray(), 5, 4, x0, y0}
                            f.GetType().GetMethod("Suivre_Joint_Grain", Tous).Invoke(f, args)
                            Return CType(args(0), Double())
                        End Function
            Assert.Equal(Enumerable.Range(0, 20).Select(Function(i) If(i Mod 5 = 0, 1.0, 0.0)), trace(0, 0))
            Assert.Equal(New Double(19) {}, trace(1, 3))
        End Using
    End Sub
End Class

' Estimates a characteristic length in a 2D data map or greyscale image from the power spectrum of
' a square crop. The data comes from one of three sources: the current map, a BMP file read in
' btn_open_Click, or a synthetic pattern. init_PD2_area picks the largest power-of-two square that
' fits, and preview_zone or preview_zone_image copies that square from the offsets
' NUD_X_PD2/NUD_Y_PD2 into image_to_test. compute runs FFT2D on the crop, centres the power
' spectrum in FFTordre and builds the averaged profile som; faislegraph then plots som and
' draw_FFT renders the spectrum images. largeur and hauteur are rewritten by nearly every step, so
' they hold the size of whatever array was last loaded or cropped. flag_draw_zone keeps the
' control handlers from cropping or drawing while init_PD2_area is still refilling the controls.
Imports System.Math

Public Class EBSD_Internal_Length
    ''' <summary>
    ''' Holds the crop side in pixels (32 to 2048) while a crop is selected or drawn, but compute
    ''' overwrites it with the base-2 exponent of that side (8 for 256), which FFT2D reads as the
    ''' number of FFT stages.
    ''' </summary>
    Dim PD2 As Integer
    Private file_image_name As String

    ''' <summary>
    ''' Size of the array currently held in image_to_test; after a crop both equal PD2, and compute
    ''' resets them from the array it receives.
    ''' </summary>
    Private largeur As Integer
    Private hauteur As Integer
    ''' <summary>
    ''' Size of the opened or generated source image, kept apart from largeur/hauteur because those
    ''' shrink to the crop size; preview_zone_image and the crop limits rely on these.
    ''' </summary>
    Private largeur_image As Integer
    Private hauteur_image As Integer

    ''' <summary>
    ''' Untouched copy of the opened or generated image, so later crops can be taken again after
    ''' image_to_test has been replaced by a PD2 x PD2 crop.
    ''' </summary>
    Private image_to_test_ini(,) As Single

    'parameters
    Dim pixel_size As Single

    Private zoom As Integer

    ''' <summary>
    ''' Set to True only at the end of init_PD2_area; while it is False, setting CB_Size or the NUD
    ''' values during setup does not trigger a crop or a redraw.
    ''' </summary>
    Dim flag_draw_zone As Boolean = False

    ''' <summary>
    ''' True while the source is an opened or generated image rather than the current map.
    ''' </summary>
    Private flag_source_image As Boolean = False

    ''' <summary>
    ''' Radial intensity profile from compute, one value per radius 0 to largeur/2 - 1, normalised
    ''' so its maximum is 1; faislegraph and draw_FFT both read it.
    ''' </summary>
    Private som() As Single
    ''' <summary>
    ''' Array that compute transforms; holds the whole source after loading and the PD2 x PD2 crop
    ''' after a preview call.
    ''' </summary>
    Private image_to_test(,) As Single
    ''' <summary>
    ''' Power spectrum with the zero frequency moved to the centre and then turned a quarter turn;
    ''' it is kept so a zoom change can redraw without recomputing.
    ''' </summary>
    Private FFTordre(,) As Single

    ''' <summary>
    ''' Startup order: show the whole map, choose the crop size and centre it, copy the crop, draw
    ''' its outline, then analyse the crop.
    ''' </summary>
    Private Sub EBSD_Internal_Length_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TB_pixel_size.Text = lo_EBSD.stepX.ToString
        ' This selection does not last, because init_PD2_area clears and refills CB_zoom; compute
        ' then reads no selected item, CInt gives 0, and Max raises the zoom to 1.
        CB_zoom.SelectedItem = CB_zoom.Items(2)
        pixel_size = CSng(TB_pixel_size.Text)
        ' Default upper limit of the reciprocal axis is a tenth of 1/(2·pixel size); a step of 0.5
        ' gives 1/1/10 = 0.1.
        TB_X_max.Text = (1 / (2 * pixel_size) / 10).ToString("0.00e0")

        ' The crop and outline calls sit in a Try, so a crop that does not fit leaves
        ' image_to_test as the whole map and compute still runs.
        Call init_current_map()
        Call init_PD2_area()
        Try
            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_zone(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

        ' Runs on image_to_test as left by preview_zone, which is the PD2 x PD2 crop.
        Call compute(image_to_test)
    End Sub

    ''' <summary>
    ''' Copies the whole current map into image_to_test and shows it in PB_IMAGE; clearing
    ''' flag_source_image makes later crops and limits use the map dimensions.
    ''' </summary>
    Private Sub init_current_map()
        flag_source_image = False
        largeur = lo_EBSD.NbpixX
        hauteur = lo_EBSD.NbpixY

        ReDim image_to_test(largeur - 1, hauteur - 1)
        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                ' The absolute value here only affects the displayed full map; preview_zone
                ' applies the checkbox again when it crops.
                If CB_absolute_value.Checked Then
                    image_to_test(x, y) = Abs(currentmap.lesdonneesdelamap(x, y))
                Else
                    image_to_test(x, y) = currentmap.lesdonneesdelamap(x, y)
                End If

            Next
        Next
        Dim mini = Minifromarray(image_to_test)
        Dim maxi = Maxifromarray(image_to_test)

        map_BC = New MAP()
        ' Grey scale is stretched between the array minimum and maximum so the whole range is
        ' visible.
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)
    End Sub

    Private Sub btn_compute_Click(sender As Object, e As EventArgs) Handles btn_compute.Click
        Call compute(image_to_test)
    End Sub

    ''' <summary>
    ''' Builds a square test image of Gaussian spots on a grid and makes it the crop source, with
    ''' the same selection setup as an opened file.
    ''' </summary>
    Private Sub Createimage_gaussienne()
        Dim deter As Integer = NUD_size.Value
        Dim hauteur As Integer = deter
        Dim largeur As Integer = deter
        Dim pas As Integer = NUD_step.Value
        Dim rayon As Single = NUD_size_circle.Value
        ' Me. is needed because local variables with the same names hide the fields; the fields
        ' drive cropping and the limits of the selection square.
        Me.hauteur = hauteur
        Me.largeur = largeur
        Me.hauteur_image = hauteur
        Me.largeur_image = largeur
        flag_source_image = True
        ReDim image_to_test(largeur - 1, hauteur - 1)
        ' Filled in parallel with image_to_test so preview_zone_image can crop from the generated
        ' image later.
        ReDim image_to_test_ini(largeur - 1, hauteur - 1)
        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                image_to_test(x, y) = 0
            Next
        Next
        'on rajoute un anneau de taille rayon cos alpha=(x_centre-x)/rayon
        Dim mx(largeur - 1) As Single
        Dim mt(hauteur - 1) As Single

        ' mx and mt mark grid positions, multiples of pas, where a spot may be centred; size 256,
        ' step 32 and radius 8 allow centres 32 to 224, so 7 per axis and 49 candidates.
        For x = 0 To largeur - 1 Step pas
            mx(x) = 1
        Next
        For y = 0 To hauteur - 1 Step pas
            mt(y) = 1
        Next
        Dim sigma2 As Single
        ' sigma2 = r²/4, so at the edge of the disk the exponent is -4 and the value falls to
        ' about 255·0.018 ≈ 4.7.
        sigma2 = 2 * rayon * rayon / 8

        For u = 0 + rayon To largeur - 1 - rayon
            For v = 0 + rayon To hauteur - 1 - rayon
                ' About 70% of the candidate centres receive a spot, so the pattern differs on
                ' each run.
                If (mx(u) = 1) And (mt(v) = 1) And Rnd() > 0.3 Then
                    For x = Max(u - rayon, 0) To Min(u + rayon, largeur - 1)
                        For y = Max(v - rayon, 0) To Min(v + rayon, hauteur - 1)
                            If CSng(Sqrt((x - u) ^ 2 + (y - v) ^ 2)) < rayon Then
                                ' Spots that overlap overwrite one another, and the value comes
                                ' from the last spot drawn rather than from a sum.
                                image_to_test(x, y) = 255 * Exp(-(1 / sigma2 * (u - x) ^ 2 + 1 / sigma2 * (v - y) ^ 2))
                                image_to_test_ini(x, y) = 255 * Exp(-(1 / sigma2 * (u - x) ^ 2 + 1 / sigma2 * (v - y) ^ 2))
                            End If
                        Next
                    Next
                End If
            Next
        Next

        Dim mini = Minifromarray(image_to_test)
        Dim maxi = Maxifromarray(image_to_test)
        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)
        ' Sets up the crop size and position for the new image; flag_source_image is already True,
        ' so preview_zone_image crops from image_to_test_ini.
        Call init_PD2_area()
        Try
            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_zone_image(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws concentric bright rings of width rayon centred in the image; only image_to_test is
    ''' written, and the selection and source fields are left as they were.
    ''' </summary>
    Private Sub Createimage_gaussienne_circle()

        Dim deter As Integer = NUD_size.Value
        Dim hauteur As Integer = deter
        Dim largeur As Integer = deter
        Dim pas As Integer = NUD_step.Value
        Dim rayon As Single = NUD_size_circle.Value
        ReDim image_to_test(largeur - 1, hauteur - 1)
        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                image_to_test(x, y) = 0
            Next
        Next
        'on rajoute un anneau de taille rayon cos alpha=(x_centre-x)/rayon
        Dim mx(largeur - 1) As Single
        Dim mt(hauteur - 1) As Single

        For x = 0 To largeur - 1 Step pas
            mx(x) = 1
        Next
        For y = 0 To hauteur - 1 Step pas
            mt(y) = 1
        Next

        ' Ring centre radii advance by pas from 0; j spreads each ring over rayon radii around i,
        ' and 361 one-degree steps trace each circle.
        For i = 0 To largeur / 2 - 1 Step pas
            For j = -rayon / 2 To rayon / 2 - 1
                For alpha = 0 To 360
                    Dim theta As Single = alpha * PI / 180
                    Dim yi As Single = (i + j) * Sin(theta)
                    Dim xi As Single = (i + j) * Cos(theta)
                    ' The Single coordinates are converted to indices on assignment, so nearby
                    ' angles fall on the same pixel at small radii.
                    image_to_test(xi + largeur / 2, yi + hauteur / 2) = 255
                Next
            Next
        Next

        Dim mini = Minifromarray(image_to_test)
        Dim maxi = Maxifromarray(image_to_test)
        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)
    End Sub

    ''' <summary>
    ''' Fills the image with a uniform background and draws solid disks of radius rayon on a grid of
    ''' step pas; CB_inverse swaps the two levels.
    ''' </summary>
    Private Sub Createimage()
        Dim deter As Integer = NUD_size.Value
        Dim hauteur As Integer = deter
        Dim largeur As Integer = deter
        Dim pas As Integer = NUD_step.Value
        Dim rayon As Single = NUD_size_circle.Value
        ReDim image_to_test(largeur - 1, hauteur - 1)
        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                If CB_inverse.Checked Then
                    image_to_test(x, y) = 0
                Else
                    image_to_test(x, y) = 255
                End If

            Next
        Next
        'on rajoute un anneau de taille rayon cos alpha=(x_centre-x)/rayon
        Dim mx(largeur - 1) As Single
        Dim mt(hauteur - 1) As Single

        For x = 0 To largeur - 1 Step pas
            mx(x) = 1
        Next
        For y = 0 To hauteur - 1 Step pas
            mt(y) = 1
        Next

        ' Centres start at rayon and stop at width-1-rayon so each disk lies inside the image;
        ' mx/mt keep only the multiples of pas.
        For u = 0 + rayon To largeur - 1 - rayon
            For v = 0 + rayon To hauteur - 1 - rayon
                If (mx(u) = 1) And (mt(v) = 1) Then
                    For x = Max(u - rayon, 0) To Min(u + rayon, largeur - 1)
                        For y = Max(v - rayon, 0) To Min(v + rayon, hauteur - 1)
                            If CSng(Sqrt((x - u) ^ 2 + (y - v) ^ 2)) < rayon Then
                                If CB_inverse.Checked Then
                                    image_to_test(x, y) = 255
                                Else
                                    image_to_test(x, y) = 0
                                End If
                            End If
                        Next
                    Next
                End If
            Next
        Next

        Dim mini = Minifromarray(image_to_test)
        Dim maxi = Maxifromarray(image_to_test)
        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)
    End Sub

    ''' <summary>
    ''' Test pattern of lines one pixel thick every pas steps along the second index, which gives a
    ''' single spatial period for checking the profile.
    ''' </summary>
    Private Sub Createimage_ligne()
        Dim deter As Integer = NUD_size.Value
        Dim hauteur As Integer = deter
        Dim largeur As Integer = deter
        Dim pas As Integer = NUD_step.Value
        Dim rayon As Single = NUD_size_circle.Value
        ReDim image_to_test(largeur - 1, hauteur - 1)
        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                If CB_inverse.Checked Then
                    image_to_test(x, y) = 0
                Else
                    image_to_test(x, y) = 255
                End If

            Next
        Next

        For x = 0 To largeur - 1
            ' For pas = 16 the lines fall at 0, 16, 32, ... along y and cover every x.
            For y = 0 To hauteur - 1 Step pas
                If CB_inverse.Checked Then
                    image_to_test(x, y) = 255
                Else
                    image_to_test(x, y) = 0
                End If
            Next
        Next

        Dim mini = Minifromarray(image_to_test)
        Dim maxi = Maxifromarray(image_to_test)
        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)
    End Sub


    ''' <summary>
    ''' Transforms limage to frequency space, moves the zero frequency to the centre, averages into
    ''' som, plots the profile, and stores a rotated spectrum in FFTordre for display. Rows and
    ''' columns both use the exponent of the smaller side, so the input is expected to be square
    ''' with a power-of-two side.
    ''' </summary>
    Private Sub compute(limage(,) As Single)
        pixel_size = CSng(TB_pixel_size.Text)

        largeur = limage.GetLength(0)
        hauteur = limage.GetLength(1)
        ' CB_zoom holds strings such as "4"; an empty selection gives 0, which Max raises to 1.
        zoom = Max(CInt(CB_zoom.SelectedItem), 1)
        Dim u As Integer = Min(largeur, hauteur)

        ' Finds the largest exponent with 2^exponent ≤ u: for u = 256 the loop stops with
        ' puissance = 9, and for u = 300 it also stops at 9, so both give 8.
        Dim puissance As Integer = 1
        While 2 ^ puissance <= u
            puissance = puissance + 1
            PD2 = PD2 * 2
        End While
        ' PD2 now holds the exponent, not the side; later calls that need the side set it again
        ' from CB_Size.
        PD2 = puissance - 1

        ' The real input goes into the real parts with zero imaginary parts.
        Dim c(largeur - 1, hauteur - 1) As Complex
        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                c(x, y).reel = limage(x, y)
                c(x, y).imag = 0

            Next
        Next
        Dim mini = Minifromarray(limage)
        Dim maxi = Maxifromarray(limage)

        map_BC = New MAP()
        ' Shows the exact array being analysed in PB_image_zone.
        map_BC.faitunemap_FFT_internal(limage, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_image_zone, PictureBoxSizeMode.CenterImage)

        ' FFT2D transforms c in place and returns the same array, so mm and c refer to the same
        ' data.
        Dim mm(,) As Complex = FFT2D(c, largeur, hauteur, 1)
        Dim re(largeur - 1, hauteur - 1), im(largeur - 1, hauteur - 1) As Single
        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                re(x, y) = mm(x, y).reel
                im(x, y) = mm(x, y).imag
            Next
        Next

        'arrangement en rotation
        ReDim FFTordre(largeur - 1, hauteur - 1)
        Dim ph(largeur - 1, hauteur - 1) As Single

        ' Swaps diagonal quadrants (fftshift) so the zero-frequency term, found at (0,0) after the
        ' FFT, moves to (largeur/2, hauteur/2); each cell receives re² + im². For 256, entry (0,0)
        ' goes to (128,128) and (128,128) goes to (0,0).
        For xn = 0 To largeur / 2 - 1
            For yn = 0 To hauteur / 2 - 1
                FFTordre(xn + largeur / 2, yn + hauteur / 2) = re(xn, yn) ^ 2 + im(xn, yn) ^ 2
                ph(xn + largeur / 2, yn + hauteur / 2) = im(xn, yn)
            Next
        Next
        For xn = largeur / 2 To largeur - 1
            For yn = hauteur / 2 To hauteur - 1
                FFTordre(xn - largeur / 2, yn - hauteur / 2) = re(xn, yn) ^ 2 + im(xn, yn) ^ 2
                ph(xn - largeur / 2, yn - hauteur / 2) = im(xn, yn)
            Next
        Next

        ' The other diagonal pair of quadrants: the upper-x, lower-y block moves to the left and
        ' down, and the block below moves the other way.
        For xn = largeur / 2 To largeur - 1
            For yn = 0 To hauteur / 2 - 1
                FFTordre(xn - largeur / 2, yn + hauteur / 2) = re(xn, yn) ^ 2 + im(xn, yn) ^ 2
                ph(xn - largeur / 2, yn + hauteur / 2) = im(xn, yn)
            Next
        Next
        For xn = 0 To largeur / 2 - 1
            For yn = hauteur / 2 To hauteur - 1
                FFTordre(xn + largeur / 2, yn - hauteur / 2) = re(xn, yn) ^ 2 + im(xn, yn) ^ 2
                ph(xn + largeur / 2, yn - hauteur / 2) = im(xn, yn)
            Next
        Next

        ' For each radius r, samples 721 points with theta from 0 to 180 degrees in quarter-degree
        ' steps; x stays at column centre + r while y = centre - r·sinθ, rounded by CInt.
        ReDim som(largeur / 2 - 1)
        Dim somph(largeur / 2 - 1) As Single
        For r = 0 To (largeur / 2 - 1)
            For xx = 0 To 360
                ' xx/4 degrees, so xx = 360 is 90° and xx = 720 is 180°.
                Dim theta As Single = CSng(xx / 4) * PI / 180
                Dim yy As Single = largeur / 2 - r * Sin(theta)
                ' Only the first index depends on r, so the samples come from one column, between
                ' the centre row and r rows above it.
                som(r) += Abs(FFTordre(r + largeur / 2, CInt(yy)))
                somph(r) += Abs(ph(r + largeur / 2, CInt(yy)))
            Next
            For xx = 361 To 720
                Dim theta As Single = CSng(xx / 4) * PI / 180
                Dim yy As Single = largeur / 2 - r * Sin(theta)
                som(r) += Abs(FFTordre(r + largeur / 2, CInt(yy)))
                somph(r) += Abs(ph(r + largeur / 2, CInt(yy)))
            Next
        Next
        For r = 0 To (largeur / 2 - 1)
            ' Divides by 2π(r+1), the +1 avoiding division by zero at r = 0; r = 0 gives
            ' 721·P(centre)/(2π).
            som(r) = som(r) / 2 / PI / (r + 1)
            somph(r) = somph(r) / 2 / PI / (r + 1)
        Next

        Dim maX1 As Single
        ' After scaling the largest value is 1; this is normally r = 0, where the zero-frequency
        ' power is largest.
        maX1 = Maxifromarray1D(som)
        For r = 0 To (largeur / 2 - 1)
            som(r) = som(r) / maX1
        Next
        ' The profile is plotted before the spectrum is rotated; the rotation below does not
        ' change som.
        Call faislegraph()

        ' Quarter-turn rotation: target (u,v) takes source (v, hauteur-1-u), so the reads stay in
        ' range only when largeur equals hauteur.
        Dim FFTpolaire(largeur - 1, hauteur - 1) As Single
        For u = 0 To largeur - 1
            For v = 0 To hauteur - 1
                FFTpolaire(u, v) = FFTordre(v, hauteur - 1 - u)
            Next
        Next
        For u = 0 To largeur - 1
            For v = 0 To hauteur - 1
                FFTordre(u, v) = FFTpolaire(u, v)
            Next
        Next

        ' Renders the rotated spectrum and a radial image of som at the selected zoom.
        draw_FFT()
    End Sub
    ''' <summary>
    ''' Clears a 9 x 9 block around the spectrum centre to drop the zero-frequency peak, then sums
    ''' magnitudes along a line through the centre for each angle from 0 to 180 degrees. It writes
    ''' into FFTordre, so a later draw_FFT shows the cleared centre.
    ''' </summary>
    Private Sub calcul_les_angles()

        Dim somme(180) As Object
        ' Indices from centre-4 to centre+4 make nine rows and nine columns.
        For i = largeur / 2 - 4 To largeur / 2 + 4
            For j = hauteur / 2 - 4 To hauteur / 2 + 4
                FFTordre(i, j) = 0
            Next
        Next


        ' For 0 to 90 degrees the left half (r ≤ 0) is sampled below the centre row and the right
        ' half above it, so the sample points follow a line whose slope grows with θ.
        For alpha = 0 To 90
            Dim theta As Single = alpha * PI / 180
            For r = -largeur / 2 + 2 To 0
                Dim y As Single = largeur / 2 + Abs(r * Sin(theta))
                somme(alpha) += Abs(FFTordre(r + largeur / 2, y))

            Next
            For r = 0 To largeur / 2 - 1 - 1
                Dim y As Single = largeur / 2 - Abs(r * Sin(theta))
                somme(alpha) += Abs(FFTordre(r + largeur / 2, y))

            Next
        Next


        ' For 91 to 180 degrees the signs are swapped, which mirrors the line to the other
        ' diagonal.
        For alpha = 91 To 180
            Dim theta As Single = alpha * PI / 180
            For r = -largeur / 2 + 2 To 0
                Dim y As Single = largeur / 2 - Abs(r * Sin(theta))
                somme(alpha) += Abs(FFTordre(r + largeur / 2, y))
            Next
            For r = 0 To largeur / 2 - 1 - 1
                Dim y As Single = largeur / 2 + Abs(r * Sin(theta))
                somme(alpha) += Abs(FFTordre(r + largeur / 2, y))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Shows the centre of FFTordre enlarged by the zoom factor in PB_FFT, and a disk image built
    ''' from som in PB_FFTintegre.
    ''' </summary>
    Private Sub draw_FFT()
        zoom = Max(CInt(CB_zoom.SelectedItem), 1)
        ' Side of the central window: largeur 256 with zoom 4 gives taille 64 and shift 96.
        Dim taille As Integer = largeur / zoom
        'we know the center
        Dim shift As Integer = (largeur - taille) / 2
        Dim derive_taille As Integer
        ' With shift 0 the window would run one index past the array, so derive_taille removes
        ' one: zoom 1 on 256 uses indices 0..255, while zoom 4 uses 96..160, which is 65 values.
        If shift = 0 Then
            derive_taille = 1
        Else
            derive_taille = 0
        End If
        'suprresion des bord avant calcul du max
        Dim FFTBORD(largeur - 2 * shift - derive_taille, hauteur - 2 * shift - derive_taille) As Single
        For u = 0 + shift To largeur - shift - derive_taille
            For v = 0 + shift To hauteur - shift - derive_taille
                FFTBORD(u - shift, v - shift) = FFTordre(u, v)
            Next
        Next
        Dim moyecartype As moy_ecartype = average2D(FFTBORD)
        ' The grey scale runs from mean - one standard deviation (not below 0) up to the mean, so
        ' the strong central peak saturates and weaker spectral features stay visible.
        Dim mini As Single = Max(0, moyecartype.moy - moyecartype.ecartype)
        Dim maxi As Single = moyecartype.moy

        map_BC = New MAP()
        map_BC.faitunemap_FFT_internal(FFTBORD, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_FFT, PictureBoxSizeMode.CenterImage)

        'attention a enlever le bon socle
        Dim FFTbord2(largeur - 1, hauteur - 1) As Single
        ' Paints som(rr) on a circle of radius rr around the centre at 361 one-degree steps, which
        ' gives a rotationally symmetric picture of the averaged profile.
        For rr = 0 To largeur / 2 - 1
            For angle = 0 To 360
                Dim theta As Single = (angle) * PI / 180
                Dim yy As Single = rr * Sin(theta)
                Dim xx As Single = rr * Cos(theta)
                ' Single coordinates are converted to indices on assignment; cells that no circle
                ' reaches stay 0.
                FFTbord2(xx + largeur / 2, yy + hauteur / 2) = som(rr)

            Next
        Next


        ' Same window and index bounds as FFTBORD, so both images show the same frequency range.
        Dim FFTBORD3(largeur - 2 * shift - derive_taille, hauteur - 2 * shift - derive_taille) As Single
        For u = 0 + shift To largeur - shift - derive_taille
            For v = 0 + shift To hauteur - shift - derive_taille
                FFTBORD3(u - shift, v - shift) = FFTbord2(u, v)
            Next
        Next
        moyecartype = average2D(FFTBORD3)
        ' Half a standard deviation below the mean here, a narrower window than the raw spectrum
        ' uses.
        mini = Max(0, moyecartype.moy - moyecartype.ecartype / 2)
        maxi = moyecartype.moy


        map_BC = New MAP()
        map_BC.faitunemap_FFT_internal(FFTBORD3, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_FFTintegre, PictureBoxSizeMode.CenterImage)
    End Sub


    ''' <summary>
    ''' Plots som against real or reciprocal distance and fills DataGridView1 with the same pairs;
    ''' it reads pixel_size and largeur, so it must run after compute for the current crop.
    ''' </summary>
    Private Sub faislegraph()
        Chart1.Series.Clear()
        Dim s As New DataVisualization.Charting.Series
        ' Fresh arrays are zero-filled, so entries 0 and 1 are 0 in the real-distance branch,
        ' which does not set them.
        Dim dist(largeur / 2 - 1), val(largeur / 2 - 1) As Single

        With Chart1
            s.Name = "Profile Intensity"
            s.Color = Color.OrangeRed
            .ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
            If CB_X_reciproc.Checked Then
                .ChartAreas(0).AxisX.Title = "Reciprocal Distance (µm" & _minus_sup & _1_sup & ")"
            Else
                .ChartAreas(0).AxisX.Title = "Real Distance (µm)"
            End If

            .ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
            .ChartAreas(0).AxisY.Title = "Intensity"
            .ChartAreas(0).AxisX.LabelStyle.Format = "0.00e0"
            .ChartAreas(0).AxisY.LabelStyle.Format = "0.00e0"
            .ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            .ChartAreas(0).CursorY.IsUserSelectionEnabled = True
            .BackColor = Color.Transparent

            ' The first two points get distance 0; radius r is mapped to frequency index r - 1.
            If CB_X_reciproc.Checked Then
                dist(0) = 0
                val(0) = som(0)
                dist(1) = 0
                val(1) = som(1)
                For r = 2 To largeur / 2 - 1
                    ' (r-1)/largeur cycles per pixel divided by pixel size gives µm⁻¹: largeur
                    ' 256, r = 33 and pixel 0.5 give 32/256/0.5 = 0.25.
                    dist(r) = 1 / (largeur / (r - 1))
                    dist(r) = dist(r) / pixel_size
                    val(r) = som(r)
                Next
                'as the fft remove one side and is not centered, the slope is not symetrical. the first plateau start at r=2
            Else
                ' Real distance is the period largeur/(r-1) pixels times pixel size: 256/32·0.5 =
                ' 4 µm.
                For r = 2 To largeur / 2 - 1
                    dist(r) = largeur / (r - 1)
                    dist(r) = dist(r) * pixel_size
                    val(r) = som(r)
                Next
            End If
            .ChartAreas(0).AxisX.Minimum = 0
            Dim x_max As Single
            x_max = CSng(TB_Y_max.Text)

            ' A limit of 0 means automatic: three times the value at r = 2, written back to the
            ' text box so the user can edit it.
            If x_max = 0 Then
                TB_Y_max.Text = (val(2) * 3).ToString("0.00e0")
                x_max = CSng(TB_Y_max.Text)
            End If
            Try
                .ChartAreas(0).AxisY.Maximum = x_max
            Catch ex As Exception
                .ChartAreas(0).AxisY.Maximum = val(0)
            End Try

            Dim y_max As Single
            y_max = CSng(TB_X_max.Text)
            ' Same automatic rule for the X limit, using the reciprocal default of 1/(2·pixel)/10.
            If y_max = 0 Then
                TB_X_max.Text = (1 / (2 * pixel_size) / 10).ToString("0.00e0")
                y_max = CSng(TB_X_max.Text)
            End If
            Try
                .ChartAreas(0).AxisX.Maximum = y_max
            Catch ex As Exception
                .ChartAreas(0).AxisX.Maximum = 1 / (2 * pixel_size) / 10
            End Try

            ' Always ten grid divisions over the current X range.
            .ChartAreas(0).AxisX.Interval = (.ChartAreas(0).AxisX.Maximum - .ChartAreas(0).AxisX.Minimum) / 10
            'Change points data bound
            s.ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            s.Points.DataBindXY(dist, val)
            'Adding series Borderwidth
            s.BorderWidth = 2
            .Series.Add(s)
        End With

        Chart1.ChartAreas(0).AxisX.IsLogarithmic = False
        Chart1.ChartAreas(0).AxisY.IsLogarithmic = False

        ' A logarithmic axis cannot start at 0 or below, so the minimum is set to the smallest
        ' positive profile value.
        If CB_Ylog.Checked Then
            Dim mini As Single = Single.MaxValue
            For i = 0 To som.Length - 1
                If som(i) < mini And som(i) > 0 Then
                    mini = som(i)
                End If
            Next
            Chart1.ChartAreas(0).AxisY.Minimum = mini
            Chart1.ChartAreas(0).AxisY.IsLogarithmic = True
        Else
            Chart1.ChartAreas(0).AxisY.Minimum = 0
        End If

        If CB_X_reciproc.Checked Then
            s.ToolTip = "Reciprocal Distance: #VALX µm" & _minus_sup & _1_sup & vbLf & "Intensity: #VALY"
        Else
            s.ToolTip = "Real Distance: #VALX µm" & vbLf & "Intensity: #VALY"
        End If

        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.LineColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.MinorTickMark.LineColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.LineColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.MinorTickMark.LineColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite

        For Each cA As DataVisualization.Charting.ChartArea In Chart1.ChartAreas
            cA.BackColor = Color.Transparent
        Next
        Chart1.Visible = True
        'DataGridView1
        DataGridView1.RowCount = largeur / 2
        DataGridView1.ColumnCount = 2
        For i = 0 To largeur / 2 - 1
            DataGridView1.Rows(i).Cells(0).Value = dist(i).ToString("0.00e0")
            DataGridView1.Rows(i).Cells(1).Value = val(i).ToString("0.00e0")
        Next
        DataGridView1.Columns(0).HeaderText = "µm" & _minus_sup & _1_sup
        DataGridView1.Columns(1).HeaderText = "Intensity"
        DataGridView1.Columns(0).Width = 85
        DataGridView1.Columns(1).Width = 85
        DataGridView1.DefaultCellStyle.BackColor = Color.FromArgb(255, 34, 46, 54)
        DataGridView1.DefaultCellStyle.ForeColor = Color.DodgerBlue
        DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Visible = True
    End Sub

    ''' <summary>
    ''' Separable 2D transform: a 1D FFT on every row, then one on every column, in place on c. m is
    ''' read from PD2 rather than from nx, so the caller must have set PD2 to the exponent first.
    ''' </summary>
    Private Function FFT2D(ByVal c(,) As Complex, ByVal nx As Integer, ByVal ny As Integer, ByVal dir As Integer) As Array
        Dim i As Integer
        Dim j As Integer
        Dim m As Long
        Dim real(nx - 1) As Double
        Dim imag(nx - 1) As Double
        ' With m = 8, FFT transforms the first 256 entries of each buffer.
        m = PD2

        'transform the rows

        For j = 0 To ny - 1
            For i = 0 To nx - 1
                real(i) = c(i, j).reel
                imag(i) = c(i, j).imag
            Next
            ' FFT works on real and imag through ByRef, and the results are copied back into row
            ' j.
            FFT(dir, m, real, imag)
            For i = 0 To nx - 1
                c(i, j).reel = real(i)
                c(i, j).imag = imag(i)
            Next
        Next

        ' The column pass reuses the nx-long buffers, so ny must not exceed nx; the crops are
        ' square.
        ReDim real(nx - 1), imag(nx - 1)

        'transform the columns
        For i = 0 To nx - 1
            For j = 0 To ny - 1
                real(j) = c(i, j).reel
                imag(j) = c(i, j).imag
            Next
            ' Transforms column i, which now holds the outputs of the row pass.
            FFT(dir, m, real, imag)
            For j = 0 To ny - 1
                c(i, j).reel = real(j)
                c(i, j).imag = imag(j)
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' In-place radix-2 Cooley-Tukey FFT on n = 2^m points held in x (real) and y (imaginary). dir
    ''' = 1 gives the forward transform scaled by 1/n, and any other value gives the unscaled
    ''' inverse.
    ''' </summary>
    Private Function FFT(ByVal dir As Integer, ByVal m As Long, ByRef x() As Double, ByRef y() As Double) As Integer
        Dim n As Long
        Dim i As Long
        Dim i1 As Long
        Dim j As Long
        Dim k As Long
        Dim i2 As Long
        Dim l As Long
        Dim l1 As Long
        Dim l2 As Long
        Dim c1 As Double
        Dim c2 As Double
        Dim tx As Double
        Dim ty As Double
        Dim t1 As Double
        Dim t2 As Double
        Dim u1 As Double
        Dim u2 As Double
        Dim z As Double
        ' Calculate the number of points
        n = 1
        ' n = 2^m; m = 8 gives 256.
        For i = 0 To m - 1
            n = n * 2
        Next

        ' Do the bit reversal
        i2 = n >> 1
        ' Reorders the samples by bit-reversed index so the butterflies can run in place; for n =
        ' 8, index 1 (001) swaps with 4 (100) and 3 (011) with 6 (110).
        j = 0
        For i = 0 To n - 2
            If i < j Then
                tx = x(i)
                ty = y(i)
                x(i) = x(j)
                y(i) = y(j)
                x(j) = tx
                y(j) = ty
            End If
            k = i2
            ' Adds 1 to j in bit-reversed order: leading 1 bits are cleared from the top down,
            ' then the first 0 bit is set.
            Do While k <= j
                j = j - k
                k = k >> 1
            Loop
            j = j + k
        Next
        ' Compute the FFT
        c1 = -1.0#
        ' The twiddle step starts at angle π (cos -1, sin 0) for the stage of length 2, and is
        ' halved on each later stage.
        c2 = 0.0#
        l2 = 1
        For l = 0 To m - 1
            l1 = l2
            l2 = l2 << 1
            u1 = 1.0#
            u2 = 0.0#
            For j = 0 To l1 - 1
                ' Butterflies l1 apart combine pairs within blocks of l2; (t1,t2) is the odd
                ' element times the twiddle (u1,u2).
                For i = j To n - 1 Step l2
                    i1 = i + l1
                    t1 = u1 * x(i1) - u2 * y(i1)
                    t2 = u1 * y(i1) + u2 * x(i1)
                    x(i1) = x(i) - t1
                    y(i1) = y(i) - t2
                    x(i) += t1
                    y(i) += t2
                Next
                ' Multiplies the current twiddle by the stage step to move to the next power of
                ' the root.
                z = u1 * c1 - u2 * c2
                u2 = u1 * c2 + u2 * c1
                u1 = z
            Next
            ' Half-angle formulas give the next stage's step from the current cosine without
            ' calling Sin or Cos.
            c2 = Sqrt((1.0# - c1) / 2.0#)
            ' The forward direction uses a negative sine, that is the conjugate root.
            If dir = 1 Then
                c2 = -c2
            End If
            c1 = Sqrt((1.0# + c1) / 2.0#)
        Next
        ' Scaling for forward transform
        If dir = 1 Then
            ' Only the forward transform is divided by n, so zero frequency holds the mean of the
            ' samples.
            For i = 0 To n - 1
                x(i) = x(i) / n
                y(i) = y(i) / n
            Next
        End If
        Return True
    End Function


    ''' <summary>
    ''' Loads a BMP as the crop source, keeps a copy in image_to_test_ini, shows it, and sets up a
    ''' centred power-of-two selection.
    ''' </summary>
    Private Sub btn_open_Click(sender As Object, e As EventArgs) Handles btn_open.Click
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "BMP file|*.bmp;"

        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        'lecture
        lo_EBSD.stepX = 1 'we define the unit in pixels
        ' With a step of 1, the source is now measured in pixels.
        lo_EBSD.stepY = 1
        file_image_name = IO.Path.GetFullPath(OpenFileDialog1.FileNames(0))
        Using imageTest = DirectCast(Image.FromFile(OpenFileDialog1.FileNames(0)), Bitmap)
        End Using

        Dim fic_bmp As MOD_Image.Fichier_BMP
        fic_bmp = New MOD_Image.Fichier_BMP()
        ' The reader returns the pixel count and a flat intensity array; the object created on the
        ' line above is replaced by this one.
        fic_bmp = MOD_Image.Img___Read_BMP(file_image_name)
        largeur_image = fic_bmp.X_pixel
        hauteur_image = fic_bmp.Y_pixel

        largeur = fic_bmp.X_pixel
        hauteur = fic_bmp.Y_pixel

        ReDim image_to_test(largeur - 1, hauteur - 1)
        ' Both arrays take the same intensities; image_to_test is later replaced by crops, while
        ' the copy stays as the full image.
        ReDim image_to_test_ini(largeur - 1, hauteur - 1)
        flag_source_image = True

        For x = 0 To largeur - 1
            For y = 0 To hauteur - 1
                ' Row-major flat index: pixel (x,y) is stored at y·width + x.
                Dim index = y * largeur + x
                image_to_test(x, y) = fic_bmp.intens(index)
                image_to_test_ini(x, y) = fic_bmp.intens(index)
            Next
        Next

        Dim mini = Minifromarray(image_to_test)
        Dim maxi = Maxifromarray(image_to_test)

        map_BC = New MAP()
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Color.White, mini, maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)
        ' Must follow the size fields above, because the crop size and limits are worked out from
        ' largeur/hauteur.
        Call init_PD2_area()
        Try
            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_zone_image(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The button generates the Gaussian spot pattern.
    ''' </summary>
    Private Sub btn_create_Click(sender As Object, e As EventArgs) Handles btn_create.Click
        Call Createimage_gaussienne()
    End Sub

    ''' <summary>
    ''' Chooses the largest power-of-two side that fits the current source, fills CB_Size with every
    ''' side from 32 up to it, and centres the selection. flag_draw_zone is cleared at the start, so
    ''' the change events fired by these settings do not draw.
    ''' </summary>
    Private Sub init_PD2_area()
        flag_draw_zone = False
        Dim u As Integer = Min(largeur, hauteur)
        Dim puissance As Integer = 1
        ' Same exponent search as compute, but PD2 ends as the side: for a smaller side of 430 the
        ' loop stops at 9 and PD2 = 2^8 = 256.
        While 2 ^ puissance <= u
            puissance = puissance + 1
            PD2 = PD2 * 2
        End While
        PD2 = 2 ^ (puissance - 1)


        'if largeur= 1024 two possibilities PD2=512  ou PD2=1024
        CB_Size.Items.Clear()
        ' Zoom choices are rebuilt each time; "32" is added only when the side is at least 64.
        CB_zoom.Items.Clear()
        CB_zoom.Items.Add("1")
        CB_zoom.Items.Add("2")
        CB_zoom.Items.Add("4")
        CB_zoom.Items.Add("8")
        CB_zoom.Items.Add("16")

        ' A smaller side below 32 or of 4096 and above matches no case, which leaves CB_Size
        ' empty.
        Select Case PD2
            Case 32
                CB_Size.Items.Add("32 x 32")
                ' Setting SelectedItem raises CB_Size_SelectedIndexChanged, which sets PD2 and
                ' limits from the source dimensions before the lines below run.
                CB_Size.SelectedItem = CB_Size.Items(0)
            Case 64
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_zoom.Items.Add("32")
                CB_Size.SelectedItem = CB_Size.Items(1)
            Case 128
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_zoom.Items.Add("32")
                CB_Size.SelectedItem = CB_Size.Items(2)
            Case 256
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_zoom.Items.Add("32")
                CB_Size.SelectedItem = CB_Size.Items(3)
            Case 512
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
                CB_zoom.Items.Add("32")
                CB_Size.SelectedItem = CB_Size.Items(4)
            Case 1024
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
                CB_Size.Items.Add("1024 x 1024")
                CB_zoom.Items.Add("32")
                CB_Size.SelectedItem = CB_Size.Items(5)
            Case 2048
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
                CB_Size.Items.Add("1024 x 1024")
                CB_Size.Items.Add("2048 x 2048")
                CB_zoom.Items.Add("32")
                CB_Size.SelectedItem = CB_Size.Items(6)
        End Select
        NUD_X_PD2.Minimum = 0 'position of the 0 in pixel dans to x.y coordinate on image
        NUD_Y_PD2.Minimum = 0
        ' Set after CB_Size is filled, so these source-based limits replace the ones
        ' CB_Size_SelectedIndexChanged sets first. The limits keep the square
        ' inside the source, and the start value centres it; for example, width 430 with PD2 256
        ' gives 87.
        NUD_X_PD2.Maximum = largeur - PD2
        NUD_Y_PD2.Maximum = hauteur - PD2
        NUD_X_PD2.Value = (largeur - PD2) \ 2
        NUD_Y_PD2.Value = (hauteur - PD2) \ 2
        flag_draw_zone = True

    End Sub

    ''' <summary>
    ''' Reads the side from the chosen text, rebuilds the offset limits, centres the square, and
    ''' re-crops and redraws when setup has finished. It does not run compute; that waits for the
    ''' Compute button.
    ''' </summary>
    Private Sub CB_Size_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Size.SelectedIndexChanged
        'the smallest is size of 32, this is the size of PD2 for FFT
        'in pixel
        NUD_X_PD2.Enabled = True 'position of the 0 in pixel in nm from x.y coordinate on image
        NUD_Y_PD2.Enabled = True
        Try

            ' Items are strings such as "256 x 256"; an unknown item leaves PD2 unchanged.
            Select Case CB_Size.SelectedItem
                Case "32 x 32"
                    PD2 = 32
                Case "64 x 64"
                    PD2 = 64
                Case "128 x 128"
                    PD2 = 128
                Case "256 x 256"
                    PD2 = 256
                Case "512 x 512"
                    PD2 = 512
                Case "1024 x 1024"
                    PD2 = 1024
                Case "2048 x 2048"
                    PD2 = 2048
            End Select
            NUD_X_PD2.Minimum = 0 'position of the 0 in pixel from x.y coordinate on image
            NUD_Y_PD2.Minimum = 0
            ' These limits come from the source: the current map, or an opened or generated image.
            Dim src_w As Integer = If(flag_source_image, largeur_image, lo_EBSD.NbpixX)
            Dim src_h As Integer = If(flag_source_image, hauteur_image, lo_EBSD.NbpixY)
            NUD_X_PD2.Maximum = src_w - PD2
            NUD_Y_PD2.Maximum = src_h - PD2
            NUD_X_PD2.Value = (src_w - PD2) \ 2
            NUD_Y_PD2.Value = (src_h - PD2) \ 2

            ' Skipped while init_PD2_area is still running, because it clears the flag.
            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_source(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moving the square vertically re-crops image_to_test at the new offset and redraws the
    ''' outline.
    ''' </summary>
    Private Sub NUD_Y_PD2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Y_PD2.ValueChanged
        Try
            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_source(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Horizontal counterpart of the Y handler.
    ''' </summary>
    Private Sub NUD_X_PD2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_X_PD2.ValueChanged
        '*************************************************************************************
        'change de valeur
        '*************************************************************************************
        Try

            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_source(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Takes the crop from the opened or generated image when one is the source, else from the map.
    ''' </summary>
    Private Sub preview_source(ByRef fullsize As Boolean)
        If flag_source_image Then
            preview_zone_image(fullsize)
        Else
            preview_zone(fullsize)
        End If
    End Sub

    ''' <summary>
    ''' Copies the PD2 x PD2 square at the NUD offsets from currentmap into image_to_test, with
    ''' optional smoothing and absolute value, and sets largeur and hauteur to PD2. Any error, such
    ''' as a square that runs past the map, is caught and leaves a zero-filled or partly filled
    ''' crop.
    ''' </summary>
    Private Sub preview_zone(ByRef fullsize As Boolean)
        'attention cette fonction recupere les donnes dans currentmap donc elle est juste
        'par rapport a la preview des donnees 
        Try

            ' PD2 is set again from CB_Size because compute may have left the exponent in it.
            Select Case CB_Size.SelectedItem
                Case "32 x 32"
                    PD2 = 32
                Case "64 x 64"
                    PD2 = 64
                Case "128 x 128"
                    PD2 = 128
                Case "256 x 256"
                    PD2 = 256
                Case "512 x 512"
                    PD2 = 512
                Case "1024 x 1024"
                    PD2 = 1024
                Case "2048 x 2048"
                    PD2 = 2048
            End Select
            largeur = PD2
            hauteur = PD2
            ReDim image_to_test(largeur - 1, hauteur - 1)
            ' Working copy of the whole map, so smoothing sees neighbours beyond the crop edge.
            Dim limage(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single 'cosidering smoothing
            If NUD_SmoothLevel.Value > 0 Then
                Dim lldata(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1) As Single 'cosidering smoothing
                For xx = 0 To lo_EBSD.NbpixX - 1
                    For yy = 0 To lo_EBSD.NbpixY - 1
                        ' The map is flattened row by row for the smoother.
                        Dim index = yy * lo_EBSD.NbpixX + xx
                        lldata(index) = currentmap.lesdonneesdelamap(xx, yy)
                    Next
                Next

                If NUD_SmoothLevel.Value > 0 Then
                    ' The smoothing level and the checkbox option are passed straight to the
                    ' smoother; the result is unpacked with the same indexing.
                    lldata = EBSD_isolignes.vazy_smooth(lldata, NUD_SmoothLevel.Value, CB_consider_TALLAZA.Checked)
                End If

                For xx = 0 To lo_EBSD.NbpixX - 1
                    For yy = 0 To lo_EBSD.NbpixY - 1
                        Dim index = yy * lo_EBSD.NbpixX + xx
                        limage(xx, yy) = lldata(index)
                    Next
                Next

            Else
                For xx = 0 To lo_EBSD.NbpixX - 1
                    For yy = 0 To lo_EBSD.NbpixY - 1
                        limage(xx, yy) = currentmap.lesdonneesdelamap(xx, yy)
                    Next
                Next
            End If

            ' Crop bounds: offset 87 with side 256 covers source pixels 87 to 342.
            Dim x0 As Integer = NUD_X_PD2.Value
            Dim y0 As Integer = NUD_Y_PD2.Value
            Dim x1 As Integer = NUD_X_PD2.Value + largeur
            Dim y1 As Integer = NUD_Y_PD2.Value + hauteur
            Dim indx As Integer = -1
            Dim indy As Integer = -1
            ' indx and indy count from 0, so the crop always starts at (0,0) in image_to_test.
            For x = x0 To x1 - 1
                indx += 1
                indy = -1
                For y = y0 To y1 - 1
                    indy += 1
                    If CB_absolute_value.Checked Then
                        image_to_test(indx, indy) = Math.Abs(limage(x, y))
                    Else
                        image_to_test(indx, indy) = limage(x, y)
                    End If
                Next
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same crop as preview_zone, but read from image_to_test_ini with the source sizes
    ''' largeur_image and hauteur_image, so it works for opened and generated images.
    ''' </summary>
    Private Sub preview_zone_image(ByRef fullsize As Boolean)
        'attention cette fonction recupere les donnes dans currentmap donc elle est juste
        'par rapport a la preview des donnees 
        Try

            Select Case CB_Size.SelectedItem
                Case "32 x 32"
                    PD2 = 32
                Case "64 x 64"
                    PD2 = 64
                Case "128 x 128"
                    PD2 = 128
                Case "256 x 256"
                    PD2 = 256
                Case "512 x 512"
                    PD2 = 512
                Case "1024 x 1024"
                    PD2 = 1024
                Case "2048 x 2048"
                    PD2 = 2048
            End Select
            largeur = PD2
            hauteur = PD2
            ReDim image_to_test(largeur - 1, hauteur - 1)
            ' Sized from the saved source dimensions, since largeur and hauteur have just been set
            ' to PD2.
            Dim limage(largeur_image - 1, hauteur_image - 1) As Single 'cosidering smoothing
            If NUD_SmoothLevel.Value > 0 Then
                Dim lldata(largeur_image * hauteur_image - 1) As Single 'cosidering smoothing
                For xx = 0 To largeur_image - 1
                    For yy = 0 To hauteur_image - 1
                        Dim index = yy * largeur_image + xx
                        ' Reads the saved original rather than image_to_test, which at this point
                        ' is already the new empty crop.
                        lldata(index) = image_to_test_ini(xx, yy)
                    Next
                Next

                If NUD_SmoothLevel.Value > 0 Then
                    lldata = EBSD_isolignes.vazy_smooth(lldata, NUD_SmoothLevel.Value, CB_consider_TALLAZA.Checked)
                End If

                For xx = 0 To largeur_image - 1
                    For yy = 0 To hauteur_image - 1
                        Dim index = yy * largeur_image + xx
                        limage(xx, yy) = lldata(index)
                    Next
                Next

            Else
                For xx = 0 To largeur_image - 1
                    For yy = 0 To hauteur_image - 1
                        limage(xx, yy) = image_to_test_ini(xx, yy)
                    Next
                Next
            End If

            ' The offsets are limited so the square fits inside largeur_image x hauteur_image.
            Dim x0 As Integer = NUD_X_PD2.Value
            Dim y0 As Integer = NUD_Y_PD2.Value
            Dim x1 As Integer = NUD_X_PD2.Value + largeur
            Dim y1 As Integer = NUD_Y_PD2.Value + hauteur
            Dim indx As Integer = -1
            Dim indy As Integer = -1
            For x = x0 To x1 - 1
                indx += 1
                indy = -1
                For y = y0 To y1 - 1
                    indy += 1
                    If CB_absolute_value.Checked Then
                        image_to_test(indx, indy) = Math.Abs(limage(x, y))
                    Else
                        image_to_test(indx, indy) = limage(x, y)
                    End If
                Next
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws the selection on PB_IMAGE: a square outline, a translucent shade over the four bands
    ''' around it, a cross at the origin corner and a label. It draws through CreateGraphics, so the
    ''' overlay is not kept and the next repaint of the control clears it.
    ''' </summary>
    Private Sub draw_zone_pd2(ByVal area_size As Integer)
        Try
            ' Repaints the bare image first so the previous square and shading disappear.
            PB_IMAGE.Refresh()
            ' Display pixels per source pixel (map or opened image). An 860-pixel-wide image of a
            ' 430-pixel map gives 2, so X0 = 87 is drawn at 174.
            Dim src_w As Integer = If(flag_source_image, largeur_image, lo_EBSD.NbpixX)
            Dim src_h As Integer = If(flag_source_image, hauteur_image, lo_EBSD.NbpixY)
            Dim zoom_factor As Single = PB_IMAGE.Image.Width / src_w
            Dim grapharea As System.Drawing.Graphics = PB_IMAGE.CreateGraphics
            '**********************************************************************
            'draw square around selected zone
            '**********************************************************************
            Dim rect As System.Drawing.Rectangle
            ' Source-pixel offsets are scaled into display pixels by zoom_factor.
            rect.X = NUD_X_PD2.Value * zoom_factor
            rect.Y = NUD_Y_PD2.Value * zoom_factor
            rect.Width = area_size * zoom_factor
            rect.Height = rect.Width
            Using pen_zone As New System.Drawing.Pen(System.Drawing.Brushes.GreenYellow, 3)
                grapharea.DrawRectangle(pen_zone, rect)
            End Using

            Dim transparancy As Integer = 196
            Dim rect_up As System.Drawing.Rectangle
            'draw the top 
            rect_up.X = 0
            rect_up.Y = 0
            rect_up.Width = src_w * zoom_factor
            rect_up.Height = NUD_Y_PD2.Value * zoom_factor
            ' Alpha 196 of 255 darkens the area outside the selection but keeps it visible.
            Using shade As New SolidBrush(Color.FromArgb(transparancy, 38, 46, 54))
                grapharea.FillRectangle(shade, rect_up)
            End Using

            'bottom
            Dim rect_do As System.Drawing.Rectangle
            rect_do.X = 0
            rect_do.Y = NUD_Y_PD2.Value * zoom_factor + rect.Height
            rect_do.Width = src_w * zoom_factor
            ' Covers from the bottom of the square to the bottom of the source image, plus one
            ' pixel.
            rect_do.Height = (src_h - NUD_Y_PD2.Value) * zoom_factor - rect.Height + 1

            Using shade As New SolidBrush(Color.FromArgb(transparancy, 38, 46, 54))
                grapharea.FillRectangle(shade, rect_do)
            End Using

            Dim rect_le As System.Drawing.Rectangle
            'left
            rect_le.X = 0
            rect_le.Y = NUD_Y_PD2.Value * zoom_factor
            rect_le.Width = NUD_X_PD2.Value * zoom_factor
            rect_le.Height = rect.Height
            Using shade As New SolidBrush(Color.FromArgb(transparancy, 38, 46, 54))
                grapharea.FillRectangle(shade, rect_le)
            End Using

            Dim rect_ri As System.Drawing.Rectangle
            'right 
            rect_ri.X = NUD_X_PD2.Value * zoom_factor + rect.Width
            rect_ri.Y = NUD_Y_PD2.Value * zoom_factor
            rect_ri.Width = (src_w - NUD_X_PD2.Value) * zoom_factor - rect.Width
            rect_ri.Height = rect.Height

            Using shade As New SolidBrush(Color.FromArgb(transparancy, 38, 46, 54))
                grapharea.FillRectangle(shade, rect_ri)
            End Using
            ' The cross marks the corner given by NUD_X_PD2/NUD_Y_PD2.
            Using pen_cross As New System.Drawing.Pen(System.Drawing.Brushes.DodgerBlue, 3)
                grapharea.DrawLine(pen_cross, New Point(rect.X - 10, rect.Y), New Point(rect.X + 10, rect.Y))
                grapharea.DrawLine(pen_cross, New Point(rect.X, rect.Y - 10), New Point(rect.X, rect.Y + 10))
            End Using

            Dim myfont As New Font("Arial", 10, FontStyle.Bold)
            Dim myBrushes As New SolidBrush(Color.GreenYellow)
            ' The label sits 20 pixels above the square, to the right of the cross.
            grapharea.DrawString(" Selected Area", myfont, myBrushes, New Point(rect.X + 10, rect.Y - 20))
            myBrushes.Dispose()
            myfont.Dispose()
            grapharea.Dispose()


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing the checkbox reloads the whole map and resets the selection to the centre, so any
    ''' manual offset is lost.
    ''' </summary>
    Private Sub CB_absolute_value_CheckedChanged(sender As Object, e As EventArgs) Handles CB_absolute_value.CheckedChanged
        Call init_current_map()
        Call init_PD2_area()
        Try
            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_zone(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Switches the source back to the current map and recentres the selection; the analysis runs
    ''' only when Compute is pressed.
    ''' </summary>
    Private Sub btn_current_map_Click(sender As Object, e As EventArgs) Handles btn_current_map.Click
        init_current_map()
        Call init_PD2_area()
        Try
            If flag_draw_zone = True Then
                Dim moinsun As Boolean = False
                Call preview_zone(moinsun)
                Call draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Redraws the spectrum at the new zoom from the stored FFTordre without recomputing; it waits
    ''' until compute has run at least once.
    ''' </summary>
    Private Sub CB_zoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_zoom.SelectedIndexChanged
        Try
            If FFTordre IsNot Nothing Then
                Call draw_FFT()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Marks the link as visited and opens the referenced document through the system's default
    ''' handler.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        LinkLabel2.Links(LinkLabel2.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start("http://www.software.example/papers/paper2008.pdf")

    End Sub

    ''' <summary>
    ''' Redraws the profile with the new Y scale; the Try catches a missing profile or non-numeric
    ''' limits.
    ''' </summary>
    Private Sub CB_Ylog_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Ylog.CheckedChanged
        Try
            Call faislegraph()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CB_Xlog_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Xlog.CheckedChanged

    End Sub

    ''' <summary>
    ''' Redraws after the user edits the axis limits in TB_X_max or TB_Y_max.
    ''' </summary>
    Private Sub btn_actualise_graph_Click(sender As Object, e As EventArgs) Handles btn_actualise_graph.Click
        Try
            Call faislegraph()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the displayed power spectrum stretched to largeur x hauteur pixels, the size of the
    ''' last analysed crop.
    ''' </summary>
    Private Sub SaveAsImagepngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImagepngToolStripMenuItem.Click
        SaveFileDialog_internal.Filter = "PNG|*.png"
        SaveFileDialog_internal.FileName = "FFT_power_spectrum"
        If SaveFileDialog_internal.ShowDialog() = DialogResult.OK AndAlso SaveFileDialog_internal.FileName <> String.Empty Then
            Dim imagechio As Bitmap = CType(PB_FFT.Image, Bitmap)
            ' Width and height are drawn one pixel larger so the scaled image reaches the right
            ' and bottom edges.
            Using imageScreenSaved As Bitmap = New Bitmap(largeur, hauteur)
                Using gb As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(imageScreenSaved)
                    gb.DrawImage(imagechio, 0, 0, imageScreenSaved.Width + 1, imageScreenSaved.Height + 1)
                End Using
                imageScreenSaved.Save(SaveFileDialog_internal.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same export for PB_IMAGE, stretched to the current crop size rather than to the size of the
    ''' displayed source.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        SaveFileDialog_internal.Filter = "PNG|*.png"
        SaveFileDialog_internal.FileName = "Analyzed_Area"
        If SaveFileDialog_internal.ShowDialog() = DialogResult.OK AndAlso SaveFileDialog_internal.FileName <> String.Empty Then
            Dim imagechio As Bitmap = CType(PB_IMAGE.Image, Bitmap)
            Using imageScreenSaved As Bitmap = New Bitmap(largeur, hauteur)
                Using gb As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(imageScreenSaved)
                    gb.DrawImage(imagechio, 0, 0, imageScreenSaved.Width + 1, imageScreenSaved.Height + 1)
                End Using
                imageScreenSaved.Save(SaveFileDialog_internal.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same export for the rotationally averaged image.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        SaveFileDialog_internal.Filter = "PNG|*.png"
        SaveFileDialog_internal.FileName = "Rotationally_Averaged_FFT_Power_Spectrum"
        If SaveFileDialog_internal.ShowDialog() = DialogResult.OK AndAlso SaveFileDialog_internal.FileName <> String.Empty Then
            Dim imagechio As Bitmap = CType(PB_FFTintegre.Image, Bitmap)
            Using imageScreenSaved As Bitmap = New Bitmap(largeur, hauteur)
                Using gb As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(imageScreenSaved)
                    gb.DrawImage(imagechio, 0, 0, imageScreenSaved.Width + 1, imageScreenSaved.Height + 1)
                End Using
                imageScreenSaved.Save(SaveFileDialog_internal.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Shows the distance of the hovered point as a characteristic length by taking the reciprocal
    ''' of the tooltip's X value.
    ''' </summary>
    Private Sub Chart1_GetToolTipText(sender As Object, e As DataVisualization.Charting.ToolTipEventArgs) Handles Chart1.GetToolTipText
        Dim words As String()
        Dim distance_res As String
        ' After the chart substitutes #VALX, the tooltip starts "Reciprocal Distance: 0.25 µm⁻¹"
        ' or "Real Distance: 4 µm", so the third word is the X value.
        words = e.Text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length >= 2 Then
            distance_res = words(2)
            ' 1/0.25 gives 4 µm; in real-distance mode the same inversion is applied to a value
            ' that is already a distance.
            lbl_charac_dist.Text = " Characteristic Distance = " & Math.Round(1 / CSng(distance_res), 3).ToString & " µm"
            lbl_charac_dist.Visible = True
        End If
    End Sub
End Class

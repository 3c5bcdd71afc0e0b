' Builds or loads a grayscale image, lets the user choose a square power-of-two window inside it,
' and turns that window into a 2D FFT power spectrum, a radial intensity profile plotted against
' reciprocal distance, and two spectrum images. The image sources, the synthetic generators and
' btn_open_Click, fill image_to_test and the full-size copy image_to_test_ini. init_PD2_area then
' offers window sizes and centres the window, preview_zone_image cuts that window out of
' image_to_test_ini into image_to_test, and draw_zone_pd2 overlays it on PB_IMAGE.
' btn_compute_Click passes the window to compute, which fills FFTordre and som and then calls
' faislegraph and draw_FFT. The fields largeur, hauteur and PD2 are shared and rewritten at
' several stages, so each method reads whatever the last stage left in them.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' PD2 holds a window side length from 32 to 2048 while init_PD2_area, preview_zone_image and the
''' size handlers run. compute overwrites it with the base-2 exponent of the image side, and FFT2D
''' reads it as its point-count exponent. compute must therefore set it before calling FFT2D, and
''' the next preview resets it from CB_Size.
''' </summary>
Public Class Internal_Length_FFT_Images
    '*************************************
    'Declaration des variables spécifiques
    '*************************************
    Dim PD2 As Integer 'variable specifique
    Dim file_image_name As String
    ''' <summary>
    ''' largeur and hauteur are the dimensions of the array being processed: the full image after
    ''' loading, the PD2 window after preview_zone_image, and the array passed to compute.
    ''' largeur_image and hauteur_image keep the full image size, which sets the window bounds and
    ''' the overlay scaling.
    ''' </summary>
    Dim largeur As Integer
    Dim hauteur As Integer
    Dim largeur_image As Integer
    Dim hauteur_image As Integer
    ''' <summary>
    ''' Full-size source image. preview_zone_image always cuts its window from here, so changes made
    ''' only to image_to_test do not reach the next preview.
    ''' </summary>
    Dim image_to_test_ini(,) As Single

    ''' <summary>
    ''' Pixel size read from TB_pixel_size in compute. faislegraph divides frequency indices by it
    ''' to get µm⁻¹.
    ''' </summary>
    Dim pixel_size As Single
    ''' <summary>
    ''' Zoom factor for the spectrum images. compute and draw_FFT clamp it to at least 1, so a
    ''' missing selection, where CInt gives 0, still yields 1.
    ''' </summary>
    Dim zoom As Integer

    ''' <summary>
    ''' Guard that init_PD2_area clears while it refills CB_Size and the position controls. The
    ''' change handlers those controls fire skip preview and overlay drawing until the bounds are
    ''' set again.
    ''' </summary>
    Dim flag_draw_zone As Boolean = False

    ''' <summary>
    ''' Radial profile of the power spectrum, with one entry per radius from 0 to largeur/2 - 1.
    ''' compute scales it so its largest value is 1, and faislegraph and draw_FFT read it.
    ''' </summary>
    Dim som() As Single
    ''' <summary>
    ''' Working array: the whole generated or loaded image at first, then the PD2 × PD2 window after
    ''' preview_zone_image.
    ''' </summary>
    Dim image_to_test(,) As Single
    ''' <summary>
    ''' Power spectrum with the zero frequency moved to (largeur/2, hauteur/2) and rotated 90
    ''' degrees at the end of compute. draw_FFT crops it for display, and the zoom handler redraws
    ''' only once it exists.
    ''' </summary>
    Dim FFTordre(,) As Single
    '*************************************
    '*************************************
    '*************************************

    Private Sub EBSD_Internal_Length_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form starts 465 pixels wide. Later steps widen it to 503 once an image is ready and
        ' to 1351 when computing. The third zoom entry is selected as the default.
        Me.Width = 465
        CB_zoom.SelectedItem = CB_zoom.Items.Item(2)


    End Sub

    Private Sub init_current_map()

    End Sub


    Private Sub btn_compute_Click(sender As Object, e As EventArgs) Handles btn_compute.Click


        ' Widens the form, then analyses whatever image_to_test holds: the selected window after a
        ' preview, otherwise the full image.
        Me.Width = 1351

        compute(image_to_test)

    End Sub
    ''' <summary>
    ''' Fills a square NUD_size image with Gaussian spots on a grid whose pitch is NUD_step, keeping
    ''' each candidate spot with probability 0.7. It then displays the image and resets the window
    ''' controls.
    ''' </summary>
    Private Sub Createimage_gaussienne()

        Dim NbpixY_load As Integer
        Dim NbpixX_load As Integer
        Dim pas_y As Integer
        Dim pas_x As Integer
        Dim incre_x As Single
        Dim incre_y As Single
        Dim d As Single
        Dim flag() As Single
        Dim flag2() As Single
        Dim pixe_value As Single

        Dim temp_i As Integer
        Dim temp_x As Single
        Dim temp_y As Single
        Dim temp_x_min As Single
        Dim temp_y_min As Single
        Dim temp_x_max As Single
        Dim temp_y_max As Single
        Dim A As Single

        NbpixY_load = Convert.ToInt32(NUD_size.Value)
        NbpixX_load = NbpixY_load

        pas_y = Convert.ToInt32(NUD_step.Value)
        pas_x = pas_y
        d = Convert.ToSingle(NUD_size_circle.Value)

        ' Both the working size and the full-image size are set, because init_PD2_area later sizes
        ' the window from the full-image fields.
        hauteur = NbpixY_load
        largeur = NbpixX_load
        hauteur_image = NbpixY_load
        largeur_image = NbpixX_load

        ReDim image_to_test(NbpixX_load - 1, NbpixY_load - 1)
        ReDim image_to_test_ini(NbpixX_load - 1, NbpixY_load - 1)

        For i = 0 To NbpixX_load - 1
            For J = 0 To NbpixY_load - 1

                image_to_test(i, J) = 0

            Next
        Next

        ' flag and flag2 mark the indices that are multiples of the step. With step 10, indices 0,
        ' 10, 20 and so on are set, and a centre is used only where both of its coordinates are
        ' marked.
        ReDim flag(NbpixX_load - 1)
        ReDim flag2(NbpixY_load - 1)

        For i = 0 To NbpixX_load - 1 Step pas_x
            flag(i) = 1
        Next

        For i = 0 To NbpixY_load - 1 Step pas_y
            flag2(i) = 1
        Next

        ' A = 2·d²/8 = d²/4 sets the Gaussian width. With d = 8, A = 16, so a pixel 4 away from
        ' the centre gets 255·e^(-1) ≈ 93.8 and one 7 away gets 255·e^(-49/16) ≈ 11.9.
        A = 2 * d * d / 8

        ' Centres start d pixels in from each edge so most of each disk fits. The Min and Max
        ' clamps still keep every painted pixel inside the array.
        For incre_y = 0 + d To (NbpixY_load - 1 - d)

            For incre_x = (0 + d) To (NbpixX_load - 1 - d)


                ' Rnd() returns values in [0, 1), so this test keeps a grid centre about 70
                ' percent of the time. flag is indexed by incre_y and flag2 by incre_x; both have
                ' the same length because the image is square.
                If (flag(incre_y) = 1 And flag2(incre_x) = 1) And Rnd() > 0.3 Then


                    temp_x_min = Math.Max(incre_y - d, 0)
                    temp_x_max = Math.Min(incre_y + d, NbpixY_load - 1)
                    temp_y_min = Math.Max(incre_x - d, 0)
                    temp_y_max = Math.Min(incre_x + d, NbpixX_load - 1)

                    For temp_x = temp_x_min To temp_x_max
                        For temp_y = temp_y_min To temp_y_max

                            ' Only pixels strictly inside radius d are painted. They are assigned
                            ' rather than added, so where two disks overlap, the one painted later
                            ' overwrites the earlier values.
                            If (Math.Sqrt((temp_x - incre_y) ^ 2 + (temp_y - incre_x) ^ 2) < d) Then
                                image_to_test(temp_x, temp_y) = 255 * Math.Exp(-((1 / A) * (incre_y - temp_x) ^ 2 + (1 / A) * (incre_x - temp_y) ^ 2))

                                image_to_test_ini(temp_x, temp_y) = 255 * Math.Exp(-((1 / A) * (incre_y - temp_x) ^ 2 + (1 / A) * (incre_x - temp_y) ^ 2))

                            End If
                        Next
                    Next

                End If
            Next
        Next

        Dim temp_mini As Single
        Dim temp_maxi As Single

        ' The image's own minimum and maximum are passed as the display range, so the grey scale
        ' follows the actual spread of values.
        temp_mini = Minifromarray(image_to_test)
        temp_maxi = Maxifromarray(image_to_test)

        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)


        ' init_PD2_area recomputes the largest power-of-two window that fits and centres it.
        ' Preview and overlay run only if it completed and set flag_draw_zone, and any exception
        ' they raise is ignored.
        init_PD2_area()
        Try
            If flag_draw_zone Then
                preview_zone_image(False)
                draw_zone_pd2(PD2)
            Else
            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Createimage_gaussienne_random() 'generated gaussian pattern and remove it randomly with probability 0.3

        Dim NbpixY_load As Integer
        Dim NbpixX_load As Integer
        Dim pas_y As Integer
        Dim pas_x As Integer
        Dim incre_x As Single
        Dim incre_y As Single
        Dim d As Single
        Dim flag() As Single
        Dim flag2() As Single
        Dim pixe_value As Single

        Dim temp_i As Integer
        Dim temp_x As Single
        Dim temp_y As Single
        Dim temp_x_min As Single
        Dim temp_y_min As Single
        Dim temp_x_max As Single
        Dim temp_y_max As Single
        Dim A As Single

        Dim val_rand As Single

        NbpixY_load = Convert.ToInt32(NUD_size.Value)
        NbpixX_load = NbpixY_load

        pas_y = Convert.ToInt32(NUD_step.Value)
        pas_x = pas_y
        d = Convert.ToSingle(NUD_size_circle.Value)

        hauteur = NbpixY_load
        largeur = NbpixX_load
        hauteur_image = NbpixY_load
        largeur_image = NbpixX_load

        ReDim image_to_test(NbpixX_load - 1, NbpixY_load - 1)
        ReDim image_to_test_ini(NbpixX_load - 1, NbpixY_load - 1)

        For i = 0 To NbpixX_load - 1
            For J = 0 To NbpixY_load - 1

                image_to_test(i, J) = 0

            Next
        Next

        ReDim flag(NbpixX_load - 1)
        ReDim flag2(NbpixY_load - 1)

        val_rand = Convert.ToSingle(nud_random.Value)

        For i = 0 To NbpixX_load - 1 Step pas_x
            flag(i) = 1
        Next

        For i = 0 To NbpixY_load - 1 Step pas_y
            flag2(i) = 1
        Next

        A = 2 * d * d / 8
        ' The removal threshold is 0.3 when CB_remove_rand is checked and 0 otherwise. Since Rnd()
        ' is never negative, a threshold of 0 keeps practically every grid centre.
        val_rand = 0

        If CB_remove_rand.Checked = True Then
            val_rand = 0.3
        Else

        End If


        For incre_y = 0 + d To (NbpixY_load - 1 - d)

            For incre_x = (0 + d) To (NbpixX_load - 1 - d)


                If (flag(incre_y) = 1 And flag2(incre_x) = 1) And Rnd() > val_rand Then


                    temp_x_min = Math.Max(incre_y - d, 0)
                    temp_x_max = Math.Min(incre_y + d, NbpixY_load - 1)
                    temp_y_min = Math.Max(incre_x - d, 0)
                    temp_y_max = Math.Min(incre_x + d, NbpixX_load - 1)

                    For temp_x = temp_x_min To temp_x_max
                        For temp_y = temp_y_min To temp_y_max

                            If (Math.Sqrt((temp_x - incre_y) ^ 2 + (temp_y - incre_x) ^ 2) < d) Then
                                image_to_test(temp_x, temp_y) = 255 * Math.Exp(-((1 / A) * (incre_y - temp_x) ^ 2 + (1 / A) * (incre_x - temp_y) ^ 2))

                                image_to_test_ini(temp_x, temp_y) = 255 * Math.Exp(-((1 / A) * (incre_y - temp_x) ^ 2 + (1 / A) * (incre_x - temp_y) ^ 2))

                            End If
                        Next
                    Next

                End If
            Next
        Next

        ' The inversion is applied to image_to_test only. image_to_test_ini keeps the uninverted
        ' values that preview_zone_image later copies from.
        If CB_inverse.Checked Then

            For i = 0 To NbpixX_load - 1
                For J = 0 To NbpixY_load - 1

                    image_to_test(i, J) = 255 - image_to_test(i, J)

                Next
            Next
        End If

        Dim temp_mini As Single
        Dim temp_maxi As Single

        temp_mini = Minifromarray(image_to_test)
        temp_maxi = Maxifromarray(image_to_test)

        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)

        init_PD2_area()
        Try
            If flag_draw_zone Then
                preview_zone_image(False)
                draw_zone_pd2(PD2)
            Else
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Draws concentric rings of value 255 around the image centre: one ring every NUD_step pixels
    ''' of radius, each about NUD_size_circle pixels thick. It updates only image_to_test and the
    ''' display, leaving the size fields, image_to_test_ini and the window controls unchanged.
    ''' </summary>
    Private Sub Createimage_gaussienne_circle()

        Dim NbpixY_load As Integer
        Dim NbpixX_load As Integer
        Dim pas_y As Integer
        Dim pas_x As Integer
        Dim i, J As Integer
        Dim incre_x As Single
        Dim incre_y As Single
        Dim d As Single
        Dim flag() As Single
        Dim flag2() As Single
        Dim pixe_value As Single

        Dim temp_i As Integer
        Dim temp_x As Integer
        Dim temp_y As Integer
        Dim temp_x_min As Single
        Dim temp_y_min As Single
        Dim temp_x_max As Single
        Dim temp_y_max As Single
        Dim A As Single


        Dim temp_ind As Integer

        Dim temp_nb_prof As Integer
        Dim temp_nb_wave As Integer
        Dim line_count As Integer
        Dim beg_Sp_value As Single
        Dim ecart As Single

        NbpixY_load = Convert.ToInt32(NUD_size.Value)
        NbpixX_load = NbpixY_load

        pas_y = Convert.ToInt32(NUD_step.Value)
        pas_x = pas_y
        d = Convert.ToSingle(NUD_size_circle.Value)

        ReDim image_to_test(NbpixX_load - 1, NbpixY_load - 1)


        For i = 0 To NbpixX_load - 1
            For J = 0 To NbpixY_load - 1

                image_to_test(i, J) = 0

            Next
        Next

        ReDim flag(NbpixX_load - 1)
        ReDim flag2(NbpixY_load - 1)

        For i = 0 To NbpixX_load - 1 Step pas_x
            flag(i) = 1
        Next

        For i = 0 To NbpixY_load - 1 Step pas_y
            flag2(i) = 1
        Next


        Dim circle_rad_ref As Double
        Dim circle_rad_step As Double
        Dim circlex As Single
        Dim circley As Single
        Dim angle As Integer
        Dim radians As Single

        ' Example: a 256-pixel image gives a maximum radius of 127 around centre 128. With step
        ' 16, rings are drawn at radii 0, 16, …, 112.
        circle_rad_ref = (NbpixX_load / 2) - 1
        circle_rad_step = pas_y

        For circle_rad = 0 To circle_rad_ref Step circle_rad_step

            ' This loop widens each ring. With d = 4, offsets -2 to 1 are added to the radius,
            ' giving four adjacent one-pixel circles.
            For incre_y = -d / 2 To d / 2 - 1

                angle = 0
                ' Each circle gets 361 whole-degree samples, and the Single coordinates are
                ' converted to integer indices when used. For large radii, neighbouring pixels
                ' between two samples can therefore stay 0.
                Do

                    radians = angle * Math.PI / 180
                    circlex = (circle_rad + incre_y) * Math.Sin(radians)
                    circley = (circle_rad + incre_y) * Math.Cos(radians)

                    image_to_test(circley + NbpixX_load / 2, circlex + NbpixY_load / 2) = 255

                    angle = angle + 1

                Loop Until angle > 360

            Next
        Next


        Dim temp_mini As Single
        Dim temp_maxi As Single

        temp_mini = Minifromarray(image_to_test)
        temp_maxi = Maxifromarray(image_to_test)

        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)

    End Sub
    ''' <summary>
    ''' Draws flat disks of radius d on the step grid with no random removal. The disks are 0 on a
    ''' 255 background, or 255 on 0 when CB_inverse is checked.
    ''' </summary>
    Private Sub Createimage()

        Dim NbpixY_load As Integer
        Dim NbpixX_load As Integer
        Dim pas_y As Integer
        Dim pas_x As Integer
        Dim i, J As Integer
        Dim incre_x As Single
        Dim incre_y As Single
        Dim d As Single
        Dim flag() As Single
        Dim flag2() As Single
        Dim pixe_value As Single

        Dim temp_i As Integer
        Dim temp_x As Single
        Dim temp_y As Single
        Dim temp_x_min As Single
        Dim temp_y_min As Single
        Dim temp_x_max As Single
        Dim temp_y_max As Single
        Dim A As Single


        Dim temp_ind As Integer


        NbpixY_load = Convert.ToInt32(NUD_size.Value)
        NbpixX_load = NbpixY_load

        pas_y = Convert.ToInt32(NUD_step.Value)
        pas_x = pas_y
        d = Convert.ToSingle(NUD_size_circle.Value)

        ReDim image_to_test(NbpixX_load - 1, NbpixY_load - 1)


        For i = 0 To NbpixX_load - 1
            For J = 0 To NbpixY_load - 1

                If CB_inverse.Checked Then
                    image_to_test(i, J) = 0
                Else
                    image_to_test(i, J) = 255
                End If

            Next
        Next

        ReDim flag(NbpixX_load - 1)
        ReDim flag2(NbpixY_load - 1)

        For i = 0 To NbpixX_load - 1 Step pas_x
            flag(i) = 1
        Next

        For i = 0 To NbpixY_load - 1 Step pas_y
            flag2(i) = 1
        Next


        For incre_y = 0 + d To (NbpixY_load - 1 - d)

            For incre_x = (0 + d) To (NbpixX_load - 1 - d)


                If (flag(incre_y) = 1 And flag2(incre_x) = 1) Then

                    temp_x_min = Math.Max(incre_y - d, 0)
                    temp_x_max = Math.Min(incre_y + d, NbpixY_load - 1)
                    temp_y_min = Math.Max(incre_x - d, 0)
                    temp_y_max = Math.Min(incre_x + d, NbpixX_load - 1)

                    For temp_x = temp_x_min To temp_x_max
                        For temp_y = temp_y_min To temp_y_max

                            If (Math.Sqrt((temp_x - incre_y) ^ 2 + (temp_y - incre_x) ^ 2) < d) Then
                                If CB_inverse.Checked Then
                                    image_to_test(temp_x, temp_y) = 255
                                Else
                                    image_to_test(temp_x, temp_y) = 0
                                End If
                            End If
                        Next
                    Next

                End If
            Next
        Next

        Dim temp_mini As Single
        Dim temp_maxi As Single

        temp_mini = Minifromarray(image_to_test)
        temp_maxi = Maxifromarray(image_to_test)

        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)

    End Sub
    ''' <summary>
    ''' Draws one-pixel stripes: every pixel whose second index is a multiple of NUD_step is set to
    ''' 0, or to 255 when inverted, on the opposite background. With step 8, second indices 0, 8, 16
    ''' and so on form the stripes.
    ''' </summary>
    Private Sub Createimage_ligne()

        Dim NbpixY_load As Integer
        Dim NbpixX_load As Integer
        Dim pas_y As Integer
        Dim pas_x As Integer
        Dim i, J As Integer
        Dim incre_x As Single
        Dim incre_y As Single
        Dim d As Single
        Dim flag As Boolean
        Dim flag2 As Boolean
        Dim pixe_value As Single

        Dim temp_i As Integer
        Dim temp_x As Integer
        Dim temp_y As Integer
        Dim temp_x_min As Single
        Dim temp_y_min As Single
        Dim temp_x_max As Single
        Dim temp_y_max As Single
        Dim A As Single

        NbpixY_load = Convert.ToInt32(NUD_size.Value)
        NbpixX_load = NbpixY_load

        pas_y = Convert.ToInt32(NUD_step.Value)
        pas_x = pas_y
        d = Convert.ToSingle(NUD_size_circle.Value)

        ReDim image_to_test(NbpixX_load - 1, NbpixY_load - 1)


        For i = 0 To NbpixX_load - 1
            For J = 0 To NbpixY_load - 1

                If CB_inverse.Checked Then
                    image_to_test(i, J) = 0
                Else
                    image_to_test(i, J) = 255
                End If

            Next
        Next

        For i = 0 To NbpixX_load - 1

            For j = 0 To NbpixY_load - 1 Step pas_x

                If CB_inverse.Checked Then
                    image_to_test(i, j) = 255
                Else
                    image_to_test(i, j) = 0
                End If

            Next
        Next


        Dim temp_mini As Single
        Dim temp_maxi As Single

        temp_mini = Minifromarray(image_to_test)
        temp_maxi = Maxifromarray(image_to_test)

        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)

    End Sub
    ''' <summary>
    ''' Turns limage into a centred power spectrum and its radial profile. It stores the FFT
    ''' exponent in PD2, runs FFT2D, reorders the quadrants into FFTordre and sums som. It then
    ''' plots the profile, rotates FFTordre and draws it.
    ''' </summary>
    Private Sub compute(limage(,) As Single)

        Dim flag As Boolean
        Dim temp As Single
        Dim wx As Single
        Dim wy As Single
        Dim N As Integer
        Dim m As Integer
        Dim nombre_512 As Integer
        Dim testcomplex As Complex
        Dim nombredefocus As Integer
        Dim nombre_de_pas_Z_total As Integer
        Dim radians As Single
        Dim circlex As Single
        Dim circley As Single

        ' The text box value is converted implicitly, so non-numeric text raises an exception
        ' here, before any analysis.
        pixel_size = TB_pixel_size.Text


        largeur = limage.GetLength(0)
        hauteur = limage.GetLength(1)

        zoom = Math.Max(CInt(CB_zoom.SelectedItem), 1)

        Dim temp_minXY As Integer
        temp_minXY = Math.Min(largeur, hauteur)

        Dim p As Integer
        p = 1

        ' Finds the base-2 exponent of the shorter side. For 256 the loop stops with p = 9, so PD2
        ' = 8. The doubling inside the loop is overwritten by the assignment after it. The window
        ' from preview_zone_image has a power-of-two side, so the exponent matches it exactly.
        Do While 2 ^ p <= temp_minXY

            p = p + 1
            PD2 = PD2 * 2

        Loop

        PD2 = p - 1


        ' The image becomes the real part of the complex input, with the imaginary part set to
        ' zero.
        Dim c(largeur - 1, hauteur - 1) As Complex
        For i = 0 To largeur - 1
            For j = 0 To hauteur - 1
                wx = largeur
                wy = hauteur
                c(i, j).reel = limage(i, j)
                c(i, j).imag = 0

            Next
        Next

        Dim temp_mini As Single
        Dim temp_maxi As Single

        temp_mini = Minifromarray(limage)
        temp_maxi = Maxifromarray(limage)

        ' Shows the analysed array itself, centred in PB_image_zone, before transforming it.
        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(limage, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_image_zone, PictureBoxSizeMode.CenterImage)

        lbl_area.Visible = True

        Dim fftc(,) As Complex

        ' Forward transform (dir = 1). FFT divides by the point count on each pass, so the result
        ' is scaled by 1/(largeur·hauteur) overall. c is changed in place as well as returned.
        fftc = FFT2D(c, largeur, hauteur, 1)

        Dim FFT_reel(,) As Single
        Dim FFT_Imag(,) As Single

        ReDim FFT_reel(largeur - 1, hauteur - 1)
        ReDim FFT_Imag(largeur - 1, hauteur - 1)

        For i = 0 To largeur - 1
            For j = 0 To hauteur - 1
                FFT_reel(i, j) = fftc(i, j).reel
                FFT_Imag(i, j) = fftc(i, j).imag
            Next
        Next

        ReDim FFTordre(largeur - 1, hauteur - 1)
        Dim FFT_Image_Im(,) As Single

        ReDim FFT_Image_Im(largeur - 1, hauteur - 1)

        ' These four loops swap diagonal quadrants so the zero frequency, which sits at (0,0)
        ' after the FFT, lands at (largeur/2, hauteur/2). For an 8 × 8 array, (0,0) moves to
        ' (4,4), (5,6) to (1,2) and (5,1) to (1,5). Each stored value is re² + im².
        For i = 0 To largeur / 2 - 1
            For j = 0 To hauteur / 2 - 1

                FFTordre(i + largeur / 2, j + hauteur / 2) = FFT_reel(i, j) ^ 2 + FFT_Imag(i, j) ^ 2
                FFT_Image_Im(i + largeur / 2, j + hauteur / 2) = FFT_Imag(i, j)

            Next
        Next

        For i = largeur / 2 To largeur - 1
            For j = hauteur / 2 To hauteur - 1

                FFTordre(i - largeur / 2, j - hauteur / 2) = FFT_reel(i, j) ^ 2 + FFT_Imag(i, j) ^ 2
                FFT_Image_Im(i - largeur / 2, j - hauteur / 2) = FFT_Imag(i, j)

            Next
        Next

        For i = largeur / 2 To largeur - 1
            For j = 0 To hauteur / 2 - 1

                FFTordre(i - largeur / 2, j + hauteur / 2) = FFT_reel(i, j) ^ 2 + FFT_Imag(i, j) ^ 2
                FFT_Image_Im(i - largeur / 2, j + hauteur / 2) = FFT_Imag(i, j)

            Next
        Next

        For i = 0 To largeur / 2 - 1
            For j = hauteur / 2 To hauteur - 1

                FFTordre(i + largeur / 2, j - hauteur / 2) = FFT_reel(i, j) ^ 2 + FFT_Imag(i, j) ^ 2
                FFT_Image_Im(i + largeur / 2, j - hauteur / 2) = FFT_Imag(i, j)

            Next
        Next

        ReDim som(largeur / 2 - 1)
        Dim som_Imag() As Single
        ReDim som_Imag(largeur / 2 - 1)
        Dim pas As Integer
        Dim k As Single
        Dim surface As Single

        ' Each radius gets 721 samples. Angles 0 to 360 are divided by 4, covering 0 to 90 degrees
        ' in quarter-degree steps; angles 361 to 720 cover 90.25 to 180 degrees. Every sample uses
        ' first index largeur/2 + circle_rad, and only the second index moves. Example: largeur
        ' 256, radius 10 and angle 360 give second index 128 - 10 = 118.
        For circle_rad = 0 To largeur / 2 - 1

            For angle = 0 To 360
                radians = (angle / 4) * Math.PI / 180
                circlex = largeur / 2 - circle_rad * Math.Sin(radians)
                circley = circle_rad * Math.Cos(radians)
                som(circle_rad) += Math.Abs(FFTordre(circle_rad + largeur / 2, circlex))
                som_Imag(circle_rad) += Math.Abs(FFT_Image_Im(circle_rad + largeur / 2, circlex))
            Next

            ' In this half the second index is |r·sin|, counted from 0 rather than from the
            ' centre. At radius 10 and angle 720 (180 degrees) it is 0.
            For angle = 361 To 720
                radians = (angle / 4) * Math.PI / 180
                circley = Math.Abs(circle_rad * Math.Sin(radians))
                som(circle_rad) += Math.Abs(FFTordre(circle_rad + largeur / 2, circley))
                som_Imag(circle_rad) += Math.Abs(FFT_Image_Im(circle_rad + largeur / 2, circley))
            Next

        Next


        ' Each sum is divided by 2π(i + 1), a circumference using radius i + 1 so that radius 0 is
        ' not divided by zero. Dividing by the largest value then scales the peak to 1. An
        ' all-zero spectrum makes k zero and fills som with NaN.
        For i = 0 To largeur / 2 - 1
            som(i) = som(i) / 2 / Math.PI / (i + 1)
            som_Imag(i) = som_Imag(i) / 2 / Math.PI / (i + 1)
        Next

        k = Maxifromarray1D(som)

        For i = 0 To largeur / 2 - 1
            som(i) = som(i) / k
        Next

        ' faislegraph runs before the rotation below. DoEvents lets the chart paint before the
        ' remaining work starts.
        faislegraph()

        System.Windows.Forms.Application.DoEvents()

        '*************************''*************************''*************************'
        'passage en coordonees carré
        '*************************'*************************'*************************'

        Dim FFT_carre(,) As Single
        ReDim FFT_carre(largeur - 1, hauteur - 1)

        ' Rotates by 90 degrees: FFT_carre(i, j) = FFTordre(j, hauteur - 1 - i). For a 4 × 4
        ' array, FFT_carre(0,0) takes FFTordre(0,3). The index swap needs a square array.
        For i = 0 To largeur - 1
            For j = 0 To hauteur - 1
                FFT_carre(i, j) = FFTordre(j, hauteur - 1 - i)
            Next
        Next

        For i = 0 To largeur - 1
            For j = 0 To hauteur - 1
                FFTordre(i, j) = FFT_carre(i, j)
            Next
        Next


        '********************************************************************************************************************
        'dessine l'image de la FFT magnitude
        '********************************************************************************************************************
        draw_FFT()

    End Sub
    ''' <summary>
    ''' For each whole angle from 0 to 180, sums the spectrum along a line through the centre into
    ''' the local array angl. It first writes zeros into a 9 × 9 block of FFTordre around the
    ''' centre, so a later draw_FFT also shows that block cleared.
    ''' </summary>
    Private Sub calcul_les_angles()

        Dim angl() As Object
        Dim radians As Single
        Dim circlex As Single

        ReDim angl(180)


        ' Indices run from largeur/2 - 4 to largeur/2 + 4 inclusive, which gives 9 per axis.
        For i = largeur / 2 - 4 To largeur / 2 + 4
            For j = hauteur / 2 - 4 To hauteur / 2 + 4
                FFTordre(i, j) = 0
            Next
        Next

        ' For 0 to 90 degrees the second index is centre − r·sin(angle) in both halves of r:
        ' negative r adds |r·sin| and positive r subtracts it. For 91 to 180 degrees it is centre
        ' + r·sin(angle). In both cases the first index walks from 2 to largeur - 2, and the
        ' centre is sampled twice. angl is Object, so each entry starts as Nothing and the first
        ' late-bound addition treats it as 0.
        For angle = 0 To 90

            radians = angle * Math.PI / 180

            For circle_rad = -largeur / 2 + 2 To 0

                circlex = largeur / 2 + Math.Abs(circle_rad * Math.Sin(radians))

                angl(angle) = angl(angle) + Math.Abs(FFTordre(circle_rad + largeur / 2, circlex))

            Next

            For circle_rad = 0 To largeur / 2 - 1 - 1

                circlex = largeur / 2 - Math.Abs(circle_rad * Math.Sin(radians))

                angl(angle) = angl(angle) + Math.Abs(FFTordre(circle_rad + largeur / 2, circlex))

            Next

        Next

        For angle = 91 To 180

            radians = angle * Math.PI / 180

            For circle_rad = -largeur / 2 + 2 To 0

                circlex = largeur / 2 - Math.Abs(circle_rad * Math.Sin(radians))

                angl(angle) = angl(angle) + Math.Abs(FFTordre(circle_rad + largeur / 2, circlex))

            Next

            For circle_rad = 0 To largeur / 2 - 1 - 1

                circlex = largeur / 2 + Math.Abs(circle_rad * Math.Sin(radians))

                angl(angle) = angl(angle) + Math.Abs(FFTordre(circle_rad + largeur / 2, circlex))

            Next

        Next

    End Sub
    ''' <summary>
    ''' Crops the centre of FFTordre to 1/zoom of its width and draws it in PB_FFT. It then paints
    ''' som as rings into FFTinte, crops that the same way and draws it in PB_FFTintegre. It relies
    ''' on som and FFTordre from compute, and on largeur and hauteur still matching them.
    ''' </summary>
    Private Sub draw_FFT()
        Dim k As Integer
        Dim radians As Single
        Dim circlex As Single
        Dim circley As Single

        zoom = Math.Max(CInt(CB_zoom.SelectedItem), 1)

        ' Example: largeur 256 and zoom 4 give ima_loc_zoom 64 and decalage 96, so the crop copies
        ' indices 96 to 160 into a 65 × 65 array. With zoom 1, decalage is 0 and flag = 1 lowers
        ' the upper bound to 255, so the whole 256 × 256 array is copied without running past its
        ' end.
        Dim ima_loc_zoom As Integer = largeur / zoom
        Dim decalage As Integer = ((largeur - ima_loc_zoom) / 2)
        Dim flag As Integer
        If decalage = 0 Then
            flag = 1
        Else
            flag = 0
        End If

        Dim FFTordre_loc(largeur - 2 * decalage - flag, hauteur - 2 * decalage - flag) As Single
        For i = 0 + decalage To largeur - decalage - flag
            For j = 0 + decalage To hauteur - decalage - flag
                FFTordre_loc(i - decalage, j - decalage) = FFTordre(i, j)
            Next
        Next

        Dim mocker As moy_ecartype
        mocker = average2D(FFTordre_loc)

        Dim temp_mini As Single
        Dim temp_maxi As Single

        ' Contrast runs from the mean minus one standard deviation, but not below 0, up to the
        ' mean. Every value above the mean is therefore drawn at the top of the range.
        temp_mini = Math.Max(0, mocker.moy - mocker.ecartype)
        temp_maxi = mocker.moy

        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(FFTordre_loc, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_FFT, PictureBoxSizeMode.CenterImage)

        lbl_power_spectrum.Visible = True

        Dim FFTinte(,) As Single
        ReDim FFTinte(largeur - 1, hauteur - 1)

        '*************************
        'remplissage de l'image
        '*************************

        'calcul de la FFT moyennée en angle
        For circle_rad = 0 To largeur / 2 - 1

            ' Each radius r is drawn as a ring of 361 whole-degree samples, all set to som(r). The
            ' largest radius, largeur/2 - 1, reaches index largeur - 1 at 0 degrees, which is
            ' still inside the array. Pixels no sample hits stay 0.
            For angle = 0 To 360

                radians = angle * Math.PI / 180
                circlex = circle_rad * Math.Sin(radians)
                circley = circle_rad * Math.Cos(radians)

                FFTinte(circley + largeur / 2, circlex + hauteur / 2) = som(circle_rad)

            Next

        Next

        Dim FFT_inte_loc(,) As Single
        ReDim FFT_inte_loc(largeur - 2 * decalage - flag, hauteur - 2 * decalage - flag)

        For i = 0 + decalage To largeur - decalage - flag
            For j = 0 + decalage To hauteur - decalage - flag
                FFT_inte_loc(i - decalage, j - decalage) = FFTinte(i, j)
            Next
        Next

        mocker = average2D(FFT_inte_loc)

        ' The ring image uses half a standard deviation below the mean as its lower limit, a
        ' narrower range than the spectrum image above.
        temp_mini = Math.Max(0, mocker.moy - mocker.ecartype / 2)
        temp_maxi = mocker.moy

        map_BC = New MAP
        map_BC.faitunemap_FFT_internal(FFT_inte_loc, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
        AutosizeImage_EBSDmap(map_BC.limage, PB_FFTintegre, PictureBoxSizeMode.CenterImage)

        lbl_rot_average.Visible = True
        lbl_zoom.Visible = True
        CB_zoom.Visible = True

    End Sub

    ''' <summary>
    ''' Rebuilds Chart1 from som. It clears the series, sets axis titles and formats, fills the X
    ''' and Y arrays, applies the axis limits from TB_X_max and TB_Y_max or their defaults, switches
    ''' log scales and copies the points into DataGridView1. compute calls it, and the log check
    ''' boxes and refresh button call it again, each time with the current largeur and pixel_size.
    ''' </summary>
    Private Sub faislegraph()

        Chart1.Series.Clear()
        Dim Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim temp_distance() As Single
        ReDim temp_distance(largeur / 2 - 1)

        Dim temp_distance_raw() As Single
        ReDim temp_distance_raw(largeur / 2 - 1)

        With Chart1
            Series.Name = "Profile Intensity"
            Series.Color = Drawing.Color.OrangeRed

            .ChartAreas(0).AxisX.TitleForeColor = System.Drawing.Color.GhostWhite

            If CB_X_reciproc.Checked Then
                .ChartAreas(0).AxisX.Title = "Reciprocal Distance (µm" + _minus_sup + _1_sup + ")"
            Else
                .ChartAreas(0).AxisX.Title = "Real Distance (µm)"
            End If

            .ChartAreas(0).AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
            .ChartAreas(0).AxisY.Title = "Intensity"

            .ChartAreas(0).AxisX.LabelStyle.Format = "0.00e0"
            .ChartAreas(0).AxisY.LabelStyle.Format = "0.00e0"

            .ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            .ChartAreas(0).CursorY.IsUserSelectionEnabled = True

            .BackColor = Color.Transparent

            Dim ima_loc_zoom As Integer = largeur / zoom
            Dim decalage As Integer = ((largeur - ima_loc_zoom) / 2)

            If CB_X_reciproc.Checked Then
                ' Entries 0 and 1 get fixed positions of 0.25/largeur and 0.5/largeur, not divided
                ' by pixel_size, so both are positive. From index 2 onward the position is
                ' X/largeur/pixel_size.
                temp_distance(0) = 0.25 / largeur
                temp_distance_raw(0) = som(0)

                temp_distance(1) = 0.5 / largeur
                temp_distance_raw(1) = som(1)

                ' Reciprocal distance is X/largeur/pixel_size. Example: largeur 256,
                ' pixel_size 0.5, X = 2 gives 0.015625 µm⁻¹. A pixel_size of 0 gives Infinity.
                For X = 2 To largeur / 2 - 1
                    temp_distance(X) = X / largeur
                    temp_distance(X) = temp_distance(X) / (pixel_size)
                    temp_distance_raw(X) = som(X)
                Next

                If CB_X_Log.Checked = True Then
                    temp_distance(0) = 0.25 / largeur
                    temp_distance_raw(0) = som(0)

                    temp_distance(1) = 0.5 / largeur
                    temp_distance_raw(1) = som(1)

                    For X = 2 To largeur / 2 - 1
                        temp_distance(X) = X / largeur
                        temp_distance(X) = temp_distance(X) / (pixel_size)
                        temp_distance_raw(X) = som(X)
                    Next
                End If
            End If

            .ChartAreas(0).AxisX.Minimum = 0

            Dim Ymax As Single
            Ymax = CSng(TB_Y_max.Text)
            ' A Y limit of 0 in the text box requests a default: ten times som(2), but at least
            ' 1e-6, written back in 0.00e0 format, or 1 with Y log. Example: som(2) = 0.03 gives
            ' 3.00e-1. The text box keeps that default for later redraws.
            If Ymax = 0 Then
                TB_Y_max.Text = Math.Max(temp_distance_raw(2) * 10, 0.000001).ToString("0.00e0")

                If CB_Ylog.Checked = True Then
                    TB_Y_max.Text = 1
                End If

                Ymax = CSng(TB_Y_max.Text)
            End If

            ' If the chart rejects the value, the maximum falls back to som(0).
            Try
                .ChartAreas(0).AxisY.Maximum = Ymax
            Catch ex As Exception
                .ChartAreas(0).AxisY.Maximum = temp_distance_raw(0)
            End Try

            Dim Xmax As Single
            Xmax = CSng(TB_X_max.Text)
            ' The default X limit is a tenth of 1/(2·pixel_size), or 0.5 with X log. pixel_size
            ' 0.5 gives 0.1 µm⁻¹, written as 1.00e-1.
            If Xmax = 0 Then
                TB_X_max.Text = ((1 / (2 * pixel_size)) / 10).ToString("0.00e0")

                If CB_X_Log.Checked = True Then
                    TB_X_max.Text = 0.5
                End If

                Xmax = CSng(TB_X_max.Text)
            End If

            Try
                .ChartAreas(0).AxisX.Maximum = Xmax
            Catch ex As Exception
                .ChartAreas(0).AxisX.Maximum = (1 / (2 * pixel_size)) / 10
            End Try
            Series.ChartType = DataVisualization.Charting.SeriesChartType.FastLine


            Series.Points.DataBindXY(temp_distance, temp_distance_raw)

            Series.BorderWidth = 2

            .Series.Add(Series)

        End With

        ' Both axes are reset to linear on every redraw. The blocks below turn log scaling back on
        ' only for the checked boxes.
        With Chart1.ChartAreas(0)
            .AxisX.IsLogarithmic = False
            .AxisY.IsLogarithmic = False
        End With

        ' A log axis needs a positive minimum, so the smallest positive profile value becomes the
        ' Y minimum. If no value is positive, the minimum stays Single.MaxValue.
        If CB_Ylog.Checked Then
            Dim temp_ylogmini As Single = Single.MaxValue
            For i = 0 To som.Length - 1
                If (som(i) < temp_ylogmini) And som(i) > 0 Then
                    temp_ylogmini = som(i)
                End If
            Next

            With Chart1.ChartAreas(0).AxisY
                .Minimum = temp_ylogmini
                .IsLogarithmic = True
            End With
        Else
            Chart1.ChartAreas(0).AxisY.Minimum = 0
        End If

        ' The X axis is handled the same way by scanning temp_distance, which has som.Length
        ' entries.
        If CB_X_Log.Checked Then
            Dim temp_Xlogmini As Single = Single.MaxValue
            For i = 0 To som.Length - 1
                If (temp_distance(i) < temp_Xlogmini) And temp_distance(i) > 0 Then
                    temp_Xlogmini = temp_distance(i)
                End If
            Next

            With Chart1.ChartAreas(0).AxisX
                .Minimum = temp_Xlogmini
                .IsLogarithmic = True
            End With
        Else
            Chart1.ChartAreas(0).AxisX.Minimum = 0
        End If

        ' After substitution the tooltip reads "<label> Distance: <X> …". Chart1_GetToolTipText
        ' takes the third space-separated token as the X value, so changing these formats changes
        ' what that handler parses.
        If CB_X_reciproc.Checked Then
            Series.ToolTip = "Reciprocal Distance: #VALX µm" + _minus_sup + _1_sup + vbLf + "Intensity: #VALY"
        Else
            Series.ToolTip = "Real Distance: #VALX µm" + vbLf + "Intensity: #VALY"
        End If

        Chart1.ChartAreas(0).AxisY.TitleForeColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.LineColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.MinorTickMark.LineColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Drawing.Color.GhostWhite

        Chart1.ChartAreas(0).AxisX.TitleForeColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.LineColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.MinorTickMark.LineColor = Drawing.Color.GhostWhite
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Drawing.Color.GhostWhite

        For Each ca In Chart1.ChartAreas
            ca.BackColor = System.Drawing.Color.Transparent
        Next

        Chart1.Visible = True
        lbl_charac_dist.Visible = True
        Panel_graph_option.Visible = True

        ' The table has one row per profile entry, largeur/2 rows in all, with distance and
        ' intensity in 0.00e0 format.
        DataGridView1.RowCount = largeur / 2
        DataGridView1.ColumnCount = 2

        For o = 0 To largeur / 2 - 1
            DataGridView1.Rows(o).Cells(0).Value = temp_distance(o).ToString("0.00e0")
            DataGridView1.Rows(o).Cells(1).Value = temp_distance_raw(o).ToString("0.00e0")
        Next

        DataGridView1.Columns(0).HeaderText = "µm" + _minus_sup + _1_sup
        DataGridView1.Columns(1).HeaderText = "Intensity"

        DataGridView1.Columns(0).Width = 85
        DataGridView1.Columns(1).Width = 85

        DataGridView1.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(255, 34, 46, 54)
        DataGridView1.DefaultCellStyle.ForeColor = Color.DodgerBlue
        DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Visible = True


    End Sub

    Private Function FFT2D(ByVal c(,) As Complex, ByVal nx As Integer, ByVal ny As Integer, ByVal dir As Integer) As Array
        'This computes an in-place complex-to-complex 2D FFT, row by row then column by column
        'dir =  1 gives forward transform
        'dir = -1 gives reverse transform 
        Dim i As Integer
        Dim j As Integer
        ' m is taken from PD2, so compute must have stored the exponent there. nx and ny should
        ' equal 2^m, because FFT processes exactly 2^m points of each buffer.
        Dim m As Long
        '*******************************************************
        'PD2 stuff

        m = PD2

        '*******************************************************
        Dim real1(nx - 1) As Double
        Dim imag1(nx - 1) As Double

        For j = 0 To ny - 1
            For i = 0 To nx - 1
                real1(i) = c(i, j).reel
                imag1(i) = c(i, j).imag
            Next
            FFT(dir, m, real1, imag1)
            For i = 0 To nx - 1
                c(i, j).reel = real1(i)
                c(i, j).imag = imag1(i)
            Next
        Next
        ' The column pass reuses buffers of length nx indexed by j up to ny - 1. This fits the
        ' square arrays that compute sends.
        ReDim real1(nx - 1)
        ReDim imag1(nx - 1)
        For i = 0 To nx - 1
            For j = 0 To ny - 1
                real1(j) = c(i, j).reel
                imag1(j) = c(i, j).imag
            Next
            FFT(dir, m, real1, imag1)
            For j = 0 To ny - 1
                c(i, j).reel = real1(j)
                c(i, j).imag = imag1(j)
            Next
        Next
        FFT2D = c
    End Function
    Private Function FFT(ByVal dir As Integer, ByVal m As Long, ByRef x() As Double, ByRef y() As Double) As Integer

        'This computes an in-place complex-to-complex FFT 
        'x and y are the real and imaginary arrays of 2^m points.
        'dir =  1 gives forward transform
        'dir = -1 gives reverse transform 

        Dim nn, i, i1, j, k, i2, l, l1, l2 As Long
        Dim c1, c2, tx, ty, t1, t2, u1, u2, z As Double

        '  Calculate the number of points
        nn = 1
        ' nn = 2^m; with m = 3, nn = 8.
        For i = 0 To m - 1
            nn = nn * 2
        Next

        '   Do the bit reversal
        i2 = nn >> 1
        j = 0
        ' Bit-reversal permutation in place. j tracks the bit-reversed counterpart of i, and each
        ' pair is swapped once because a swap happens only when i < j. With nn = 8, 1 (001) swaps
        ' with 4 (100) and 3 (011) with 6 (110).
        For i = 0 To nn - 2
            If (i < j) Then
                tx = x(CInt(i))
                ty = y(CInt(i))
                x(CInt(i)) = x(CInt(j))
                y(CInt(i)) = y(CInt(j))
                x(CInt(j)) = tx
                y(CInt(j)) = ty
            End If
            ' Adds one to j in reversed bit order: it clears set bits from the top down, then sets
            ' the first clear one.
            k = i2
            Do While (k <= j)
                j = j - k
                k = k >> 1
            Loop
            j = j + k
        Next

        '  Compute the FFT 
        c1 = -1.0
        ' c1 and c2 hold the cosine and sine of the current stage's twiddle step. They start at π
        ' (cos = -1, sin = 0), so the first stage multiplies only by 1.
        c2 = 0.0
        l2 = 1
        ' Each stage merges blocks of l1 points into blocks of l2 = 2·l1 with butterflies. (u1,
        ' u2) is the running twiddle factor, multiplied by (c1, c2) after each j.
        For l = 0 To m - 1
            l1 = l2
            l2 = l2 << 1
            u1 = 1.0
            u2 = 0.0
            For j = 0 To l1 - 1
                For i = j To nn - 1 Step l2
                    i1 = i + l1
                    t1 = u1 * x(CInt(i1)) - u2 * y(CInt(i1))
                    t2 = u1 * y(CInt(i1)) + u2 * x(CInt(i1))
                    x(CInt(i1)) = x(CInt(i)) - t1
                    y(CInt(i1)) = y(CInt(i)) - t2
                    x(CInt(i)) = x(CInt(i)) + t1
                    y(CInt(i)) = y(CInt(i)) + t2
                Next
                z = u1 * c1 - u2 * c2
                u2 = u1 * c2 + u2 * c1
                u1 = z
            Next
            ' Half-angle recurrences prepare the next stage. c2 uses the old c1, so it must be
            ' computed before c1 changes. After the first stage, c1 = -1 gives c2 = 1, negated to
            ' -1 for the forward transform, and c1 becomes 0: a step of e^(-iπ/2).
            c2 = Math.Sqrt((1.0 - c1) / 2.0)
            If (dir = 1) Then
                c2 = -c2
            End If
            c1 = Math.Sqrt((1.0 + c1) / 2.0)
        Next

        '    Scaling for forward transform 
        If (dir = 1) Then
            ' Only the forward transform divides by nn; the inverse leaves its values unscaled.
            For i = 0 To nn - 1
                x(CInt(i)) = x(CInt(i)) / nn
                y(CInt(i)) = y(CInt(i)) / nn
            Next
        End If

        ' The return value is constant and FFT2D ignores it. The results come back through x and
        ' y, which are passed ByRef.
        Return -1

    End Function

    ''' <summary>
    ''' Lets the user pick one BMP, TIFF or JPEG file and converts it to a single-channel array in
    ''' both image_to_test and image_to_test_ini. It then displays the image, sets up the window
    ''' controls and draws the overlay.
    ''' </summary>
    Private Sub btn_open_Click(sender As Object, e As EventArgs) Handles btn_open.Click

        Dim temp_file As String
        Dim extension As String
        Dim temp_image As Drawing.Bitmap

        Dim temp_mini As Single
        Dim temp_maxi As Single


        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "BMP file, TIF files, JPEG files|*.bmp;*.tif;*.tiff;*.jpg;*.jpeg"

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            file_image_name = Path.GetFullPath(OpenFileDialog1.FileNames(0))
            ' The file is opened as a bitmap and disposed at once; the pixel data are read again
            ' below in a way chosen by format.
            temp_image = DirectCast(Drawing.Image.FromFile(OpenFileDialog1.FileNames(0)), Drawing.Bitmap)
            ' The extension is lower-cased before choosing the reader, so ".TIF" and ".tif" are
            ' treated alike.
            extension = StrConv(IO.Path.GetExtension(OpenFileDialog1.FileNames(0)), VbStrConv.Lowercase)
            temp_image.Dispose()

            Select Case extension

                Case ".bmp"

                    Dim Sortie_BMP As Fichier_BMP = Nothing

                    Sortie_BMP = Img___Read_BMP(file_image_name)

                    largeur_image = Sortie_BMP.X_pixel
                    hauteur_image = Sortie_BMP.Y_pixel
                    largeur = Sortie_BMP.X_pixel
                    hauteur = Sortie_BMP.Y_pixel

                    ReDim image_to_test(largeur - 1, hauteur - 1)
                    ReDim image_to_test_ini(largeur - 1, hauteur - 1)

                    Dim index As Integer
                    For x = 0 To largeur - 1
                        For y = 0 To hauteur - 1

                            ' Index y·largeur + x reads the samples row by row: in a 4-wide image,
                            ' pixel (1, 2) is sample 9.
                            index = (y * largeur + x)
                            image_to_test(x, y) = Sortie_BMP.intens(index)
                            image_to_test_ini(x, y) = Sortie_BMP.intens(index)

                        Next
                    Next

                Case ".tif", ".tiff"

                    Dim temp_map1 As Bitmap = DirectCast(Bitmap.FromFile(file_image_name, True), Bitmap)
                    Dim rect As New Rectangle(0, 0, temp_map1.Width, temp_map1.Height)
                    ' LockBits uses the file's own pixel format, so the copied bytes number stride
                    ' × height, including any row padding.
                    Dim BmpData As System.Drawing.Imaging.BitmapData = temp_map1.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, temp_map1.PixelFormat)
                    Dim pNative As IntPtr = BmpData.Scan0
                    Dim path_vector(BmpData.Stride * temp_map1.Height - 1) As Byte

                    System.Runtime.InteropServices.Marshal.Copy(pNative, path_vector, 0, path_vector.Length)
                    temp_map1.UnlockBits(BmpData)

                    Dim temp_tif_Xbits As Integer
                    ' Bytes per pixel is the integer part of total bytes over width × height. An
                    ' 8-bit image without padding gives 1, and a 16-bit one gives 2.
                    temp_tif_Xbits = Int(path_vector.Length / temp_map1.Width / temp_map1.Height)
                    Dim pattern_temp As Single()

                    pattern_temp = Pattern___Convert_Xbits_to_Sng1D(path_vector, temp_tif_Xbits)

                    largeur_image = temp_map1.Width
                    hauteur_image = temp_map1.Height
                    largeur = temp_map1.Width
                    hauteur = temp_map1.Height
                    temp_map1.Dispose()

                    ReDim image_to_test(largeur - 1, hauteur - 1)
                    ReDim image_to_test_ini(largeur - 1, hauteur - 1)

                    Dim index As Integer
                    For x = 0 To largeur - 1
                        For y = 0 To hauteur - 1

                            index = (y * largeur + x)
                            image_to_test(x, y) = pattern_temp(index)
                            image_to_test_ini(x, y) = pattern_temp(index)

                        Next
                    Next


                Case ".jpg", ".jpeg"

                    Dim temp_map1 As Bitmap = DirectCast(Bitmap.FromFile(file_image_name, True), Bitmap)
                    Dim rect As New Rectangle(0, 0, temp_map1.Width, temp_map1.Height)
                    ' JPEG data is locked as Format24bppRgb whatever the file holds. That layout
                    ' stores each pixel as blue, green, red, so index y·stride + x·3 reads the
                    ' blue byte as the grey value.
                    Dim BmpData As System.Drawing.Imaging.BitmapData = temp_map1.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format24bppRgb)
                    Dim pNative As IntPtr = BmpData.Scan0
                    Dim path_vector(BmpData.Stride * temp_map1.Height - 1) As Byte

                    System.Runtime.InteropServices.Marshal.Copy(pNative, path_vector, 0, path_vector.Length)
                    temp_map1.UnlockBits(BmpData)

                    largeur_image = temp_map1.Width
                    hauteur_image = temp_map1.Height
                    largeur = temp_map1.Width
                    hauteur = temp_map1.Height
                    temp_map1.Dispose()

                    ReDim image_to_test(largeur - 1, hauteur - 1)
                    ReDim image_to_test_ini(largeur - 1, hauteur - 1)

                    Dim index As Integer
                    For x = 0 To largeur - 1
                        For y = 0 To hauteur - 1

                            index = y * BmpData.Stride + x * 3
                            image_to_test(x, y) = path_vector(index)
                            image_to_test_ini(x, y) = path_vector(index)

                        Next
                    Next

                ' Other extensions change nothing, and the display below shows the previous arrays
                ' again.
                Case Else

            End Select

            temp_mini = Minifromarray(image_to_test)
            temp_maxi = Maxifromarray(image_to_test)

            map_BC = New MAP
            map_BC.faitunemap_FFT_internal(image_to_test, "Gray_IMAGE", Drawing.Color.White, temp_mini, temp_maxi, 1, True, 0, 0)
            AutosizeImage_EBSDmap(map_BC.limage, PB_IMAGE, PictureBoxSizeMode.AutoSize)

            init_PD2_area()
            Try
                If flag_draw_zone Then
                    preview_zone_image(False)
                    draw_zone_pd2(PD2)
                Else
                End If

            Catch ex As Exception

            End Try

            ' Narrower than the compute width, so the result controls stay off the form until
            ' Compute is pressed.
            Me.Width = 503

        End If

    End Sub

    ''' <summary>
    ''' Encodes imageToConvert in the given format through a memory stream and returns the bytes.
    ''' Any exception is swallowed, and an empty array is returned instead.
    ''' </summary>
    Private Function ConvertImageToByteArray(imageToConvert As Drawing.Image,
                                          formatOfImage As Drawing.Imaging.ImageFormat) As Byte()
        Dim ImageReady As Byte() = New Byte() {}
        Try
            Using tempMs As New MemoryStream()
                imageToConvert.Save(tempMs, formatOfImage)
                ImageReady = tempMs.ToArray()
            End Using
        Catch ex As Exception
        End Try
        Return ImageReady
    End Function
    Private Sub btn_create_Click(sender As Object, e As EventArgs) Handles btn_create.Click

        ' The Create button uses the random-removal generator, whose removal and inversion follow
        ' the check boxes.
        Createimage_gaussienne_random()

        Me.Width = 503

    End Sub
    ''' <summary>
    ''' Picks the largest power-of-two window that fits the full image, offers sizes from 32 up to
    ''' it in CB_Size with matching zoom factors in CB_zoom, and centres the window. Example: a 300
    ''' × 500 image gives PD2 = 256, an X maximum of 44 and an X start of 22.
    ''' </summary>
    Private Sub init_PD2_area()

        flag_draw_zone = False

        Dim temp_largeur_hauteur_Min As Integer
        Dim r As Integer

        temp_largeur_hauteur_Min = Math.Min(largeur_image, hauteur_image)

        r = 1

        Do While 2 ^ r <= temp_largeur_hauteur_Min

            r = r + 1
            PD2 = PD2 * 2

        Loop
        ' r ends one past the exponent, so 2^(r - 1) is the largest power of two not above the
        ' shorter side. The doubling inside the loop is overwritten here.
        PD2 = 2 ^ (r - 1)

        CB_Size.Items.Clear()
        CB_zoom.Items.Clear()

        CB_zoom.Items.Add("1")
        CB_zoom.Items.Add("2")
        CB_zoom.Items.Add("4")
        CB_zoom.Items.Add("8")
        CB_zoom.Items.Add("16")

        ' Only sizes 32 to 2048 have a case. For any other PD2, CB_Size stays empty and no zoom
        ' entry is selected.
        Select Case PD2

            Case 32
                CB_Size.Items.Add("32 x 32")
                CB_Size.SelectedItem = CB_Size.Items.Item(0)

                CB_zoom.SelectedItem = CB_zoom.Items.Item(2)

            Case 64
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_zoom.Items.Add("32")

                CB_Size.SelectedItem = CB_Size.Items.Item(1)

                CB_zoom.SelectedItem = CB_zoom.Items.Item(2)

            Case 128
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_zoom.Items.Add("32")

                CB_Size.SelectedItem = CB_Size.Items.Item(2)

                CB_zoom.SelectedItem = CB_zoom.Items.Item(2)


            Case 256
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_zoom.Items.Add("32")

                CB_Size.SelectedItem = CB_Size.Items.Item(3)

                CB_zoom.SelectedItem = CB_zoom.Items.Item(2)

            Case 512
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
                CB_zoom.Items.Add("32")
                CB_zoom.Items.Add("64")
                CB_zoom.Items.Add("128")

                CB_Size.SelectedItem = CB_Size.Items.Item(4)

                CB_zoom.SelectedItem = CB_zoom.Items.Item(3)

            Case 1024
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
                CB_Size.Items.Add("1024 x 1024")
                CB_zoom.Items.Add("32")
                CB_zoom.Items.Add("64")
                CB_zoom.Items.Add("128")

                CB_Size.SelectedItem = CB_Size.Items.Item(5)

                CB_zoom.SelectedItem = CB_zoom.Items.Item(3)

            Case 2048
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
                CB_Size.Items.Add("1024 x 1024")
                CB_Size.Items.Add("2048 x 2048")
                CB_zoom.Items.Add("32")
                CB_zoom.Items.Add("64")
                CB_zoom.Items.Add("128")

                CB_Size.SelectedItem = CB_Size.Items.Item(6)

                CB_zoom.SelectedItem = CB_zoom.Items.Item(4)

        End Select

        NUD_X_PD2.Minimum = 0
        NUD_Y_PD2.Minimum = 0
        ' Maximum is set before Value so that the centred start lies inside the allowed range;
        ' NumericUpDown throws when Value falls outside Minimum to Maximum.
        NUD_X_PD2.Maximum = largeur_image - PD2
        NUD_Y_PD2.Maximum = hauteur_image - PD2
        NUD_X_PD2.Value = (largeur_image - PD2) \ 2
        NUD_Y_PD2.Value = (hauteur_image - PD2) \ 2

        ' The guard is raised only after all bounds and selections are in place, so later control
        ' changes redraw the preview.
        flag_draw_zone = True

    End Sub
    Private Sub CB_Size_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Size.SelectedIndexChanged

        NUD_X_PD2.Enabled = True
        NUD_Y_PD2.Enabled = True

        Try
            ' Maps the chosen label to PD2, then recentres the window with bounds recomputed for
            ' that size.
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

            NUD_X_PD2.Minimum = 0
            NUD_Y_PD2.Minimum = 0
            ' These bounds come from the full image size. Any exception here is
            ' swallowed.
            NUD_X_PD2.Maximum = largeur_image - PD2
            NUD_Y_PD2.Maximum = hauteur_image - PD2
            NUD_X_PD2.Value = (largeur_image - PD2) \ 2
            NUD_Y_PD2.Value = (hauteur_image - PD2) \ 2

            If flag_draw_zone Then
                preview_zone_image(False)
                draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NUD_Y_PD2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Y_PD2.ValueChanged

        ' Moving the window cuts image_to_test again and redraws the overlay. Any exception is
        ' ignored.
        Try
            If flag_draw_zone Then
                preview_zone_image(False)
                draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NUD_X_PD2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_X_PD2.ValueChanged

        Try
            ' Same redraw as for the Y position.
            If flag_draw_zone Then
                preview_zone_image(False)
                draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Copies a PD2 × PD2 window from image_to_test_ini, starting at NUD_X_PD2 and NUD_Y_PD2, into
    ''' a fresh image_to_test, taking absolute values when CB_absolute_value is checked. It also
    ''' sets largeur and hauteur to PD2. PD2 is reread from CB_Size first, which replaces the
    ''' exponent that compute stored. Example: a 300-wide image with PD2 256 and X 22 copies columns
    ''' 22 to 277.
    ''' </summary>
    Private Sub preview_zone_image(ByRef fullsize As Boolean)

        Dim EBSB_local(,) As Single

        Dim x_local_deb As Integer
        Dim y_local_deb As Integer
        Dim x_local_end As Integer
        Dim y_local_end As Integer
        Dim x_local_temp As Integer
        Dim y_local_temp As Integer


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


            ' A full-size copy of image_to_test_ini is made first, and the window is read from
            ' that copy.
            ReDim EBSB_local(largeur_image - 1, hauteur_image - 1)

            For y1 = 0 To hauteur_image - 1
                For x1 = 0 To largeur_image - 1

                    EBSB_local(x1, y1) = image_to_test_ini(x1, y1)

                Next
            Next

            x_local_deb = System.Convert.ToInt32(NUD_X_PD2.Value)
            y_local_deb = System.Convert.ToInt32(NUD_Y_PD2.Value)
            x_local_end = System.Convert.ToInt32(NUD_X_PD2.Value + largeur)
            y_local_end = System.Convert.ToInt32(NUD_Y_PD2.Value + hauteur)

            x_local_temp = -1
            y_local_temp = -1

            ' The window position is bounded by the NUD maxima of full size minus PD2, which keeps
            ' p2 and y2 inside the source.
            For p2 = x_local_deb To x_local_end - 1
                x_local_temp += 1
                y_local_temp = -1
                For y2 = y_local_deb To y_local_end - 1
                    y_local_temp += 1

                    Dim big_index As Single
                    Dim little_index As Single
                    big_index = largeur_image

                    If CB_absolute_value.Checked Then
                        image_to_test(x_local_temp, y_local_temp) = Math.Abs(EBSB_local(p2, y2))
                    Else
                        image_to_test(x_local_temp, y_local_temp) = EBSB_local(p2, y2)
                    End If

                Next
            Next

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Draws the window outline, shading and label straight onto PB_IMAGE through CreateGraphics,
    ''' so the control does not keep these marks. Refresh first repaints the plain image, which
    ''' erases the previous overlay.
    ''' </summary>
    Private Sub draw_zone_pd2(ByVal pd2 As Integer)

        Try

            Dim temp_ind As Single
            Dim rect As Rectangle
            Dim alpha_loc As Integer

            PB_IMAGE.Refresh()

            ' temp_ind converts image pixels to displayed pixels; an image shown at its own size
            ' gives 1.
            temp_ind = PB_IMAGE.Image.Width / largeur_image

            Dim g As Graphics
            g = PB_IMAGE.CreateGraphics()

            'dessin d'un rectangle vert

            rect.X = NUD_X_PD2.Value * temp_ind
            rect.Y = NUD_Y_PD2.Value * temp_ind
            rect.Width = pd2 * temp_ind
            rect.Height = rect.Width
            Dim rectPen As New Pen(Brushes.GreenYellow, 3)
            g.DrawRectangle(rectPen, rect)

            alpha_loc = 196
            Dim shadeBrush As New SolidBrush(Drawing.Color.FromArgb(alpha_loc, 38, 46, 54))

            'elimination des zones

            Dim rectA As Rectangle

            ' Four shaded bands cover everything outside the window: full-width strips above and
            ' below it, and strips to its left and right at its own height.
            rectA.X = 0
            rectA.Y = 0
            rectA.Width = largeur_image * temp_ind
            rectA.Height = NUD_Y_PD2.Value * temp_ind
            g.FillRectangle(shadeBrush, rectA)

            Dim rectB As Rectangle

            rectB.X = 0
            rectB.Y = NUD_Y_PD2.Value * temp_ind + rect.Height
            rectB.Width = largeur_image * temp_ind
            rectB.Height = (hauteur_image - NUD_Y_PD2.Value) * temp_ind - rect.Height + 1
            g.FillRectangle(shadeBrush, rectB)

            Dim rectC As Rectangle

            rectC.X = 0
            rectC.Y = NUD_Y_PD2.Value * temp_ind
            rectC.Width = NUD_X_PD2.Value * temp_ind
            rectC.Height = rect.Height
            g.FillRectangle(shadeBrush, rectC)

            Dim rectD As Rectangle

            rectD.X = NUD_X_PD2.Value * temp_ind + rect.Width
            rectD.Y = NUD_Y_PD2.Value * temp_ind
            rectD.Width = (largeur_image - NUD_X_PD2.Value) * temp_ind - rect.Width
            rectD.Height = rect.Height
            g.FillRectangle(shadeBrush, rectD)



            Dim screen_loc_pd2x As Integer
            Dim screen_loc_pd2y As Integer

            screen_loc_pd2x = rect.X
            screen_loc_pd2y = rect.Y

            Dim crossPen As New Pen(Brushes.DodgerBlue, 3)
            ' The blue cross marks the window's top-left corner, and the label is placed beside
            ' it.
            g.DrawLine(crossPen, New Point(screen_loc_pd2x - 10, screen_loc_pd2y), New Point(screen_loc_pd2x + 10, screen_loc_pd2y))
            g.DrawLine(crossPen, New Point(screen_loc_pd2x, screen_loc_pd2y - 10), New Point(screen_loc_pd2x, screen_loc_pd2y + 10))

            Dim drawFont As System.Drawing.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            Dim drawBrush As New System.Drawing.SolidBrush(Color.GreenYellow)
            g.DrawString(" Selected Area", drawFont, drawBrush, New System.Drawing.Point(screen_loc_pd2x + 10, screen_loc_pd2y - 20))
            drawBrush.Dispose()
            drawFont.Dispose()
            crossPen.Dispose()
            shadeBrush.Dispose()
            rectPen.Dispose()
            g.Dispose()


        Catch ex As Exception

        End Try

    End Sub


    Private Sub CB_absolute_value_CheckedChanged(sender As Object, e As EventArgs) Handles CB_absolute_value.CheckedChanged

        ' Re-runs init_PD2_area, which resets the window to the largest size and centres it, then
        ' cuts the window again with or without absolute values.
        init_current_map()
        init_PD2_area()
        Try
            If flag_draw_zone Then
                preview_zone_image(False)
                draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CB_zoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_zoom.SelectedIndexChanged

        ' Spectrum images are redrawn only after compute has filled FFTordre. Refilling CB_zoom in
        ' init_PD2_area also triggers this handler.
        Try
            If FFTordre IsNot Nothing Then
                draw_FFT()
            Else
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' Marks the clicked link as visited and opens its target with the system's default
        ' handler.
        LinkLabel2.Links.Item(LinkLabel2.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start("http://www.fft-papers.example/papers/FC2008.pdf")
    End Sub



    Private Sub CB_Ylog_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Ylog.CheckedChanged
        Try
            ' Rebuilds the chart so the Y log setting takes effect; errors are ignored.
            faislegraph()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btn_actualise_graph_Click(sender As Object, e As EventArgs) Handles btn_actualise_graph.Click
        Try
            faislegraph()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves PB_FFT's image redrawn into a largeur × hauteur bitmap, so a zoomed crop is stretched
    ''' to the full analysed size. The destination rectangle is one pixel wider and taller than the
    ''' bitmap.
    ''' </summary>
    Private Sub SaveAsImagepngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImagepngToolStripMenuItem.Click

        SaveFileDialog_internal.Filter = "PNG|*.png"
        SaveFileDialog_internal.FileName = "FFT_power_spectrum"

        Dim temp_image As Bitmap
        Dim temp_image_enlarge As Bitmap
        Dim x
        If SaveFileDialog_internal.ShowDialog = DialogResult.OK Then

            If Not SaveFileDialog_internal.FileName = String.Empty Then
            Else
                ' An empty file name ends the handler without saving.
                Exit Sub
            End If

            temp_image = DirectCast(PB_FFT.Image, System.Drawing.Bitmap)
            temp_image_enlarge = New Bitmap(largeur, hauteur)

            Using g As Graphics = Graphics.FromImage(temp_image_enlarge)

                g.DrawImage(temp_image, 0, 0, temp_image_enlarge.Width + 1, temp_image_enlarge.Height + 1)
            End Using
            temp_image_enlarge.Save(SaveFileDialog_internal.FileName, Imaging.ImageFormat.Png)

        End If


    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        SaveFileDialog_internal.Filter = "PNG|*.png"
        SaveFileDialog_internal.FileName = "Analyzed_Area"

        Dim temp_image As Bitmap
        Dim temp_image_enlarge As Bitmap
        Dim x
        If SaveFileDialog_internal.ShowDialog = DialogResult.OK Then

            If Not SaveFileDialog_internal.FileName = String.Empty Then
            Else
                Exit Sub
            End If

            ' The saved pixels come from PB_image_zone, scaled to largeur × hauteur.
            temp_image = DirectCast(PB_image_zone.Image, System.Drawing.Bitmap)
            temp_image_enlarge = New Bitmap(largeur, hauteur)

            Using g As Graphics = Graphics.FromImage(temp_image_enlarge)

                g.DrawImage(temp_image, 0, 0, temp_image_enlarge.Width + 1, temp_image_enlarge.Height + 1)
            End Using
            temp_image_enlarge.Save(SaveFileDialog_internal.FileName, Imaging.ImageFormat.Png)

        End If


    End Sub

    ''' <summary>
    ''' Saves the rotationally averaged image from PB_FFTintegre, stretched to largeur × hauteur in
    ''' the same way as the power spectrum.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        SaveFileDialog_internal.Filter = "PNG|*.png"
        SaveFileDialog_internal.FileName = "Rotationally_Averaged_FFT_Power_Spectrum"

        Dim temp_image As Bitmap
        Dim temp_image_enlarge As Bitmap
        Dim x
        If SaveFileDialog_internal.ShowDialog = DialogResult.OK Then

            If Not SaveFileDialog_internal.FileName = String.Empty Then
            Else
                Exit Sub
            End If

            temp_image = DirectCast(PB_FFTintegre.Image, System.Drawing.Bitmap)
            temp_image_enlarge = New Bitmap(largeur, hauteur)

            Using g As Graphics = Graphics.FromImage(temp_image_enlarge)

                g.DrawImage(temp_image, 0, 0, temp_image_enlarge.Width + 1, temp_image_enlarge.Height + 1)
            End Using
            temp_image_enlarge.Save(SaveFileDialog_internal.FileName, Imaging.ImageFormat.Png)

        End If


    End Sub

    ''' <summary>
    ''' Turns the hovered X value into a characteristic distance of 1/X, rounded to three decimals.
    ''' The third space-separated token of the tooltip is the X value; for example, 0.015625 µm⁻¹
    ''' gives 64 µm.
    ''' </summary>
    Private Sub Chart1_GetToolTipText(sender As Object, e As DataVisualization.Charting.ToolTipEventArgs) Handles Chart1.GetToolTipText

        Dim temp_tooltip() As String
        Dim temp_data As String

        temp_tooltip = e.Text.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries)

        If temp_tooltip.Length >= 2 Then
            temp_data = temp_tooltip(2)
            lbl_charac_dist.Text = " Characteristic Distance = " & Math.Round(1 / CSng(temp_data), 3).ToString & " µm"
            lbl_charac_dist.Visible = True
        Else
        End If

    End Sub

    Private Sub CB_X_Log_CheckedChanged(sender As Object, e As EventArgs) Handles CB_X_Log.CheckedChanged

        Try
            faislegraph()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Speaks a fixed prompt on the default audio device in a male senior voice at volume 100.
    ''' Speak blocks until the prompt has finished, and the loop over installed voices has an empty
    ''' body.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)

        Dim synth As New Speech.Synthesis.SpeechSynthesizer

        With synth

            .SetOutputToDefaultAudioDevice()

            Dim prompt As New Speech.Synthesis.PromptBuilder

            With prompt

                .StartVoice(Speech.Synthesis.VoiceGender.Male, Speech.Synthesis.VoiceAge.Senior)
                .AppendText("Allez Metz... Allez Allez... !" &
                            " Allez Metz... Allez Allez... !")

                .EndVoice()

            End With

            .Volume = 100

            .Speak(prompt)

        End With

        For Each voice In synth.GetInstalledVoices()
        Next voice

    End Sub

End Class

' Renders a grid of values, stored row by row in a flat array, into a 32-bit bitmap that is iscale
' times larger in each direction. Before rendering, the values can be smoothed a chosen number of
' times with a weighted 3 by 3 neighbour average. The routine copies the values into
' lesdonneesdelamap and a working array, smooths the working array, picks a colour scale from
' quellecolorbar, then colours each output pixel through Map_colorbar or the cluster colour table.
' Results come back through class fields rather than a return value: limage holds the bitmap,
' lescouleurdelamap each map point's colour and lesdonneesdelamap its smoothed value, and the
' scale fields keep the last scale used.
Imports Accord.Imaging
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Statistics.Distributions
Imports Accord.Statistics.Distributions.Univariate

Imports Accord.Statistics.Models.Regression.Linear
Imports System.Runtime.InteropServices
Partial Public Class MAP


    ''' <summary>
    ''' array and arrayqual hold nb_pix_X * nb_pix_Y values in row-major order, so index = y *
    ''' nb_pix_X + x. ValMin, ValMax and numero_carte are passed ByRef but are only read here.
    ''' ValMin and ValMax fix the colour range; they are not taken from the data.
    ''' </summary>
    Sub plot_map_raman_pca(array() As Single, arrayqual() As Single, nb_pix_X As Integer, nb_pix_Y As Integer, iscale As Integer, smooth As Integer, suffix As String, evol As String, quellecolorbar As String, typecolorbar As String, ByRef ValMin As Single, ByRef ValMax As Single, ByRef numero_carte As Integer, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional n_step As Integer = 0)

        colorbartype = typecolorbar

        legendetype = evol

        leMin = ValMin
        leMax = ValMax

        ' These bounds come from the raw input before smoothing, while colouring below uses leMin
        ' and leMax from the caller.
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)


        ' ReDim without Preserve clears both per-point tables on every call. They are indexed (x,
        ' y), with one cell per map point rather than per output pixel.
        ReDim lescouleurdelamap(nb_pix_X - 1, nb_pix_Y - 1)
        ReDim lesdonneesdelamap(nb_pix_X - 1, nb_pix_Y - 1)

        Dim lemap(nb_pix_X, nb_pix_Y) As Single
        Dim i As Integer

        Dim xmax As Integer
        Dim ymax As Integer

        xmax = nb_pix_X * iscale
        ymax = nb_pix_Y * iscale
        Dim rec As New System.Drawing.Rectangle(0, 0, xmax, ymax)

        Dim bmp As New System.Drawing.Bitmap(xmax, ymax, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim data As System.Drawing.Imaging.BitmapData = bmp.LockBits(rec, System.Drawing.Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)

        'Get the address of the first line.
        Dim ptr As IntPtr = data.Scan0

        'Declare an array to hold the bytes of the bitmap. 
        ' bytes :  4 * xmax * ymax
        Dim DataBuffer((data.Stride * bmp.Height) - 1) As Byte
        ' The buffer is filled from the locked bits and then fully rewritten by the render loop.
        ' At 32 bits per pixel the stride is 4 * xmax, so the buffer holds exactly 4 * xmax * ymax
        ' bytes, one group of four per output pixel.
        Marshal.Copy(ptr, DataBuffer, 0, DataBuffer.Length)

        Dim tile As System.Drawing.Color

        Dim ii As Integer
        Dim yy As Integer
        Dim xx As Integer
        Dim coeff As Integer = -4
        Dim smo As Integer = 2

        Dim Mat_smooth(2, 2) As Single

        ' A value of 0 or less disables smoothing. So does a value at least as large as the
        ' smaller grid dimension, through the test further down.
        smo = smooth
        Dim indice2 As Integer

        Dim anni As Single
        Dim amoi As Single
        Dim amni As Single
        Dim ammi As Single
        Dim apoi As Single
        Dim appi As Single
        Dim apni As Single
        Dim ampi As Single
        Dim apmi As Single


        Dim ind1 As Integer
        Dim ind2 As Integer
        Dim ind3 As Integer
        Dim ind4 As Integer
        Dim ind5 As Integer
        Dim ind6 As Integer
        Dim ind7 As Integer
        Dim ind8 As Integer

        Dim arrayraman(nb_pix_X * nb_pix_Y - 1) As Single

        Dim somme As Single
        Dim description As String

        ' Int of the floating division floors the row, so with nb_pix_X = 5 and indice2 = 7 the
        ' point is at yy = 1, xx = 2. Without smoothing, arrayraman remains this plain copy and is
        ' what gets coloured.
        For indice2 = 0 To nb_pix_X * nb_pix_Y - 1


            yy = Int(indice2 / nb_pix_X)
            xx = indice2 Mod nb_pix_X

            arrayraman(indice2) = 0
            lesdonneesdelamap(xx, yy) = array(indice2)
            arrayraman(indice2) = array(indice2)


        Next

        ' The smoothing passes do not advance the progress bar. Only the pixel loop calls
        ' active_PGB.
        If PGB Then
            debut_PGB("Plotting map " & suffix, i_step, n_step)
        End If

        ' The kernel weights the centre by 4, each side neighbour by 1 and each diagonal by 0.5.
        ' Every sum is divided by the total weight of the neighbours actually present: 10 inside
        ' the grid, 8 on an edge and 6.5 in a corner.
        anni = 0.5
        amoi = 1
        amni = 0.5
        ammi = 1
        apoi = 4
        appi = 1
        apni = 0.5
        ampi = 1
        apmi = 0.5

        If smo > 0 And smo < Math.Min(nb_pix_X, nb_pix_Y) Then
            For i = 1 To smo
                ' The loop runs over output pixels, not map points. ii is the output row and jj
                ' the output column.
                For ipix As Integer = 0 To ymax * xmax - 1

                    ii = Int(ipix / xmax)
                    Dim jj As Integer = ipix Mod xmax
                    ' Only the top-left pixel of each iscale by iscale block passes, so every map
                    ' point is smoothed once per pass. With iscale = 1 nothing is skipped.
                    If ii Mod iscale <> 0 Or jj Mod iscale <> 0 Then Continue For
                    yy = Int(ii / iscale)
                    xx = Int(jj / iscale)
                    indice2 = yy * nb_pix_X + xx

                    ' With y growing downward, ind1 is above, ind2 below, ind3 left, ind4 right,
                    ' ind5 above-right, ind6 above-left, ind7 below-right and ind8 below-left. For
                    ' nb_pix_X = 5 and indice2 = 7 these are 2, 12, 6, 8, 3, 1, 13 and 11. On the
                    ' border some of these indices fall outside the array or wrap to another row,
                    ' so each branch reads only the neighbours valid for its position.
                    ind1 = indice2 - nb_pix_X
                    ind2 = indice2 + nb_pix_X
                    ind3 = indice2 - 1
                    ind4 = indice2 + 1

                    ind5 = indice2 - nb_pix_X + 1
                    ind6 = indice2 - nb_pix_X - 1
                    ind7 = indice2 + nb_pix_X + 1
                    ind8 = indice2 + nb_pix_X - 1
                    ' The first pass reads the untouched input array, so its result does not
                    ' depend on visiting order.
                    If i = 1 Then

                        ' The corner at xx = 0, yy = 0 has only right, below and below-right
                        ' neighbours. For a centre of 10, neighbours of 2 each and weights 4 + 1 +
                        ' 1 + 0.5, the result is 46 / 6.5 ≈ 7.08.
                        If xx = 0 And yy = 0 Then
                            ' bord superieur droit
                            arrayraman(indice2) = array(indice2) * apoi + array(ind4) * appi + array(ind2) * ampi + array(ind7) * apmi

                            somme = apoi + appi + ampi + apmi

                        ElseIf xx = nb_pix_X - 1 And yy = 0 Then
                            ' bord superieur gauche
                            arrayraman(indice2) = array(ind3) * ammi + array(indice2) * apoi + array(ind8) * apni + array(ind2) * ampi

                            somme = ammi + apoi + apni + ampi

                        ElseIf xx = 0 And yy = nb_pix_Y - 1 Then
                            'bord inferieur droit
                            arrayraman(indice2) = array(ind1) * amoi + array(ind5) * amni + array(indice2) * apoi + array(ind4) * appi

                            somme = amoi + amni + apoi + appi

                        ElseIf xx = nb_pix_X - 1 And yy = nb_pix_Y - 1 Then
                            'bord inf gauche
                            arrayraman(indice2) = array(ind6) * anni + array(ind1) * amoi + array(ind3) * ammi + array(indice2) * apoi

                            somme = anni + amoi + ammi + apoi
                        Else
                            ' Corners were already handled above, so this branch covers the top
                            ' and bottom rows without their ends.
                            If yy = 0 Then
                                ' bord superieur 
                                arrayraman(indice2) = array(ind3) * ammi + array(indice2) * apoi + array(ind4) * appi + array(ind8) * apni + array(ind2) * ampi + array(ind7) * apmi

                                somme = ammi + apoi + appi + apni + ampi + apmi

                            ElseIf yy = nb_pix_Y - 1 Then
                                ' bord inferieur 
                                arrayraman(indice2) = array(ind6) * anni + array(ind1) * amoi + array(ind5) * amni + array(ind3) * ammi + array(indice2) * apoi + array(ind4) * appi

                                somme = anni + amoi + amni + ammi + apoi + appi


                            Else
                                ' What remains here is the left and right columns of interior
                                ' rows, plus the interior itself.
                                If xx = nb_pix_X - 1 Then
                                    ' bord gauche
                                    arrayraman(indice2) = array(ind6) * anni + array(ind1) * amoi + array(ind3) * ammi + array(indice2) * apoi + array(ind8) * apni + array(ind2) * ampi

                                    somme = anni + amoi + ammi + apoi + apni + ampi

                                ElseIf xx = 0 Then
                                    ' bord droit
                                    arrayraman(indice2) = array(ind1) * amoi + array(ind5) * amni + array(indice2) * apoi + array(ind4) * appi + array(ind2) * ampi + array(ind7) * apmi

                                    somme = amoi + amni + apoi + appi + ampi + apmi


                                Else
                                    ' Worked interior case: a centre of 10 with side neighbours of
                                    ' 2 and diagonals of 0 gives (40 + 8) / 10 = 4.8.
                                    arrayraman(indice2) = array(ind6) * anni + array(ind1) * amoi + array(ind5) * amni + array(ind3) * ammi + array(indice2) * apoi + array(ind4) * appi + array(ind8) * apni + array(ind2) * ampi + array(ind7) * apmi

                                    somme = anni + amoi + amni + ammi + apoi + appi + apni + ampi + apmi


                                End If

                            End If

                            ' Only corners leave the first pass through the divide further down.
                            ' Every other point is divided and copied into lesdonneesdelamap here,
                            ' and Continue For skips the divide and copy further down.
                            arrayraman(indice2) = arrayraman(indice2) / somme
                            lesdonneesdelamap(xx, yy) = arrayraman(indice2)

                            anni = 0.5
                            amoi = 1
                            amni = 0.5
                            ammi = 1
                            apoi = 4
                            appi = 1
                            apni = 0.5
                            ampi = 1
                            apmi = 0.5
                            ' Continue For here also skips the second recomputation of xx and yy
                            ' further down.
                            Continue For
                        End If

                    Else


                        ' From the second pass on, arrayraman is read and written in place.
                        ' Neighbours already visited in this pass contribute their new values.
                        ' Each map point is recomputed once per pass, at the first output pixel
                        ' of its iscale by iscale block.
                        If xx = 0 And yy = 0 Then
                            ' bord superieur droit
                            arrayraman(indice2) = arrayraman(indice2) * apoi + arrayraman(ind4) * appi + arrayraman(ind2) * ampi + arrayraman(ind7) * apmi

                            somme = apoi + appi + ampi + apmi

                        ElseIf xx = nb_pix_X - 1 And yy = 0 Then
                            ' bord superieur gauche
                            arrayraman(indice2) = arrayraman(ind3) * ammi + arrayraman(indice2) * apoi + arrayraman(ind8) * apni + arrayraman(ind2) * ampi

                            somme = ammi + apoi + apni + ampi

                        ElseIf xx = 0 And yy = nb_pix_Y - 1 Then
                            'bord inferieur droit
                            arrayraman(indice2) = arrayraman(ind1) * amoi + arrayraman(ind5) * amni + arrayraman(indice2) * apoi + arrayraman(ind4) * appi

                            somme = amoi + amni + apoi + appi

                        ElseIf xx = nb_pix_X - 1 And yy = nb_pix_Y - 1 Then
                            'bord inf gauche
                            arrayraman(indice2) = arrayraman(ind6) * anni + arrayraman(ind1) * amoi + arrayraman(ind3) * ammi + arrayraman(indice2) * apoi

                            somme = anni + amoi + ammi + apoi
                        Else
                            If yy = 0 Then
                                ' bord superieur 
                                arrayraman(indice2) = arrayraman(ind3) * ammi + arrayraman(indice2) * apoi + arrayraman(ind4) * appi + arrayraman(ind8) * apni + arrayraman(ind2) * ampi + arrayraman(ind7) * apmi

                                somme = ammi + apoi + appi + apni + ampi + apmi

                            ElseIf yy = nb_pix_Y - 1 Then
                                ' bord inferieur 
                                arrayraman(indice2) = arrayraman(ind6) * anni + arrayraman(ind1) * amoi + arrayraman(ind5) * amni + arrayraman(ind3) * ammi + arrayraman(indice2) * apoi + arrayraman(ind4) * appi

                                somme = anni + amoi + amni + ammi + apoi + appi


                            Else
                                If xx = nb_pix_X - 1 Then
                                    ' bord gauche
                                    arrayraman(indice2) = arrayraman(ind6) * anni + arrayraman(ind1) * amoi + arrayraman(ind3) * ammi + arrayraman(indice2) * apoi + arrayraman(ind8) * apni + arrayraman(ind2) * ampi

                                    somme = anni + amoi + ammi + apoi + apni + ampi

                                ElseIf xx = 0 Then
                                    ' bord droit
                                    arrayraman(indice2) = arrayraman(ind1) * amoi + arrayraman(ind5) * amni + arrayraman(indice2) * apoi + arrayraman(ind4) * appi + arrayraman(ind2) * ampi + arrayraman(ind7) * apmi

                                    somme = amoi + amni + apoi + appi + ampi + apmi


                                Else
                                    arrayraman(indice2) = arrayraman(ind6) * anni + arrayraman(ind1) * amoi + arrayraman(ind5) * amni + arrayraman(ind3) * ammi + arrayraman(indice2) * apoi + arrayraman(ind4) * appi + arrayraman(ind8) * apni + arrayraman(ind2) * ampi + arrayraman(ind7) * apmi

                                    somme = anni + amoi + amni + ammi + apoi + appi + apni + ampi + apmi


                                End If

                            End If

                        End If

                    End If

                    ' In the first pass only the four corners reach this division. In later passes
                    ' every point does. somme is always set in the same iteration before this
                    ' line, so it is never left over from another point.
                    arrayraman(indice2) = arrayraman(indice2) / somme


                    ' This recovers the same xx and yy that were derived from the output pixel,
                    ' because indice2 was built from them.
                    yy = Int(indice2 / nb_pix_X)
                    xx = indice2 Mod nb_pix_X

                    ' After the last pass, lesdonneesdelamap holds the fully smoothed values that
                    ' are coloured below.
                    lesdonneesdelamap(xx, yy) = arrayraman(indice2)
                    anni = 0.5
                    amoi = 1
                    amni = 0.5
                    ammi = 1
                    apoi = 4
                    appi = 1
                    apni = 0.5
                    ampi = 1
                    apmi = 0.5

                Next

            Next
        End If

        Minifromarray1D(arrayraman)

        description = ""
        ' Each case sets scale_couleurs and scale_intervals, which Map_colorbar reads. A
        ' quellecolorbar value not listed here leaves the scale from any earlier call in place.
        Select Case quellecolorbar

            Case "Max_each_profile"
                Dim print_tmpart As une_colorbar
                print_tmpart = colorbar_Max_each_profile

                If leMin < 0 Or evol = "logposneg" Then

                    ' The same stored colorbar settings are expanded with the arguments 300 and
                    ' 100, once for the colours and once for the interval bounds. Whether leMin is
                    ' negative or evol is "logposneg" does not change the call made. description
                    ' takes the progression type, for use when evol is empty.
                    scale_couleurs = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).couleurs
                    scale_intervals = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).intervals
                    progression_type = print_tmpart.progression_type
                    description = print_tmpart.progression_type

                Else

                    scale_couleurs = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).couleurs
                    scale_intervals = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).intervals
                    progression_type = print_tmpart.progression_type
                    description = print_tmpart.progression_type

                End If

            Case "Max_Single_Peak"
                Dim print_tmpart As une_colorbar
                print_tmpart = colorbar_Max_Single_Peak

                If leMin < 0 Or evol = "logposneg" Then

                    scale_couleurs = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).couleurs
                    scale_intervals = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).intervals
                    progression_type = print_tmpart.progression_type
                    description = print_tmpart.progression_type


                Else


                    scale_couleurs = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).couleurs
                    scale_intervals = Get_Colorbars_Structure(300, 100, print_tmpart.name, print_tmpart.Reverse, print_tmpart.custom_color1, print_tmpart.custom_color2, print_tmpart.mono_color, print_tmpart.progression_type).intervals
                    progression_type = print_tmpart.progression_type
                    description = print_tmpart.progression_type


                End If

            Case "One_Color"

                ' A two-stop scale runs from opaque black at 0 to the colour of the current fitted
                ' peak from lo_RAMA at 1.
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)


                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                scale_couleurs(1) = lo_RAMA.Fit_Color(lo_RAMA.Fit_Pic_Courant)

                scale_intervals(0) = 0
                scale_intervals(1) = 1

            Case "Cluster"
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)


                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                ' numero_carte picks a single cluster colour for the whole map, so it must be a
                ' valid index of labels_clusters_couleurs.
                scale_couleurs(1) = labels_clusters_couleurs(numero_carte)

                scale_intervals(0) = 0
                scale_intervals(1) = 1


            Case "Clusters"
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)


                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                scale_couleurs(1) = labels_clusters_couleurs(numero_carte)

                scale_intervals(0) = 0
                scale_intervals(1) = 1


        End Select

        ' Only the two Max cases set description, so for the other scales evol stays empty.
        ' legendetype keeps the value evol had on entry.
        If evol = "" Then
            evol = description

        End If
        coeff = -4
        ' The output pixel is mapped back to its map point by integer division. With iscale = 3
        ' and xmax = 15, ipix = 47 gives row 3, column 2, map point (0, 1), indice2 = 5 and byte
        ' offset 188.
        For ipix As Integer = 0 To ymax * xmax - 1


            If PGB Then

                active_PGB(ipix, ymax * xmax, i_step, n_step)

            End If

            ii = Int(ipix / xmax)
            Dim jj As Integer = ipix Mod xmax
            yy = Int(ii / iscale)
            xx = Int(jj / iscale)
            indice2 = yy * nb_pix_X + xx


            ' Starting from -4 and adding 4 per pixel makes coeff = 4 * ipix. This matches the
            ' byte layout only because pixels are visited row by row with no padding between rows.
            coeff = coeff + 4
            ' For "Clusters", every output pixel replaces the scale chosen in the Select Case with
            ' black to the colour of cluster array(indice2), and the public fields keep the one
            ' from the last pixel.
            If quellecolorbar = "Clusters" Then
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)

                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                ' A Single used as an index is rounded to Integer, so every value in array must
                ' round to a valid index of labels_clusters_couleurs.
                scale_couleurs(1) = labels_clusters_couleurs(array(indice2))

                scale_intervals(0) = 0
                scale_intervals(1) = 1
            End If
            If quellecolorbar = "Clusters" Then
                ' When either checkbox on the Raman_PCA form is ticked, the arrayqual value is
                ' mapped onto the black-to-cluster scale between leMin and leMax. Otherwise the
                ' pixel takes the raw cluster colour. In the Clusters case arrayqual is the only
                ' source of shading.
                If Raman_PCA.CB_map_quality.Checked Or Raman_PCA.CB_map_contrib.Checked Then
                    tile = Map_colorbar(leMin, leMax, arrayqual(indice2), scale_couleurs, scale_intervals, evol)

                Else
                    tile = labels_clusters_couleurs(array(indice2))

                End If
            Else
                ' The smoothed value is coloured against the caller's range leMin to leMax with
                ' the scale chosen above. evol selects how Map_colorbar spreads values over that
                ' scale.
                tile = Map_colorbar(leMin, leMax, arrayraman(indice2), scale_couleurs, scale_intervals, evol)

            End If

            ' In memory, Format32bppArgb stores each pixel as blue, green, red, then alpha. Alpha
            ' is forced to 255, so every pixel is fully opaque.
            DataBuffer(coeff) = tile.B
            DataBuffer(coeff + 1) = tile.G
            DataBuffer(coeff + 2) = tile.R
            DataBuffer(coeff + 3) = 255

            ' Each map point is written iscale * iscale times, once for each of its output pixels.
            ' Every write stores the same colour, because all of them read the same indice2.
            lescouleurdelamap(xx, yy) = tile
        Next


        If FULLVERSION = False Then




            coeff = -4

            ' This pass walks the output pixels in the same row-by-row order as the colour loop,
            ' so coeff again equals 4 times the pixel number. lemask_mapEBSD must therefore cover
            ' the full output size, not the map size.
            For yy = 0 To nb_pix_Y * iscale - 1
                For xx = 0 To nb_pix_X * iscale - 1

                    coeff = coeff + 4

                    ' Where the mask is 0, every column that is a multiple of lemod is brightened
                    ' by newcoul on all three channels. Math.Min keeps each byte at 255 or below.
                    If lemask_mapEBSD(xx, yy) = 0 And xx Mod lemod = 0 Then
                        DataBuffer(coeff) = Math.Min(DataBuffer(coeff) + newcoul, 255)
                        DataBuffer(coeff + 1) = Math.Min(DataBuffer(coeff + 1) + newcoul, 255)
                        DataBuffer(coeff + 2) = Math.Min(DataBuffer(coeff + 2) + newcoul, 255)

                    Else
                        ' Elsewhere, a 15 by 15 square in the top-left corner of every 50 by 50
                        ' tile has fixed amounts added to blue, green and red, each capped at 255.
                        If yy Mod 50 < 15 And xx Mod 50 < 15 Then
                            DataBuffer(coeff) = Math.Min(DataBuffer(coeff) + 255, 255)
                            DataBuffer(coeff + 1) = Math.Min(DataBuffer(coeff + 1) + 144, 255)
                            DataBuffer(coeff + 2) = Math.Min(DataBuffer(coeff + 2) + 30, 255)
                        End If
                    End If
                Next
            Next

        End If
        ' The edited bytes must be copied back while the bits are still locked, because ptr points
        ' into memory that is only valid until UnlockBits.
        Marshal.Copy(DataBuffer, 0, ptr, DataBuffer.Length)

        'Unlock the pixels
        bmp.UnlockBits(data)
        data = Nothing
        DataBuffer = Nothing
        ptr = Nothing

        ' The bitmap is not disposed here. It passes to limage, where the caller picks it up.
        limage = bmp
        ' And binds tighter than Or, so the test reads (PGB And i_step = n_step) Or n_step = 0.
        ' fin_PGB therefore also runs when n_step is 0, even if PGB is False.
        If PGB And i_step = n_step Or n_step = 0 Then
            fin_PGB()
        End If


    End Sub


End Class

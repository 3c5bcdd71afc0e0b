' Builds single-peak Raman maps for the form and a three-channel colour image from peak maps. The
' two map builders reduce each pixel's corrected spectrum over the channel window
' Indice_Raman_Select_Inf..Indice_Raman_Select_Sup to one value: the window sum, the window
' maximum or the Spikes_presents flag, chosen by radio buttons. Each value can be divided by a
' per-pixel reference, and the grid is then enlarged by the scale factor. The builders then pick a
' colour range and register the result as a new MAP in listmap_raman before redrawing it.
' fait_une_map_single_peak redoes the correction pixel by pixel through indice_profile_courant,
' ReadDroites and Correction, while fait_une_map_single_peak_corr reads already corrected spectra
' from y_profile_Cor_tous. genere_FSD stretches three peak maps around their means and packs them
' into RGB colours.
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Math
Imports Accord.Imaging.Filters

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Fills list_som_int_interv or liste_valeur with one value per pixel, then builds
    ''' liste_valeur2 at the enlarged size. When CB_ref_Peak is checked, ref_peak_val is indexed by
    ''' pixel number, so it must hold at least Nbpix entries.
    ''' </summary>
    Private Sub fait_une_map_single_peak(ByVal ref_peak_val() As Single)
        Dim liste_valeur() As Single 'contient toutes les valeurs de la map  avant traitement couleur et souvent avant interpolation et lissage
        ' Each mode branch re-dimensions this to the enlarged grid. If none of the three mode
        ' buttons is checked, it keeps this Nbpix length and stays all zeros.
        Dim liste_valeur2() As Single 'contient toutes les valeurs de la map  après traitement couleur et souvent après interpolation et lissage

        ReDim liste_valeur(lo_RAMA.Nbpix - 1)
        ReDim liste_valeur2(lo_RAMA.Nbpix - 1)
        ReDim list_som_int_interv(lo_RAMA.Nbpix - 1)

        ' Int truncates the up-down value before CInt, so a scale of 2 turns each measured pixel
        ' into a 2 by 2 block of the output grid.
        Dim coeff_inter As Integer = CInt(Int(NuD_Scale.Value))
        Dim lissage As Integer = CInt(Int(NuD_Smooth.Value))
        Dim name_of_current_map As String = "Peak_map__"
        Dim progression_scale As String = colorbar_Max_Single_Peak.progression_type
        Dim colorscale As String = colorbar_Max_Single_Peak.name
        ' With one pixel or none, the current profile index is reset to the first one and the
        ' method returns before any map is built.
        If lo_RAMA.Nbpix > 1 Then

        Else
            lo_RAMA.indice_profile_courant = 0
            Exit Sub
        End If
        Normalisation_Profile()
        Dim i As Integer
        Dim Y_max As Single


        Dim px As Integer
        Dim i2d As Integer

        Dim min, max As Single

        If RB_Single_Peak_Integral.Checked Then
            For i = 0 To lo_RAMA.Nbpix - 1
                ' y_profile_Cor is read after ReadDroites and Correction have run with this index,
                ' so the index must be set first. It is left at the last pixel once the loop ends.
                lo_RAMA.indice_profile_courant = i
                ReadDroites()
                Correction()
                list_som_int_interv(i) = 0
                ' The window is inclusive at both ends. If Inf exceeds Sup, the loop never runs
                ' and the pixel's sum stays 0.
                For j = Indice_Raman_Select_Inf To Indice_Raman_Select_Sup
                    list_som_int_interv(i) += lo_RAMA.y_profile_Cor(j)
                Next
                If CB_ref_Peak.Checked Then
                    list_som_int_interv(i) = list_som_int_interv(i) / ref_peak_val(i)
                End If
            Next
            ' Nearest-neighbour enlargement: output index i2d is read row by row on a grid
            ' NbpixX*coeff_inter wide, and both coordinates are divided by coeff_inter to find the
            ' source pixel. With NbpixX = 3 and coeff_inter = 2 the grid is 6 wide, so i2d = 13
            ' gives row 2, column 1, source row 1, column 0 and source index 3.
            ReDim liste_valeur2(lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1)
            For i2d = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1
                ' Int of the floating quotient floors it, which matches integer division because
                ' these indices are never negative.
                Dim y As Integer = CInt(Int(i2d / (lo_RAMA.NbpixX * coeff_inter)))
                px = CInt(Int(i2d Mod (lo_RAMA.NbpixX * coeff_inter)))

                Dim py2 As Integer = CInt(Int(y / coeff_inter))
                Dim px2 As Integer = CInt(Int(px / coeff_inter))
                i = py2 * lo_RAMA.NbpixX + px2
                liste_valeur2(i2d) = (list_som_int_interv(i))
            Next
        End If


        If RB_Single_Peak_Max.Checked Then
            For i = 0 To lo_RAMA.Nbpix - 1
                lo_RAMA.indice_profile_courant = i
                ReadDroites()
                Correction()
                ' The maximum starts from the first channel of the window rather than from zero,
                ' so a window of negative corrected intensities still returns its true maximum.
                Y_max = lo_RAMA.y_profile_Cor(Indice_Raman_Select_Inf)
                For j = Indice_Raman_Select_Inf To Indice_Raman_Select_Sup
                    If lo_RAMA.y_profile_Cor(j) > Y_max Then
                        Y_max = lo_RAMA.y_profile_Cor(j)
                    End If
                Next
                liste_valeur(i) = Y_max
                If CB_ref_Peak.Checked Then
                    ' liste_valeur is Single, so a zero reference yields infinity or NaN instead
                    ' of an exception. That value then reaches the automatic Min and Max below.
                    liste_valeur(i) = liste_valeur(i) / ref_peak_val(i)
                End If
            Next

            ' Same block replication as in the integral branch, here reading liste_valeur.
            ReDim liste_valeur2(lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1)
            For i2d = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1
                Dim y As Integer = CInt(Int(i2d / (lo_RAMA.NbpixX * coeff_inter)))
                px = CInt(Int(i2d Mod (lo_RAMA.NbpixX * coeff_inter)))

                Dim py2 As Integer = CInt(Int(y / coeff_inter))
                Dim px2 As Integer = CInt(Int(px / coeff_inter))
                i = py2 * lo_RAMA.NbpixX + px2
                liste_valeur2(i2d) = (liste_valeur(i))
            Next
        End If


        If RB_Map_Spikes.Checked Then
            For i = 0 To lo_RAMA.Nbpix - 1
                lo_RAMA.indice_profile_courant = i
                ReadDroites()
                Correction()
                ' Spikes_presents is read after Correction for each pixel. No channel window or
                ' reference division applies in this mode.
                liste_valeur(i) = lo_RAMA.Spikes_presents

            Next

            ReDim liste_valeur2(lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1)
            For i2d = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1
                Dim y As Integer = CInt(Int(i2d / (lo_RAMA.NbpixX * coeff_inter)))
                px = CInt(Int(i2d Mod (lo_RAMA.NbpixX * coeff_inter)))

                Dim py2 As Integer = CInt(Int(y / coeff_inter))
                Dim px2 As Integer = CInt(Int(px / coeff_inter))
                i = py2 * lo_RAMA.NbpixX + px2
                liste_valeur2(i2d) = (liste_valeur(i))
            Next
        End If 'spikes


        ' Both boxes must parse. If either fails, both are coloured OrangeRed and the range falls
        ' back to the data, discarding a bound that did parse. On success, both turn DodgerBlue.
        If CB_custom_scale_peak_range.Checked Then
            Try
                min = CSng(TB_custom_scale_peak_range_min.Text)
                max = CSng(TB_custom_scale_peak_range_max.Text)

                TB_custom_scale_peak_range_min.BackColor = Color.DodgerBlue
                TB_custom_scale_peak_range_max.BackColor = Color.DodgerBlue

            Catch ex As Exception
                TB_custom_scale_peak_range_min.BackColor = Color.OrangeRed
                TB_custom_scale_peak_range_max.BackColor = Color.OrangeRed
                min = liste_valeur2.Min
                max = liste_valeur2.Max
            End Try
        Else
            ' In automatic mode the data range is written back into the boxes, so switching to a
            ' custom range starts from the last automatic values.
            min = liste_valeur2.Min
            max = liste_valeur2.Max
            TB_custom_scale_peak_range_min.Text = min.ToString
            TB_custom_scale_peak_range_max.Text = max.ToString
        End If



        ' The title also serves as the key for replacing an earlier map below. In spikes mode it
        ' stays empty.
        Dim titre_de_la_map As String = ""
        If RB_Single_Peak_Integral.Checked Then
            With lo_RAMA
                titre_de_la_map = "Integral of WaveNumber: " & .Fit_Wave_Num(.Fit_Pic_Courant).ToString & " Width: " & .Fit_Wave_Num_Largeur(.Fit_Pic_Courant).ToString
            End With

        End If
        If RB_Single_Peak_Max.Checked Then
            With lo_RAMA
                titre_de_la_map = "Max of Profile Range: " & .Fit_Wave_Num(.Fit_Pic_Courant).ToString & " To " & .Fit_Wave_Num_Largeur(.Fit_Pic_Courant).ToString
            End With
        End If

        ' ReDim without Preserve discards the earlier entries of map_raman, so only the new last
        ' slot is filled. Earlier maps stay reachable through listmap_raman, where they were
        ' added.
        nb_map_raman += 1
        ReDim map_raman(nb_map_raman - 1)
        Try
            ' A listed map whose title equals the new one is removed, so recomputing the same peak
            ' replaces its entry. Any exception raised in this loop is discarded.
            For Each Objet As MAP In listmap_raman
                If CType(Objet, MAP).titre = titre_de_la_map Then listmap_raman.Remove(CType(Objet, MAP))
            Next
        Catch ex As Exception
        End Try

        listmap_raman.Remove(map_raman(nb_map_raman - 1))

        map_raman(nb_map_raman - 1) = New MAP
        map_raman(nb_map_raman - 1).unite = ""
        map_raman(nb_map_raman - 1).titre = titre_de_la_map

        map_raman(nb_map_raman - 1).COMMENTAIRE = "Comment: " & titre_de_la_map
        ' The underscore padding keeps nommap ten characters long for counts up to 999, e.g.
        ' Peak_____7, Peak____42, Peak___123. Names in that range therefore sort as text in
        ' numeric order.
        If nb_map_raman < 10 Then map_raman(nb_map_raman - 1).nommap = "Peak_____" & nb_map_raman.ToString
        If nb_map_raman > 9 And nb_map_raman < 100 Then map_raman(nb_map_raman - 1).nommap = "Peak____" & nb_map_raman.ToString
        If nb_map_raman >= 100 Then map_raman(nb_map_raman - 1).nommap = "Peak___" & nb_map_raman.ToString

        ' Only the colour-bar name differs between the two branches. The width and height passed
        ' are those of the enlarged grid, matching liste_valeur2.
        If CB_Use_Color_Bar.Checked Then

            map_raman(nb_map_raman - 1).plot_map_raman(liste_valeur2, lo_RAMA.NbpixX * coeff_inter, lo_RAMA.NbpixY * coeff_inter, 1, lissage, name_of_current_map _
        , progression_scale, "Max_Single_Peak", colorscale, min, max, 0, True, 0, 0)
        Else
            map_raman(nb_map_raman - 1).plot_map_raman(liste_valeur2, lo_RAMA.NbpixX * coeff_inter, lo_RAMA.NbpixY * coeff_inter, 1, lissage, name_of_current_map _
        , progression_scale, "One_Color", colorscale, min, max, 0, True, 0, 0)
        End If


        ' The new map is not yet in the list, so removing then adding leaves it there once, at the
        ' end.
        listmap_raman.Remove(map_raman(nb_map_raman - 1))
        listmap_raman.Add(map_raman(nb_map_raman - 1))



        ' The list view is rebuilt from listmap_raman before the new map is made current and
        ' drawn.
        CreateMyListView_raman()

        currentmap_raman = map_raman(nb_map_raman - 1)
        redraw_raman_map(currentmap_raman)
    End Sub
    ''' <summary>
    ''' Same pipeline as fait_une_map_single_peak, but the integral and maximum modes read the
    ''' precomputed y_profile_Cor_tous(pixel, channel), so no per-pixel ReadDroites or Correction
    ''' runs there. indice_profile_courant is still stepped and ends at the last pixel.
    ''' </summary>
    Private Sub fait_une_map_single_peak_corr(ByVal ref_peak_val() As Single)
        Dim liste_valeur() As Single 'contient toutes les valeurs de la map  avant traitement couleur et souvent avant interpolation et lissage
        Dim liste_valeur2() As Single 'contient toutes les valeurs de la map  après traitement couleur et souvent après interpolation et lissage

        ReDim liste_valeur(lo_RAMA.Nbpix - 1)
        ReDim liste_valeur2(lo_RAMA.Nbpix - 1)
        ReDim list_som_int_interv(lo_RAMA.Nbpix - 1)

        Dim coeff_inter As Integer = CInt(Int(NuD_Scale.Value))
        Dim lissage As Integer = CInt(Int(NuD_Smooth.Value))
        Dim name_of_current_map As String = "Peak_map__"
        Dim progression_scale As String = colorbar_Max_Single_Peak.progression_type
        Dim colorscale As String = colorbar_Max_Single_Peak.name
        If lo_RAMA.Nbpix > 1 Then

        Else
            lo_RAMA.indice_profile_courant = 0
            Exit Sub
        End If
        Dim i As Integer
        Dim Y_max As Single


        Dim px As Integer
        Dim i2d As Integer
        Dim min, max As Single

        If RB_Single_Peak_Integral.Checked Then
            For i = 0 To lo_RAMA.Nbpix - 1
                lo_RAMA.indice_profile_courant = i

                list_som_int_interv(i) = 0
                For j = Indice_Raman_Select_Inf To Indice_Raman_Select_Sup
                    ' The values come from y_profile_Cor_tous as it stands. Nothing here refreshes
                    ' it, so it must already hold every pixel's corrected profile.
                    list_som_int_interv(i) += lo_RAMA.y_profile_Cor_tous(i, j)
                Next
                If CB_ref_Peak.Checked Then
                    list_som_int_interv(i) = list_som_int_interv(i) / ref_peak_val(i)
                End If
            Next
            ReDim liste_valeur2(lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1)
            For i2d = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1
                Dim y As Integer = CInt(Int(i2d / (lo_RAMA.NbpixX * coeff_inter)))
                px = CInt(Int(i2d Mod (lo_RAMA.NbpixX * coeff_inter)))

                Dim py2 As Integer = CInt(Int(y / coeff_inter))
                Dim px2 As Integer = CInt(Int(px / coeff_inter))
                i = py2 * lo_RAMA.NbpixX + px2
                liste_valeur2(i2d) = (list_som_int_interv(i))
            Next
        End If


        If RB_Single_Peak_Max.Checked Then
            For i = 0 To lo_RAMA.Nbpix - 1
                lo_RAMA.indice_profile_courant = i
                ' As in the other builder, the maximum starts from the window's first channel, and
                ' an empty window (Inf above Sup) returns that channel alone.
                Y_max = lo_RAMA.y_profile_Cor_tous(i, Indice_Raman_Select_Inf)
                For j = Indice_Raman_Select_Inf To Indice_Raman_Select_Sup
                    If lo_RAMA.y_profile_Cor_tous(i, j) > Y_max Then
                        Y_max = lo_RAMA.y_profile_Cor_tous(i, j)
                    End If
                Next
                liste_valeur(i) = Y_max
                If CB_ref_Peak.Checked Then
                    liste_valeur(i) = liste_valeur(i) / ref_peak_val(i)
                End If
            Next

            ReDim liste_valeur2(lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1)
            For i2d = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1
                Dim y As Integer = CInt(Int(i2d / (lo_RAMA.NbpixX * coeff_inter)))
                px = CInt(Int(i2d Mod (lo_RAMA.NbpixX * coeff_inter)))

                Dim py2 As Integer = CInt(Int(y / coeff_inter))
                Dim px2 As Integer = CInt(Int(px / coeff_inter))
                i = py2 * lo_RAMA.NbpixX + px2
                liste_valeur2(i2d) = (liste_valeur(i))
            Next
        End If


        If RB_Map_Spikes.Checked Then
            ' Only the spikes mode normalises and reruns the correction here, because
            ' Spikes_presents comes from Correction for the current pixel rather than from
            ' y_profile_Cor_tous.
            Normalisation_Profile()
            For i = 0 To lo_RAMA.Nbpix - 1
                lo_RAMA.indice_profile_courant = i
                ReadDroites()
                Correction()
                liste_valeur(i) = lo_RAMA.Spikes_presents

            Next

            ReDim liste_valeur2(lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1)
            For i2d = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY * coeff_inter * coeff_inter - 1
                Dim y As Integer = CInt(Int(i2d / (lo_RAMA.NbpixX * coeff_inter)))
                px = CInt(Int(i2d Mod (lo_RAMA.NbpixX * coeff_inter)))

                Dim py2 As Integer = CInt(Int(y / coeff_inter))
                Dim px2 As Integer = CInt(Int(px / coeff_inter))
                i = py2 * lo_RAMA.NbpixX + px2
                liste_valeur2(i2d) = (liste_valeur(i))
            Next
        End If 'spikes

        ' Range selection, titling and registration below match fait_une_map_single_peak step for
        ' step.
        If CB_custom_scale_peak_range.Checked Then
            Try
                min = CSng(TB_custom_scale_peak_range_min.Text)
                max = CSng(TB_custom_scale_peak_range_max.Text)

                TB_custom_scale_peak_range_min.BackColor = Color.DodgerBlue
                TB_custom_scale_peak_range_max.BackColor = Color.DodgerBlue

            Catch ex As Exception
                TB_custom_scale_peak_range_min.BackColor = Color.OrangeRed
                TB_custom_scale_peak_range_max.BackColor = Color.OrangeRed
                min = liste_valeur2.Min
                max = liste_valeur2.Max
            End Try
        Else
            min = liste_valeur2.Min
            max = liste_valeur2.Max
            TB_custom_scale_peak_range_min.Text = min.ToString
            TB_custom_scale_peak_range_max.Text = max.ToString
        End If



        Dim titre_de_la_map As String = ""
        If RB_Single_Peak_Integral.Checked Then
            With lo_RAMA
                titre_de_la_map = "Integral of WaveNumber: " & .Fit_Wave_Num(.Fit_Pic_Courant).ToString & " Width: " & .Fit_Wave_Num_Largeur(.Fit_Pic_Courant).ToString
            End With

        End If
        If RB_Single_Peak_Max.Checked Then
            With lo_RAMA
                titre_de_la_map = "Max of Profile Range: " & .Fit_Wave_Num(.Fit_Pic_Courant).ToString & " To " & .Fit_Wave_Num_Largeur(.Fit_Pic_Courant).ToString
            End With
        End If

        nb_map_raman += 1
        ReDim map_raman(nb_map_raman - 1)
        Try
            For Each Objet As MAP In listmap_raman
                If CType(Objet, MAP).titre = titre_de_la_map Then listmap_raman.Remove(CType(Objet, MAP))
            Next
        Catch ex As Exception
        End Try

        listmap_raman.Remove(map_raman(nb_map_raman - 1))

        map_raman(nb_map_raman - 1) = New MAP
        map_raman(nb_map_raman - 1).unite = ""
        map_raman(nb_map_raman - 1).titre = titre_de_la_map

        map_raman(nb_map_raman - 1).COMMENTAIRE = "Comment: " & titre_de_la_map
        If nb_map_raman < 10 Then map_raman(nb_map_raman - 1).nommap = "Peak_____" & nb_map_raman.ToString
        If nb_map_raman > 9 And nb_map_raman < 100 Then map_raman(nb_map_raman - 1).nommap = "Peak____" & nb_map_raman.ToString
        If nb_map_raman >= 100 Then map_raman(nb_map_raman - 1).nommap = "Peak___" & nb_map_raman.ToString

        If CB_Use_Color_Bar.Checked Then

            map_raman(nb_map_raman - 1).plot_map_raman(liste_valeur2, lo_RAMA.NbpixX * coeff_inter, lo_RAMA.NbpixY * coeff_inter, 1, lissage, name_of_current_map _
        , progression_scale, "Max_Single_Peak", colorscale, min, max, 0, True, 0, 0)
        Else
            map_raman(nb_map_raman - 1).plot_map_raman(liste_valeur2, lo_RAMA.NbpixX * coeff_inter, lo_RAMA.NbpixY * coeff_inter, 1, lissage, name_of_current_map _
        , progression_scale, "One_Color", colorscale, min, max, 0, True, 0, 0)
        End If

        listmap_raman.Remove(map_raman(nb_map_raman - 1))
        listmap_raman.Add(map_raman(nb_map_raman - 1))

        CreateMyListView_raman()

        currentmap_raman = map_raman(nb_map_raman - 1)
        redraw_raman_map(currentmap_raman)
    End Sub

    ''' <summary>
    ''' Returns an NbpixX by NbpixY array of colours. Each of the three input maps must be at least
    ''' that size, since all are indexed (x, y) over that grid.
    ''' </summary>
    Private Function genere_FSD(ByVal peak1(,) As Single, ByVal peak2(,) As Single, ByVal peak3(,) As Single) As Array
        Dim peak1_255(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As Single
        Dim peak2_255(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As Single
        Dim peak3_255(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As Single
        Dim mcolor(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As System.Drawing.Color
        Dim ValMaxAuto As Single = 0.0!
        Dim ValMinAuto As Single = 1.0E+26
        Dim mean1 As Double = 0.0, mean2 As Double = 0.0, mean3 As Double = 0.0

        Dim mean21 As Double = 0.0, mean22 As Double = 0.0, mean23 As Double = 0.0

        Dim elt As Double

        Dim moysd1 As Single
        Dim moysd2 As Single
        Dim moysd3 As Single

        ' Every value is divided by npt first, so the means and deviations are those of the scaled
        ' values. Dividing the sum by npt again gives the mean over npt values, which is the grid
        ' mean when Nbpix equals NbpixX*NbpixY.
        Dim npt As Integer = lo_RAMA.Nbpix
        For x = 0 To lo_RAMA.NbpixX - 1
            For y = 0 To lo_RAMA.NbpixY - 1
                elt = peak1(x, y) / (npt)
                mean1 = mean1 + elt
                mean21 = mean21 + elt * elt

                elt = peak2(x, y) / (npt)
                mean2 = mean2 + elt
                mean22 = mean22 + elt * elt

                elt = peak3(x, y) / (npt)
                mean3 = mean3 + elt
                mean23 = mean23 + elt * elt

            Next
        Next

        mean1 = mean1 / npt
        mean2 = mean2 / npt
        mean3 = mean3 / npt

        ' Sample standard deviation from the running sums: (sum of squares - n*mean^2)/(n-1). For
        ' scaled values 1, 2, 3 with n = 3: mean 2, sum of squares 14, (14 - 12)/2 = 1, so the
        ' deviation is 1.
        moysd1 = CType(Math.Sqrt((mean21 - (npt * mean1 * mean1)) / (npt - 1)), Single)
        moysd2 = CType(Math.Sqrt((mean22 - (npt * mean2 * mean2)) / (npt - 1)), Single)
        moysd3 = CType(Math.Sqrt((mean23 - (npt * mean3 * mean3)) / (npt - 1)), Single)
        For x = 0 To lo_RAMA.NbpixX - 1
            For y = 0 To lo_RAMA.NbpixY - 1
                peak1_255(x, y) = peak1(x, y) / (npt)
                peak2_255(x, y) = peak2(x, y) / (npt)
                peak3_255(x, y) = peak3(x, y) / (npt)


                'bleu
                If peak3_255(x, y) = 0.0 And peak2_255(x, y) = 0.0 And peak1_255(x, y) = 0.0 Then
                Else
                    ' Pixels whose three scaled values are all exactly zero skip the stretch and
                    ' end up black. Others map mean - 3 sd .. mean + 3 sd linearly onto 0..255 and
                    ' clamp. With mean 100 and deviation 10 the window is 70..130, so 115 becomes
                    ' (115 - 70)/60*255 = 191.25 and 140 clamps to 255.
                    ValMaxAuto = mean1 + 3 * moysd1
                    ValMinAuto = mean1 - 3 * moysd1

                    ' A deviation of zero or NaN fails this test, leaving the value unscaled for
                    ' the clamp in the final loop.
                    If ValMaxAuto - ValMinAuto > 0.0 Then
                        peak1_255(x, y) = CType(Min(Max((peak1_255(x, y) - ValMinAuto) / (ValMaxAuto - ValMinAuto) * 255.0!, 0.0!), 255.0!), Single)
                    End If
                    'vert 
                    ValMaxAuto = mean2 + 3 * moysd2
                    ' Each channel is stretched with its own map's mean and deviation, so the
                    ' three colours are balanced independently.
                    ValMinAuto = mean2 - 3 * moysd2

                    If ValMaxAuto - ValMinAuto > 0.0 Then
                        peak2_255(x, y) = CType(Min(Max((peak2_255(x, y) - ValMinAuto) / (ValMaxAuto - ValMinAuto) * 255.0!, 0.0!), 255.0!), Single)
                    End If

                    'rouge
                    ValMaxAuto = mean3 + 3 * moysd3
                    ValMinAuto = mean3 - 3 * moysd3

                    If ValMaxAuto - ValMinAuto > 0.0 Then
                        peak3_255(x, y) = CType(Min(Max((peak3_255(x, y) - ValMinAuto) / (ValMaxAuto - ValMinAuto) * 255.0!, 0.0!), 255.0!), Single)
                    End If

                End If


            Next
        Next
        'remplessage de mcolor		
        For x = 0 To lo_RAMA.NbpixX - 1
            For y = 0 To lo_RAMA.NbpixY - 1
                ' Color.FromArgb takes alpha, red, green, blue, so peak3 drives red, peak2 green
                ' and peak1 blue. Values left unscaled (a window of no width, e.g. one pixel)
                ' are clamped to 0..255 like the scaled ones. CInt rounds halves to even.
                mcolor(x, y) = Color.FromArgb(255, CInt(Min(Max(peak3_255(x, y), 0.0!), 255.0!)), CInt(Min(Max(peak2_255(x, y), 0.0!), 255.0!)), CInt(Min(Max(peak1_255(x, y), 0.0!), 255.0!)))
            Next
        Next


        ' The Color(,) is returned typed as Array, and its index order is (x, y), not (row,
        ' column).
        Return mcolor
    End Function

End Class

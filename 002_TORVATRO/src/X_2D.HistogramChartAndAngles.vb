' Computes a histogram chart of the current image's intensities and, for every detector pixel, a
' set of diffraction angles stored back on Le_Cliche_Courant. Create_Histo_Chart reads Intensite
' and skips any entry at or below -999. Calcul_Angles_3 writes -1001 into Intensite for pixels its
' masks reject, so charting after it leaves those pixels out. Each angle routine builds a rotation
' matrix M from the goniometer angles Khi and Theta, plus Phi in the first two routines. It then
' walks every pixel, rotating the pixel's position by the detector 2θ and deriving Gamma, 2θ,
' azimuth, declination and an absorption factor, and stores them in flat per-pixel arrays. A final
' pass divides or multiplies those arrays to turn the radian results into degrees.
Imports TORVATRO.Constantes

Partial Public Class X_2D


    ''' <summary>
    ''' Fills le_chart with one bar series: the percentage of unmasked binned pixels falling in each
    ''' intensity interval, each bar coloured through the Detec2D layer-1 colour bar. It relies on
    ''' le_chart already holding at least one ChartArea, because only ChartAreas(0) is configured.
    ''' It returns without touching the chart when the binned image has no pixels.
    ''' </summary>
    Public Sub Create_Histo_Chart(ByRef le_chart As DataVisualization.Charting.Chart)
        Dim Intensity_Frequency() As Single
        With Le_Cliche_Courant
            Dim nb_Pix_X As Integer
            nb_Pix_X = .Nb_Pixel_X_bin

            Dim nb_Pix_Y As Integer
            nb_Pix_Y = .Nb_Pixel_Y_bin

            Dim nb_pix_image As Integer
            nb_pix_image = nb_Pix_X * nb_Pix_Y
            ' A binned size of zero in either direction leaves nothing to count, and the Log call
            ' below would be undefined.
            If nb_pix_image = 0 Then
                Exit Sub
            End If
            Dim nb_interv As Integer

            ' Min and Max run over the unmasked entries of Intensite only, so marker values do not
            ' set the histogram range.
            Dim Val_min_interv As Single = .Intensite.AsParallel.Where(Function(v) v > -999).DefaultIfEmpty().Min()
            ' DefaultIfEmpty makes both bounds 0 when every entry is masked, so Min/Max do not
            ' throw on an empty sequence.
            Dim Val_max_interv As Single = .Intensite.AsParallel.Where(Function(v) v > -999).DefaultIfEmpty().Max()

            ' The bin count grows with the logarithm of the pixel count; the Double result is
            ' rounded on assignment to Integer. Example: 1000×1000 pixels gives ln(1e6)=13.82,
            ' ×10/3/2 = 23.03, +1 = 24.03, so 24 intervals.
            nb_interv = 1 + 10 * (Math.Log(nb_pix_image)) / 3 / 2

            Dim step_Interv As Single = (Val_max_interv - Val_min_interv) / nb_interv
            ' A flat image (min = max) would otherwise give a zero step and a division by zero in
            ' the index formula below. The step of 1 puts every value in interval 1.
            If step_Interv = 0 Then
                step_Interv = 1
            End If
            ' Upper bound nb_interv+1 gives nb_interv+2 slots. Slot 0 is never filled by the loop
            ' because indexes start at 1, and the maximum value lands exactly in slot nb_interv+1.
            ReDim Intensity_Frequency(nb_interv + 1)
            Dim ind_totalvalues As Integer = 0
            Dim ind_Interv As Integer
            For ind_Bin = 0 To nb_Pix_X * nb_Pix_Y - 1
                If .Intensite(ind_Bin) > -999 Then
                    ' Example with min 100, step 10: value 100 maps to Int(0)+1 = 1, value 119
                    ' maps to Int(1.9)+1 = 2, and the maximum (min + nb_interv·step) maps to
                    ' nb_interv+1.
                    ind_Interv = Int((.Intensite(ind_Bin) - Val_min_interv) / step_Interv) + 1
                    Intensity_Frequency(ind_Interv) += 1
                    ind_totalvalues += 1
                End If
            Next
            ' Counts become percentages of the unmasked pixels only, so the bars sum to 100
            ' whatever the number of masked pixels.
            For ind_Interv = 0 To nb_interv + 1
                Intensity_Frequency(ind_Interv) /= ind_totalvalues
                Intensity_Frequency(ind_Interv) *= 100
            Next
            ' Used to cap the Y axis at the tallest bar.
            Dim maxY As Single = Intensity_Frequency.AsParallel.Max()
            Dim le_chartArea As New DataVisualization.Charting.ChartArea
            le_chart.Series.Clear()
            le_chart.Series.Add(0)
            ' The colour array and the matching interval array come from two calls with identical
            ' arguments, so the two stay paired for Map_colorbar.
            Dim colorbar() As Color = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer1.name, colorbar_Detec2D_Layer1.Reverse,
                                                                 colorbar_Detec2D_Layer1.custom_color1, colorbar_Detec2D_Layer1.custom_color2, colorbar_Detec2D_Layer1.mono_color, colorbar_Detec2D_Layer1.progression_type).couleurs
            Dim intervals() As Single = Get_Colorbars_Structure(300, 100, colorbar_Detec2D_Layer1.name, colorbar_Detec2D_Layer1.Reverse,
                                                                 colorbar_Detec2D_Layer1.custom_color1, colorbar_Detec2D_Layer1.custom_color2, colorbar_Detec2D_Layer1.mono_color, colorbar_Detec2D_Layer1.progression_type).intervals

            For ind_Interv = 0 To nb_interv + 1
                ' Each bar is coloured by the value at its X position, mapped on the shared
                ' minscale/maxscale range rather than on this histogram's own min and max.
                Dim var_pixelcolor As Color = Map_colorbar(minscale, maxscale, Val_min_interv + ind_Interv * step_Interv, colorbar, intervals, colorbar_Detec2D_Layer1.progression_type)

                ' The X value of bar k is min + k·step, the upper edge of the values counted in
                ' it; bar 0 sits at min and is always empty. Points(ind_Interv) addresses the
                ' point just added, because the series was cleared and points go in from index 0.
                le_chart.Series(0).Points.AddXY(Math.Round(Val_min_interv + ind_Interv * step_Interv, 0), Intensity_Frequency(ind_Interv))
                le_chart.Series(0).Points(ind_Interv).Color = var_pixelcolor
            Next

            le_chart.ChartAreas(0).AxisX.Title = "Intensity"
            le_chart.ChartAreas(0).AxisY.Title = "Fraction (%)"
            le_chart.ChartAreas(0).AxisY.Maximum = maxY
            ' Two steps of padding on each side keep the end bars inside the plot; labels come
            ' every fifth of the data range.
            le_chart.ChartAreas(0).AxisX.Minimum = Math.Round(Val_min_interv - 2 * step_Interv, 1)
            le_chart.ChartAreas(0).AxisX.Maximum = Math.Round(Val_max_interv + 2 * step_Interv, 1)
            le_chart.ChartAreas(0).AxisX.Interval = Math.Round((Val_max_interv - Val_min_interv) / 5, 1)
            For Each serie In le_chart.Series
                serie.CustomProperties = "DrawingStyle=cylinder"
            Next
            le_chart.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Public entry point for the per-pixel angle computation; it delegates entirely to
    ''' Calcul_Angles_3_Beta.
    ''' </summary>
    Sub Calcul_Angles()
        Calcul_Angles_3_Beta()
    End Sub

    ''' <summary>
    ''' Angle computation sized on the unbinned pixel counts Nb_Pixel_X/Y, but positioned with the
    ''' binned detector centre, pixel size and sample distance (all in binned pixel units). The flat
    ''' index runs column-major: index = (col-1)·Nb_Pixel_Y + (lin-1). It fills Controle_Gamma,
    ''' Tab_2T, Controle_Azi, Controle_Decli and Facteur_Vol_Abs, first in radians and then
    ''' converted to degrees.
    ''' </summary>
    Private Sub Calcul_Angles_1()
        Dim M(4 - 1, 4 - 1) As Single

        Dim unx As Single
        Dim uny As Single
        Dim unz As Single
        Dim Gamma_Phi As Single
        Dim cos_ang_deux_theta As Single, sin_ang_deux_theta As Single
        Dim cos_ang_Khi As Single, sin_ang_Khi As Single
        Dim cos_ang_Theta As Single, sin_ang_Theta As Single
        Dim cos_ang_Phi As Single, sin_ang_Phi As Single
        Dim col_ipix As Long, lin_ipix As Long


        '    'Déclaration des variables pour le passage dans le repère de la sollicitation
        Dim uxp As Single
        Dim uyp As Single
        Dim uzp As Single
        Dim Tocos As Single
        Dim Ugfactibeta As Single
        Dim Torsion As Single
        Dim cos_Phi As Single, sin_Phi As Single
        Dim teta2 As Single


        '    '**********			Déclaration des variables gonio
        Dim alpha As Single, chi As Single, phi As Single
        Dim triangle_necessaire As Single
        With Le_Cliche_Courant
            alpha = .Gonio_Deux_Theta
            chi = .Gonio_Khi
            phi = .Gonio_Phi

            '*************************************************************************************************************************************************************
            '    'Def des variable cosinus et sinus des angles gonio 
            cos_ang_deux_theta = Math.Cos(alpha * rad)
            sin_ang_deux_theta = Math.Sin(alpha * rad)
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------
            If Lo_X_2D.Complement_Khi Then
                cos_ang_Khi = Math.Cos((pi / 2) - chi * rad)
                sin_ang_Khi = Math.Sin((pi / 2) - chi * rad)
            Else
                cos_ang_Khi = Math.Cos(chi * rad)
                sin_ang_Khi = Math.Sin(chi * rad)
            End If
            cos_ang_Theta = Math.Cos(.Gonio_Theta * rad)
            sin_ang_Theta = Math.Sin(.Gonio_Theta * rad)
            cos_ang_Phi = Math.Cos(phi * rad)
            sin_ang_Phi = Math.Sin(phi * rad)

            '--------------------------------------------------------------------------------------------------------

            triangle_necessaire = cos_ang_Khi * sin_ang_Theta
            '-----------------------------------------------------------------------------------------------
            'Def matrice pour passer de Rd à RM
            'Matrice passage du repère du détecteur au repère du macro
            M(1, 1) = cos_ang_Phi * cos_ang_Khi
            M(1, 2) = -cos_ang_Phi * sin_ang_Khi * cos_ang_Theta - sin_ang_Phi * sin_ang_Theta
            M(1, 3) = -cos_ang_Phi * sin_ang_Khi * sin_ang_Theta + sin_ang_Phi * cos_ang_Theta
            M(2, 1) = sin_ang_Khi
            M(2, 2) = cos_ang_Khi * cos_ang_Theta
            M(2, 3) = cos_ang_Khi * sin_ang_Theta
            M(3, 1) = -sin_ang_Phi * cos_ang_Khi
            M(3, 2) = sin_ang_Phi * sin_ang_Khi * cos_ang_Theta - cos_ang_Phi * sin_ang_Theta
            M(3, 3) = sin_ang_Phi * sin_ang_Khi * sin_ang_Theta + cos_ang_Phi * cos_ang_Theta
            '----------------------------------------------------------------------------------------
            ReDim .Controle_Azi(.Nb_Pixel_X * .Nb_Pixel_Y - 1), .Controle_Decli(.Nb_Pixel_X * .Nb_Pixel_Y - 1), .Controle_Gamma(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Tab_2T(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Facteur_Vol_Abs(.Nb_Pixel_X * .Nb_Pixel_Y - 1)

            ' Starts at -1 so the first increment inside the inner loop yields index 0.
            Dim Ind_Cour_Pix As Long = -1

            For col_ipix = 1 To .Nb_Pixel_X
                Dim distpe As Single
                ' Column offset of the pixel centre from the detector centre, in binned pixels: mm
                ' centre divided by mm pixel size, minus 0.5 for the pixel middle.
                distpe = col_ipix - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5

                For lin_ipix = 1 To .Nb_Pixel_Y
                    Ind_Cour_Pix = Ind_Cour_Pix + 1
                    '*************************************************************************************************************************************************************
                    Dim distpele_col, distpele_lin, dist_source_det As Single

                    ' Line offset from the centre, negated so that lines increasing downward give
                    ' a decreasing coordinate.
                    distpele_lin = -(lin_ipix - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5)
                    ' Calcul des distances par rapport au centre en fonction de 2 theta et du binning   
                    distpele_col = le_Detecteur.Sample_Distance_px_bin * sin_ang_deux_theta + distpe * cos_ang_deux_theta
                    ' Together with the line above, rotates the (column offset, sample distance)
                    ' pair by the detector 2θ. This gives the pixel's coordinate across the beam
                    ' and along the beam from the sample.
                    dist_source_det = -le_Detecteur.Sample_Distance_px_bin * cos_ang_deux_theta + distpe * sin_ang_deux_theta ' Distance Ech Det
                    Dim distpel As Single
                    distpel = Math.Sqrt(distpele_lin * distpele_lin + distpele_col * distpele_col + dist_source_det * dist_source_det)

                    '*************************************************************************************************************************************************************
                    If Math.Abs(distpele_col) < 0.00000001 Then
                        Gamma_Phi = pi / 2
                    Else
                        Gamma_Phi = Math.Atan2(-distpele_lin, distpele_col)
                    End If
                    If Gamma_Phi < 0 Then
                        Gamma_Phi += 2 * pi
                    End If

                    .Controle_Gamma(Ind_Cour_Pix) = Gamma_Phi

                    '*************************************************************************************************************************************************************
                    teta2 = Math.Atan(Math.Abs(distpele_col / -dist_source_det / Math.Cos(Gamma_Phi)))
                    ' Pixels past the point where the column offset equals SDD/tan(2θ) lie beyond
                    ' 90°, so the angle is reflected to π − teta2.
                    If distpe > (le_Detecteur.Sample_Distance_px_bin / Math.Tan(.Gonio_Deux_Theta * rad)) Then
                        teta2 = pi - teta2
                    End If

                    '*************************************************************************************************************************************************************
                    cos_Phi = Math.Cos(Gamma_Phi + (pi / 2))
                    sin_Phi = Math.Sin(Gamma_Phi + (pi / 2))
                    ' Here Torsion is an intermediate that mixes Khi, Theta, the pixel's 2θ and
                    ' Gamma; it is reused below for the declination.
                    Torsion = sin_ang_Khi * Math.Sin(teta2) * cos_Phi - cos_ang_Khi * (sin_ang_Theta * Math.Cos(teta2) - cos_ang_Theta * Math.Sin(teta2) * sin_Phi)
                    '*************************************************************************************************************************************************************

                    If Math.Abs(Torsion + triangle_necessaire) < 0.00001 Then
                        .Facteur_Vol_Abs(Ind_Cour_Pix) = 1
                    Else
                        .Facteur_Vol_Abs(Ind_Cour_Pix) = 2 * Torsion / (triangle_necessaire + Torsion)
                    End If

                    'Normalisation du vecteur unitaire sur |Do-Di|
                    unx = distpele_lin / distpel
                    uny = distpele_col / distpel
                    unz = dist_source_det / distpel + 1
                    distpel = Math.Sqrt(unx * unx + uny * uny + unz * unz)
                    If distpel < 0.000001 Then
                        unx = 0
                        uny = 0
                        unz = 1
                    Else
                        unx = unx / distpel
                        uny = uny / distpel
                        unz = unz / distpel
                    End If

                    '    'Passage du vecteur unitaire HorI>Hkfm
                    uxp = M(1, 1) * unx + M(1, 2) * uny + M(1, 3) * unz
                    ' Together with the neighbouring lines, the normalised vector is multiplied by
                    ' M; uyp alone sets the declination, and uxp/uzp set the azimuth.
                    uyp = M(2, 1) * unx + M(2, 2) * uny + M(2, 3) * unz
                    uzp = M(3, 1) * unx + M(3, 2) * uny + M(3, 3) * unz

                    ' Declination is acos(|uyp|), in [0, π/2].
                    If Math.Abs(uyp - 1) < 0.00000001 Then
                        Torsion = 0
                    Else
                        If Math.Abs(uyp + 1) < 0.00000001 Then
                            Torsion = 0
                        Else
                            Torsion = Math.Acos(Math.Abs(uyp))
                        End If
                    End If

                    ' Tocos becomes the cosine of the vector's angle in the x–z plane measured
                    ' from z. It is set to 1 when the projection on that plane vanishes, which
                    ' gives azimuth 0.
                    Tocos = uxp * uxp + uzp * uzp
                    If Math.Abs(Tocos) < 0.00000001 Then
                        Tocos = 1
                    Else
                        Tocos = uzp / Math.Sqrt(Tocos)
                    End If
                    ' Azimuth over the full circle: acos gives [0, π] and the sign of uxp picks
                    ' the half, so uxp ≤ 0 yields 2π − acos.
                    If Math.Abs(Tocos - 1) < 0.00000001 Then
                        Ugfactibeta = 0
                    Else
                        If Math.Abs(Tocos + 1) < 0.00000001 Then
                            Ugfactibeta = 3.1415927
                        Else
                            If uxp > 0 Then
                                Ugfactibeta = Math.Acos(Tocos)
                            Else
                                Ugfactibeta = 2 * pi - Math.Acos(Tocos)
                            End If
                        End If
                    End If

                    .Tab_2T(Ind_Cour_Pix) = teta2

                    .Controle_Azi(Ind_Cour_Pix) = Ugfactibeta 'donne l'azimuth 
                    .Controle_Decli(Ind_Cour_Pix) = Torsion 'donne la declinaison 
                Next
            Next
            ' Multiplying by 180/π turns all four radian arrays into degrees; Facteur_Vol_Abs is
            ' dimensionless and left as is.
            Const rad_Tables As Single = 180 / pi
            Ind_Cour_Pix = -1
            For col_ipix = 0 To .Nb_Pixel_X - 1
                For lin_ipix = 0 To .Nb_Pixel_Y - 1
                    Ind_Cour_Pix = Ind_Cour_Pix + 1
                    .Tab_2T(Ind_Cour_Pix) *= rad_Tables
                    '*************************************************************************************************************************************************************

                    .Controle_Azi(Ind_Cour_Pix) *= rad_Tables 'donne l'azimuth 
                    .Controle_Decli(Ind_Cour_Pix) *= rad_Tables 'donne la declinaison
                    .Controle_Gamma(Ind_Cour_Pix) *= rad_Tables

                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Variant of the angle computation on unbinned pixel counts with column-major indexing, like
    ''' Calcul_Angles_1. It also fills 2-D Vecteur_Diff_X/Y/Z arrays indexed (col-1, lin-1), and it
    ''' can mark pixels in Intensite_Bin. The declination is held in Ugfactibeta and the azimuth in
    ''' Gamma_Eta.
    ''' </summary>
    Private Sub Calcul_Angles_2()
        Dim M(4 - 1, 4 - 1) As Single

        Dim unx As Single
        Dim uny As Single
        Dim unz As Single
        Dim Gamma_Eta, Gamma_Phi As Single
        Dim cos_ang_deux_theta As Single, sin_ang_deux_theta As Single
        Dim cos_ang_Khi As Single, sin_ang_Khi As Single
        Dim cos_ang_Theta As Single, sin_ang_Theta As Single
        Dim cos_ang_Phi As Single, sin_ang_Phi As Single
        Dim col_ipix As Long, lin_ipix As Long
        Dim uxp, uyp, uzp As Single
        Dim Tocos As Single
        Dim cos_Theta As Single
        Dim Ugfactibeta As Single
        Dim Torsion As Single
        Dim cos_Phi As Single, sin_Phi As Single
        Dim teta2 As Single
        Dim ux_diff, uy_diff, uz_diff As Single


        '    '**********			Déclaration des variables gonio
        Dim alpha, chi, phi As Single


        With Le_Cliche_Courant
            alpha = .Gonio_Deux_Theta
            chi = .Gonio_Khi
            phi = .Gonio_Phi
            cos_ang_deux_theta = Math.Cos(alpha * rad)
            sin_ang_deux_theta = Math.Sin(alpha * rad)

            If Lo_X_2D.Complement_Khi Then
                cos_ang_Khi = Math.Cos((pi / 2) - chi * rad)
                sin_ang_Khi = Math.Sin((pi / 2) - chi * rad)
            Else
                cos_ang_Khi = Math.Cos(chi * rad)
                sin_ang_Khi = Math.Sin(chi * rad)
            End If
            cos_ang_Theta = Math.Cos(.Gonio_Theta * rad)
            sin_ang_Theta = Math.Sin(.Gonio_Theta * rad)
            cos_ang_Phi = Math.Cos(phi * rad)
            sin_ang_Phi = Math.Sin(phi * rad)

            Dim triangle_necessaire As Single = cos_ang_Khi * sin_ang_Theta

            'Définition de la matrice de rotation de D vers M
            M(1, 1) = cos_ang_Phi * cos_ang_Khi
            M(1, 2) = -cos_ang_Phi * sin_ang_Khi * cos_ang_Theta - sin_ang_Phi * sin_ang_Theta
            M(1, 3) = -cos_ang_Phi * sin_ang_Khi * sin_ang_Theta + sin_ang_Phi * cos_ang_Theta
            M(2, 1) = sin_ang_Khi
            M(2, 2) = cos_ang_Khi * cos_ang_Theta
            M(2, 3) = cos_ang_Khi * sin_ang_Theta
            M(3, 1) = -sin_ang_Phi * cos_ang_Khi
            M(3, 2) = sin_ang_Phi * sin_ang_Khi * cos_ang_Theta - cos_ang_Phi * sin_ang_Theta
            M(3, 3) = sin_ang_Phi * sin_ang_Khi * sin_ang_Theta + cos_ang_Phi * cos_ang_Theta

            ReDim .Controle_Azi(.Nb_Pixel_X * .Nb_Pixel_Y - 1),
                .Controle_Decli(.Nb_Pixel_X * .Nb_Pixel_Y - 1),
                .Controle_Gamma(.Nb_Pixel_X * .Nb_Pixel_Y - 1), .Tab_2T(.Nb_Pixel_X * .Nb_Pixel_Y - 1), .Facteur_Vol_Abs(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ' The diffraction-vector arrays are two-dimensional, unlike the flat angle arrays, so
            ' callers index them by column and line.
            ReDim .Vecteur_Diff_X(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1), .Vecteur_Diff_Y(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1), .Vecteur_Diff_Z(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1)

            Dim ind_point_detecteur As Long = -1
            For col_ipix = 1 To .Nb_Pixel_X
                ' Column offset of the pixel centre from the detector centre in binned pixels, as
                ' in Calcul_Angles_1.
                Dim distpe As Single = col_ipix - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5
                For lin_ipix = 1 To .Nb_Pixel_Y
                    ind_point_detecteur = ind_point_detecteur + 1
                    Dim distpele_col As Single = lin_ipix - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5
                    ' Sample-to-pixel distance computed before the 2θ rotation; the rotation
                    ' preserves length, so it also serves as the rotated distance for teta2.
                    Dim distpel As Single = Math.Sqrt(distpe * distpe + le_Detecteur.Sample_Distance_px_bin * le_Detecteur.Sample_Distance_px_bin + distpele_col * distpele_col)
                    '
                    'Nouveau repere DSO
                    Dim dist_cote_tau = -distpele_col
                    ' The 2θ rotation here uses the opposite sign on the column term from
                    ' Calcul_Angles_1.
                    Dim dist_perp_tau = le_Detecteur.Sample_Distance_px_bin * sin_ang_deux_theta - distpe * cos_ang_deux_theta
                    Dim dist_source_det = -le_Detecteur.Sample_Distance_px_bin * cos_ang_deux_theta - distpe * sin_ang_deux_theta
                    Dim dist_source_pixel As Single = Math.Sqrt(dist_cote_tau * dist_cote_tau + dist_perp_tau * dist_perp_tau + dist_source_det * dist_source_det)

                    '
                    ' Math.Atan2(y, x)
                    ' Returns the angle whose tangent is the quotient of two specified numbers.
                    Gamma_Phi = Math.Atan2(dist_perp_tau, dist_cote_tau)
                    If Gamma_Phi < 0 Then Gamma_Phi = Gamma_Phi + 2 * pi
                    .Controle_Gamma(ind_point_detecteur) = Gamma_Phi

                    cos_Phi = Math.Cos(Gamma_Phi) ' evaluation de tau
                    sin_Phi = Math.Sin(Gamma_Phi)  ' evaluation de tau
                    ' The numerator equals −dist_source_det, so teta2 is the angle whose cosine is
                    ' the along-beam distance over the full distance; Acos keeps it in [0, π].
                    teta2 = Math.Acos((le_Detecteur.Sample_Distance_px_bin * cos_ang_deux_theta - distpe * sin_ang_deux_theta) / distpel)
                    Dim sin_Theta As Single = Math.Sin(teta2 / 2)
                    cos_Theta = Math.Cos(teta2 / 2)

                    ' Components built from the half angle teta2/2, Gamma and the goniometer
                    ' angles; these values, not the rotated unit vector, go into
                    ' Vecteur_Diff_X/Y/Z.
                    ux_diff = sin_Theta * (sin_ang_Phi * sin_ang_Khi * sin_ang_Theta + cos_ang_Phi * cos_ang_Theta) +
                        cos_Theta * cos_Phi * sin_ang_Phi * cos_ang_Khi - cos_Theta * sin_Phi * (sin_ang_Phi * sin_ang_Khi * cos_ang_Theta - cos_ang_Phi * sin_ang_Theta)
                    uy_diff = -sin_Theta * (cos_ang_Phi * sin_ang_Khi * sin_ang_Theta - sin_ang_Phi * cos_ang_Theta) -
                        cos_Theta * cos_Phi * cos_ang_Phi * cos_ang_Khi + cos_Theta * sin_Phi * (cos_ang_Phi * sin_ang_Khi * cos_ang_Theta + sin_ang_Phi * sin_ang_Theta)
                    uz_diff = sin_Theta * cos_ang_Khi * sin_ang_Theta - cos_Theta * sin_Phi * cos_ang_Khi * cos_ang_Theta - cos_Theta * cos_Phi * sin_ang_Khi

                    Torsion = sin_ang_Khi * Math.Sin(teta2) * cos_Phi - cos_ang_Khi * (sin_ang_Theta * Math.Cos(teta2) - cos_ang_Theta * Math.Sin(teta2) * sin_Phi)

                    If Math.Abs(Torsion + triangle_necessaire) < 0.00001 Then
                        .Facteur_Vol_Abs(ind_point_detecteur) = 1
                    Else
                        .Facteur_Vol_Abs(ind_point_detecteur) = 2 * Torsion / (triangle_necessaire + Torsion)
                    End If
                    ' 
                    '---------------------------------------------
                    unx = dist_cote_tau / dist_source_pixel
                    uny = dist_perp_tau / dist_source_pixel
                    unz = +dist_source_det / dist_source_pixel + 1 ' formule origine

                    '    'Passage du vecteur unitaire HorI>Hkfm
                    dist_source_pixel = Math.Sqrt(unx * unx + uny * uny + unz * unz)
                    If dist_source_pixel < 0.000001 Then
                        unx = 0
                        uny = 0
                        unz = 1
                    Else
                        unx = unx / dist_source_pixel
                        uny = uny / dist_source_pixel
                        unz = unz / dist_source_pixel
                    End If

                    uxp = M(1, 1) * unx + M(1, 2) * uny + M(1, 3) * unz
                    uyp = M(2, 1) * unx + M(2, 2) * uny + M(2, 3) * unz
                    uzp = M(3, 1) * unx + M(3, 2) * uny + M(3, 3) * unz

                    .Vecteur_Diff_X(col_ipix - 1, lin_ipix - 1) = ux_diff
                    .Vecteur_Diff_Y(col_ipix - 1, lin_ipix - 1) = uy_diff
                    .Vecteur_Diff_Z(col_ipix - 1, lin_ipix - 1) = uz_diff

                    ' Declination acos(|uyp|): 0 at uyp = ±1, π/2 when |uyp| is under 1e-4,
                    ' otherwise Acos.
                    If Math.Abs(uyp - 1) < 0.00000001 Then
                        Ugfactibeta = 0
                    Else
                        If Math.Abs(uyp + 1) < 0.00000001 Then
                            Ugfactibeta = 0
                        Else
                            If Math.Abs(uyp) < 0.0001 Then
                                Ugfactibeta = pi / 2
                            Else
                                Ugfactibeta = Math.Acos(Math.Abs(uyp))
                            End If
                        End If
                    End If

                    Tocos = uxp * uxp + uzp * uzp
                    If Math.Abs(Tocos) < 0.00000001 Then
                        Tocos = 1
                    Else
                        Tocos = uzp / Math.Sqrt(Tocos)
                    End If
                    ' Gamma_Eta, stored as the azimuth, is 0 or π at the Tocos extremes and
                    ' otherwise Acos(Tocos), whatever the sign of uxp.
                    If Math.Abs(Tocos - 1) < 0.00000001 Then
                        Gamma_Eta = 0
                    Else
                        If Math.Abs(Tocos + 1) < 0.00000001 Then
                            Gamma_Eta = 3.1415927
                        Else
                            If uxp > 0 Then
                                Gamma_Eta = Math.Acos(Tocos)
                            Else
                                Gamma_Eta = Math.Acos(Tocos)
                            End If
                        End If
                    End If
                    '************************************
                    .Tab_2T(ind_point_detecteur) = teta2
                    .Controle_Gamma(ind_point_detecteur) = Gamma_Phi
                    .Controle_Azi(ind_point_detecteur) = Gamma_Eta 'donne l'azimuth 
                    .Controle_Decli(ind_point_detecteur) = Ugfactibeta 'donne la declinaison 
                    .Vecteur_Diff_X(col_ipix - 1, lin_ipix - 1) = ux_diff
                    .Vecteur_Diff_Y(col_ipix - 1, lin_ipix - 1) = uy_diff
                    .Vecteur_Diff_Z(col_ipix - 1, lin_ipix - 1) = uz_diff

                    ' When edge masking is on, pixels whose expression is zero or negative get
                    ' -1000 in Intensite_Bin. The expression uses Khi as π/2 − Gonio_Khi whatever
                    ' the Complement_Khi setting, and any value at or below -999 is what
                    ' Create_Histo_Chart skips.
                    If Les_Parametres.Masque_bord Then
                        If Math.Sin(pi / 2 - .Gonio_Khi * rad) * (Math.Cos(Gamma_Phi - pi / 2) * cos_ang_Theta * Math.Sin(teta2) - sin_ang_Theta * Math.Cos(teta2)) - Math.Cos(pi / 2 - .Gonio_Khi * rad) * Math.Sin(Gamma_Phi - pi / 2) * Math.Sin(teta2) <= 0.0 Then
                            'j'identifie le pixel masqué par une valeur intensite=-1000 ce qui permet de ne pas les compter dans la moyenne 
                            .Intensite_Bin(ind_point_detecteur) = -1000
                        End If
                    End If
                Next
            Next

            ind_point_detecteur = -1
            For col_ipix = 0 To .Nb_Pixel_X - 1
                For lin_ipix = 0 To .Nb_Pixel_Y - 1
                    ind_point_detecteur += 1
                    ' Dividing by rad reverses the degree-to-radian factor used on the goniometer
                    ' angles, so the arrays end in degrees.
                    .Tab_2T(ind_point_detecteur) /= rad
                    .Controle_Azi(ind_point_detecteur) /= rad
                    .Controle_Decli(ind_point_detecteur) /= rad
                    .Controle_Gamma(ind_point_detecteur) /= rad
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Angle computation on the binned image, working in millimetres with Sample_Distance_mm and
    ''' the binned pixel size. It indexes row by row: index = (lin-1)·Nb_Pixel_X_bin + (col-1),
    ''' unlike the column-major variants above. Phi is left out of M and added to the azimuth
    ''' afterwards. With Masque_bord = 1, pixels failing the orientation test or lying outside a
    ''' circle get -1001 in Intensite.
    ''' </summary>
    Private Sub Calcul_Angles_3()
        Dim M(4 - 1, 4 - 1) As Single
        ' Holds the mask radius in binned pixels; its square, compared against below, goes into
        ' Rayon_carre_bord_detecteur_pix_bin. Example: radius 1000 and binning 2 give 500, squared
        ' 250000.
        Dim Rayon_carre_bord_detecteur As Single = CSng(Les_Parametres.Masque_bord_rayon / Les_Parametres.Binning)
        Dim unx, uny, unz, Gamma_Phi, cos_ang_deux_theta, sin_ang_deux_theta, cos_ang_Khi, sin_ang_Khi, cos_ang_Theta, sin_ang_Theta, cos_ang_Phi, sin_ang_Phi As Single
        Dim col_ipix, lin_ipix As Long
        Dim uxp, uyp, uzp As Single
        Dim Ugfactibeta As Single
        Dim Torsion As Single
        Dim cos_Phi, sin_Phi As Single
        Dim teta2 As Single
        Dim Rayon_carre_bord_detecteur_pix_bin As Single
        Rayon_carre_bord_detecteur_pix_bin = Rayon_carre_bord_detecteur * Rayon_carre_bord_detecteur
        ' Mask circle centre, converted to binned pixel units by the same binning divisor.
        Dim Centre_X = Les_Parametres.Masque_bord_X_C / Les_Parametres.Binning
        Dim Centre_Y = Les_Parametres.Masque_bord_Y_C / Les_Parametres.Binning

        Dim alpha, phi As Single
        With Le_Cliche_Courant
            alpha = .Gonio_Deux_Theta
            ' The variable phi holds the Theta goniometer angle here; it drives cos/sin_ang_Theta.
            phi = .Gonio_Theta
            cos_ang_deux_theta = Math.Cos(alpha * rad)
            sin_ang_deux_theta = Math.Sin(alpha * rad)
            If Lo_X_2D.Complement_Khi Then
                cos_ang_Khi = Math.Cos((90 - .Gonio_Khi) * rad)
                sin_ang_Khi = Math.Sin((90 - .Gonio_Khi) * rad)
            Else
                cos_ang_Khi = Math.Cos(.Gonio_Khi * rad)
                sin_ang_Khi = Math.Sin(.Gonio_Khi * rad)
            End If
            cos_ang_Theta = Math.Cos(phi * rad)
            sin_ang_Theta = Math.Sin(phi * rad)
            ' Cos 1 and sin 0 reduce M to Khi and Theta only: row 3 becomes (0, −sinθ, cosθ).
            cos_ang_Phi = 1 'on passe d'un repere lié au goniometre à un repere lié au detecteur
            sin_ang_Phi = 0 'on passe d'un repere lié au goniometre à un repere lié au detecteur

            'Definition de la matrice de passage du repère lié au gonio au repere lié au detecteur

            Dim triangle_necessaire As Single = cos_ang_Khi * sin_ang_Theta
            M(1, 1) = cos_ang_Phi * cos_ang_Khi
            M(1, 2) = -cos_ang_Phi * sin_ang_Khi * cos_ang_Theta - sin_ang_Phi * sin_ang_Theta
            M(1, 3) = -cos_ang_Phi * sin_ang_Khi * sin_ang_Theta + sin_ang_Phi * cos_ang_Theta
            M(2, 1) = sin_ang_Khi
            M(2, 2) = cos_ang_Khi * cos_ang_Theta
            M(2, 3) = cos_ang_Khi * sin_ang_Theta
            M(3, 1) = -sin_ang_Phi * cos_ang_Khi
            M(3, 2) = sin_ang_Phi * sin_ang_Khi * cos_ang_Theta - cos_ang_Phi * sin_ang_Theta
            M(3, 3) = sin_ang_Phi * sin_ang_Khi * sin_ang_Theta + cos_ang_Phi * cos_ang_Theta

            ' Sized on binned counts, which match the binned Intensite range that
            ' Create_Histo_Chart walks.
            ReDim .Controle_Azi(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1),
                .Controle_Decli(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1),
                .Controle_Gamma(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1), .Tab_2T(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1), .Facteur_Vol_Abs(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
            ReDim .Vecteur_Diff_X(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1), .Vecteur_Diff_Y(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1), .Vecteur_Diff_Z(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1)

            Dim Ox_Centre = le_Detecteur.X_centre_mm_bin
            Dim Oy_Centre = le_Detecteur.Y_centre_mm_bin
            ' All distances in this loop are in mm: pixel centres from the binned pixel size in
            ' mm, the sample distance in mm.
            Dim det_SDD = le_Detecteur.Sample_Distance_mm
            Dim Ind_Cour_Pix As Long = -1
            ' Line is the outer loop, so consecutive flat indexes run along a row of columns.
            For lin_ipix = 1 To .Nb_Pixel_Y_bin
                ' Centre of the pixel in mm relative to the detector centre: (lin − 0.5) pixel
                ' sizes minus the centre position.
                Dim dist_px_det_Y_gonio_discretise As Single = (lin_ipix - 0.5) * le_Detecteur.Pixel_Size_Y_mm_bin - Oy_Centre
                For col_ipix = 1 To .Nb_Pixel_X_bin
                    Dim dist_px_det_X_gonio_discretise As Single = (col_ipix - 0.5) * le_Detecteur.Pixel_Size_X_mm_bin - Ox_Centre
                    Ind_Cour_Pix = Ind_Cour_Pix + 1
                    Dim SOPIX As Single = Math.Sqrt(dist_px_det_X_gonio_discretise * dist_px_det_X_gonio_discretise + dist_px_det_Y_gonio_discretise * dist_px_det_Y_gonio_discretise + det_SDD * det_SDD)
                    'Nouveau repere DSO
                    Dim dist_cote_gamma = -dist_px_det_Y_gonio_discretise
                    ' Rotation of (column offset, sample distance) by the detector 2θ, same sign
                    ' convention as Calcul_Angles_1.
                    Dim dist_perp_gamma = det_SDD * sin_ang_deux_theta + dist_px_det_X_gonio_discretise * cos_ang_deux_theta
                    Dim dist_source_det = -det_SDD * cos_ang_deux_theta + dist_px_det_X_gonio_discretise * sin_ang_deux_theta
                    Dim dist_source_pixel As Single = Math.Sqrt(dist_cote_gamma * dist_cote_gamma + dist_perp_gamma * dist_perp_gamma + dist_source_det * dist_source_det)
                    ' Example for the centre pixel with 2θ = 30°: cote 0 and perp 0.5·SDD give
                    ' Gamma = atan2(0.5, 0) = π/2, i.e. 90°.
                    Gamma_Phi = Math.Atan2(dist_perp_gamma, dist_cote_gamma)
                    If Gamma_Phi < 0 Then
                        Gamma_Phi = Gamma_Phi + 2 * pi
                    End If
                    .Controle_Gamma(Ind_Cour_Pix) = Gamma_Phi
                    cos_Phi = Math.Cos(Gamma_Phi)  ' evaluation de tau
                    sin_Phi = Math.Sin(Gamma_Phi)  '
                    ' The numerator equals −dist_source_det and SOPIX equals dist_source_pixel.
                    ' For the centre pixel at 2θ = 30°, that is acos(0.866·SDD/SDD) = 30°.
                    teta2 = Math.Acos((det_SDD * cos_ang_deux_theta - dist_px_det_X_gonio_discretise * sin_ang_deux_theta) / SOPIX)
                    Torsion = sin_ang_Khi * Math.Sin(teta2) * cos_Phi - cos_ang_Khi * (sin_ang_Theta * Math.Cos(teta2) - cos_ang_Theta * Math.Sin(teta2) * sin_Phi)

                    If Math.Abs(Torsion + triangle_necessaire) < 0.00001 Then
                        .Facteur_Vol_Abs(Ind_Cour_Pix) = 1
                    Else
                        .Facteur_Vol_Abs(Ind_Cour_Pix) = 2 * Torsion / (triangle_necessaire + Torsion)
                    End If

                    unx = dist_cote_gamma / dist_source_pixel
                    uny = dist_perp_gamma / dist_source_pixel
                    ' Adding 1 to z gives the sum of the pixel direction and (0,0,1). For the 30°
                    ' centre pixel: (0, 0.5, 0.134), which normalises to (0, 0.966, 0.259), 15°
                    ' from the y axis.
                    unz = dist_source_det / dist_source_pixel + 1 'formule origine

                    dist_source_pixel = Math.Sqrt(unx * unx + uny * uny + unz * unz)
                    If dist_source_pixel < 0.000001 Then
                        unx = 0
                        uny = 0
                        unz = 1
                    Else
                        unx = unx / dist_source_pixel
                        uny = uny / dist_source_pixel
                        unz = unz / dist_source_pixel
                    End If

                    uxp = M(1, 1) * unx + M(1, 2) * uny + M(1, 3) * unz
                    uyp = M(2, 1) * unx + M(2, 2) * uny + M(2, 3) * unz
                    uzp = M(3, 1) * unx + M(3, 2) * uny + M(3, 3) * unz

                    ' Torsion now holds the declination acos(|uyp|): 0 at ±1, π/2 when |uyp| is
                    ' below 1e-6.
                    If Math.Abs(uyp - 1) < 0.00000001 Then
                        Torsion = 0
                    Else
                        If Math.Abs(uyp + 1) < 0.00000001 Then
                            Torsion = 0
                        Else
                            If Math.Abs(uyp) < 0.000001 Then
                                Torsion = pi / 2
                            Else
                                Torsion = Math.Acos(Math.Abs(uyp))
                            End If
                        End If
                    End If

                    .Tab_2T(Ind_Cour_Pix) = teta2

                    ' Azimuth is atan2(uzp, uxp) plus the sample Phi. When the x–z projection is
                    ' almost zero (squared length under 1e-4), only Phi is used, because the
                    ' second assignment replaces the first.
                    If uzp * uzp + uxp * uxp < 0.0001 Then
                        Ugfactibeta = Math.Atan2(uzp, uxp)
                        Ugfactibeta = .Gonio_Phi * rad
                    Else
                        Ugfactibeta = Math.Atan2(uzp, uxp) + .Gonio_Phi * rad
                    End If

                    ' atan2 lies in (−π, π]; the two additions of 2π and the one subtraction bring
                    ' the sum with Phi back into [0, 2π] for Phi within one turn either way.
                    If Ugfactibeta < 0 Then
                        Ugfactibeta = Ugfactibeta + 2 * pi
                    End If
                    If Ugfactibeta < 0 Then
                        Ugfactibeta = Ugfactibeta + 2 * pi
                    End If
                    If Ugfactibeta > 2 * pi Then
                        Ugfactibeta = Ugfactibeta - 2 * pi
                    End If
                    .Controle_Azi(Ind_Cour_Pix) = Ugfactibeta 'donne l'azimuth 
                    .Controle_Decli(Ind_Cour_Pix) = Torsion 'donne la declinaison 

                    ' Here the stored diffraction vector is the rotated unit vector itself, in the
                    ' frame of M without Phi.
                    .Vecteur_Diff_X(col_ipix - 1, lin_ipix - 1) = uxp
                    .Vecteur_Diff_Y(col_ipix - 1, lin_ipix - 1) = uyp
                    .Vecteur_Diff_Z(col_ipix - 1, lin_ipix - 1) = uzp
                    ' Edge masking writes -1001 into Intensite; any value at or below -999 is what
                    ' Create_Histo_Chart skips.
                    If Les_Parametres.Masque_bord = 1 Then
                        ' The two tests are the same expression, with sin and cos of Khi swapped
                        ' when Complement_Khi replaces Khi by 90° − Khi.
                        If Lo_X_2D.Complement_Khi Then
                            If Math.Sin(.Gonio_Khi * rad) * (Math.Cos(Gamma_Phi - pi / 2) * Math.Cos(.Gonio_Theta * rad) * Math.Sin(teta2) - Math.Sin(.Gonio_Theta * rad) * Math.Cos(teta2)) - Math.Cos(.Gonio_Khi * rad) * Math.Sin(Gamma_Phi - pi / 2) * Math.Sin(teta2) <= 0.0 Then
                                'j'identifie le pixel masqué par une valeur intensite=-1001 ce qui permet de ne pas le compter dans la moyenne comme les pixels masqués par le beamstop
                                .Intensite(Ind_Cour_Pix) = -1001
                            End If
                        Else
                            If Math.Sin(pi / 2 - .Gonio_Khi * rad) * (Math.Cos(Gamma_Phi - pi / 2) * Math.Cos(.Gonio_Theta * rad) * Math.Sin(teta2) - Math.Sin(.Gonio_Theta * rad) * Math.Cos(teta2)) - Math.Cos(pi / 2 - .Gonio_Khi * rad) * Math.Sin(Gamma_Phi - pi / 2) * Math.Sin(teta2) <= 0.0 Then
                                'j'identifie le pixel masqué par une valeur intensite=-1001 ce qui permet de ne pas le compter dans la moyenne comme les pixels masqués par le beamstop
                                .Intensite(Ind_Cour_Pix) = -1001
                            End If
                        End If
                        ' Circular mask in binned pixel units: (col − 0.5, lin − 0.5) is the pixel
                        ' centre, and pixels whose squared distance from the centre exceeds the
                        ' squared radius are marked.
                        If (col_ipix - Centre_X - 0.5) * (col_ipix - Centre_X - 0.5) + (lin_ipix - Centre_Y - 0.5) * (lin_ipix - Centre_Y - 0.5) > Rayon_carre_bord_detecteur_pix_bin Then
                            .Intensite(Ind_Cour_Pix) = -1001
                        End If
                    End If
                Next
            Next
            ' Dividing by rad reverses the degree-to-radian factor, leaving the four angle arrays
            ' in degrees.
            For Ind_Cour_Pix = 0 To .Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1
                .Tab_2T(Ind_Cour_Pix) = .Tab_2T(Ind_Cour_Pix) / rad
                .Controle_Azi(Ind_Cour_Pix) = .Controle_Azi(Ind_Cour_Pix) / rad
                .Controle_Decli(Ind_Cour_Pix) = .Controle_Decli(Ind_Cour_Pix) / rad
                .Controle_Gamma(Ind_Cour_Pix) = .Controle_Gamma(Ind_Cour_Pix) / rad
            Next
        End With
    End Sub


End Class

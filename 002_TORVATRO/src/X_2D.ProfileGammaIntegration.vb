' Builds a 2theta intensity profile from the current binned detector image by sampling it along
' arcs of constant 2theta over a range of gamma angles. Detector distance, beam centre and pixel
' size come from le_Detecteur, the angle ranges from Les_Parametres or the arguments, and the
' pixels from Le_Cliche_Courant. Each profile variant rebuilds the shared X_to_plot array, one
' value per 2theta step. The variants differ in nearest-pixel versus bilinear sampling, in how the
' gamma step is chosen, and in how empty steps are reported; one variant instead bins every pixel
' by its precomputed 2theta. Integration_Gamma_CRM_cc reduces one 2theta/gamma window to mean
' intensity, background, azimuth and declination, and calls Azi_Proche so azimuths average
' correctly across 0/360.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports Accord.Math.Optimization.Losses


Partial Public Class X_2D

    'les fonctions d'intégration gamma par d'autres méthodes de calcul ici 


    Private Sub Integration_Gamma_aa_PROF(ByRef Gamma_min As Single, ByRef Gamma_max As Single, ByRef Gamma_Step As Single)
        'on intègre par rapport à gamma  
        'On calcule à partir du 2theta Théorique, le plan d'autres 2teta et gamma passant par 

        Dim min_Teta As Single = Les_Parametres.Dtheta_Inf
        ' Samples the nearest pixel for each (2theta, gamma) pair and averages the accepted
        ' samples of each 2theta step into X_to_plot; the gamma step is derived here and written
        ' back to the caller.
        Dim max_Teta As Single = Les_Parametres.Dtheta_Sup
        Dim Pas_decli As Single = Les_Parametres.Dtheta_Step
        Dim limite_intens As Single = 0

        Dim distance As Single = le_Detecteur.Sample_Distance_px_bin
        ' Dividing the centre in mm by the pixel size puts the centre in binned pixel units, the
        ' same unit as distance.
        Dim centre_x As Single = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Dim centre_y As Single = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin
        Dim nb_X_bin As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim nb_Y_bin As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin

        Dim i, j, k, p, q As Long
        Dim deg_aa As Single
        ' VB is case-insensitive, so Max_Teta is max_Teta, and the Integer conversion rounds: 20
        ' to 40 with step 0.05 gives 400 steps, step j starting at min_Teta + j * Pas_decli.
        Dim nb_Angle_GAMMA As Integer = (Max_Teta - Min_Teta) / Pas_decli
        ' The gamma sample count is tied to the image height, twice the number of binned rows, so
        ' taller images are sampled more densely along each arc.
        Dim nb_Angle_aa As Integer = 2 * nb_Y_bin
        Dim Cos_Gamma(nb_Angle_aa - 1) As Single
        Dim Sin_Gamma(nb_Angle_aa - 1) As Single

        Dim Cos_theta As Single, Sin_theta As Single, tan_teta_i As Single, distance_gamma As Single
        Dim x As Single, y As Single
        Dim nb_valeur(nb_Angle_GAMMA) As Single

        ReDim X_to_plot(nb_Angle_GAMMA - 1)

        ' The caller's Gamma_Step is replaced: for -30 to 30 and 512 rows, 1024 samples give a
        ' step of 60/1024, about 0.0586 degrees.
        Gamma_Step = (Gamma_max - Gamma_min) / nb_Angle_aa

        For i = 0 To nb_Angle_aa - 1
            ' The cosine and sine tables are filled once because every 2theta step reuses the same
            ' gamma angles.
            deg_aa = ((Gamma_min) + i * Gamma_Step) * rad
            Cos_Gamma(i) = Cos(deg_aa)
            Sin_Gamma(i) = Sin(deg_aa)
        Next

        With Le_Cliche_Courant
            Cos_theta = Cos(.Gonio_Deux_Theta * rad)
            Sin_theta = Sin(.Gonio_Deux_Theta * rad)

            For j = 0 To nb_Angle_GAMMA - 1
                tan_teta_i = Tan((min_Teta + j * Pas_decli) * rad)

                For i = 0 To nb_Angle_aa - 1
                    ' Maps the pair to detector offsets in pixels with the detector turned by
                    ' Gonio_Deux_Theta; at Gonio_Deux_Theta = 0 this reduces to x =
                    ' distance*tan*sin(gamma), y = -distance*tan*cos(gamma), a circle of radius
                    ' distance*tan around the centre.
                    distance_gamma = distance * (Cos_theta * tan_teta_i * Sin_Gamma(i) - Sin_theta) / (Cos_theta + Sin_theta * tan_teta_i * Sin_Gamma(i))
                    y = ((distance_gamma * Sin_theta) - distance * Cos_theta) * tan_teta_i * Cos_Gamma(i)

                    ' When the denominator nears zero the offset grows without bound or becomes
                    ' NaN; the comparison then fails and -100 marks the point so the bounds test
                    ' below drops it.
                    If Math.Abs(distance_gamma + centre_x) < 65000 Then q = Int(distance_gamma + centre_x) Else q = -100
                    If Math.Abs(y + centre_y) < 65000 Then p = Int(y + centre_y) Else p = -100
                    ' Intensite is read row-major with nb_X_bin pixels per row: column q of row p.
                    k = q + p * nb_X_bin

                    ' AndAlso stops at the first failed bound, so Intensite is only read with a
                    ' valid index; the >= 0 threshold lets zero pixels count toward the average.
                    If q >= 0 AndAlso p >= 0 AndAlso q < nb_X_bin AndAlso p < nb_Y_bin AndAlso .Intensite(k) >= limite_intens Then
                        X_to_plot(j) += .Intensite(k)
                        nb_valeur(j) += 1
                    End If
                Next
            Next
            ' nb_valeur has one more slot than X_to_plot and that last slot is never incremented,
            ' so the final pass divides nothing; steps with no accepted sample stay 0.
            For i = 0 To nb_Angle_GAMMA
                If nb_valeur(i) > 0 Then X_to_plot(i) /= nb_valeur(i)
            Next

        End With

    End Sub
    ''' <summary>
    ''' Same nearest-pixel averaging as the aa variant, but the gamma sample count comes from the
    ''' caller's Gamma_Step, which is left unchanged.
    ''' </summary>
    Private Sub Integration_Gamma_bb_PROF(ByRef Gamma_min As Single, ByRef Gamma_max As Single, ByRef Gamma_Step As Single)
        'on intègre par rapport à gamma  
        'On calcule à partir du 2theta Théorique, le plan d'autres 2teta et gamma passant par 

        Dim min_Teta As Single = Les_Parametres.Dtheta_Inf
        Dim max_Teta As Single = Les_Parametres.Dtheta_Sup
        Dim Pas_decli As Single = Les_Parametres.Dtheta_Step
        Dim limite_intens As Single = 0

        Dim distance As Single = le_Detecteur.Sample_Distance_px_bin
        Dim centre_x As Single = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Dim centre_y As Single = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin
        Dim nb_X_bin As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim nb_Y_bin As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin

        Dim i, j, k, p, q As Long
        Dim deg_aa As Single
        Dim nb_Angle_GAMMA As Integer = (Max_Teta - Min_Teta) / Pas_decli
        ' Rounded count: range 60 with step 0.5 gives 120 samples; since the step is not refitted,
        ' the last sample Gamma_min + 119*0.5 can fall short of Gamma_max.
        Dim nb_Angle_aa As Integer = (Gamma_max - Gamma_min) / Gamma_Step
        Dim Cos_Gamma(nb_Angle_aa - 1) As Single
        Dim Sin_Gamma(nb_Angle_aa - 1) As Single

        Dim Cos_theta As Single, Sin_theta As Single, tan_teta_i As Single, distance_gamma As Single
        Dim x As Single, y As Single
        Dim nb_valeur(nb_Angle_GAMMA) As Single

        ReDim X_to_plot(nb_Angle_GAMMA - 1)

        For i = 0 To nb_Angle_aa - 1
            deg_aa = ((Gamma_min) + i * Gamma_Step) * rad
            Cos_Gamma(i) = Cos(deg_aa)
            Sin_Gamma(i) = Sin(deg_aa)
        Next

        With Le_Cliche_Courant
            Cos_theta = Cos(.Gonio_Deux_Theta * rad)
            Sin_theta = Sin(.Gonio_Deux_Theta * rad)

            For j = 0 To nb_Angle_GAMMA - 1
                tan_teta_i = Tan((min_Teta + j * Pas_decli) * rad)

                For i = 0 To nb_Angle_aa - 1
                    distance_gamma = distance * (Cos_theta * tan_teta_i * Sin_Gamma(i) - Sin_theta) / (Cos_theta + Sin_theta * tan_teta_i * Sin_Gamma(i))
                    y = ((distance_gamma * Sin_theta) - distance * Cos_theta) * tan_teta_i * Cos_Gamma(i)

                    If Math.Abs(distance_gamma + centre_x) < 65000 Then q = Int(distance_gamma + centre_x) Else q = -100
                    If Math.Abs(y + centre_y) < 65000 Then p = Int(y + centre_y) Else p = -100
                    k = q + p * nb_X_bin

                    If q >= 0 AndAlso p >= 0 AndAlso q < nb_X_bin AndAlso p < nb_Y_bin AndAlso .Intensite(k) >= limite_intens Then
                        X_to_plot(j) += .Intensite(k)
                        nb_valeur(j) += 1
                    End If
                Next

            Next

        End With

        ' Averaging after the With block gives the same result as doing it inside, since only
        ' locals and X_to_plot are used.
        For i = 0 To nb_Angle_GAMMA
            If nb_valeur(i) > 0 Then X_to_plot(i) /= nb_valeur(i)
        Next

    End Sub
    ''' <summary>
    ''' Like the bb variant but each sample is bilinearly interpolated from the four pixels around
    ''' the mapped point instead of taken from the nearest pixel.
    ''' </summary>
    Private Sub Integration_Gamma_cc_PROF(ByRef Gamma_min As Single, ByRef Gamma_max As Single, ByRef Gamma_Step As Single)
        'on intègre par rapport à gamma   interpolation
        'On calcule à partir du 2theta Théorique, le plan d'autres 2teta et gamma passant par 

        Dim min_Teta As Single = Les_Parametres.Dtheta_Inf
        Dim max_Teta As Single = Les_Parametres.Dtheta_Sup
        Dim Pas_decli As Single = Les_Parametres.Dtheta_Step
        Dim limite_intens As Single = 0

        Dim distance As Single = le_Detecteur.Sample_Distance_px_bin
        Dim centre_x As Single = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Dim centre_y As Single = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin
        Dim nb_X_bin As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim nb_Y_bin As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin

        Dim i, j, p, q As Long
        Dim deg_aa As Single, ij As Long
        Dim nb_Angle_GAMMA As Integer = (Max_Teta - Min_Teta) / Pas_decli
        Dim nb_Angle_aa As Integer = (Gamma_max - Gamma_min) / Gamma_Step
        Dim Cos_Gamma(nb_Angle_aa - 1) As Single
        Dim Sin_Gamma(nb_Angle_aa - 1) As Single

        Dim Cos_theta As Single, Sin_theta As Single, tan_teta_i As Single, distance_gamma As Single
        Dim x As Single, y As Single, dx As Single, dy As Single, x2 As Single, y2 As Single
        Dim interpole_Q11 As Single, interpole_Q21 As Single, interpole_Q12 As Single, interpole_Q22 As Single
        Dim nb_valeur(nb_Angle_GAMMA) As Single

        ' The step is refitted so the rounded count spans the range exactly: 60 with 0.7 gives
        ' 85.7, rounded to 86 samples, so the step becomes 60/86, about 0.698.
        Gamma_Step = (Gamma_max - Gamma_min) / nb_Angle_aa
        ReDim X_to_plot(nb_Angle_GAMMA - 1)

        For i = 0 To nb_Angle_aa - 1
            deg_aa = ((Gamma_min) + i * Gamma_Step) * rad
            Cos_Gamma(i) = Cos(deg_aa)
            Sin_Gamma(i) = Sin(deg_aa)
        Next

        With Le_Cliche_Courant
            Cos_theta = Cos(.Gonio_Deux_Theta * rad)
            Sin_theta = Sin(.Gonio_Deux_Theta * rad)

            For j = 0 To nb_Angle_GAMMA - 1
                tan_teta_i = Tan((min_Teta + j * Pas_decli) * rad)

                For i = 0 To nb_Angle_aa - 1
                    distance_gamma = distance * (Cos_theta * tan_teta_i * Sin_Gamma(i) - Sin_theta) / (Cos_theta + Sin_theta * tan_teta_i * Sin_Gamma(i))
                    y = ((distance_gamma * Sin_theta) - distance * Cos_theta) * tan_teta_i * Cos_Gamma(i)
                    ' interpolation bi linéaire

                    x = distance_gamma + centre_x
                    y = y + centre_y

                    If Math.Abs(x) < 65000 Then q = Int(x) Else q = -100
                    If Math.Abs(y) < 65000 Then p = Int(y) Else p = -100
                    ' x2 and y2 are the right and lower neighbours; requiring both inside the
                    ' image keeps ij+1+nb_X_bin a valid index.
                    x2 = q + 1
                    y2 = p + 1
                    ij = q + p * nb_X_bin

                    ' The threshold is strict here and is tested only on the top-left pixel, so a
                    ' sample whose top-left pixel is zero is dropped even if its neighbours are
                    ' not.
                    If q >= 0 AndAlso p >= 0 AndAlso x2 < nb_X_bin AndAlso y2 < nb_Y_bin AndAlso .Intensite(ij) > limite_intens Then
                        dx = x - q
                        dy = y - p
                        ' The four weights sum to 1: x = 10.25, y = 5.5 gives 0.375, 0.125, 0.375
                        ' and 0.125 for the top-left, top-right, bottom-left and bottom-right
                        ' pixels.
                        X_to_plot(j) = X_to_plot(j) + .Intensite(ij) * (x2 - x) * (y2 - y) + .Intensite(ij + 1) * dx * (y2 - y) + .Intensite(ij + nb_X_bin) * (x2 - x) * dy + .Intensite(ij + 1 + nb_X_bin) * dx * dy
                        nb_valeur(j) += 1
                    End If
                Next
            Next

        End With

        For i = 0 To nb_Angle_GAMMA
            If nb_valeur(i) > 0 Then X_to_plot(i) /= nb_valeur(i)
        Next

    End Sub
    ''' <summary>
    ''' Bins every pixel of the image by its value in Tab_2T and sums intensities per 2theta step
    ''' without averaging; the gamma arguments are not read.
    ''' </summary>
    Private Sub Integration_Gamma_dd_PROF(ByRef Gamma_min As Single, ByRef Gamma_max As Single, ByRef Gamma_Step As Single)
        'on intègre par rapport à gamma   interpolation
        'On calcule à partir du 2theta Théorique, le plan d'autres 2teta et gamma passant par 

        Dim min_Teta As Single = Les_Parametres.Dtheta_Inf
        Dim max_Teta As Single = Les_Parametres.Dtheta_Sup
        Dim Pas_decli As Single = Les_Parametres.Dtheta_Step
        Dim limite_intens As Single = 0


        Dim centre_x As Single = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Dim centre_y As Single = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin
        Dim nb_X_bin As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim nb_Y_bin As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin
        Dim nb_Angle_GAMMA As Integer = (Max_Teta - Min_Teta) / Pas_decli

        ReDim X_to_plot(nb_Angle_GAMMA - 1)


        Dim i As Integer
        Dim Itheta As Integer


        With Le_Cliche_Courant
            For i = 0 To nb_X_bin * nb_Y_bin - 1
                ' Int floors: with Min_Teta 20 and step 0.05, a pixel at 20.12 goes to step 2 and
                ' one at 19.9 gives -2.
                Itheta = Int((.Tab_2T(i) - Min_Teta) / Pas_decli)
                ' Clamping puts pixels below or above the range into the first or last step, so
                ' the edge values also collect everything outside.
                Itheta = Max(0, Itheta)
                Itheta = Min(nb_Angle_GAMMA - 1, Itheta)
                X_to_plot(Itheta) += .Intensite(i)
            Next

        End With

    End Sub
    ''' <summary>
    ''' Bilinear arc integration with every range read from Les_Parametres; cosine and sine of gamma
    ''' are computed per sample instead of from tables.
    ''' </summary>
    Private Sub Integration_Gamma_dt2(ByRef compteur As Integer)
        Dim min_Teta, max_Teta, Pas_decli As Single
        Dim limite_intens As Single = 0
        Dim Gamma_sup, Gamma_inf, Gamma_Step As Single

        Dim distance As Single = le_Detecteur.Sample_Distance_px_bin
        Dim centre_x As Single = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Dim centre_y As Single = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin
        Dim nb_X_bin As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim nb_Y_bin As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin

        With Les_Parametres
            min_Teta = .Dtheta_Inf
            max_Teta = .Dtheta_Sup
            Pas_decli = .Dtheta_Step
            Gamma_sup = .Gamma_Sup
            Gamma_inf = .Gamma_Inf
            Gamma_Step = .Gamma_Step
        End With


        Dim i, j, p, q, x2, y2, ij As Integer
        Dim deg_aa, Cos_gamma, Sin_Gamma As Single
        Dim nb_Angle_GAMMA As Integer = (Max_Teta - Min_Teta) / Pas_decli
        ' Rounded, not refitted: the gamma step stays as set in Les_Parametres.
        Dim nb_Angle_aa As Integer = (Gamma_sup - Gamma_inf) / Gamma_Step

        Dim Cos_theta, Sin_theta, tan_teta_i, distance_gamma As Single
        Dim x, y, dx, dy As Single
        Dim interpole_Q11, interpole_Q21, interpole_Q12, interpole_Q22 As Single
        Dim nb_valeur(nb_Angle_GAMMA) As Single

        ReDim X_to_plot(nb_Angle_GAMMA - 1)

        q = 0
        ' Sets every profile step to zero before the sums.
        While q <= nb_Angle_GAMMA - 1
            X_to_plot(q) = 0
            q = q + 1
        End While


        With Le_Cliche_Courant


            Cos_theta = Cos(.Gonio_Deux_Theta * rad)
            Sin_theta = Sin(.Gonio_Deux_Theta * rad)


            j = 0
            ' pour tous les 2 theta 
            While j <= nb_Angle_GAMMA - 1
                ' 2theta+90
                tan_teta_i = Tan((min_Teta + j * Pas_decli) * rad)
                ' pour tous les gamma 
                i = 1

                ' i starts at 1, so the first sample lies at Gamma_inf and the last at Gamma_inf +
                ' (nb_Angle_aa-1)*Gamma_Step.
                While i <= nb_Angle_aa

                    deg_aa = (Gamma_inf + (i - 1) * Gamma_Step) * rad
                    ' gamma interpolation avec xo et yo
                    Cos_gamma = Cos(deg_aa)
                    Sin_Gamma = Sin(deg_aa)

                    distance_gamma = distance * (Cos_theta * tan_teta_i * Sin_Gamma - Sin_theta) / (Cos_theta + Sin_theta * tan_teta_i * Sin_Gamma)
                    y = ((distance_gamma * Sin_theta) - distance * Cos_theta) * tan_teta_i * Cos_gamma
                    x = distance_gamma

                    x = x + centre_x
                    y = y + centre_y

                    If Math.Abs(x) < 65000 Then q = Int(x) Else q = -100
                    If Math.Abs(y) < 65000 Then p = Int(y) Else p = -100

                    x2 = q + 1
                    y2 = p + 1

                    ij = q + p * nb_X_bin

                    ' Same bounds and strict threshold as the cc variant, checked before any of
                    ' the four pixels is read.
                    If ((q >= 0) AndAlso (p >= 0) AndAlso (x2 < nb_X_bin) AndAlso (y2 < nb_Y_bin) AndAlso (.Intensite(ij) > limite_intens)) Then

                        dx = x - q
                        dy = y - p

                        X_to_plot(j) = X_to_plot(j) + .Intensite(ij) * (x2 - x) * (y2 - y) + .Intensite(ij + 1) * dx * (y2 - y) + .Intensite(ij + nb_X_bin) * (x2 - x) * dy + .Intensite(ij + 1 + nb_X_bin) * dx * dy
                        ' interpoler les mesures
                        nb_valeur(j) += 1
                    End If
                    i += 1
                End While

                j += 1
            End While
        End With

        j = 0

        While j <= nb_Angle_GAMMA - 1
            ' Unlike the other variants, a step with no accepted sample is set to 0.01 rather than
            ' left at 0.
            If nb_valeur(j) > 0 Then X_to_plot(j) /= nb_valeur(j) Else X_to_plot(j) = 0.01
            j += 1
        End While

    End Sub


    Private Function Azi_Proche(ByVal azi As Single, ByRef phi_ref As Single, ByVal nb_valeur As Single) As Single
        ' The first accepted azimuth is the reference; later ones are moved by 360 to lie
        ' within 180 degrees of it, so a window across 0/360 averages on one side.
        If nb_valeur = 0 Then phi_ref = azi
        ' Example: reference 350 and azi 5 give 5-350 = -345, so 365 is returned and the pair
        ' averages to 357.5 rather than 177.5.
        If azi - phi_ref > 180 Then Return azi - 360
        If azi - phi_ref < -180 Then Return azi + 360
        Return azi
    End Function

    ''' <summary>
    ''' Reduces one window, 2theta steps times gamma samples, to the mean interpolated intensity,
    ''' background, azimuth (le_Phi) and declination (le_Khi), returned through the ByRef arguments
    ''' with the sample count in compteur.
    ''' </summary>
    Private Sub Integration_Gamma_CRM_cc(ByRef min_2theta As Single, ByRef max_2theta As Single, ByRef Pas_2theta As Single, ByRef Gamma_min As Single, ByRef Gamma_max As Single, ByRef Gamma_step As Single, ByRef compteur As Integer, ByRef la_valeur As Single, ByRef le_BDF As Single, ByRef le_Khi As Single, ByRef le_Phi As Single)
        'on intègre par rapport à gamma

        Dim limite_intens As Single = 0

        Dim distance As Single = le_Detecteur.Sample_Distance_px_bin
        Dim centre_x As Single = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Dim centre_y As Single = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin
        Dim nb_X_bin As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
        Dim nb_Y_bin As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin

        Dim nb_Angle_theta As Integer = (max_2theta - min_2theta) / Pas_2theta
        Dim nb_Angle_gamma As Integer = (Gamma_max - Gamma_min) / Gamma_step

        Dim teta_i, aa_i, j, p, q, ij, x2, y2 As Integer

        Dim Cos_theta, Sin_theta, tan_teta_i, distance_gamma As Single
        Dim cos_gamma, Sin_gamma, deg_aa, x, y, dx, dx2, dy, dy2 As Single


        ' Double accumulators hold sums over every sample of the window before the single division
        ' at the end.
        Dim intens As Double = 0
        Dim bruit_fd As Double = 0
        Dim nb_valeur As Single
        ' phi_ref needs no set-up: Azi_Proche sets it from the first accepted sample, when
        ' nb_valeur is still 0.
        Dim phi_ref As Single

        With Le_Cliche_Courant

            Cos_theta = Cos(.Gonio_Deux_Theta * rad)
            Sin_theta = Sin(.Gonio_Deux_Theta * rad)
            ' The angle outputs are reset because they are accumulated directly into the ByRef
            ' arguments.
            le_Phi = 0
            le_Khi = 0

            For teta_i = 0 To nb_Angle_theta - 1

                tan_teta_i = Math.Tan((min_2theta + teta_i * Pas_2theta) * rad)
                For aa_i = 1 To nb_Angle_gamma

                    deg_aa = (Gamma_min + (aa_i - 1) * Gamma_step) * rad
                    cos_gamma = Cos(deg_aa)
                    Sin_gamma = Sin(deg_aa)

                    distance_gamma = distance * (Cos_theta * tan_teta_i * Sin_gamma - Sin_theta) / (Cos_theta + Sin_theta * tan_teta_i * Sin_gamma)
                    y = ((distance_gamma * Sin_theta) - distance * Cos_theta) * tan_teta_i * cos_gamma
                    x = distance_gamma
                    x = x + centre_x
                    y = y + centre_y


                    If Math.Abs(x) < 65000 Then q = Int(x) Else q = -100
                    If Math.Abs(y) < 65000 Then p = Int(y) Else p = -100

                    x2 = q + 1
                    y2 = p + 1

                    ij = q + p * nb_X_bin

                    If ((q >= 0) AndAlso (p >= 0) AndAlso (x2 < nb_X_bin) AndAlso (y2 < nb_Y_bin) AndAlso (.Intensite(ij) > limite_intens)) Then

                        dx = x - q
                        dx2 = x2 - x
                        dy = y - p
                        dy2 = y2 - y
                        intens = intens + .Intensite(ij) * dx2 * dy2 + .Intensite(ij + 1) * dx * dy2 + .Intensite(ij + nb_X_bin) * dx2 * dy + .Intensite(ij + 1 + nb_X_bin) * dx * dy
                        ' Bruit_Fond is read with the same index and weights as Intensite, so the
                        ' background is averaged over exactly the same samples.
                        bruit_fd = bruit_fd + Bruit_Fond(ij) * dx2 * dy2 + Bruit_Fond(ij + 1) * dx * dy2 + Bruit_Fond(ij + nb_X_bin) * dx2 * dy + Bruit_Fond(ij + 1 + nb_X_bin) * dx * dy

                        ' Controle Decli et Controle Azi sont fonctions de q et p qui sont calculés pour chaque cliche 
                        ' et stockés dans les variables Controle_Azi(i) et  Controle_Decli(i)

                        If (Abs(Sin(.Controle_Azi(ij) * rad)) < 0.1) Or (Abs(Sin(.Controle_Azi(ij + 1) * rad)) < 0.1) Or (Abs(Sin(.Controle_Azi(ij + nb_X_bin) * rad)) < 0.1) Or (Abs(Sin(.Controle_Azi(ij + 1 + nb_X_bin) * rad)) < 0.1) Then
                            ' Near 0 or 180 degrees the corners may straddle 0/360; adding 90
                            ' first moves them away from the seam, so 359 and 1 become 89 and 91
                            ' and interpolate to 90.
                            Dim azi1 As Single = (.Controle_Azi(ij) + 90) Mod 360
                            Dim azi2 As Single = (.Controle_Azi(ij + 1) + 90) Mod 360
                            Dim azi3 As Single = (.Controle_Azi(ij + nb_X_bin) + 90) Mod 360
                            Dim azi4 As Single = (.Controle_Azi(ij + 1 + nb_X_bin) + 90) Mod 360
                            ' Removing the 90 restores the angle: 90 - 90 = 0; a negative result
                            ' is brought back into 0 to 360 below.
                            Dim azi As Single = azi1 * dx2 * dy2 + azi2 * dx * dy2 + azi3 * dx2 * dy + azi4 * dx * dy - 90
                            If azi < 0 Then azi += 360
                            le_Phi += Azi_Proche(azi, phi_ref, nb_valeur)
                        Else
                            ' Away from the seam the four corner azimuths are interpolated
                            ' directly with the bilinear weights.
                            le_Phi += Azi_Proche(.Controle_Azi(ij) * dx2 * dy2 + .Controle_Azi(ij + 1) * dx * dy2 + .Controle_Azi(ij + nb_X_bin) * dx2 * dy + .Controle_Azi(ij + 1 + nb_X_bin) * dx * dy, phi_ref, nb_valeur)
                        End If
                        ' Declination is interpolated without any wrap handling.
                        le_Khi = le_Khi + .Controle_Decli(ij) * dx2 * dy2 + .Controle_Decli(ij + 1) * dx * dy2 + .Controle_Decli(ij + nb_X_bin) * dx2 * dy + .Controle_Decli(ij + 1 + nb_X_bin) * dx * dy

                        nb_valeur += 1
                    End If

                Next

            Next

        End With

        ' Each sum becomes a mean; le_Phi, which Azi_Proche may have moved outside 0 to 360, is
        ' folded back once, e.g. 357.5 stays and 365 becomes 5.
        If nb_valeur > 0 Then
            intens /= nb_valeur
            bruit_fd /= nb_valeur
            le_Phi /= nb_valeur
            If le_Phi < 0 Then le_Phi += 360
            If le_Phi >= 360 Then le_Phi -= 360
            le_Khi /= nb_valeur
        Else
            ' With no accepted sample the intensity is 0.001, the background 1, and le_Phi and
            ' le_Khi stay at 0.
            intens = 0.001
            bruit_fd = 1
        End If


        la_valeur = intens
        le_BDF = bruit_fd
        ' The Single count is converted to the Integer compteur, so the caller can see how many
        ' samples formed the means.
        compteur = nb_valeur


    End Sub

End Class

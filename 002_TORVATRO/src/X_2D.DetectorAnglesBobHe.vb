' Computes, for every detector pixel of the current frame Le_Cliche_Courant, its scattering angle
' and a set of orientation angles in the goniometer frame, following one of three geometric
' conventions. Each routine reads the goniometer angles (two-theta, khi, theta, phi) and the
' centre, pixel size and sample distance from le_Detecteur, then resizes the frame's per-pixel
' arrays. It fills them pixel by pixel in radians and, in a second pass, divides every angle by
' rad. Results go to Tab_2T, Controle_Gamma, Controle_Azi, Controle_Decli and Facteur_Vol_Abs, all
' flattened through a running Position counter. The shared Lo_X_2D.Complement_Khi flag replaces
' khi with its complement in all three routines.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class X_2D

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the per-pixel arrays using the full pixel counts. Each pixel's position is rotated by
    ''' two-theta into a lab direction, which yields gamma and 2θ. It then bisects that direction
    ''' with the +z axis and rotates the result by the inverse goniometer matrix to get a
    ''' declination and an azimuth.
    ''' </summary>
    Private Sub Calcul_Angles_4()
        'we use directions and not vector to calculate pattern



        Dim Facteur_Matrice As Single
        Dim GDT As Single
        Dim GD As Single
        Dim GT As Single
        Dim GP As Single
        Dim SDT As Single
        Dim SD As Single
        Dim ST As Single
        Dim SP As Single
        Dim Cos_Azi As Single
        Dim Sin_Azi As Single
        Dim DT_incidente As Single
        Dim vers_le_Haut As Single
        Dim dt_reflechie As Single
        Dim Theta_en_2T_et_demi As Single
        Dim azi_reflechie As Single
        Dim xe As Single
        Dim ye As Single
        Dim ze As Single
        Dim Vect_X As Single
        Dim Vect_Y As Single
        Dim Norme As Single
        Dim Angle_Diffusion As Single
        Dim Position As Long
        Dim i As Long
        Dim j As Long


        ' Indices run from 1 to 3 to match the formulas, so row and column 0 stay unused.
        Dim TAB_Matrice_Inverse(3, 3) As Single

        Dim Angle_Beta_En_100 As Single
        Dim Celui_Cl As Single

        With Le_Cliche_Courant
            GDT = Cos(.Gonio_Deux_Theta * rad)
            SDT = Sin(.Gonio_Deux_Theta * rad)
            ' When the flag is set, π/2 − khi is used, which swaps the cosine and the sine of khi.
            If ModulepublicDeclarations.Lo_X_2D.Complement_Khi = True Then
                GD = Cos((PI / 2) - .Gonio_Khi * rad)
                SD = Sin((PI / 2) - .Gonio_Khi * rad)
            Else
                GD = Cos(.Gonio_Khi * rad)
                SD = Sin(.Gonio_Khi * rad)
            End If
            GT = Cos(.Gonio_Theta * rad)
            ST = Sin(.Gonio_Theta * rad)
            GP = Cos(.Gonio_Phi * rad)
            SP = Sin(.Gonio_Phi * rad)


            ' Used as the fixed reference term in the Facteur_Vol_Abs ratio, cos(khi)·sin(theta).
            Angle_Beta_En_100 = GD * ST

            ' Rotation built from phi, khi and theta that takes a lab-frame direction into the
            ' goniometer frame, applied to every pixel below.
            TAB_Matrice_Inverse(1, 1) = GP * GD
            TAB_Matrice_Inverse(1, 2) = -GP * SD * GT - SP * ST
            TAB_Matrice_Inverse(1, 3) = -GP * SD * ST + SP * GT
            TAB_Matrice_Inverse(2, 1) = SD
            TAB_Matrice_Inverse(2, 2) = GD * GT
            TAB_Matrice_Inverse(2, 3) = GD * ST
            TAB_Matrice_Inverse(3, 1) = -SP * GD
            TAB_Matrice_Inverse(3, 2) = SP * SD * GT - GP * ST
            TAB_Matrice_Inverse(3, 3) = SP * SD * ST + GP * GT


            ' One entry per pixel, with Position = (i − 1)·Nb_Pixel_Y + (j − 1), so Y varies
            ' fastest. ReDim discards any earlier contents.
            ReDim .Controle_Azi(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Controle_Decli(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Controle_Gamma(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Tab_2T(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Facteur_Vol_Abs(.Nb_Pixel_X * .Nb_Pixel_Y - 1)

            Position = -1
            For i = 1 To .Nb_Pixel_X
                ' The centre in mm divided by the pixel size gives the centre in pixels, and −0.5
                ' moves to the pixel middle. With a centre of 10 mm and 0.1 mm pixels, pixel 100
                ' gives −0.5 and pixel 101 gives +0.5.
                xe = i - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5
                For j = 1 To .Nb_Pixel_Y
                    Position = Position + 1

                    ye = j - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5

                    ' Distance from the sample to the pixel, in pixels.
                    Angle_Diffusion = Sqrt(xe * xe + le_Detecteur.Sample_Distance_px_bin * le_Detecteur.Sample_Distance_px_bin + ye * ye)
                    ' The in-plane part (xe, distance) is rotated by two-theta into vertical and
                    ' incident-axis components. A rotation keeps the length, so Norme equals
                    ' Angle_Diffusion.
                    dt_reflechie = -ye
                    vers_le_Haut = le_Detecteur.Sample_Distance_px_bin * SDT + xe * GDT
                    DT_incidente = -le_Detecteur.Sample_Distance_px_bin * GDT + xe * SDT
                    Norme = Sqrt(dt_reflechie * dt_reflechie + vers_le_Haut * vers_le_Haut + DT_incidente * DT_incidente)  'on calcule la direction vers laquelle le faisceau est renvoyé
                    azi_reflechie = Atan2(vers_le_Haut, dt_reflechie)             'angle entre la direction du faisceau et l'axe x

                    ' Atan2 returns values in (−π, π], so a result of −π/2 becomes 3π/2 and gamma
                    ' lies in [0, 2π).
                    If azi_reflechie < 0 Then azi_reflechie = azi_reflechie + (2 * PI)  'obligé de le remettre dans la fourchette 0-2pi

                    .Controle_Gamma(Position) = azi_reflechie

                    Cos_Azi = Cos(azi_reflechie)       'on calcule cosphi et sinphi pour la direction de diffusion
                    Sin_Azi = Sin(azi_reflechie)
                    ' The numerator is −DT_incidente, so 2θ is the angle between the pixel
                    ' direction and the reversed incident axis, in [0, π].
                    Theta_en_2T_et_demi = Acos((le_Detecteur.Sample_Distance_px_bin * GDT - xe * SDT) / Angle_Diffusion)

                    Facteur_Matrice = SD * Sin(Theta_en_2T_et_demi) * Cos_Azi - GD * (ST * Cos(Theta_en_2T_et_demi) - GT * Sin(Theta_en_2T_et_demi) * Sin_Azi)
                    ' If the denominator is almost zero, the factor is set to 1 instead of
                    ' dividing. When the two terms are equal (for example both 0.5), the ratio
                    ' 2·0.5/1 is also 1.
                    If Abs(Facteur_Matrice + Angle_Beta_En_100) < 0.00001 Then
                        .Facteur_Vol_Abs(Position) = 1
                    Else
                        .Facteur_Vol_Abs(Position) = 2 * Facteur_Matrice / (Angle_Beta_En_100 + Facteur_Matrice)
                    End If
                    Vect_X = dt_reflechie / Norme
                    Vect_Y = vers_le_Haut / Norme
                    ' Adding 1 to the z component sums the unit pixel direction with the unit z
                    ' axis, and normalising that sum gives their bisector.
                    ze = (DT_incidente / Norme) + 1
                    Norme = Sqrt(Vect_X * Vect_X + Vect_Y * Vect_Y + ze * ze)
                    ' The sum vanishes only when the pixel direction is (0, 0, −1), and the
                    ' bisector then falls back to +z.
                    If Norme < 0.000001 Then
                        Vect_X = 0
                        Vect_Y = 0
                        ze = 1
                    Else
                        Vect_X = Vect_X / Norme
                        Vect_Y = Vect_Y / Norme
                        ze = (ze / Norme)
                    End If

                    DT_incidente = TAB_Matrice_Inverse(1, 1) * Vect_X + TAB_Matrice_Inverse(1, 2) * Vect_Y + TAB_Matrice_Inverse(1, 3) * ze     'composantes du vecteur de diffusion dans le repère goniométrique
                    vers_le_Haut = TAB_Matrice_Inverse(2, 1) * Vect_X + TAB_Matrice_Inverse(2, 2) * Vect_Y + TAB_Matrice_Inverse(2, 3) * ze
                    ze = TAB_Matrice_Inverse(3, 1) * Vect_X + TAB_Matrice_Inverse(3, 2) * Vect_Y + TAB_Matrice_Inverse(3, 3) * ze
                    ' dt_reflechie is reused here for the declination, acos of |y|, snapped to 0
                    ' when |y| is about 1 and to π/2 when y is about 0, so it lies in [0, π/2].
                    If Abs(vers_le_Haut - 1) < 0.00000001 Then
                        dt_reflechie = 0
                    ElseIf Abs(vers_le_Haut + 1) < 0.00000001 Then
                        dt_reflechie = 0
                    ElseIf Abs(vers_le_Haut) < 0.0001 Then
                        dt_reflechie = PI / 2
                    Else
                        dt_reflechie = Acos(Abs(vers_le_Haut))    ' décli entre 0 et pi/2
                    End If
                    ' Angle_Diffusion is reused as the cosine of the azimuth in the x–z plane. If
                    ' x and z are both near zero, the cosine is taken as 1, which gives an azimuth
                    ' of 0.
                    Angle_Diffusion = DT_incidente * DT_incidente + ze * ze
                    If Abs(Angle_Diffusion) < 0.00000001 Then
                        Angle_Diffusion = 1
                    Else
                        Angle_Diffusion = ze / Sqrt(Angle_Diffusion)
                    End If
                    ' The sign of x chooses the half-turn. For x = −0.6 and z = 0.8 the cosine is
                    ' 0.8 and acos gives about 0.6435, so the azimuth is 2π − 0.6435 ≈ 5.64.
                    If Abs(Angle_Diffusion - 1) < 0.00000001 Then
                        Celui_Cl = 0
                    ElseIf Abs(Angle_Diffusion + 1) < 0.00000001 Then
                        Celui_Cl = PI
                    ElseIf DT_incidente > 0 Then
                        Celui_Cl = Acos(Angle_Diffusion)
                    Else
                        Celui_Cl = (2 * PI) - Acos(Angle_Diffusion)
                    End If
                    .Tab_2T(Position) = Theta_en_2T_et_demi
                    .Controle_Azi(Position) = Celui_Cl
                    .Controle_Decli(Position) = dt_reflechie
                Next j
            Next i

            ' Converts every angle array back by dividing by rad. Facteur_Vol_Abs is a ratio and
            ' is left as it is.
            Position = -1
            For i = 0 To .Nb_Pixel_X - 1
                For j = 0 To .Nb_Pixel_Y - 1
                    Position = Position + 1
                    .Tab_2T(Position) = .Tab_2T(Position) / rad
                    .Controle_Azi(Position) = .Controle_Azi(Position) / rad
                    .Controle_Decli(Position) = .Controle_Decli(Position) / rad
                    .Controle_Gamma(Position) = .Controle_Gamma(Position) / rad
                Next j
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Same kind of pixel pass, but sized on the binned pixel counts. It derives gamma from
    ''' explicit cosine and sine expressions, the declination and azimuth from closed-form dot
    ''' products, and can flag pixels outside a circular mask in .Intensite.
    ''' </summary>
    Private Sub Calcul_Angles_5()
        'we use directions and not vector to calculate pattern

        Dim Rayon_Masque_Deforme As Single
        Dim GDT As Single
        Dim GD As Single
        Dim GT As Single
        Dim SDT As Single
        Dim SD As Single
        Dim ST As Single
        Dim Cos_Azi As Single
        Dim Sin_Azi As Single
        Dim Vers_L_X As Single
        Dim Vers_L_Y As Single
        Dim DT_incidente As Single
        Dim dt_reflechie As Single
        Dim Theta_en_2T_et_demi As Single
        Dim azi_reflechie As Single
        Dim Angle_Diffusion As Single
        Dim Position As Long
        Dim i As Integer
        Dim j As Integer
        Dim Decli_2 As Single
        Dim CT As Single
        Dim CY As Single
        Dim Rayon_carre_masque_bord As Single
        Dim Bord_x_c_bin As Single
        Dim Bord_y_c_bin As Single
        Dim Facteur_Vol_Abs1 As Single

        ' Mask radius and centre are given in unbinned pixels, so dividing by Binning brings them
        ' to the binned grid. The squared radius avoids a square root per pixel.
        Rayon_Masque_Deforme = (Les_Parametres.Masque_bord_rayon / Les_Parametres.Binning)
        Rayon_carre_masque_bord = Rayon_Masque_Deforme * Rayon_Masque_Deforme
        Bord_x_c_bin = Les_Parametres.Masque_bord_X_C / Les_Parametres.Binning
        Bord_y_c_bin = Les_Parametres.Masque_bord_Y_C / Les_Parametres.Binning

        With Le_Cliche_Courant
            GDT = Cos(.Gonio_Deux_Theta * rad)
            SDT = Sin(.Gonio_Deux_Theta * rad)
            If ModulepublicDeclarations.Lo_X_2D.Complement_Khi = True Then
                GD = Cos((PI / 2) - .Gonio_Khi * rad)
                SD = Sin((PI / 2) - .Gonio_Khi * rad)
            Else
                GD = Cos(.Gonio_Khi * rad)
                SD = Sin(.Gonio_Khi * rad)
            End If
            GT = Cos(.Gonio_Theta * rad)
            ST = Sin(.Gonio_Theta * rad)


            CY = GD * ST

            ' The Vecteur_Diff arrays are two-dimensional (X, Y), while the other arrays are flat.
            ReDim .Controle_Azi(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
            ReDim .Controle_Decli(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
            ReDim .Controle_Gamma(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
            ReDim .Tab_2T(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
            ReDim .Facteur_Vol_Abs(.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1)
            ReDim .Vecteur_Diff_X(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1)
            ReDim .Vecteur_Diff_Y(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1)
            ReDim .Vecteur_Diff_Z(.Nb_Pixel_X_bin - 1, .Nb_Pixel_Y_bin - 1)

            Position = -1
            ' Here X is the inner loop, so Position = (j − 1)·Nb_Pixel_X_bin + (i − 1), with X
            ' varying fastest, unlike the other two routines.
            For j = 1 To .Nb_Pixel_Y_bin
                Vers_L_Y = j - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5
                For i = 1 To .Nb_Pixel_X_bin
                    Vers_L_X = i - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5
                    Position = Position + 1
                    dt_reflechie = Sqrt(Vers_L_X * Vers_L_X + le_Detecteur.Sample_Distance_px_bin * le_Detecteur.Sample_Distance_px_bin + Vers_L_Y * Vers_L_Y)
                    DT_incidente = le_Detecteur.Sample_Distance_px_bin * GDT - Vers_L_X * SDT
                    ' dt_reflechie holds the sample-to-pixel distance, and DT_incidente/distance
                    ' is the cosine of 2θ.
                    Theta_en_2T_et_demi = Acos(DT_incidente / dt_reflechie)
                    ' Both components are divided by sin(2θ) so that they form a unit pair for the
                    ' azimuth.
                    Cos_Azi = Vers_L_Y / dt_reflechie / Sin(Theta_en_2T_et_demi)
                    Sin_Azi = -(le_Detecteur.Sample_Distance_px_bin * SDT + DT_incidente * GDT) / dt_reflechie / Sin(Theta_en_2T_et_demi)
                    ' acos alone only covers [0, π]. The sign of the sine picks the lower or the
                    ' upper half-turn, giving [0, 2π].
                    If Sin_Azi > 0 Then
                        azi_reflechie = Acos(Cos_Azi)
                    Else
                        azi_reflechie = (2 * PI) - Acos(Cos_Azi)
                    End If
                    Cos_Azi = Cos(azi_reflechie)
                    Sin_Azi = Sin(azi_reflechie)
                    Facteur_Vol_Abs1 = SD * Sin(Theta_en_2T_et_demi) * Cos_Azi - GD * (ST * Cos(Theta_en_2T_et_demi) - GT * Sin(Theta_en_2T_et_demi) * Sin_Azi)
                    ' Same ratio as in Calcul_Angles_4, with CY = cos(khi)·sin(theta) as the fixed
                    ' term.
                    .Facteur_Vol_Abs(Position) = 2.0 * Facteur_Vol_Abs1 / (CY + Facteur_Vol_Abs1)
                    ' Cosine of the declination built from θ (half of 2θ), khi, theta and gamma.
                    ' Values within 1e-5 of ±1 are snapped to 0 or π, so acos never sees a
                    ' rounding overshoot there.
                    CT = (SD * GT * Cos_Azi) + (GD * (ST * Sin(Theta_en_2T_et_demi / 2.0) - GT * Cos(Theta_en_2T_et_demi / 2.0) * Sin_Azi))
                    If Abs(CT - 1) < 0.00001 Then
                        Angle_Diffusion = 0
                    ElseIf Abs(CT + 1) < 0.00001 Then
                        Angle_Diffusion = PI
                    Else
                        Angle_Diffusion = Acos(CT)
                    End If
                    ' Second cosine, scaled by |sin(declination)|. It is snapped the same way to
                    ' give an angle in [0, π] before the sign test.
                    CT = ((GD * GT * Cos_Azi) - (SD * (ST * Sin(Theta_en_2T_et_demi / 2.0) - GT * Cos(Theta_en_2T_et_demi / 2.0) * Sin_Azi))) / Abs(Sin(Angle_Diffusion))
                    If Abs(CT - 1) < 0.00001 Then
                        Decli_2 = 0
                    ElseIf Abs(CT + 1) < 0.00001 Then
                        Decli_2 = PI
                    Else
                        Decli_2 = Acos(CT)
                    End If
                    ' A negative sign on this component moves the angle to the other half-turn, 2π
                    ' − angle.
                    If ((-GT * Sin(Theta_en_2T_et_demi / 2.0)) - (ST * Cos(Theta_en_2T_et_demi / 2.0) * Sin_Azi)) < 0 Then
                        Decli_2 = (2 * PI) - Decli_2
                    End If
                    ' Phi is added without wrapping, so the stored azimuth can go beyond 2π.
                    Decli_2 = Decli_2 + (.Gonio_Phi * rad)
                    .Tab_2T(Position) = Theta_en_2T_et_demi
                    ' Gamma is shifted by −π, so it is stored in [−π, π] rather than in [0, 2π].
                    .Controle_Gamma(Position) = azi_reflechie - PI
                    .Controle_Decli(Position) = Angle_Diffusion
                    .Controle_Azi(Position) = Decli_2
                    ' When Masque_bord is 1, pixels whose centre lies outside the circle get the
                    ' value −1001.0 in .Intensite, and pixels inside are left as they are. With a
                    ' radius of 1000 and a binning of 2, the limit is 500² = 250000. .Intensite is
                    ' not resized here and must already cover every Position.
                    If Les_Parametres.Masque_bord = 1 Then
                        If (i - Bord_x_c_bin - 0.5) * (i - Bord_x_c_bin - 0.5) + (j - Bord_y_c_bin - 0.5) * (j - Bord_y_c_bin - 0.5) > Rayon_carre_masque_bord Then
                            .Intensite(Position) = -1001.0
                        End If
                    End If
                Next i
            Next j

            ' Same conversion back by rad as in the other routines. The visit order does not
            ' matter because every element is divided once.
            Position = -1
            For i = 0 To .Nb_Pixel_X_bin - 1
                For j = 0 To .Nb_Pixel_Y_bin - 1
                    Position = Position + 1
                    .Tab_2T(Position) = .Tab_2T(Position) / rad
                    .Controle_Azi(Position) = .Controle_Azi(Position) / rad
                    .Controle_Decli(Position) = .Controle_Decli(Position) / rad
                    .Controle_Gamma(Position) = .Controle_Gamma(Position) / rad
                Next j
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Pixel pass with both detector axes mirrored. It writes each pixel's scattering vector in the
    ''' goniometer frame to Vecteur_Diff_X/Y/Z and derives the declination and the azimuth from that
    ''' vector.
    ''' </summary>
    Private Sub Calcul_Angles_Bob_He()
        'We use directions and not vectors to calculate pattern
        Dim GDT As Single
        Dim GD As Single
        Dim GT As Single
        Dim GP As Single
        Dim SDT As Single
        Dim SD As Single
        Dim ST As Single
        Dim SP As Single
        Dim Cos_Gamma As Single
        Dim Sin_Gamma As Single
        Dim Sin_Demi As Single
        Dim Cos_Demi As Single
        Dim Diff_X As Single
        Dim Diff_Y As Single
        Dim Diff_Z As Single
        Dim Vers_L_X As Single
        Dim Vers_L_Y As Single
        Dim dt_reflechie As Single
        Dim Theta_en_2T_et_demi As Single
        Dim azi_beta_reflechie As Single
        Dim azi_reflechie As Single
        Dim Angle_Diffusion As Single
        Dim Position As Long
        Dim i As Long
        Dim j As Long
        Dim CY As Single
        Dim Facteur_Vol_Abs2 As Single
        Dim Facteur_Vol_Abs1 As Single

        With Le_Cliche_Courant
            GDT = Cos(.Gonio_Deux_Theta * rad)
            SDT = Sin(.Gonio_Deux_Theta * rad)
            If ModulepublicDeclarations.Lo_X_2D.Complement_Khi = True Then
                GD = Cos((PI / 2) - .Gonio_Khi * rad)
                SD = Sin((PI / 2) - .Gonio_Khi * rad)
            Else
                GD = Cos(.Gonio_Khi * rad)
                SD = Sin(.Gonio_Khi * rad)
            End If
            GT = Cos(.Gonio_Theta * rad)
            ST = Sin(.Gonio_Theta * rad)
            GP = Cos(.Gonio_Phi * rad)
            SP = Sin(.Gonio_Phi * rad)

            ReDim .Controle_Azi(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Controle_Decli(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Controle_Gamma(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Tab_2T(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Facteur_Vol_Abs(.Nb_Pixel_X * .Nb_Pixel_Y - 1)
            ReDim .Vecteur_Diff_X(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1)
            ReDim .Vecteur_Diff_Y(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1)
            ReDim .Vecteur_Diff_Z(.Nb_Pixel_X - 1, .Nb_Pixel_Y - 1)

            Position = -1
            For i = 1 To .Nb_Pixel_X
                Vers_L_X = i - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5
                ' Both offsets are negated, so the detector axes point the opposite way from
                ' Calcul_Angles_4.
                Vers_L_X = -Vers_L_X
                For j = 1 To .Nb_Pixel_Y
                    Position = Position + 1
                    Vers_L_Y = j - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5
                    Vers_L_Y = -Vers_L_Y
                    Angle_Diffusion = Sqrt(Vers_L_X * Vers_L_X + le_Detecteur.Sample_Distance_px_bin * le_Detecteur.Sample_Distance_px_bin + Vers_L_Y * Vers_L_Y)
                    ' With X negated, the numerator is distance·cos(2θ_gonio) + X·sin(2θ_gonio),
                    ' and the scattering angle lies in [0, π].
                    Theta_en_2T_et_demi = Acos((le_Detecteur.Sample_Distance_px_bin * GDT + Vers_L_X * SDT) / Angle_Diffusion)
                    Sin_Demi = Sin(Theta_en_2T_et_demi / 2)
                    Cos_Demi = Cos(Theta_en_2T_et_demi / 2)
                    ' acos of −Y over the length of the (Y, X·cos − distance·sin) pair gives gamma
                    ' in [0, π]. When X·cos(two-theta) exceeds distance·sin(two-theta), the result
                    ' is negated, giving the other half-turn.
                    If Vers_L_X * GDT <= le_Detecteur.Sample_Distance_px_bin * SDT Then
                        dt_reflechie = Acos(-Vers_L_Y / Sqrt(Vers_L_Y * Vers_L_Y + (Vers_L_X * GDT - le_Detecteur.Sample_Distance_px_bin * SDT) ^ 2))
                    Else
                        dt_reflechie = -Acos(-Vers_L_Y / Sqrt(Vers_L_Y * Vers_L_Y + (Vers_L_X * GDT - le_Detecteur.Sample_Distance_px_bin * SDT) ^ 2))
                    End If
                    ' Brings gamma into [0, 2π). For example, −π/2 becomes 3π/2.
                    If dt_reflechie < 0 Then
                        dt_reflechie = dt_reflechie + (2 * PI)
                    End If
                    ' The vector formulas use −gamma, so the sine changes sign while the cosine
                    ' stays the same.
                    Cos_Gamma = Cos(-dt_reflechie)
                    Sin_Gamma = Sin(-dt_reflechie)

                    'composantes du vecteur de diffusion dans le repère goniométrique
                    Diff_X = Sin_Demi * (SP * SD * ST + GP * GT) + Cos_Demi * Cos_Gamma * SP * GD - Cos_Demi * Sin_Gamma * (SP * SD * GT - GP * ST)
                    Diff_Y = -Sin_Demi * (GP * SD * ST - SP * GT) - Cos_Demi * Cos_Gamma * GP * GD + Cos_Demi * Sin_Gamma * (GP * SD * GT + SP * ST)
                    Diff_Z = Sin_Demi * GD * ST - Cos_Demi * Sin_Gamma * GD * GT - Cos_Demi * Cos_Gamma * SD
                    Facteur_Vol_Abs1 = SD * Sin(Theta_en_2T_et_demi) * Cos_Gamma - GD * (ST * Cos(Theta_en_2T_et_demi) - GT * Sin(Theta_en_2T_et_demi) * Sin_Gamma)
                    Facteur_Vol_Abs2 = GD * ST
                    ' Same guard as in Calcul_Angles_4: if the denominator is almost zero, the
                    ' factor is 1.
                    If Abs(Facteur_Vol_Abs1 + Facteur_Vol_Abs2) < 0.00001 Then
                        .Facteur_Vol_Abs(Position) = 1
                    Else
                        .Facteur_Vol_Abs(Position) = 2 * Facteur_Vol_Abs1 / (Facteur_Vol_Abs2 + Facteur_Vol_Abs1)
                    End If
                    ' The declination is asin(|Z|), snapped at 0 and 1, then turned into its
                    ' complement, so a vector along ±Z gives 0 and one in the X–Y plane gives π/2.
                    If Abs(Abs(Diff_Z) - 1) < 0.00000001 Then
                        azi_reflechie = PI / 2
                    ElseIf Abs(Diff_Z) < 0.00000001 Then
                        azi_reflechie = 0
                    Else
                        azi_reflechie = Asin(Abs(Diff_Z))  'entre 0 et pi/2
                    End If
                    azi_reflechie = (PI / 2) - azi_reflechie
                    ' The azimuth is taken in the X–Y plane. The sign of Y selects acos or 2π −
                    ' acos, so it lies in [0, 2π).
                    CY = Diff_X / Sqrt(Diff_X * Diff_X + Diff_Y * Diff_Y)
                    If Abs(CY - 1) < 0.00000001 Then
                        azi_beta_reflechie = 0
                    ElseIf Abs(CY + 1) < 0.00000001 Then
                        azi_beta_reflechie = PI
                    ElseIf Diff_Y >= 0 Then
                        azi_beta_reflechie = Acos(CY)
                    Else
                        azi_beta_reflechie = (2 * PI) - Acos(CY)
                    End If
                    .Tab_2T(Position) = Theta_en_2T_et_demi
                    .Controle_Gamma(Position) = dt_reflechie
                    .Controle_Azi(Position) = azi_beta_reflechie
                    .Controle_Decli(Position) = azi_reflechie
                    ' Indexed (i − 1, j − 1), which matches Position for this loop order. These
                    ' components are not converted by rad afterwards.
                    .Vecteur_Diff_X(i - 1, j - 1) = Diff_X
                    .Vecteur_Diff_Y(i - 1, j - 1) = Diff_Y
                    .Vecteur_Diff_Z(i - 1, j - 1) = Diff_Z
                Next j
            Next i
            ' Converts the four angle arrays back by dividing by rad. Facteur_Vol_Abs and the
            ' Vecteur_Diff arrays stay as they are.
            Position = -1
            For i = 0 To .Nb_Pixel_X - 1
                For j = 0 To .Nb_Pixel_Y - 1
                    Position = Position + 1
                    .Tab_2T(Position) = .Tab_2T(Position) / rad
                    .Controle_Azi(Position) = .Controle_Azi(Position) / rad
                    .Controle_Decli(Position) = .Controle_Decli(Position) / rad
                    .Controle_Gamma(Position) = .Controle_Gamma(Position) / rad
                Next j
            Next i
        End With
    End Sub

End Class

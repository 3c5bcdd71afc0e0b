Imports System.Math

Partial Public Class X_2D

#Region "Vecteur_X_2D_Feuille"
    ''' <summary>
    ''' Calcul des angles 2_theta, azi, decli et vecteur de diffraction des images X_2D
    ''' </summary>
    Private Sub Calcul_Angles_3_Beta()

        ' The matrix is used with indices 1 to 3 only; row and column 0 are allocated but never
        ' read.
        Dim Matrice_X_2D(3, 3) As Single
        Dim Dist_X_2D As Single
        Dim X_2D_Pixel_X_Y As X_2D_Intens_detecteur
        Dim Coss_1, Cosker_1, Cosx_1, Cosz_1, Sinss_1, Sinker_1, Sinx_1, Sinz_1 As Single
        Dim Rotation_KptPi_Detector, XX_pix_mm, YY_pix_mm As Single
        Dim XX_mm_2Theta, yyy_mm_2Theta As Single
        Dim iX_2D, jX_2D As Long
        Dim ZZ_mm_2Theta, Alfa_angle_Khi_Kapa As Single
        Dim Coss_Gamma, Sinn_Gamma, Xparaxialcos_Az, Yparaxialsin_Az As Single
        Dim Alfa_2T, Alfa_Azimut As Single
        Dim Alfapg As Single
        Dim alfagsincos As Single
        Dim XX_pixel_solide As Single
        Dim YY_pixel_solide As Single
        Dim ZZ_pixel_solide As Single
        Dim Norme_3D_pixel_solide, Normal_2T As Single
        Dim XX_pixel_solide_norm As Single
        Dim YY_pixel_solide_norm As Single
        Dim ZZ_pixel_solide_norm As Single
        Dim XX_Rotat_pixel_solide_norm As Single
        Dim YY_Rotat_pixel_solide_norm As Single
        Dim ZZ_Rotat_pixel_solide_norm As Single
        Dim st_2_Theta As Single
        Dim st_Azimut As Single
        Dim rotx_Azi, saveuz_i, AA_Azi, ZZZ_mm_2Theta As Single
        Dim Compteur_pixel_i, Nb_pixel_x_i, Nb_pixel_y_i As Long
        Dim Nb_pixel_y_j, Nb_pixel_x_j, Compteur_pixel_j As Long

        ' Pour le masque en bord
        Dim Radius, rsq, Centre_X_maskedge_X_c_bin, Centre_Y_maskedge_Y_c_bin As Single
        ' -------------------------------------------------------------------

        Radius = Les_Parametres.Masque_bord_rayon / Les_Parametres.Binning
        ' Comparing squared distances avoids a Sqrt per pixel.
        rsq = Radius * Radius
        ' The mask centre and radius are divided by Binning to match binned pixel indices; e.g.
        ' centre 1000 with binning 2 gives 500.
        Centre_X_maskedge_X_c_bin = Les_Parametres.Masque_bord_X_C / Les_Parametres.Binning
        Centre_Y_maskedge_Y_c_bin = Les_Parametres.Masque_bord_Y_C / Les_Parametres.Binning
        ' Initialisation Matrice
        X_2D_Pixel_X_Y = Le_Cliche_Courant
        ' The goniometer angles are in degrees; multiplying by rad gives radians for Cos and Sin.
        Cosz_1 = Cos((X_2D_Pixel_X_Y.Gonio_Deux_Theta) * rad)
        Sinz_1 = Sin((X_2D_Pixel_X_Y.Gonio_Deux_Theta) * rad)

        ' The flag read here is the one on ModulepublicDeclarations.Lo_X_2D, not this object's
        ' Complement_Khi field. When it is set, Khi becomes 90° − Khi, which swaps its cosine and
        ' sine.
        If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
            'les deux propositions sont valables 
            Coss_1 = Cos((90 - X_2D_Pixel_X_Y.Gonio_Khi) * rad)
            Sinss_1 = Sin((90 - X_2D_Pixel_X_Y.Gonio_Khi) * rad)
        Else
            'les deux propositions sont valables 
            Coss_1 = Cos((X_2D_Pixel_X_Y.Gonio_Khi) * rad)
            Sinss_1 = Sin((X_2D_Pixel_X_Y.Gonio_Khi) * rad)
        End If

        Cosx_1 = Cos((X_2D_Pixel_X_Y.Gonio_Theta) * rad)
        Sinx_1 = Sin((X_2D_Pixel_X_Y.Gonio_Theta) * rad)
        ' The Phi rotation is kept out of the matrix here (cos 1, sin 0), and Phi is added to the
        ' azimuth further down. With these values row 3 reduces to (0, −sin θ, cos θ).
        Cosker_1 = 1.0
        Sinker_1 = 0.0
        ' This equals Matrice_X_2D(2,3) and is the reference term of the volume factor.
        alfagsincos = Coss_1 * Sinx_1
        Matrice_X_2D(1, 1) = Cosker_1 * Coss_1
        Matrice_X_2D(1, 2) = -Cosker_1 * Sinss_1 * Cosx_1 - Sinker_1 * Sinx_1
        Matrice_X_2D(1, 3) = -Cosker_1 * Sinss_1 * Sinx_1 + Sinker_1 * Cosx_1

        Matrice_X_2D(2, 1) = Sinss_1
        Matrice_X_2D(2, 2) = Coss_1 * Cosx_1
        Matrice_X_2D(2, 3) = Coss_1 * Sinx_1

        Matrice_X_2D(3, 1) = -Sinker_1 * Coss_1
        Matrice_X_2D(3, 2) = Sinker_1 * Sinss_1 * Cosx_1 - Cosker_1 * Sinx_1
        Matrice_X_2D(3, 3) = Sinker_1 * Sinss_1 * Sinx_1 + Cosker_1 * Cosx_1


        ' --- Initialisation du Tableaux des Angles ---
        ' ATTENTION DEBUT A ZERO
        X_2D_Pixel_X_Y.Controle_Azi = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Controle_Decli = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Controle_Gamma = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Tab_2T = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Facteur_Vol_Abs = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        ' The vector arrays are indexed (x−1, y−1), not by the flat counter.
        X_2D_Pixel_X_Y.Vecteur_Diff_X = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin - 1, X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Vecteur_Diff_Y = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin - 1, X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Vecteur_Diff_Z = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin - 1, X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}

        Dim X_Center_mm_det_bin, Y_Center_mm_det_bin, Sample_Distance_mm_det_bin, sinrot2, cosrot2,
            cosbeta, sinbeta As Single

        X_Center_mm_det_bin = le_Detecteur.X_centre_mm_bin
        Y_Center_mm_det_bin = le_Detecteur.Y_centre_mm_bin
        Sample_Distance_mm_det_bin = le_Detecteur.Sample_Distance_mm

        sinrot2 = Sin((le_Detecteur.rot2_deg) * rad)
        cosrot2 = Cos((le_Detecteur.rot2_deg) * rad)
        ' BOUCLE SUR TOUS LES PIXELS

        ' boucle sur tous les points de l'image
        Compteur_pixel_j = -1

        For Nb_pixel_y_j = 1 To X_2D_Pixel_X_Y.Nb_Pixel_Y_bin
            ' hauteur de chaque pixel en mm
            YY_pix_mm = (Nb_pixel_y_j - 0.5) * le_Detecteur.Pixel_Size_Y_mm_bin - Y_Center_mm_det_bin
            ' largeur de chaque pixel en mm
            For Nb_pixel_x_j = 1 To X_2D_Pixel_X_Y.Nb_Pixel_X_bin
                XX_pix_mm = (Nb_pixel_x_j - 0.5) * le_Detecteur.Pixel_Size_X_mm_bin - X_Center_mm_det_bin
                ' on calcule la rotation : Ca tourne dans le sens trigo (direct  : x reste le meme, y devient z et y devient (-x)
                XX_pix_mm = XX_pix_mm * cosrot2

                Compteur_pixel_j = Compteur_pixel_j + 1
                Normal_2T = Sqrt(XX_pix_mm * XX_pix_mm + YY_pix_mm * YY_pix_mm + Sample_Distance_mm_det_bin * Sample_Distance_mm_det_bin)
                ' This maps the detector frame to the lab frame by a rotation about X by
                ' Gonio_Deux_Theta. At 2θ = 0 a pixel at the beam centre maps to (0, 0, −D).
                XX_mm_2Theta = (-YY_pix_mm)
                yyy_mm_2Theta = Sample_Distance_mm_det_bin * Sinz_1 + XX_pix_mm * Cosz_1
                ZZ_mm_2Theta = (-Sample_Distance_mm_det_bin * Cosz_1) + XX_pix_mm * Sinz_1
                ' The rotation about X keeps length, so this norm equals Normal_2T: both are the
                ' sample-to-pixel distance.
                Norme_3D_pixel_solide = Sqrt(XX_mm_2Theta * XX_mm_2Theta + yyy_mm_2Theta * yyy_mm_2Theta + ZZ_mm_2Theta * ZZ_mm_2Theta)
                ' Calcul de l'angle azimuth du vecteur solide (XX_mm_2Theta, yyy_mm_2Theta, ZZ_mm_2Theta)

                Alfa_2T = atan2((yyy_mm_2Theta), (XX_mm_2Theta))

                ' This wraps gamma into [0, 2π).
                If Alfa_2T < 0 Then Alfa_2T = Alfa_2T + 2 * Math.PI

                X_2D_Pixel_X_Y.Controle_Gamma(Compteur_pixel_j) = Alfa_2T

                Coss_Gamma = Cos((Alfa_2T))
                Sinn_Gamma = Sin((Alfa_2T))

                ' The cosine of the scattering angle is −ZZ_mm_2Theta divided by the distance,
                ' i.e. the angle to the beam direction −Z, so Tab_2T lies in [0, π]. A zero
                ' Normal_2T (zero distance at the beam centre) gives NaN here.
                Alfapg = Acos((Sample_Distance_mm_det_bin * Cosz_1 - XX_pix_mm * Sinz_1) / Normal_2T)
                Dim surt_terme, surbas_terme As Single
                surt_terme = ((Sinss_1 * Sin((Alfapg)) * Coss_Gamma) - Coss_1 * ((Sinx_1 * Cos((Alfapg)) - (Cosx_1 * Sin((Alfapg)) * Sinn_Gamma))))
                ' attention a ne pas avoir de division par 0
                If (Abs(surt_terme + alfagsincos) < 0.00001) Then
                    X_2D_Pixel_X_Y.Facteur_Vol_Abs(Compteur_pixel_j) = 1.0
                Else
                    X_2D_Pixel_X_Y.Facteur_Vol_Abs(Compteur_pixel_j) = (2.0 * (surt_terme) / (alfagsincos + surt_terme))
                End If

                Dim Ski_Alfa_Gamma, cos_Gamma, Sin_Gamma As Single

                cos_Gamma = Coss_Gamma
                Sin_Gamma = Sinn_Gamma
                Ski_Alfa_Gamma = Sinss_1
                ' calcul des pixels de diffraction normalisés
                XX_pixel_solide = XX_mm_2Theta / Norme_3D_pixel_solide
                YY_pixel_solide = yyy_mm_2Theta / Norme_3D_pixel_solide
                ZZ_pixel_solide = ZZ_mm_2Theta / Norme_3D_pixel_solide + 1.0
                Norme_3D_pixel_solide = Sqrt(XX_pixel_solide * XX_pixel_solide + YY_pixel_solide * YY_pixel_solide _
                                             + ZZ_pixel_solide * ZZ_pixel_solide)

                ' on verifie qu'il n' y a pas meme direction (attention au z=1)
                If Norme_3D_pixel_solide < 1.0E-06 Then
                    ' on force a mettre egal au vecteur z (condition slt 1 for z!)
                    XX_pixel_solide_norm = 0.0
                    YY_pixel_solide_norm = 0.0
                    ZZ_pixel_solide_norm = 1.0
                Else
                    ' on normalise
                    XX_pixel_solide_norm = XX_pixel_solide / Norme_3D_pixel_solide
                    YY_pixel_solide_norm = YY_pixel_solide / Norme_3D_pixel_solide
                    ZZ_pixel_solide_norm = ZZ_pixel_solide / Norme_3D_pixel_solide
                End If
                ' on tourne dans le referentiel de l'echantillon
                XX_Rotat_pixel_solide_norm = Matrice_X_2D(1, 1) * XX_pixel_solide_norm + Matrice_X_2D(1, 2) * YY_pixel_solide_norm + Matrice_X_2D(1, 3) * ZZ_pixel_solide_norm
                YY_Rotat_pixel_solide_norm = Matrice_X_2D(2, 1) * XX_pixel_solide_norm + Matrice_X_2D(2, 2) * YY_pixel_solide_norm + Matrice_X_2D(2, 3) * ZZ_pixel_solide_norm
                ZZ_Rotat_pixel_solide_norm = Matrice_X_2D(3, 1) * XX_pixel_solide_norm + Matrice_X_2D(3, 2) * YY_pixel_solide_norm + Matrice_X_2D(3, 3) * ZZ_pixel_solide_norm

                ' Calculation declinaison of the diffraction vector: the tilt of the diffraction vector out of XOY plan (horizontal)
                ' we need acos here

                If Abs(YY_Rotat_pixel_solide_norm - 1.0) < 0.00000001 Then
                    st_2_Theta = 0
                Else
                    If (Abs(YY_Rotat_pixel_solide_norm + 1.0) < 0.00000001) Then
                        st_2_Theta = 0
                    Else
                        If (Abs(YY_Rotat_pixel_solide_norm) < 0.000001) Then
                            st_2_Theta = (Math.PI / 2.0)
                        Else
                            ' Abs keeps this result in [0, π/2], so the sign of the Y component is
                            ' not kept in the declination.
                            st_2_Theta = Acos(Abs(YY_Rotat_pixel_solide_norm))
                        End If
                    End If
                End If

                ' Calculation azimut of the diffraction vector
                ' we need atan2 here
                rotx_Azi = XX_Rotat_pixel_solide_norm ' mis a un commentaire le moins pour avoir le z positif en haut
                saveuz_i = ZZ_Rotat_pixel_solide_norm
                ' When X and Z are both below about 0.01 the vector lies almost along Y and atan2
                ' is unstable, so the azimuth is taken as Phi alone.
                If (saveuz_i * saveuz_i + rotx_Azi * rotx_Azi) < (0.0001) Then
                    st_Azimut = atan2((saveuz_i), (rotx_Azi))
                    st_Azimut = 0.0 + X_2D_Pixel_X_Y.Gonio_Phi * rad
                Else
                    st_Azimut = atan2((saveuz_i), (rotx_Azi)) + X_2D_Pixel_X_Y.Gonio_Phi * rad
                End If

                ' Azimut angle: Determine if the image is paraxial (Z) or c(-Y)
                If st_Azimut < 0.0 Then st_Azimut = (st_Azimut + 2.0 * Math.PI)
                ' Il semblerait lorsqu on cree un cliche virtuel a partir d un echantillon desorienté (Gonio_Phi >0) les Azi puissent etre negatifs
                If st_Azimut < 0.0 Then st_Azimut = (st_Azimut + 2.0 * Math.PI)
                If (st_Azimut > 2.0 * Math.PI) Then st_Azimut = (st_Azimut - 2.0 * Math.PI)

                ' Voila les valeurs dont nous avons besoin pour les calculs
                X_2D_Pixel_X_Y.Tab_2T(Compteur_pixel_j) = Alfapg
                X_2D_Pixel_X_Y.Controle_Azi(Compteur_pixel_j) = st_Azimut
                X_2D_Pixel_X_Y.Controle_Decli(Compteur_pixel_j) = st_2_Theta

                ' on remplit aussi les tableaux de vecteurs
                X_2D_Pixel_X_Y.Vecteur_Diff_X(Nb_pixel_x_j - 1, Nb_pixel_y_j - 1) = XX_Rotat_pixel_solide_norm
                X_2D_Pixel_X_Y.Vecteur_Diff_Y(Nb_pixel_x_j - 1, Nb_pixel_y_j - 1) = YY_Rotat_pixel_solide_norm
                X_2D_Pixel_X_Y.Vecteur_Diff_Z(Nb_pixel_x_j - 1, Nb_pixel_y_j - 1) = ZZ_Rotat_pixel_solide_norm

                ' On supprime les points hors definition (alpha + 2Beta > Pi)
                '************************************************************************************************
                ' debut masque du bord
                '************************************************************************************************
                If Les_Parametres.Masque_bord = 1 Then

                    If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
                        ' Both branches compute the same value as surt_terme. In each branch the
                        ' first sine equals Coss_1 and the lone cosine equals Sinss_1, while Cos(γ
                        ' − π/2) = sin γ and Sin(γ − π/2) = −cos γ. So a pixel is marked −1001
                        ' exactly when surt_terme ≤ 0, up to rounding.
                        If ((Sin(X_2D_Pixel_X_Y.Gonio_Khi * rad) * ((((Cos(Alfa_2T - Math.PI / 2) * (Cos(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Sin(Alfapg))) - (Sin(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Cos(Alfapg))))) - (Cos(X_2D_Pixel_X_Y.Gonio_Khi * rad) * (Sin(Alfa_2T - Math.PI / 2) * Sin(Alfapg)))) <= 0) Then
                            X_2D_Pixel_X_Y.Intensite(Compteur_pixel_j) = -1001
                        End If
                    Else
                        If ((Sin(Math.PI / 2 - X_2D_Pixel_X_Y.Gonio_Khi * rad) * ((((Cos(Alfa_2T - Math.PI / 2) * (Cos(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Sin(Alfapg))) - (Sin(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Cos(Alfapg))))) - (Cos(Math.PI / 2 - X_2D_Pixel_X_Y.Gonio_Khi * rad) * (Sin(Alfa_2T - Math.PI / 2) * Sin(Alfapg)))) <= 0) Then
                            X_2D_Pixel_X_Y.Intensite(Compteur_pixel_j) = -1001
                        End If
                    End If

                    ' Suppression des points hors détection : centre de l'image particulière à cause du reflecteur au centre
                    ' 1) on verifie que l'on est pas trop proche du centre
                    If (Nb_pixel_x_j - Centre_X_maskedge_X_c_bin - 0.5) * (Nb_pixel_x_j - Centre_X_maskedge_X_c_bin - 0.5) + (Nb_pixel_y_j - Centre_Y_maskedge_Y_c_bin - 0.5) * (Nb_pixel_y_j - Centre_Y_maskedge_Y_c_bin - 0.5) > rsq Then
                        X_2D_Pixel_X_Y.Intensite(Compteur_pixel_j) = -1001

                    End If
                End If
                '****************************
            Next
        Next
        ' --- Passage des angles en degres Boucle sur la surface de detection
        For iX_2D = 0 To X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1
            X_2D_Pixel_X_Y.Tab_2T(iX_2D) = X_2D_Pixel_X_Y.Tab_2T(iX_2D) / rad
            X_2D_Pixel_X_Y.Controle_Azi(iX_2D) = X_2D_Pixel_X_Y.Controle_Azi(iX_2D) / rad
            X_2D_Pixel_X_Y.Controle_Decli(iX_2D) = X_2D_Pixel_X_Y.Controle_Decli(iX_2D) / rad
            X_2D_Pixel_X_Y.Controle_Gamma(iX_2D) = X_2D_Pixel_X_Y.Controle_Gamma(iX_2D) / rad

        Next

        ' This only clears the local reference; the arrays stay reachable through
        ' Le_Cliche_Courant.
        X_2D_Pixel_X_Y = Nothing


    End Sub
    ''' <summary>
    ''' Lengths here are in binned pixels: the centre is the mm value divided by the pixel size, and
    ''' the distance is Sample_Distance_px_bin. Only directions are used, so the angles do not
    ''' depend on the length unit as long as centre, offsets and distance share it. No rot2
    ''' correction is applied. The output layout and index order are the same as in the mm-based
    ''' routine.
    ''' </summary>
    Private Sub Calcul_Angles_3_original()

        Dim Matrice_X_2D(3, 3) As Single
        Dim Dist_X_2D As Single
        Dim X_2D_Pixel_X_Y As X_2D_Intens_detecteur
        Dim Coss_1, Cosker_1, Cosx_1, Cosz_1, Sinss_1, Sinker_1, Sinx_1, Sinz_1 As Single
        Dim Rotation_KptPi_Detector, XX_pix_mm, YY_pix_mm As Single
        Dim XX_mm_2Theta, yyy_mm_2Theta As Single
        Dim iX_2D, jX_2D As Long
        Dim ZZ_mm_2Theta, Alfa_angle_Khi_Kapa As Single
        Dim Coss_Gamma, Sinn_Gamma, Xparaxialcos_Az, Yparaxialsin_Az As Single
        Dim Alfa_2T, Alfa_Azimut As Single
        Dim Alfapg As Single
        Dim alfagsincos As Single
        Dim XX_pixel_solide As Single
        Dim YY_pixel_solide As Single
        Dim ZZ_pixel_solide As Single
        Dim Norme_3D_pixel_solide, Normal_2T As Single
        Dim XX_pixel_solide_norm As Single
        Dim YY_pixel_solide_norm As Single
        Dim ZZ_pixel_solide_norm As Single
        Dim XX_Rotat_pixel_solide_norm As Single
        Dim YY_Rotat_pixel_solide_norm As Single
        Dim ZZ_Rotat_pixel_solide_norm As Single
        Dim st_2_Theta As Single
        Dim st_Azimut As Single
        Dim rotx_Azi, saveuz_i, AA_Azi, ZZZ_mm_2Theta As Single
        Dim Compteur_pixel_i, Nb_pixel_x_i, Nb_pixel_y_i As Long
        Dim Nb_pixel_y_j, Nb_pixel_x_j, Compteur_pixel_j As Long

        ' Pour le masque en bord
        Dim Radius, rsq, Centre_X_maskedge_X_c_bin, Centre_Y_maskedge_Y_c_bin As Single
        ' -------------------------------------------------------------------

        Radius = Les_Parametres.Masque_bord_rayon / Les_Parametres.Binning
        rsq = Radius * Radius
        Centre_X_maskedge_X_c_bin = Les_Parametres.Masque_bord_X_C / Les_Parametres.Binning
        Centre_Y_maskedge_Y_c_bin = Les_Parametres.Masque_bord_Y_C / Les_Parametres.Binning
        ' Initialisation Matrice
        X_2D_Pixel_X_Y = Le_Cliche_Courant
        Cosz_1 = Cos((X_2D_Pixel_X_Y.Gonio_Deux_Theta) * rad)
        Sinz_1 = Sin((X_2D_Pixel_X_Y.Gonio_Deux_Theta) * rad)

        If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
            'les deux propositions sont valables 
            Coss_1 = Cos((90 - X_2D_Pixel_X_Y.Gonio_Khi) * rad)
            Sinss_1 = Sin((90 - X_2D_Pixel_X_Y.Gonio_Khi) * rad)
        Else
            'les deux propositions sont valables 
            Coss_1 = Cos((X_2D_Pixel_X_Y.Gonio_Khi) * rad)
            Sinss_1 = Sin((X_2D_Pixel_X_Y.Gonio_Khi) * rad)
        End If

        Cosx_1 = Cos((X_2D_Pixel_X_Y.Gonio_Theta) * rad)
        Sinx_1 = Sin((X_2D_Pixel_X_Y.Gonio_Theta) * rad)
        Cosker_1 = 1.0
        Sinker_1 = 0.0
        alfagsincos = Coss_1 * Sinx_1
        Matrice_X_2D(1, 1) = Cosker_1 * Coss_1
        Matrice_X_2D(1, 2) = -Cosker_1 * Sinss_1 * Cosx_1 - Sinker_1 * Sinx_1
        Matrice_X_2D(1, 3) = -Cosker_1 * Sinss_1 * Sinx_1 + Sinker_1 * Cosx_1

        Matrice_X_2D(2, 1) = Sinss_1
        Matrice_X_2D(2, 2) = Coss_1 * Cosx_1
        Matrice_X_2D(2, 3) = Coss_1 * Sinx_1

        Matrice_X_2D(3, 1) = -Sinker_1 * Coss_1
        Matrice_X_2D(3, 2) = Sinker_1 * Sinss_1 * Cosx_1 - Cosker_1 * Sinx_1
        Matrice_X_2D(3, 3) = Sinker_1 * Sinss_1 * Sinx_1 + Cosker_1 * Cosx_1


        ' --- Initialisation du Tableaux des Angles ---
        ' ATTENTION DEBUT A ZERO
        X_2D_Pixel_X_Y.Controle_Azi = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Controle_Decli = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Controle_Gamma = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Tab_2T = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Facteur_Vol_Abs = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Vecteur_Diff_X = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin - 1, X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Vecteur_Diff_Y = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin - 1, X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}
        X_2D_Pixel_X_Y.Vecteur_Diff_Z = New Single(X_2D_Pixel_X_Y.Nb_Pixel_X_bin - 1, X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1) {}


        Dim X_Central_Beam_bin, Y_Central_Beam_bin, Sample_Distance_px_det_bin, sinrot2, cosrot2 As Single

        ' Example: a centre of 5 mm with a 0.1 mm pixel size gives 50 px.
        X_Central_Beam_bin = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_Central_Beam_bin = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin
        Sample_Distance_px_det_bin = le_Detecteur.Sample_Distance_px_bin

        ' BOUCLE SUR TOUS LES PIXELS

        ' on suppose qu'il n'y a pas de rotation 2Theta autour du detecteur donc sans trigonometrie
        ' boucle sur tous les points de l'image
        Compteur_pixel_j = -1

        For Nb_pixel_y_j = 1 To X_2D_Pixel_X_Y.Nb_Pixel_Y_bin
            ' hauteur de chaque pixel
            YY_pix_mm = Nb_pixel_y_j - Y_Central_Beam_bin - 0.5
            ' largeur de chaque pixel
            For Nb_pixel_x_j = 1 To X_2D_Pixel_X_Y.Nb_Pixel_X_bin
                XX_pix_mm = Nb_pixel_x_j - X_Central_Beam_bin - 0.5

                Compteur_pixel_j = Compteur_pixel_j + 1
                Normal_2T = Sqrt(XX_pix_mm * XX_pix_mm + YY_pix_mm * YY_pix_mm + Sample_Distance_px_det_bin * Sample_Distance_px_det_bin)
                XX_mm_2Theta = (-YY_pix_mm)
                yyy_mm_2Theta = (Sample_Distance_px_det_bin * Sinz_1 + XX_pix_mm * Cosz_1)
                ZZ_mm_2Theta = ((-Sample_Distance_px_det_bin * Cosz_1) + XX_pix_mm * Sinz_1)
                Norme_3D_pixel_solide = Sqrt(XX_mm_2Theta * XX_mm_2Theta + yyy_mm_2Theta * yyy_mm_2Theta + ZZ_mm_2Theta * ZZ_mm_2Theta)
                ' Calcul de l'angle azimuth du vecteur solide (XX_mm_2Theta, yyy_mm_2Theta, ZZ_mm_2Theta)

                Alfa_2T = atan2((yyy_mm_2Theta), (XX_mm_2Theta))

                If Alfa_2T < 0 Then Alfa_2T = Alfa_2T + 2 * Math.PI

                X_2D_Pixel_X_Y.Controle_Gamma(Compteur_pixel_j) = Alfa_2T

                Coss_Gamma = Cos((Alfa_2T))
                Sinn_Gamma = Sin((Alfa_2T))

                Alfapg = Acos((Sample_Distance_px_det_bin * Cosz_1 - XX_pix_mm * Sinz_1) / Normal_2T)
                Dim surt_terme, surbas_terme As Single
                surt_terme = ((Sinss_1 * Sin((Alfapg)) * Coss_Gamma) - Coss_1 * ((Sinx_1 * Cos((Alfapg)) - (Cosx_1 * Sin((Alfapg)) * Sinn_Gamma))))
                ' attention a ne pas avoir de division par 0
                If (Abs(surt_terme + alfagsincos) < 0.00001) Then
                    X_2D_Pixel_X_Y.Facteur_Vol_Abs(Compteur_pixel_j) = 1.0
                Else
                    X_2D_Pixel_X_Y.Facteur_Vol_Abs(Compteur_pixel_j) = (2.0 * (surt_terme) / (alfagsincos + surt_terme))
                End If

                Dim Ski_Alfa_Gamma, cos_Gamma, Sin_Gamma As Single

                cos_Gamma = Coss_Gamma
                Sin_Gamma = Sinn_Gamma
                Ski_Alfa_Gamma = Sinss_1
                ' calcul des pixels de diffraction normalisés
                XX_pixel_solide = XX_mm_2Theta / Norme_3D_pixel_solide
                YY_pixel_solide = yyy_mm_2Theta / Norme_3D_pixel_solide
                ZZ_pixel_solide = ZZ_mm_2Theta / Norme_3D_pixel_solide + 1.0
                Norme_3D_pixel_solide = Sqrt(XX_pixel_solide * XX_pixel_solide + YY_pixel_solide * YY_pixel_solide _
                                             + ZZ_pixel_solide * ZZ_pixel_solide)

                ' on verifie qu'il n' y a pas meme direction (attention au z=1)
                If Norme_3D_pixel_solide < 1.0E-06 Then
                    ' on force a mettre egal au vecteur z (condition slt 1 for z!)
                    XX_pixel_solide_norm = 0.0
                    YY_pixel_solide_norm = 0.0
                    ZZ_pixel_solide_norm = 1.0
                Else
                    ' on normalise
                    XX_pixel_solide_norm = XX_pixel_solide / Norme_3D_pixel_solide
                    YY_pixel_solide_norm = YY_pixel_solide / Norme_3D_pixel_solide
                    ZZ_pixel_solide_norm = ZZ_pixel_solide / Norme_3D_pixel_solide
                End If
                ' on tourne dans le referentiel de l'echantillon
                XX_Rotat_pixel_solide_norm = Matrice_X_2D(1, 1) * XX_pixel_solide_norm + Matrice_X_2D(1, 2) * YY_pixel_solide_norm + Matrice_X_2D(1, 3) * ZZ_pixel_solide_norm
                YY_Rotat_pixel_solide_norm = Matrice_X_2D(2, 1) * XX_pixel_solide_norm + Matrice_X_2D(2, 2) * YY_pixel_solide_norm + Matrice_X_2D(2, 3) * ZZ_pixel_solide_norm
                ZZ_Rotat_pixel_solide_norm = Matrice_X_2D(3, 1) * XX_pixel_solide_norm + Matrice_X_2D(3, 2) * YY_pixel_solide_norm + Matrice_X_2D(3, 3) * ZZ_pixel_solide_norm

                ' Calculation declinaison of the diffraction vector: the tilt of the diffraction vector out of XOY plan (horizontal)
                ' we need acos here

                If Abs(YY_Rotat_pixel_solide_norm - 1.0) < 0.00000001 Then
                    st_2_Theta = 0
                Else
                    If (Abs(YY_Rotat_pixel_solide_norm + 1.0) < 0.00000001) Then
                        st_2_Theta = 0
                    Else
                        If (Abs(YY_Rotat_pixel_solide_norm) < 0.000001) Then
                            st_2_Theta = (Math.PI / 2.0)
                        Else
                            st_2_Theta = Acos(Abs(YY_Rotat_pixel_solide_norm))
                        End If
                    End If
                End If

                ' Calculation azimut of the diffraction vector
                ' we need atan2 here
                rotx_Azi = XX_Rotat_pixel_solide_norm ' mis a un commentaire le moins pour avoir le z positif en haut
                saveuz_i = ZZ_Rotat_pixel_solide_norm
                If (saveuz_i * saveuz_i + rotx_Azi * rotx_Azi) < (0.0001) Then
                    st_Azimut = atan2((saveuz_i), (rotx_Azi))
                    st_Azimut = 0.0 + X_2D_Pixel_X_Y.Gonio_Phi * rad
                Else
                    st_Azimut = atan2((saveuz_i), (rotx_Azi)) + X_2D_Pixel_X_Y.Gonio_Phi * rad
                End If

                ' Azimut angle: Determine if the image is paraxial (Z) or c(-Y)
                If st_Azimut < 0.0 Then st_Azimut = (st_Azimut + 2.0 * Math.PI)
                ' Il semblerait lorsqu on cree un cliche virtuel a partir d un echantillon desorienté (Gonio_Phi >0) les Azi puissent etre negatifs
                If st_Azimut < 0.0 Then st_Azimut = (st_Azimut + 2.0 * Math.PI)
                If (st_Azimut > 2.0 * Math.PI) Then st_Azimut = (st_Azimut - 2.0 * Math.PI)

                ' Voila les valeurs dont nous avons besoin pour les calculs
                X_2D_Pixel_X_Y.Tab_2T(Compteur_pixel_j) = Alfapg
                X_2D_Pixel_X_Y.Controle_Azi(Compteur_pixel_j) = st_Azimut
                X_2D_Pixel_X_Y.Controle_Decli(Compteur_pixel_j) = st_2_Theta

                ' on remplit aussi les tableaux de vecteurs
                X_2D_Pixel_X_Y.Vecteur_Diff_X(Nb_pixel_x_j - 1, Nb_pixel_y_j - 1) = XX_Rotat_pixel_solide_norm
                X_2D_Pixel_X_Y.Vecteur_Diff_Y(Nb_pixel_x_j - 1, Nb_pixel_y_j - 1) = YY_Rotat_pixel_solide_norm
                X_2D_Pixel_X_Y.Vecteur_Diff_Z(Nb_pixel_x_j - 1, Nb_pixel_y_j - 1) = ZZ_Rotat_pixel_solide_norm

                ' On supprime les points hors definition (alpha + 2Beta > Pi)
                '************************************************************************************************
                ' debut masque du bord
                '************************************************************************************************
                If Les_Parametres.Masque_bord = 1 Then

                    If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
                        ' Same identity as above: this test is surt_terme ≤ 0, written with the
                        ' goniometer angles expanded.
                        If ((Sin(X_2D_Pixel_X_Y.Gonio_Khi * rad) * ((((Cos(Alfa_2T - Math.PI / 2) * (Cos(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Sin(Alfapg))) - (Sin(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Cos(Alfapg))))) - (Cos(X_2D_Pixel_X_Y.Gonio_Khi * rad) * (Sin(Alfa_2T - Math.PI / 2) * Sin(Alfapg)))) <= 0) Then
                            X_2D_Pixel_X_Y.Intensite(Compteur_pixel_j) = -1001
                        End If
                    Else
                        If ((Sin(Math.PI / 2 - X_2D_Pixel_X_Y.Gonio_Khi * rad) * ((((Cos(Alfa_2T - Math.PI / 2) * (Cos(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Sin(Alfapg))) - (Sin(X_2D_Pixel_X_Y.Gonio_Theta * rad) * Cos(Alfapg))))) - (Cos(Math.PI / 2 - X_2D_Pixel_X_Y.Gonio_Khi * rad) * (Sin(Alfa_2T - Math.PI / 2) * Sin(Alfapg)))) <= 0) Then
                            X_2D_Pixel_X_Y.Intensite(Compteur_pixel_j) = -1001
                        End If
                    End If

                    ' Suppression des points hors détection : centre de l'image particulière à cause du reflecteur au centre
                    ' 1) on verifie que l'on est pas trop proche du centre
                    If (Nb_pixel_x_j - Centre_X_maskedge_X_c_bin - 0.5) * (Nb_pixel_x_j - Centre_X_maskedge_X_c_bin - 0.5) + (Nb_pixel_y_j - Centre_Y_maskedge_Y_c_bin - 0.5) * (Nb_pixel_y_j - Centre_Y_maskedge_Y_c_bin - 0.5) > rsq Then
                        X_2D_Pixel_X_Y.Intensite(Compteur_pixel_j) = -1001

                    End If
                End If
                '****************************
            Next
        Next
        ' --- Passage des angles en degres Boucle sur la surface de detection
        For iX_2D = 0 To X_2D_Pixel_X_Y.Nb_Pixel_X_bin * X_2D_Pixel_X_Y.Nb_Pixel_Y_bin - 1
            X_2D_Pixel_X_Y.Tab_2T(iX_2D) = X_2D_Pixel_X_Y.Tab_2T(iX_2D) / rad
            X_2D_Pixel_X_Y.Controle_Azi(iX_2D) = X_2D_Pixel_X_Y.Controle_Azi(iX_2D) / rad
            X_2D_Pixel_X_Y.Controle_Decli(iX_2D) = X_2D_Pixel_X_Y.Controle_Decli(iX_2D) / rad
            X_2D_Pixel_X_Y.Controle_Gamma(iX_2D) = X_2D_Pixel_X_Y.Controle_Gamma(iX_2D) / rad

        Next

        X_2D_Pixel_X_Y = Nothing


    End Sub
    ''' <summary>
    ''' This routine fills the angle arrays for the full image size without allocating them. Tab_2T,
    ''' Controle_Azi, Controle_Decli, Controle_Gamma and Facteur_Vol_Abs must already hold at least
    ''' Nb_Pixel_X·Nb_Pixel_Y entries. No diffraction vectors or mask are written.
    ''' </summary>
    Private Sub Calcul_Angles_3_rapido()

        Dim Matrice_X_2D(3, 3) As Single
        Dim Dist_X_2D As Single
        Dim X_2D_Pixel_X_Y As X_2D_Intens_detecteur
        Dim Coss_1, Cosker_1, Cosx_1, Cosz_1, Sinss_1, Sinker_1, Sinx_1, Sinz_1 As Single

        Dim XX_pix_mm, YY_pix_mm, ZZ_pix_mm As Single
        Dim XX_Theta_2, yyy_theta_2, ZZ_theta_2 As Single
        Dim iX_2D, jX_2D As Long
        Dim XX_theta, ZZ_theta, Alfa_angle_valKi_val_Kapa As Single
        Dim Coss_Gamma, Sinn_Gamma As Single
        Dim Alfa_2T As Single, Alfa_Azimut As Single
        Dim Alfapg As Single
        Dim alfagsincos As Single
        Dim XX_pixel_solide As Single
        Dim YY_pixel_solide As Single
        Dim ZZ_pixel_solide As Single
        Dim Norme_3D_pixel_solide, Normal_2T As Single
        Dim XX_pixel_solide_norm As Single
        Dim YY_pixel_solide_norm As Single
        Dim ZZ_pixel_solide_norm As Single
        Dim XX_Rotat_pixel_solide_norm As Single
        Dim YY_Rotat_pixel_solide_norm As Single
        Dim ZZ_Rotat_pixel_solide_norm As Single
        Dim st_2_Theta As Single
        Dim st_Azimut As Single
        Dim rotx, saveuz, ZZ_theta_deg As Single
        Dim Rotation_KptPi_Detector As Single

        Dim Compteur_pixel_i As Long, Nb_pixel_x_i As Long, Nb_pixel_y_i As Long
        Dim Nb_pixel_x_j As Long, Compteur_pixel_j As Long

        ' Initialisation Matrice : Valid for surface_X_2D_paraxial_X2_Z X2 1
        ' les 3 angles qu'il faudra envoyer vers le cliche pour bien definir (deux theta, theta, twin, khi, phi)
        X_2D_Pixel_X_Y = Le_Cliche_Courant
        Cosz_1 = Cos((X_2D_Pixel_X_Y.Gonio_Deux_Theta) * rad)
        Sinz_1 = Sin((X_2D_Pixel_X_Y.Gonio_Deux_Theta) * rad)
        ' pour le cosss=0 et sinss=1 comme en 1D

        If ModulepublicDeclarations.Lo_X_2D.Complement_Khi Then
            'Les deux propositions sont valables 
            Coss_1 = Cos(Math.PI / 2 - X_2D_Pixel_X_Y.Gonio_Khi * rad)
            Sinss_1 = Sin(Math.PI / 2 - X_2D_Pixel_X_Y.Gonio_Khi * rad)
        Else
            'Les deux propositions sont valables 
            Coss_1 = Cos((X_2D_Pixel_X_Y.Gonio_Khi) * rad)
            Sinss_1 = Sin((X_2D_Pixel_X_Y.Gonio_Khi) * rad)
        End If

        Cosx_1 = Cos((X_2D_Pixel_X_Y.Gonio_Theta) * rad)
        Sinx_1 = Sin((X_2D_Pixel_X_Y.Gonio_Theta) * rad)
        ' Phi is part of the matrix here, so it is not added to the azimuth later.
        Cosker_1 = Cos((X_2D_Pixel_X_Y.Gonio_Phi) * rad)
        Sinker_1 = Sin((X_2D_Pixel_X_Y.Gonio_Phi) * rad)
        ' on stocke ce terme (Coss_1 * Sinx_1) pour le facteur de correction de volume
        alfagsincos = Coss_1 * Sinx_1
        Matrice_X_2D(1, 1) = Cosker_1 * Coss_1
        Matrice_X_2D(1, 2) = -Cosker_1 * Sinss_1 * Cosx_1 - Sinker_1 * Sinx_1
        Matrice_X_2D(1, 3) = -Cosker_1 * Sinss_1 * Sinx_1 + Sinker_1 * Cosx_1

        Matrice_X_2D(2, 1) = Sinss_1
        Matrice_X_2D(2, 2) = Coss_1 * Cosx_1
        Matrice_X_2D(2, 3) = Coss_1 * Sinx_1

        Matrice_X_2D(3, 1) = -Sinker_1 * Coss_1
        Matrice_X_2D(3, 2) = Sinker_1 * Sinss_1 * Cosx_1 - Cosker_1 * Sinx_1
        Matrice_X_2D(3, 3) = Sinker_1 * Sinss_1 * Sinx_1 + Cosker_1 * Cosx_1

        Compteur_pixel_j = -1

        ' BOUCLE SUR TOUS LES PIXELS
        ' boucle sur tous les points de l'image
        For Nb_pixel_x_i = 1 To X_2D_Pixel_X_Y.Nb_Pixel_X
            ' largeur de chaque pixel
            XX_pix_mm = (Nb_pixel_x_i - le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin - 0.5)
            For Nb_pixel_y_i = 1 To X_2D_Pixel_X_Y.Nb_Pixel_Y

                Compteur_pixel_j = Compteur_pixel_j + 1
                ' hauteur de chaque pixel
                YY_pix_mm = (Nb_pixel_y_i - le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin - 0.5)
                Normal_2T = Sqrt(XX_pix_mm * XX_pix_mm + le_Detecteur.Sample_Distance_px_bin * le_Detecteur.Sample_Distance_px_bin + YY_pix_mm * YY_pix_mm)

                XX_theta_2 = (-YY_pix_mm)

                ' 2: we calculate the coordinate after a rotation on X_2D
                yyy_theta_2 = (le_Detecteur.Sample_Distance_px_bin * Sinz_1 + XX_pix_mm * Cosz_1)

                ZZ_theta_2 = ((-le_Detecteur.Sample_Distance_px_bin * Cosz_1) + XX_pix_mm * Sinz_1)
                Norme_3D_pixel_solide = Sqrt(XX_theta_2 * XX_theta_2 + yyy_theta_2 * yyy_theta_2 + ZZ_theta_2 * ZZ_theta_2)
                ' Calcul de l'angle azimuth du vecteur solide (XX_theta_2, yyy_theta_2, ZZ_theta_2)

                Alfa_2T = atan2((yyy_theta_2), (XX_theta_2))

                If Alfa_2T < 0 Then Alfa_2T = Alfa_2T + 2 * Math.PI

                X_2D_Pixel_X_Y.Controle_Gamma(Compteur_pixel_j) = Alfa_2T

                Coss_Gamma = Cos((Alfa_2T))
                Sinn_Gamma = Sin((Alfa_2T))

                Alfapg = Acos((le_Detecteur.Sample_Distance_px_bin * Cosz_1 - XX_pix_mm * Sinz_1) / Normal_2T)
                Dim surt_terme, surbas_terme As Single
                surt_terme = ((Sinss_1 * Sin((Alfapg)) * Coss_Gamma) - Coss_1 * ((Sinx_1 * Cos((Alfapg)) - (Cosx_1 * Sin((Alfapg)) * Sinn_Gamma))))
                ' attention a ne pas avoir de division par 0
                If (Abs(surt_terme + alfagsincos) < 0.00001) Then
                    X_2D_Pixel_X_Y.Facteur_Vol_Abs(Compteur_pixel_j) = 1.0
                Else
                    X_2D_Pixel_X_Y.Facteur_Vol_Abs(Compteur_pixel_j) = (2.0 * (surt_terme) / (alfagsincos + surt_terme))
                End If

                Dim Ski_Alfa_Gamma, cos_Gamma, Sin_Gamma As Single

                cos_Gamma = Coss_Gamma
                Sin_Gamma = Sinn_Gamma
                Ski_Alfa_Gamma = Sinss_1

                ' calcul des pixels de diffraction normalisés
                XX_pixel_solide = XX_theta_2 / Norme_3D_pixel_solide
                YY_pixel_solide = yyy_theta_2 / Norme_3D_pixel_solide
                ZZ_pixel_solide = ZZ_theta_2 / Norme_3D_pixel_solide + 1.0
                Norme_3D_pixel_solide = Sqrt(XX_pixel_solide * XX_pixel_solide + YY_pixel_solide * YY_pixel_solide + ZZ_pixel_solide * ZZ_pixel_solide)
                ' on verifie qu'il n' y a pas meme direction (attention au z=1)
                If Norme_3D_pixel_solide < 1.0E-06 Then
                    ' on force a mettre egal au vecteur z (condition slt 1 for z!)
                    XX_pixel_solide_norm = 0.0
                    YY_pixel_solide_norm = 0.0
                    ZZ_pixel_solide_norm = 1.0
                Else
                    ' on normalise
                    XX_pixel_solide_norm = XX_pixel_solide / Norme_3D_pixel_solide
                    YY_pixel_solide_norm = YY_pixel_solide / Norme_3D_pixel_solide
                    ZZ_pixel_solide_norm = ZZ_pixel_solide / Norme_3D_pixel_solide
                End If
                ' on tourne dans le referentiel de l'echantillon
                XX_Rotat_pixel_solide_norm = Matrice_X_2D(1, 1) * XX_pixel_solide_norm + Matrice_X_2D(1, 2) * YY_pixel_solide_norm + Matrice_X_2D(1, 3) * ZZ_pixel_solide_norm
                YY_Rotat_pixel_solide_norm = Matrice_X_2D(2, 1) * XX_pixel_solide_norm + Matrice_X_2D(2, 2) * YY_pixel_solide_norm + Matrice_X_2D(2, 3) * ZZ_pixel_solide_norm
                ZZ_Rotat_pixel_solide_norm = Matrice_X_2D(3, 1) * XX_pixel_solide_norm + Matrice_X_2D(3, 2) * YY_pixel_solide_norm + Matrice_X_2D(3, 3) * ZZ_pixel_solide_norm

                ' Calculation declinaison of the diffraction vector: the tilt of the diffraction vector out of XOY plan (horizontal)
                ' we need acos here

                If Abs(YY_Rotat_pixel_solide_norm - 1.0) < 0.00000001 Then
                    st_2_Theta = 0
                Else
                    If (Abs(YY_Rotat_pixel_solide_norm + 1.0) < 0.00000001) Then
                        st_2_Theta = 0
                    Else
                        If (Abs(YY_Rotat_pixel_solide_norm) < 0.000001) Then
                            st_2_Theta = (Math.PI / 2.0)
                        Else
                            st_2_Theta = Acos(Abs(YY_Rotat_pixel_solide_norm))
                        End If
                    End If
                End If

                ' Calculation azimut of the diffraction vector
                ' we need atan2 here
                rotx = XX_Rotat_pixel_solide_norm ' mis a un commentaire le moins pour avoir le z positif en haut
                saveuz = ZZ_Rotat_pixel_solide_norm
                st_Azimut = atan2((saveuz), (rotx))
                ' on retire 90 degres
                st_Azimut = (st_Azimut - Math.PI / 2)


                ' Azimut angle: Determine if the image is paraxial (Z) or c(-Y)
                If st_Azimut < 0.0 Then st_Azimut = (st_Azimut + 2.0 * Math.PI)
                ' Il semblerait lorsqu on cree un cliche virtuel à partir d'un echantillon desorienté (Gonio_Phi <>0) les Azi puissent etre negatifs
                If st_Azimut < 0.0 Then st_Azimut = (st_Azimut + 2.0 * Math.PI)


                ' Voila les valeurs dont nous avons besoin pour les calculs
                X_2D_Pixel_X_Y.Tab_2T(Compteur_pixel_j) = Alfapg
                X_2D_Pixel_X_Y.Controle_Azi(Compteur_pixel_j) = st_Azimut
                X_2D_Pixel_X_Y.Controle_Decli(Compteur_pixel_j) = st_2_Theta

            Next
        Next


        ' --- Passage des angles en degres Boucle sur la surface de detection
        Compteur_pixel_j = -1

        ' This walks the same x-outer order as the pixel loop, covering flat indices 0 to N−1.
        For Nb_pixel_x_i = 0 To X_2D_Pixel_X_Y.Nb_Pixel_X - 1
            For Nb_pixel_y_i = 0 To X_2D_Pixel_X_Y.Nb_Pixel_Y - 1
                Compteur_pixel_j = Compteur_pixel_j + 1
                X_2D_Pixel_X_Y.Tab_2T(Compteur_pixel_j) = X_2D_Pixel_X_Y.Tab_2T(Compteur_pixel_j) / rad
                X_2D_Pixel_X_Y.Controle_Azi(Compteur_pixel_j) = X_2D_Pixel_X_Y.Controle_Azi(Compteur_pixel_j) / rad
                X_2D_Pixel_X_Y.Controle_Decli(Compteur_pixel_j) = X_2D_Pixel_X_Y.Controle_Decli(Compteur_pixel_j) / rad
                X_2D_Pixel_X_Y.Controle_Gamma(Compteur_pixel_j) = X_2D_Pixel_X_Y.Controle_Gamma(Compteur_pixel_j) / rad

            Next
        Next

        ' This only clears the local reference; Le_Cliche_Courant still holds the arrays.
        X_2D_Pixel_X_Y = Nothing

    End Sub
#End Region

End Class

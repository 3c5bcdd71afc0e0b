' Finds the strongest bands in the filtered Radon map and links them into angle triplets.
' findbands_Radon repeatedly takes the global maximum of Hough_trans_filtre_2D and estimates a
' rough width from the nearby minimum of Hough_trans_2D. It then blanks a window around each peak
' so the next pass finds another band. It stores positions, normalised intensities and angular
' widths in les_bandes_detectees. construit_triplets_bandes reads those bands, needs
' findbands_Radon to have run first, and builds a plane normal per band, pairwise interplanar
' angles, and every unordered triple of bands sorted by angle. Both share module state: image
' size, pattern centre, Le_DD and param_scan.
Partial Public Module Indexation_Module

    ''' <summary>
    ''' Consumes the filtered transform: each detected peak's neighbourhood is overwritten with
    ''' -1000 in Hough_trans_filtre_2D and Hough_trans_filtre_1D, so the caller's arrays are altered
    ''' on return. Because each pass takes the maximum of what remains, intensities come out in
    ''' non-increasing order.
    ''' </summary>
    Public Sub findbands_Radon(ByVal nbbande As Integer)

        'Finds band positions and intensities (in Radon space).				
        'Multiple maxima found in one bump are removed.					
        'Bands are just located roughly.									
        'We do not use the pattern center for band detection because it	
        'needs an initial guess that we don't have yet.					

        Dim RmaxTheo As Single
        Dim Pas_Angulaire As Single
        Dim pasrho As Single
        Dim Valeur_max As Double
        Dim positionrho As Double
        Dim lambda As Single
        Dim kx, ky, kz As Single
        Dim X As Integer
        Dim PCX_plus_1, PCX_less_1, PCY_plus_1, PCY_less_1 As Integer
        Dim count As Integer
        Dim norm As Single
        Dim vec_norm As Decl_VecBande

        Dim min_rho As Single
        Dim pos_rho As Integer
        Dim pos_theta As Integer

        RmaxTheo = Math.Sqrt(Largeur ^ 2 + Hauteur ^ 2) / Hauteur * 2   'Theoretical maximum value ;
        'Rho Max ; Warning this function computes sqrt, time consuming
        Pas_Angulaire = Math.PI / Hauteur
        pasrho = Hauteur / 2 ' Rho Step

        ' Dim gives zeros, so a peak is only recorded when strictly positive; if nothing remains
        ' above zero, that band keeps theta index 0, rho index 0 and intensity 0.
        Dim les_max(2 * nbbande - 1) As Double
        Dim les_rho_min(2 * nbbande - 1) As Double
        Dim les_rho(2 * nbbande - 1) As Single
        Dim les_theta(2 * nbbande - 1) As Single
        Dim les_intensity(2 * nbbande - 1) As Single
        Dim les_largeur(2 * nbbande - 1) As Single
        Dim les_positionrho(2 * nbbande - 1) As Single
        Dim les_positiontheta(2 * nbbande - 1) As Single

        Dim hist_rho_1D(Math.Max(Largeur, Hauteur)) As Single
        Dim hist_theta_1D(Math.Max(Largeur, Hauteur)) As Single

        ReDim les_bandes_detectees(nbbande - 1)

        ReDim les_bandes_detectees_Rep(nbbande - 1)

        For i = 0 To nbbande - 1

            For teta = 0 To NB_Theta - 1
                For rho = 0 To Nb_Rho - 1

                    ' Strict comparison keeps the first maximum met, lowest theta index then
                    ' lowest rho index, when values tie.
                    If Hough_trans_filtre_2D(teta, rho) > les_max(i) Then
                        les_max(i) = Hough_trans_filtre_2D(teta, rho)
                        ' Theta index times Radon_Step_theta is in degrees, converted to radians;
                        ' with a step of 1, index 90 gives π/2.
                        les_theta(i) = teta * Math.PI / 180 * Radon_Step_theta
                        ' Rho is centred on the middle of the rho axis: with Nb_Rho = 200, index
                        ' 150 gives 50 and index 50 gives -50.
                        les_rho(i) = rho - Nb_Rho / 2
                        les_intensity(i) = les_max(i)
                        les_positiontheta(i) = teta
                        les_positionrho(i) = rho
                    End If

                Next
            Next

            Dim profil_rho(20) As Single

            min_rho = 1000000000000
            pos_rho = -1

            ' Searches up to 21 rho indices around the peak, clipped to the array, along the same
            ' theta column of the unfiltered transform; a peak at index 5 scans 0 to 15. Strict <
            ' keeps the first minimum found.
            For l = Math.Max(0, les_positionrho(i) - 10) To Math.Min(les_positionrho(i) + 10, Nb_Rho - 1)
                pos_rho += 1

                If (Hough_trans_2D(les_positiontheta(i), l) < min_rho) Then

                    les_rho_min(i) = l
                    min_rho = Hough_trans_2D(les_positiontheta(i), l)

                End If
            Next

            ' Peak-to-minimum distance in rho indices serves as a half-width: peak 100 and minimum
            ' 94 give 6.
            les_largeur(i) = Math.Abs(les_positionrho(i) - les_rho_min(i))

            ' Ind_largeur keeps this raw index width; largeur is overwritten later with the
            ' converted value.
            les_bandes_detectees(i).Ind_largeur = les_largeur(i)
            les_bandes_detectees(i).Ind_theta = les_positiontheta(i)
            les_bandes_detectees(i).Ind_rho = les_positionrho(i)

            ' Suppression spans ±10 degrees of theta in index units and ±Nb_Rho/8 in rho. For
            ' example, step 0.5 gives 20 indices, and Nb_Rho = 200 gives 25. Int floors the
            ' bounds.
            Dim stepi As Double = 10.0 / Radon_Step_theta
            Dim stepj As Double = Nb_Rho / 8.0

            For i_1 = Int(Math.Max(les_positiontheta(i) - stepi, 0)) To Int(Math.Min(les_positiontheta(i) + stepi, NB_Theta - 1))
                For j = Int(Math.Max(les_positionrho(i) - stepj, 0)) To Int(Math.Min(les_positionrho(i) + stepj, Nb_Rho - 1))

                    Hough_trans_filtre_2D(i_1, j) = -1000
                    ' The flattened copy is row-major, theta row times Nb_Rho plus rho, so it is
                    ' blanked at the same cells as the 2D map.
                    Dim k As Integer = j + i_1 * Nb_Rho
                    Hough_trans_filtre_1D(k) = -1000

                Next
            Next

        Next

        '####an intensity

        For i = 0 To nbbande - 1
            les_bandes_detectees(i).theta = les_theta(i)
            les_bandes_detectees(i).rho = les_rho(i)

            ' Represents the same line with a non-negative rho by turning theta half a turn: rho
            ' -30, theta 0.5 becomes rho 30, theta 0.5+π.
            If les_rho(i) < 0 Then
                les_bandes_detectees_Rep(i).rho = Math.Abs(les_rho(i))
                les_bandes_detectees_Rep(i).theta = les_theta(i) + Math.PI
            Else
                les_bandes_detectees_Rep(i).rho = les_rho(i)
                les_bandes_detectees_Rep(i).theta = les_theta(i)
            End If
        Next

        ' Scales every intensity by the strongest; given the non-increasing order, band 0 gets 1.
        Dim max1 As Single = -10000

        For i = 0 To nbbande - 1
            If max1 < les_intensity(i) Then
                max1 = les_intensity(i)
            End If
        Next

        For i = 0 To nbbande - 1
            les_bandes_detectees(i).Intensite = les_intensity(i) / max1
        Next

        'band width is calculated	 													
        Dim alpha1 As Single
        Dim X_centre_in_pixels As Single
        Dim Y_centre_in_pixels As Single
        Dim rho_dist_to_PC As Double
        Dim theta_Radon As Single

        'Bandwidths must have been corrected for distortion. We
        'should do it here but distortion coefficients are unknown at
        'this point, so we just detect approximate band positions. We
        'refine them after PC and distortion correction, once	
        'distortion coefficients are estimated.							

        '####end intensity calculation

        For i = 0 To nbbande - 1
            ' Foot of the perpendicular from the image centre at rho·(cos θ, sin θ), shifted so
            ' the pattern centre (Le_PC_X, Le_PC_Y) becomes the origin.
            X_centre_in_pixels = CSng(les_rho(i) * Math.Cos(les_theta(i)) - Le_PC_X + (Largeur / 2))
            Y_centre_in_pixels = CSng(les_rho(i) * Math.Sin(les_theta(i)) - Le_PC_Y + (Hauteur / 2))

            rho_dist_to_PC = Math.Sqrt(X_centre_in_pixels * X_centre_in_pixels + Y_centre_in_pixels * Y_centre_in_pixels)
            ' Pixel distance is converted to mm using detector width over Largeur, divided by
            ' Le_DD, and turned into an angle by arctangent.
            theta_Radon = Math.Atan(rho_dist_to_PC * param_scan.EBSD_detector_Width_mm / Largeur / Le_DD)

            ' Converts the index width into an angular value: lambda divided by the width in mm,
            ' halved, then divided by sin(theta_Radon).
            les_largeur(i) = CType(param_scan.Acquisition_settings_Lambda / les_largeur(i) * param_scan.EBSD_detector_Width_mm / Largeur / 2 / Math.Sin(theta_Radon), Single)

        Next

        ' Only largeur is replaced; the index fields set in the first loop stay as found.
        For i = 0 To nbbande - 1
            les_bandes_detectees(i).largeur = les_largeur(i)
        Next


    End Sub

    'Construit l'ensemble des triplets de bandes voisins

    Public Sub construit_triplets_bandes(ByVal Nb_Bandes As Integer)
        ' For every band, places two points on its line on a plane at height theta_taillebande
        ' above the pattern centre and takes their cross product as the band plane normal. It
        ' folds pairwise normal angles into [0, π/2] and enumerates every triple i<j<k. Uses
        ' les_bandes_detectees as left by findbands_Radon.
        Dim i As Integer, k As Integer, j As Integer
        Dim theta_i As Single, rho_i As Single, theta_j As Single, rho_j As Single
        Dim Vect_norm_i As VecteurIndexation, Vect_norm_j As VecteurIndexation
        Dim point1_i As VecteurIndexation, point2_i As VecteurIndexation, point1_j As VecteurIndexation, point2_j As VecteurIndexation
        Dim normale_i As VecteurIndexation, normale_j As VecteurIndexation

        Dim theta_taillebande As Single
        Dim dz As Single
        Dim distance_del As Single
        Dim u_ As Single
        Dim v_ As Single

        Dim angle_ As Single

        Dim angles_bande(Nb_Bandes - 1, Nb_Bandes - 1) As Single
        Dim distance_bandes As Single


        'On construit l'ensemble des triplets de bandes avec tous ces angles

        distance_bandes = 1000.0
        ' dz and distance_del shift from image centre to pattern centre; theta_taillebande is
        ' Le_DD in pixels, e.g. Largeur 640, width 32 mm, Le_DD 16 gives 320.
        dz = Largeur / 2 - Le_PC_X
        distance_del = Hauteur / 2 - Le_PC_Y
        theta_taillebande = Largeur / param_scan.EBSD_detector_Width_mm * Le_DD

        For i = 0 To Nb_Bandes - 1

            ' Same negative-rho normalisation as les_bandes_detectees_Rep, so both points lie on
            ' the same line whatever the sign.
            If les_bandes_detectees(i).rho < 0 Then
                rho_i = Math.Abs(les_bandes_detectees(i).rho)
                theta_i = les_bandes_detectees(i).theta + Math.PI
            Else
                rho_i = les_bandes_detectees(i).rho
                theta_i = les_bandes_detectees(i).theta

            End If

            ' The two points lie ±1000 pixels along the line direction (-sin θ, cos θ) from its
            ' foot point; y is negated to flip the image's downward axis.
            point1_i.x = dz + rho_i * Math.Cos(theta_i) - distance_bandes * Math.Sin(theta_i)
            point1_i.y = distance_del + rho_i * Math.Sin(theta_i) + distance_bandes * Math.Cos(theta_i)

            point1_i.y = -point1_i.y

            point1_i.z = theta_taillebande

            point2_i.x = dz + rho_i * Math.Cos(theta_i) + distance_bandes * Math.Sin(theta_i)
            point2_i.y = distance_del + rho_i * Math.Sin(theta_i) - distance_bandes * Math.Cos(theta_i)

            point2_i.y = -point2_i.y

            point2_i.z = theta_taillebande

            ' The cross product of two position vectors from the origin is normal to the plane
            ' through the origin containing the band line.
            Vect_norm_i = Prod_Vect(point1_i, point2_i)

            ' Forcing z ≥ 0 picks one of the two opposite normals so every band is oriented alike.
            If (Vect_norm_i.z < 0) Then

                Vect_norm_i.x = -Vect_norm_i.x
                Vect_norm_i.y = -Vect_norm_i.y
                Vect_norm_i.z = -Vect_norm_i.z

            End If

            ' The normal is stored on the band for later use.
            les_bandes_detectees(i).normale = Vect_norm_i

            'Recherche triplets de bandes

            For j = 0 To Nb_Bandes - 1

                If les_bandes_detectees(j).rho < 0 Then
                    rho_j = Math.Abs(les_bandes_detectees(j).rho)
                    theta_j = les_bandes_detectees(j).theta + Math.PI
                Else
                    rho_j = les_bandes_detectees(j).rho
                    theta_j = les_bandes_detectees(j).theta
                End If

                point1_j.x = dz + rho_j * Math.Cos(theta_j) - distance_bandes * Math.Sin(theta_j)
                point1_j.y = distance_del + rho_j * Math.Sin(theta_j) + distance_bandes * Math.Cos(theta_j)

                point1_j.y = -point1_j.y
                point1_j.z = theta_taillebande

                point2_j.x = dz + rho_j * Math.Cos(theta_j) + distance_bandes * Math.Sin(theta_j)
                point2_j.y = distance_del + rho_j * Math.Sin(theta_j) - distance_bandes * Math.Cos(theta_j)

                point2_j.y = -point2_j.y

                point2_j.z = theta_taillebande

                Vect_norm_j = Prod_Vect(point1_j, point2_j)

                If (Vect_norm_j.z < 0) Then

                    Vect_norm_j.x = -Vect_norm_j.x
                    Vect_norm_j.y = -Vect_norm_j.y
                    Vect_norm_j.z = -Vect_norm_j.z

                End If


                angles_bande(i, j) = Prod_Scal_Ang(Vect_norm_i, Vect_norm_j)

                ' Plane normals are unsigned, so obtuse angles are replaced by their supplements:
                ' 2.0 rad becomes π − 2.0 ≈ 1.14.
                If (angles_bande(i, j) > Math.PI / 2) Then
                    angles_bande(i, j) = Math.PI - angles_bande(i, j)
                End If

            Next

        Next


        ' Holds one entry per unordered pair, N(N−1)/2 of the N² slots; cpt_pair counts them.
        Dim pair_b(Nb_Bandes * Nb_Bandes - 1) As pair_bande

        Dim cpt_pair As Integer = 0

        For i = 0 To Nb_Bandes - 1

            For j = i + 1 To Nb_Bandes - 1

                cpt_pair = cpt_pair + 1

                pair_b(cpt_pair - 1).ang = angles_bande(i, j)
                pair_b(cpt_pair - 1).b1 = i
                pair_b(cpt_pair - 1).b2 = j

            Next

        Next

        Dim aux_a As Single

        ' Bubble sort by ascending angle, swapping band indices with their angle so pairs stay
        ' intact.
        For i = 0 To (cpt_pair - 1)
            For j = 0 To cpt_pair - 2 - i

                'Rappel : angles compris entre 0 et PI/2

                If (pair_b(j).ang > pair_b(j + 1).ang) Then
                    'on echange feuillet l'ordre des angles
                    aux_a = pair_b(j).ang
                    pair_b(j).ang = pair_b(j + 1).ang
                    pair_b(j + 1).ang = aux_a

                    aux_a = pair_b(j).b1
                    pair_b(j).b1 = pair_b(j + 1).b1
                    pair_b(j + 1).b1 = aux_a

                    aux_a = pair_b(j).b2
                    pair_b(j).b2 = pair_b(j + 1).b2
                    pair_b(j + 1).b2 = aux_a

                End If
            Next
        Next

        ' Only C(N,3) of the N³ slots are filled, e.g. 10 for five bands; nb_triplet_bande holds
        ' the count.
        ReDim les_triplets_bandes(Nb_Bandes * Nb_Bandes * Nb_Bandes - 1)

        nb_triplet_bande = 0

        'On composition les pairs pour former les triplets
        'En choisissant judiciseument

        For i = 0 To Nb_Bandes - 1

            For j = i + 1 To Nb_Bandes - 1

                For k = j + 1 To Nb_Bandes - 1

                    nb_triplet_bande = nb_triplet_bande + 1

                    ' Each angle is stored next to the band not involved in it: ang_1 with p1 = i
                    ' is the j–k angle, ang_3 with p3 = k is the i–j angle.
                    les_triplets_bandes(nb_triplet_bande - 1).ang_1 = angles_bande(j, k)
                    les_triplets_bandes(nb_triplet_bande - 1).ang_2 = angles_bande(i, k)
                    les_triplets_bandes(nb_triplet_bande - 1).ang_3 = angles_bande(i, j)
                    les_triplets_bandes(nb_triplet_bande - 1).p1 = i
                    les_triplets_bandes(nb_triplet_bande - 1).p2 = j
                    les_triplets_bandes(nb_triplet_bande - 1).p3 = k

                Next

            Next

        Next


        ' Three compare-swaps sort each triple ascending while moving band indices with their
        ' angles. For example, (0.9, 0.3, 0.6) becomes (0.3, 0.9, 0.6), then (0.3, 0.6, 0.9), and
        ' the last check leaves it.
        For i = 0 To nb_triplet_bande - 1

            If (les_triplets_bandes(i).ang_1 > les_triplets_bandes(i).ang_2) Then

                'On echange ang1 et ang 2 ainsi que les p1 et p2

                aux_a = les_triplets_bandes(i).ang_1

                les_triplets_bandes(i).ang_1 = les_triplets_bandes(i).ang_2

                les_triplets_bandes(i).ang_2 = aux_a

                aux_a = les_triplets_bandes(i).p1
                les_triplets_bandes(i).p1 = les_triplets_bandes(i).p2
                les_triplets_bandes(i).p2 = aux_a

            End If

            If (les_triplets_bandes(i).ang_2 > les_triplets_bandes(i).ang_3) Then

                'On echange ang2 et ang 3 ainsi que les p2 et p3

                aux_a = les_triplets_bandes(i).ang_2

                les_triplets_bandes(i).ang_2 = les_triplets_bandes(i).ang_3

                les_triplets_bandes(i).ang_3 = aux_a

                aux_a = les_triplets_bandes(i).p2
                les_triplets_bandes(i).p2 = les_triplets_bandes(i).p3
                les_triplets_bandes(i).p3 = aux_a
            End If


            If (les_triplets_bandes(i).ang_1 > les_triplets_bandes(i).ang_2) Then

                'On echange feuillet ang1 et ang 2 ainsi que les p1 et p2

                aux_a = les_triplets_bandes(i).ang_1

                les_triplets_bandes(i).ang_1 = les_triplets_bandes(i).ang_2

                les_triplets_bandes(i).ang_2 = aux_a

                aux_a = les_triplets_bandes(i).p1
                les_triplets_bandes(i).p1 = les_triplets_bandes(i).p2
                les_triplets_bandes(i).p2 = aux_a

            End If

        Next

        ' Bubble sort of the triples by smallest angle only; strict > leaves tied triples in
        ' enumeration order, and all six fields move together.
        For i = 0 To nb_triplet_bande - 1
            For j = 0 To nb_triplet_bande - 2 - i

                If (les_triplets_bandes(j).ang_1 > les_triplets_bandes(j + 1).ang_1) Then
                    aux_a = les_triplets_bandes(j).ang_1
                    les_triplets_bandes(j).ang_1 = les_triplets_bandes(j + 1).ang_1
                    les_triplets_bandes(j + 1).ang_1 = aux_a


                    aux_a = les_triplets_bandes(j).ang_2
                    les_triplets_bandes(j).ang_2 = les_triplets_bandes(j + 1).ang_2
                    les_triplets_bandes(j + 1).ang_2 = aux_a

                    aux_a = les_triplets_bandes(j).ang_3
                    les_triplets_bandes(j).ang_3 = les_triplets_bandes(j + 1).ang_3
                    les_triplets_bandes(j + 1).ang_3 = aux_a


                    aux_a = les_triplets_bandes(j).p1
                    les_triplets_bandes(j).p1 = les_triplets_bandes(j + 1).p1
                    les_triplets_bandes(j + 1).p1 = aux_a
                    aux_a = les_triplets_bandes(j).p2
                    les_triplets_bandes(j).p2 = les_triplets_bandes(j + 1).p2
                    les_triplets_bandes(j + 1).p2 = aux_a
                    aux_a = les_triplets_bandes(j).p3
                    les_triplets_bandes(j).p3 = les_triplets_bandes(j + 1).p3
                    les_triplets_bandes(j + 1).p3 = aux_a

                End If
            Next
        Next

    End Sub


End Module

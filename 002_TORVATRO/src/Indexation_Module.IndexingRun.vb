' Indexes one diffraction pattern pixel against one crystal phase and writes the chosen
' orientation, or zeros, into Les_resultats at that pixel. Vazy_Indexation first pairs each
' detected band triplet with the phase's plane triplets whose three inter-plane angles agree
' within Ang_Seuil, trying three cyclic alignments. It then expands every pairing over the
' symmetry operators of each plane family and keeps variants with matching angles and handedness,
' removing duplicates. Each surviving variant is turned into Euler angles through an SVD fit and
' scored by how many simulated bands fall near detected ones. The best-scoring solutions from all
' triplets are averaged as quaternions. Agrandit_Paquet enlarges the per-triplet score table when
' a triplet yields more solutions than it can hold.
Partial Public Module Indexation_Module
    ''' <summary>
    ''' Reads the shared band triplets, detected bands and phase tables, and writes only the
    ''' (Index_X, Index_Y) cell of Les_resultats, plus BRIVEREN_INDEXATION when the export checkbox
    ''' is set. Ang_Seuil is compared with angle values from the triplet tables, Seuil_rho and
    ''' Seuil_theta with band rho and theta, and nb_bande_lim is the score a result must exceed.
    ''' </summary>
    Public Sub Vazy_Indexation(ByVal I_phase As Integer, ByVal Ang_Seuil As Single, ByVal Index_X As Integer, ByVal Index_Y As Integer, _
                               ByVal Seuil_rho As Single, ByVal Seuil_theta As Single, ByVal nb_bande_lim As Integer)

        ' Every triplet, plane and family lookup below goes through this phase, either as la_phase
        ' or as les_phases(I_phase).
        Dim la_phase As Structure_Phase = les_phases(I_phase)
        Dim ind_bande_phase(la_phase.nb_triplet_plan - 1, nb_triplet_bande - 1) As Object
        Dim ind_ip_ib(nb_triplet_bande * la_phase.nb_triplet_plan - 1) As ip_ib
        Dim K1 As Integer = 0
        Dim Num_Bandes_Phase(la_phase.Nb_Plans - 1, Nb_Bandes - 1) As Integer
        Dim K_triplet_sol, Compteur_Sol, Compteur_Max As Integer
        Dim EulerTemp As TripletEuler
        Dim Les_solutions(,), Solutions_Avec_Normal_distance(), Solution_Trouvee As Solution
        Dim Nb_Sol_Triplet(nb_triplet_bande - 1) As Integer
        ' Starts far below any reachable value. After the first pass it holds the highest
        ' last-solution index over all band triplets. It is -1 when no triplet matched at all, and
        ' stays -1000 when the phase has no plane triplets.
        Dim N_Indep As Integer = -1000
        Dim Les_Plans As nonuplet_plan
        Dim Les_bandes As nonuplet_bande
        Dim Matrice_Sol As Mat_Orient
        Dim les_sol_2 As TripletEuler
        Dim num_sol_synth_calc_Euler(), indice_sol_synth_calc_Euler(), iorienc() As Integer
        Dim Vect_h_i_sol, Vect_k_i_sol, Vect_l_i_sol As VecteurIndexation
        Dim Vect_h_k_sol, Vect_k_k_sol, Vect_l_k_sol As VecteurIndexation
        Dim Normale_bande, Dist_pos_plan As Single
        Dim Solutions_Paquet() As Solution
        Dim les_sol_temp() As TripletEuler
        Dim somme_poids_rho_theta(), somme_centre_gravite_intensite() As Single
        Dim Solutions_Avec_LambdaSol() As Object
        Dim contenu_paquet_i(,,) As Single
        Const NMAX_INFO_SOL_OK As Integer = 2000
        Dim Big_accord_final As Integer
        Dim Eul_Temp As TripletEuler
        Dim I_deb, I1, J1, I_sol, J_deb As Integer
        Dim J_Max_Temp, J_Max, J_Min_Temp, Max_Temp As Integer
        Dim I_max_trouve, J_max_trouve, I_6, J_6, I_Solution As Integer

        ' First pass only counts matches, so that Les_solutions can be sized before it is filled.
        ' K1 ends as the last used index, one less than the match count.
        For I_deb = 0 To nb_triplet_bande - 1 ' on est sur le triplet_bande

            ' With K1 starting at -1, a band triplet with three matches ends with K1 = 2, meaning
            ' rows 0 to 2 will be filled.
            K1 = -1
            For I1 = 0 To la_phase.nb_triplet_plan - 1

                ' Three cyclic alignments of band angles against plane angles are tried: (1,2,3),
                ' (3,1,2) and (2,3,1). One plane triplet can therefore add up to three matches.
                ' For example, band angles 30, 45, 60 match plane angles 45, 60, 30 through the
                ' second test only.
                If Math.Abs(les_triplets_bandes(I_deb).ang_1 - la_phase.triplet_plans(I1).ang_1) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_2 - la_phase.triplet_plans(I1).ang_2) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_3 - la_phase.triplet_plans(I1).ang_3) < Ang_Seuil Then
                    K1 = K1 + 1
                End If
                If Math.Abs(les_triplets_bandes(I_deb).ang_1 - la_phase.triplet_plans(I1).ang_3) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_2 - la_phase.triplet_plans(I1).ang_1) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_3 - la_phase.triplet_plans(I1).ang_2) < Ang_Seuil Then
                    K1 = K1 + 1
                End If
                If Math.Abs(les_triplets_bandes(I_deb).ang_1 - la_phase.triplet_plans(I1).ang_2) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_2 - la_phase.triplet_plans(I1).ang_3) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_3 - la_phase.triplet_plans(I1).ang_1) < Ang_Seuil Then
                    K1 = K1 + 1
                End If

                ' Tracks the largest last index over all band triplets. This becomes the column
                ' bound of Les_solutions.
                If K1 > N_Indep Then
                    N_Indep = K1
                End If

                ' Runs on every plane iteration, so after the inner loop it holds the final K1: -1
                ' for no match, or n - 1 for n matches. The later loops run from 0 to this value
                ' and skip the triplet when it is -1.
                Nb_Sol_Triplet(I_deb) = K1
            Next
        Next
        ' No band triplet matched any plane triplet, so the pixel is marked unindexed with phase 0
        ' and all values zero.
        If N_Indep < 0 Then
            Les_resultats.phase(Index_X, Index_Y) = 0
            Les_resultats.Phi1(Index_X, Index_Y) = 0
            Les_resultats.Phi0(Index_X, Index_Y) = 0
            Les_resultats.Phi2(Index_X, Index_Y) = 0
            Les_resultats.BC(Index_X, Index_Y) = 0
            Les_resultats.BS(Index_X, Index_Y) = 0
            Les_resultats.MAD(Index_X, Index_Y) = 0
            Exit Sub
        End If
        ' Rows are band triplets and columns are matches. Triplets with fewer matches than N_Indep
        ' leave the tail of their row unfilled, and the later loops never read it.
        ReDim Les_solutions(nb_triplet_bande - 1, N_Indep)
        K_triplet_sol = -1
        ' Second pass repeats the first pass tests exactly. Because of that, K1 reaches the same
        ' values and never goes past the N_Indep bound.
        For I_deb = 0 To nb_triplet_bande - 1 ' on est sur le triplet_bande

            K1 = -1
            For I1 = 0 To la_phase.nb_triplet_plan - 1

                If Math.Abs(les_triplets_bandes(I_deb).ang_1 - la_phase.triplet_plans(I1).ang_1) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_2 - la_phase.triplet_plans(I1).ang_2) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_3 - la_phase.triplet_plans(I1).ang_3) < Ang_Seuil Then
                    K1 = K1 + 1
                    K_triplet_sol = K_triplet_sol + 1
                    ' Identity alignment: band p1, p2, p3 pair with planes 1, 2, 3 as stored. The
                    ' ip fields keep each plane's index in the phase plane list so its family can
                    ' be found later.
                    Les_solutions(I_deb, K1).ib1 = les_triplets_bandes(I_deb).p1
                    Les_solutions(I_deb, K1).ib2 = les_triplets_bandes(I_deb).p2
                    Les_solutions(I_deb, K1).ib3 = les_triplets_bandes(I_deb).p3
                    Les_solutions(I_deb, K1).h1 = la_phase.triplet_plans(I1).h1
                    Les_solutions(I_deb, K1).k1 = la_phase.triplet_plans(I1).k1
                    Les_solutions(I_deb, K1).l1 = la_phase.triplet_plans(I1).l1
                    Les_solutions(I_deb, K1).h2 = la_phase.triplet_plans(I1).h2
                    Les_solutions(I_deb, K1).k2 = la_phase.triplet_plans(I1).k2
                    Les_solutions(I_deb, K1).l2 = la_phase.triplet_plans(I1).l2
                    Les_solutions(I_deb, K1).h3 = la_phase.triplet_plans(I1).h3
                    Les_solutions(I_deb, K1).k3 = la_phase.triplet_plans(I1).k3
                    Les_solutions(I_deb, K1).l3 = la_phase.triplet_plans(I1).l3
                    Les_solutions(I_deb, K1).ip1 = la_phase.triplet_plans(I1).ind1
                    Les_solutions(I_deb, K1).ip2 = la_phase.triplet_plans(I1).ind2
                    Les_solutions(I_deb, K1).ip3 = la_phase.triplet_plans(I1).ind3
                End If
                If Math.Abs(les_triplets_bandes(I_deb).ang_1 - la_phase.triplet_plans(I1).ang_3) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_2 - la_phase.triplet_plans(I1).ang_1) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_3 - la_phase.triplet_plans(I1).ang_2) < Ang_Seuil Then
                    K1 = K1 + 1
                    K_triplet_sol = K_triplet_sol + 1
                    ' This alignment matched band angles (1,2,3) to plane angles (3,1,2). The
                    ' bands and the plane Miller indices are rotated together, so that ib1 always
                    ' pairs with (h1,k1,l1).
                    Les_solutions(I_deb, K1).ib1 = les_triplets_bandes(I_deb).p3
                    Les_solutions(I_deb, K1).ib2 = les_triplets_bandes(I_deb).p1
                    Les_solutions(I_deb, K1).ib3 = les_triplets_bandes(I_deb).p2
                    Les_solutions(I_deb, K1).h1 = la_phase.triplet_plans(I1).h3
                    Les_solutions(I_deb, K1).k1 = la_phase.triplet_plans(I1).k3
                    Les_solutions(I_deb, K1).l1 = la_phase.triplet_plans(I1).l3
                    Les_solutions(I_deb, K1).h2 = la_phase.triplet_plans(I1).h1
                    Les_solutions(I_deb, K1).k2 = la_phase.triplet_plans(I1).k1
                    Les_solutions(I_deb, K1).l2 = la_phase.triplet_plans(I1).l1
                    Les_solutions(I_deb, K1).h3 = la_phase.triplet_plans(I1).h2
                    Les_solutions(I_deb, K1).k3 = la_phase.triplet_plans(I1).k2
                    Les_solutions(I_deb, K1).l3 = la_phase.triplet_plans(I1).l2
                    Les_solutions(I_deb, K1).ip1 = la_phase.triplet_plans(I1).ind3
                    Les_solutions(I_deb, K1).ip2 = la_phase.triplet_plans(I1).ind1
                    Les_solutions(I_deb, K1).ip3 = la_phase.triplet_plans(I1).ind2
                End If
                If Math.Abs(les_triplets_bandes(I_deb).ang_1 - la_phase.triplet_plans(I1).ang_2) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_2 - la_phase.triplet_plans(I1).ang_3) < Ang_Seuil And _
                   Math.Abs(les_triplets_bandes(I_deb).ang_3 - la_phase.triplet_plans(I1).ang_1) < Ang_Seuil Then
                    K1 = K1 + 1
                    K_triplet_sol = K_triplet_sol + 1
                    ' Third alignment, (2,3,1). Bands and planes are rotated the same way as in
                    ' the branch above.
                    Les_solutions(I_deb, K1).ib1 = les_triplets_bandes(I_deb).p2
                    Les_solutions(I_deb, K1).ib2 = les_triplets_bandes(I_deb).p3
                    Les_solutions(I_deb, K1).ib3 = les_triplets_bandes(I_deb).p1
                    Les_solutions(I_deb, K1).h1 = la_phase.triplet_plans(I1).h2
                    Les_solutions(I_deb, K1).k1 = la_phase.triplet_plans(I1).k2
                    Les_solutions(I_deb, K1).l1 = la_phase.triplet_plans(I1).l2
                    Les_solutions(I_deb, K1).h2 = la_phase.triplet_plans(I1).h3
                    Les_solutions(I_deb, K1).k2 = la_phase.triplet_plans(I1).k3
                    Les_solutions(I_deb, K1).l2 = la_phase.triplet_plans(I1).l3
                    Les_solutions(I_deb, K1).h3 = la_phase.triplet_plans(I1).h1
                    Les_solutions(I_deb, K1).k3 = la_phase.triplet_plans(I1).k1
                    Les_solutions(I_deb, K1).l3 = la_phase.triplet_plans(I1).l1
                    Les_solutions(I_deb, K1).ip1 = la_phase.triplet_plans(I1).ind2
                    Les_solutions(I_deb, K1).ip2 = la_phase.triplet_plans(I1).ind3
                    Les_solutions(I_deb, K1).ip3 = la_phase.triplet_plans(I1).ind1
                End If
            Next
        Next
        Dim Les_Euler(K_triplet_sol) As TripletEuler
        K1 = -1 'indice des solutions trouvées en nb_triplet_bande
        Dim EulVal(nb_triplet_bande - 1, N_Indep) As TripletEuler
        Dim intval(nb_triplet_bande - 1, N_Indep) As Single
        ReDim num_sol_synth_calc_Euler(nb_triplet_bande - 1)
        ReDim indice_sol_synth_calc_Euler(nb_triplet_bande - 1)

        ' Fits an orientation to every stored pairing and attaches the measured band properties to
        ' it, reading the shared les_bandes_detectees table.
        For I_deb = 0 To nb_triplet_bande - 1

            For I1 = 0 To Nb_Sol_Triplet(I_deb)

                ' Row i of Les_Plans (fields hi) holds h, k, l of plane i, and Les_bandes p, q, r
                ' hold the normals of bands ib1, ib2, ib3. The SVD fit therefore pairs plane i
                ' with band i.
                Les_Plans.h1 = Les_solutions(I_deb, I1).h1
                Les_Plans.h2 = Les_solutions(I_deb, I1).k1
                Les_Plans.h3 = Les_solutions(I_deb, I1).l1
                Les_Plans.k1 = Les_solutions(I_deb, I1).h2
                Les_Plans.k2 = Les_solutions(I_deb, I1).k2
                Les_Plans.k3 = Les_solutions(I_deb, I1).l2
                Les_Plans.l1 = Les_solutions(I_deb, I1).h3
                Les_Plans.l2 = Les_solutions(I_deb, I1).k3
                Les_Plans.l3 = Les_solutions(I_deb, I1).l3

                Les_bandes.p1 = les_bandes_detectees(Les_solutions(I_deb, I1).ib1).normale.x
                Les_bandes.p2 = les_bandes_detectees(Les_solutions(I_deb, I1).ib1).normale.y
                Les_bandes.p3 = les_bandes_detectees(Les_solutions(I_deb, I1).ib1).normale.z
                Les_bandes.q1 = les_bandes_detectees(Les_solutions(I_deb, I1).ib2).normale.x
                Les_bandes.q2 = les_bandes_detectees(Les_solutions(I_deb, I1).ib2).normale.y
                Les_bandes.q3 = les_bandes_detectees(Les_solutions(I_deb, I1).ib2).normale.z
                Les_bandes.r1 = les_bandes_detectees(Les_solutions(I_deb, I1).ib3).normale.x
                Les_bandes.r2 = les_bandes_detectees(Les_solutions(I_deb, I1).ib3).normale.y
                Les_bandes.r3 = les_bandes_detectees(Les_solutions(I_deb, I1).ib3).normale.z
                K1 = K1 + 1
                ' The orientation matrix comes from the SVD fit of planes onto band normals and is
                ' converted to Euler angles fi1, fi, fi2.
                Matrice_Sol.g = Trouve_la_Matrice_2_avec_SVD(Les_Plans, Les_bandes)
                EulerTemp = MatToEul(Matrice_Sol.g)
                Les_solutions(I_deb, I1).Euler1 = EulerTemp.fi1
                Les_solutions(I_deb, I1).Euler2 = EulerTemp.fi
                Les_solutions(I_deb, I1).Euler3 = EulerTemp.fi2
                ' Intensity, width, rho and theta are copied once per pairing. Every symmetric
                ' variant built later inherits them through Solutions_Paquet without reading
                ' les_bandes_detectees again.
                Les_solutions(I_deb, I1).intensite1 = les_bandes_detectees(Les_solutions(I_deb, I1).ib1).Intensite
                Les_solutions(I_deb, I1).intensite2 = les_bandes_detectees(Les_solutions(I_deb, I1).ib2).Intensite
                Les_solutions(I_deb, I1).intensite3 = les_bandes_detectees(Les_solutions(I_deb, I1).ib3).Intensite
                Les_solutions(I_deb, I1).largeur1 = les_bandes_detectees(Les_solutions(I_deb, I1).ib1).largeur
                Les_solutions(I_deb, I1).largeur2 = les_bandes_detectees(Les_solutions(I_deb, I1).ib2).largeur
                Les_solutions(I_deb, I1).largeur3 = les_bandes_detectees(Les_solutions(I_deb, I1).ib3).largeur
                Les_solutions(I_deb, I1).rho1 = les_bandes_detectees(Les_solutions(I_deb, I1).ib1).rho
                Les_solutions(I_deb, I1).rho2 = les_bandes_detectees(Les_solutions(I_deb, I1).ib2).rho
                Les_solutions(I_deb, I1).rho3 = les_bandes_detectees(Les_solutions(I_deb, I1).ib3).rho
                Les_solutions(I_deb, I1).thetha1 = les_bandes_detectees(Les_solutions(I_deb, I1).ib1).theta
                Les_solutions(I_deb, I1).thetha2 = les_bandes_detectees(Les_solutions(I_deb, I1).ib2).theta
                Les_solutions(I_deb, I1).thetha3 = les_bandes_detectees(Les_solutions(I_deb, I1).ib3).theta
            Next
        Next
        ReDim iorienc(N_Indep)

        Dim Cb_i_k(2, 2), Cp_i_k(2, 2), Delta_M_i_k(2, 2), Ma_i_k(2, 2), Mb_i_k(2, 2), a_i_k(9) As Single
        K_triplet_sol = -1
        ' One entry per band triplet: the best solution's Euler angles, its deviation sums and the
        ' whole boxed Solution. All are filled in the per-triplet loop below and compared after
        ' it.
        ReDim les_sol_temp(nb_triplet_bande - 1)
        ReDim somme_poids_rho_theta(nb_triplet_bande - 1)
        ReDim somme_centre_gravite_intensite(nb_triplet_bande - 1)
        ReDim Solutions_Avec_LambdaSol(nb_triplet_bande - 1)
        ' For each band triplet and solution: slot 0 is the matched-band count, 1 to 3 are the
        ' Euler angles, 4 is the mean theta deviation and 5 is the mean rho deviation. Rows start
        ' with room for NMAX_INFO_SOL_OK + 1 = 2001 solutions and grow when needed.
        ReDim contenu_paquet_i(nb_triplet_bande - 1, NMAX_INFO_SOL_OK, 6)
        ' Starts with 2501 slots (indices 0 to 2500) for one band triplet and grows when more
        ' variants are accepted.
        ReDim Solutions_Paquet(2500)

        ' For each band triplet, this loop collects symmetric variants, removes duplicates, fits
        ' and scores them, and records the best one.
        For I_deb = 0 To nb_triplet_bande - 1

            ' Solutions_Paquet is shared by all triplets. Resetting the counter makes this triplet
            ' overwrite earlier entries, and only indices 0 to K_triplet_sol are valid afterwards.
            K_triplet_sol = -1
            For I1 = 0 To Nb_Sol_Triplet(I_deb)

                ' The triple product of the three band normals gives the handedness of the band
                ' triplet. Only its sign is used, at the handedness test below.
                Normale_bande = Produit_Triple(les_bandes_detectees(Les_solutions(I_deb, I1).ib1).normale, les_bandes_detectees(Les_solutions(I_deb, I1).ib2).normale, les_bandes_detectees(Les_solutions(I_deb, I1).ib3).normale)
                Vect_h_i_sol.x = Les_solutions(I_deb, I1).h1 : Vect_h_i_sol.y = Les_solutions(I_deb, I1).k1 : Vect_h_i_sol.z = Les_solutions(I_deb, I1).l1

                ' Every combination of symmetry operators of the three plane families is tried,
                ' giving n1 × n2 × n3 variants. For example, 4 operators per family give 64
                ' candidate triplets per pairing.
                For J_Max_Temp = 0 To les_phases(I_phase).famille(les_phases(I_phase).plans(Les_solutions(I_deb, I1).ip1).num_famille).nbysm - 1

                    Max_Temp = les_phases(I_phase).plans(Les_solutions(I_deb, I1).ip1).num_famille
                    Vect_h_k_sol = Prod_Mat_Vect1D(extract_from_1D_sym1D(les_phases(I_phase).famille(Max_Temp).LesMatSyms, J_Max_Temp), Vect_h_i_sol)
                    Vect_k_i_sol.x = Les_solutions(I_deb, I1).h2 : Vect_k_i_sol.y = Les_solutions(I_deb, I1).k2 : Vect_k_i_sol.z = Les_solutions(I_deb, I1).l2

                    For J_Max = 0 To les_phases(I_phase).famille(les_phases(I_phase).plans(Les_solutions(I_deb, I1).ip2).num_famille).nbysm - 1

                        Vect_k_k_sol = Prod_Mat_Vect1D(extract_from_1D_sym1D(les_phases(I_phase).famille(les_phases(I_phase).plans(Les_solutions(I_deb, I1).ip2).num_famille).LesMatSyms, J_Max), Vect_k_i_sol)
                        Vect_l_i_sol.x = Les_solutions(I_deb, I1).h3 : Vect_l_i_sol.y = Les_solutions(I_deb, I1).k3 : Vect_l_i_sol.z = Les_solutions(I_deb, I1).l3

                        For J_Min_Temp = 0 To les_phases(I_phase).famille(les_phases(I_phase).plans(Les_solutions(I_deb, I1).ip3).num_famille).nbysm - 1

                            Vect_l_k_sol = Prod_Mat_Vect1D(extract_from_1D_sym1D(les_phases(I_phase).famille(les_phases(I_phase).plans(Les_solutions(I_deb, I1).ip3).num_famille).LesMatSyms, J_Min_Temp), Vect_l_i_sol)

                            ' The triple product of the symmetric plane vectors gives the
                            ' handedness of the plane triplet, compared with that of the bands
                            ' below.
                            Dist_pos_plan = Produit_Triple(Vect_h_k_sol, Vect_k_k_sol, Vect_l_k_sol)

                            ' Rejects variants in which two of the three plane vectors became
                            ' identical, since such a triplet cannot pair with three distinct
                            ' bands.
                            If Not ((Vect_h_k_sol.x = Vect_k_k_sol.x AndAlso Vect_h_k_sol.y = Vect_k_k_sol.y AndAlso Vect_h_k_sol.z = Vect_k_k_sol.z) Or _
                                    (Vect_h_k_sol.x = Vect_l_k_sol.x AndAlso Vect_h_k_sol.y = Vect_l_k_sol.y AndAlso Vect_h_k_sol.z = Vect_l_k_sol.z) Or _
                                    (Vect_l_k_sol.x = Vect_k_k_sol.x AndAlso Vect_l_k_sol.y = Vect_k_k_sol.y AndAlso Vect_l_k_sol.z = Vect_k_k_sol.z)) Then

                                ' Symmetry changes angles between planes, so each variant is
                                ' checked again. The triplet's ang_1 is compared with the angle
                                ' between planes 2 and 3, ang_2 with planes 1 and 3, and ang_3
                                ' with planes 1 and 2, each within Ang_Seuil.
                                If Math.Abs(les_triplets_bandes(I_deb).ang_1 - Prod_Scal_Ang(Vect_k_k_sol, Vect_l_k_sol)) < Ang_Seuil Then
                                    If Math.Abs(les_triplets_bandes(I_deb).ang_2 - Prod_Scal_Ang(Vect_h_k_sol, Vect_l_k_sol)) < Ang_Seuil Then
                                        If Math.Abs(les_triplets_bandes(I_deb).ang_3 - Prod_Scal_Ang(Vect_h_k_sol, Vect_k_k_sol)) < Ang_Seuil Then

                                            ' Keeps only variants whose plane handedness sign
                                            ' equals the band handedness sign, which removes
                                            ' mirror-image assignments. A zero triple product
                                            ' matches only another zero.
                                            If Math.Sign(Normale_bande) = Math.Sign(Dist_pos_plan) Then
                                                K_triplet_sol += 1
                                                ' Doubles the capacity when it is full. For example,
                                                ' when K_triplet_sol reaches 2501 the array grows to
                                                ' indices 0 to 5002, and existing entries are kept.
                                                If K_triplet_sol > Solutions_Paquet.GetUpperBound(0) Then ReDim Preserve Solutions_Paquet(2 * K_triplet_sol)

                                                ' The stored Miller indices are the
                                                ' symmetry-transformed ones, while the band indices
                                                ' and measurements come unchanged from the pairing.
                                                Solutions_Paquet(K_triplet_sol).h1 = Vect_h_k_sol.x
                                                Solutions_Paquet(K_triplet_sol).k1 = Vect_h_k_sol.y
                                                Solutions_Paquet(K_triplet_sol).l1 = Vect_h_k_sol.z
                                                Solutions_Paquet(K_triplet_sol).h2 = Vect_k_k_sol.x
                                                Solutions_Paquet(K_triplet_sol).k2 = Vect_k_k_sol.y
                                                Solutions_Paquet(K_triplet_sol).l2 = Vect_k_k_sol.z
                                                Solutions_Paquet(K_triplet_sol).h3 = Vect_l_k_sol.x
                                                Solutions_Paquet(K_triplet_sol).k3 = Vect_l_k_sol.y
                                                Solutions_Paquet(K_triplet_sol).l3 = Vect_l_k_sol.z
                                                Solutions_Paquet(K_triplet_sol).ib1 = Les_solutions(I_deb, I1).ib1
                                                Solutions_Paquet(K_triplet_sol).ib2 = Les_solutions(I_deb, I1).ib2
                                                Solutions_Paquet(K_triplet_sol).ib3 = Les_solutions(I_deb, I1).ib3
                                                Solutions_Paquet(K_triplet_sol).intensite1 = Les_solutions(I_deb, I1).intensite1
                                                Solutions_Paquet(K_triplet_sol).intensite2 = Les_solutions(I_deb, I1).intensite2
                                                Solutions_Paquet(K_triplet_sol).intensite3 = Les_solutions(I_deb, I1).intensite3
                                                Solutions_Paquet(K_triplet_sol).largeur1 = Les_solutions(I_deb, I1).largeur1
                                                Solutions_Paquet(K_triplet_sol).largeur2 = Les_solutions(I_deb, I1).largeur2
                                                Solutions_Paquet(K_triplet_sol).largeur3 = Les_solutions(I_deb, I1).largeur3
                                                Solutions_Paquet(K_triplet_sol).rho1 = Les_solutions(I_deb, I1).rho1
                                                Solutions_Paquet(K_triplet_sol).rho2 = Les_solutions(I_deb, I1).rho2
                                                Solutions_Paquet(K_triplet_sol).rho3 = Les_solutions(I_deb, I1).rho3
                                                Solutions_Paquet(K_triplet_sol).thetha1 = Les_solutions(I_deb, I1).thetha1
                                                Solutions_Paquet(K_triplet_sol).thetha2 = Les_solutions(I_deb, I1).thetha2
                                                Solutions_Paquet(K_triplet_sol).thetha3 = Les_solutions(I_deb, I1).thetha3

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                    Next
                Next
            Next

            ' Marks duplicates: for each entry not yet marked, every later entry with all nine
            ' Miller indices equal gets iorienc = 1. For example, if entries 0, 3 and 5 are equal,
            ' 3 and 5 are marked and 0 is kept.
            Compteur_Max = -1
            ' ReDim gives a fresh array of zeros. When no variant was accepted, K_triplet_sol is
            ' -1 and the array is empty, so all the loops below are skipped.
            ReDim iorienc(K_triplet_sol)
            For I_6 = 0 To K_triplet_sol
                If iorienc(I_6) = 0 Then
                    J_6 = I_6 + 1
                    For J_max_trouve = J_6 To K_triplet_sol
                        If Solutions_Paquet(I_6).h1 = Solutions_Paquet(J_max_trouve).h1 And Solutions_Paquet(I_6).k1 = Solutions_Paquet(J_max_trouve).k1 And Solutions_Paquet(I_6).l1 = Solutions_Paquet(J_max_trouve).l1 And _
                            Solutions_Paquet(I_6).h2 = Solutions_Paquet(J_max_trouve).h2 And Solutions_Paquet(I_6).k2 = Solutions_Paquet(J_max_trouve).k2 And Solutions_Paquet(I_6).l2 = Solutions_Paquet(J_max_trouve).l2 And _
                            Solutions_Paquet(I_6).h3 = Solutions_Paquet(J_max_trouve).h3 And Solutions_Paquet(I_6).k3 = Solutions_Paquet(J_max_trouve).k3 And Solutions_Paquet(I_6).l3 = Solutions_Paquet(J_max_trouve).l3 Then
                            iorienc(J_max_trouve) = 1
                        End If
                    Next
                End If
            Next

            ' Moves the unmarked entries to the front in their original order. This works in place
            ' because the write index Compteur_Max never passes the read index I_max_trouve.
            Compteur_Max = -1
            For I_max_trouve = 0 To K_triplet_sol
                If iorienc(I_max_trouve) = 0 Then

                    Compteur_Max = Compteur_Max + 1

                    Solutions_Paquet(Compteur_Max) = Solutions_Paquet(I_max_trouve)

                End If
            Next

            ' Sized for all unique variants. Entries past Compteur_Sol stay unused when some fits
            ' are rejected.
            ReDim Solutions_Avec_Normal_distance(Compteur_Max)

            Compteur_Sol = -1
            For I_6 = 0 To Compteur_Max

                ' Fits the orientation again for each unique variant, with the same plane-row and
                ' band-normal layout as the earlier fit.
                Les_Plans.h1 = Solutions_Paquet(I_6).h1
                Les_Plans.h2 = Solutions_Paquet(I_6).k1
                Les_Plans.h3 = Solutions_Paquet(I_6).l1
                Les_Plans.k1 = Solutions_Paquet(I_6).h2
                Les_Plans.k2 = Solutions_Paquet(I_6).k2
                Les_Plans.k3 = Solutions_Paquet(I_6).l2
                Les_Plans.l1 = Solutions_Paquet(I_6).h3
                Les_Plans.l2 = Solutions_Paquet(I_6).k3
                Les_Plans.l3 = Solutions_Paquet(I_6).l3
                Les_bandes.p1 = les_bandes_detectees(Solutions_Paquet(I_6).ib1).normale.x
                Les_bandes.p2 = les_bandes_detectees(Solutions_Paquet(I_6).ib1).normale.y
                Les_bandes.p3 = les_bandes_detectees(Solutions_Paquet(I_6).ib1).normale.z
                Les_bandes.q1 = les_bandes_detectees(Solutions_Paquet(I_6).ib2).normale.x
                Les_bandes.q2 = les_bandes_detectees(Solutions_Paquet(I_6).ib2).normale.y
                Les_bandes.q3 = les_bandes_detectees(Solutions_Paquet(I_6).ib2).normale.z
                Les_bandes.r1 = les_bandes_detectees(Solutions_Paquet(I_6).ib3).normale.x
                Les_bandes.r2 = les_bandes_detectees(Solutions_Paquet(I_6).ib3).normale.y
                Les_bandes.r3 = les_bandes_detectees(Solutions_Paquet(I_6).ib3).normale.z
                EulerTemp = MatToEul(Trouve_la_Matrice_2_avec_SVD(Les_Plans, Les_bandes))
                ' Keeps a variant only if none of its three Euler angles is infinite or NaN.
                ' Compteur_Sol counts the survivors, and it stays -1 when none survive.
                If Not ((IsNumeric(EulerTemp.fi1) = False) Or (IsNumeric(EulerTemp.fi) = False) Or (IsNumeric(EulerTemp.fi2) = False) Or _
                    Single.IsInfinity(EulerTemp.fi1) Or Single.IsNaN(EulerTemp.fi1) Or _
                    Single.IsInfinity(EulerTemp.fi) Or Single.IsNaN(EulerTemp.fi) Or _
                    Single.IsInfinity(EulerTemp.fi2) Or Single.IsNaN(EulerTemp.fi2)) Then
                    Compteur_Sol = Compteur_Sol + 1
                    Solutions_Avec_Normal_distance(Compteur_Sol).h1 = Solutions_Paquet(I_6).h1
                    Solutions_Avec_Normal_distance(Compteur_Sol).k1 = Solutions_Paquet(I_6).k1
                    Solutions_Avec_Normal_distance(Compteur_Sol).l1 = Solutions_Paquet(I_6).l1
                    Solutions_Avec_Normal_distance(Compteur_Sol).h2 = Solutions_Paquet(I_6).h2
                    Solutions_Avec_Normal_distance(Compteur_Sol).k2 = Solutions_Paquet(I_6).k2
                    Solutions_Avec_Normal_distance(Compteur_Sol).l2 = Solutions_Paquet(I_6).l2
                    Solutions_Avec_Normal_distance(Compteur_Sol).h3 = Solutions_Paquet(I_6).h3
                    Solutions_Avec_Normal_distance(Compteur_Sol).k3 = Solutions_Paquet(I_6).k3
                    Solutions_Avec_Normal_distance(Compteur_Sol).l3 = Solutions_Paquet(I_6).l3
                    Solutions_Avec_Normal_distance(Compteur_Sol).ib1 = Solutions_Paquet(I_6).ib1
                    Solutions_Avec_Normal_distance(Compteur_Sol).ib2 = Solutions_Paquet(I_6).ib2
                    Solutions_Avec_Normal_distance(Compteur_Sol).ib3 = Solutions_Paquet(I_6).ib3

                    Solutions_Avec_Normal_distance(Compteur_Sol).Euler1 = EulerTemp.fi1
                    Solutions_Avec_Normal_distance(Compteur_Sol).Euler2 = EulerTemp.fi
                    Solutions_Avec_Normal_distance(Compteur_Sol).Euler3 = EulerTemp.fi2
                    Solutions_Avec_Normal_distance(Compteur_Sol).intensite1 = Solutions_Paquet(I_6).intensite1
                    Solutions_Avec_Normal_distance(Compteur_Sol).intensite2 = Solutions_Paquet(I_6).intensite2
                    Solutions_Avec_Normal_distance(Compteur_Sol).intensite3 = Solutions_Paquet(I_6).intensite3
                    Solutions_Avec_Normal_distance(Compteur_Sol).largeur1 = Solutions_Paquet(I_6).largeur1
                    Solutions_Avec_Normal_distance(Compteur_Sol).largeur2 = Solutions_Paquet(I_6).largeur2
                    Solutions_Avec_Normal_distance(Compteur_Sol).largeur3 = Solutions_Paquet(I_6).largeur3
                    Solutions_Avec_Normal_distance(Compteur_Sol).rho1 = Solutions_Paquet(I_6).rho1
                    Solutions_Avec_Normal_distance(Compteur_Sol).rho2 = Solutions_Paquet(I_6).rho2
                    Solutions_Avec_Normal_distance(Compteur_Sol).rho3 = Solutions_Paquet(I_6).rho3
                    Solutions_Avec_Normal_distance(Compteur_Sol).thetha1 = Solutions_Paquet(I_6).thetha1
                    Solutions_Avec_Normal_distance(Compteur_Sol).thetha2 = Solutions_Paquet(I_6).thetha2
                    Solutions_Avec_Normal_distance(Compteur_Sol).thetha3 = Solutions_Paquet(I_6).thetha3
                End If

            Next

            ' These arrays are declared inside the triplet loop, so each triplet gets new zeroed
            ' arrays sized to its own survivors.
            Dim num_sol2(Compteur_Sol) As Integer
            Dim somme_poids_rho_tht(Compteur_Sol), Centre_gravite_intensite(Compteur_Sol) As Single
            Dim Bon_Accord_max, Der_Sol As Integer
            Dim Les_solutions_rho_tht() As bande

            ' Grows the score table's second dimension when this triplet has more survivors than
            ' the table has rows. The rows of other triplets keep their values.
            If Compteur_Sol > contenu_paquet_i.GetUpperBound(1) Then
                contenu_paquet_i = Agrandit_Paquet(contenu_paquet_i, Compteur_Sol)
            End If
            For I_Solution = 0 To Compteur_Sol
                num_sol2(I_Solution) = 0
                ' Simulates the bands expected for this orientation in the phase. Their rho and
                ' theta are compared with the detected bands in les_bandes_detectees_Rep.
                Les_solutions_rho_tht = Trouve_RhoTheta_From_Euler_simple(Solutions_Avec_Normal_distance(I_Solution).Euler1, Solutions_Avec_Normal_distance(I_Solution).Euler2, Solutions_Avec_Normal_distance(I_Solution).Euler3, les_phases(I_phase))

                ' Counts every (detected, simulated) pair that is within both Seuil_rho and
                ' Seuil_theta. One detected band can match several simulated bands, so the score
                ' can exceed Nb_Bandes.
                For J1 = 0 To Nb_Bandes - 1
                    For K1 = 0 To Les_solutions_rho_tht.Count - 1
                        If Math.Abs(Les_solutions_rho_tht(K1).rho - les_bandes_detectees_Rep(J1).rho) < Seuil_rho Then
                            If Math.Abs(Les_solutions_rho_tht(K1).theta - les_bandes_detectees_Rep(J1).theta) < Seuil_theta Then
                                num_sol2(I_Solution) = num_sol2(I_Solution) + 1
                                ' Despite the variable names, this sums the absolute theta
                                ' deviations of the matched pairs, and the next line sums the
                                ' absolute rho deviations.
                                somme_poids_rho_tht(I_Solution) = somme_poids_rho_tht(I_Solution) + Math.Abs(Les_solutions_rho_tht(K1).theta - les_bandes_detectees_Rep(J1).theta)
                                Centre_gravite_intensite(I_Solution) = Centre_gravite_intensite(I_Solution) + Math.Abs(Les_solutions_rho_tht(K1).rho - les_bandes_detectees_Rep(J1).rho)
                            End If
                        End If
                    Next
                Next
                contenu_paquet_i(I_deb, I_Solution, 0) = num_sol2(I_Solution)
                contenu_paquet_i(I_deb, I_Solution, 1) = Solutions_Avec_Normal_distance(I_Solution).Euler1
                contenu_paquet_i(I_deb, I_Solution, 2) = Solutions_Avec_Normal_distance(I_Solution).Euler2
                contenu_paquet_i(I_deb, I_Solution, 3) = Solutions_Avec_Normal_distance(I_Solution).Euler3
                ' Mean deviations per matched pair. With no match, both values are 0/0, which
                ' gives NaN in Single. Such rows have a score of 0, and they are only gathered
                ' later when the best score is 0.
                contenu_paquet_i(I_deb, I_Solution, 4) = somme_poids_rho_tht(I_Solution) / num_sol2(I_Solution)
                contenu_paquet_i(I_deb, I_Solution, 5) = Centre_gravite_intensite(I_Solution) / num_sol2(I_Solution)
            Next

            ' Picks this triplet's highest-scoring solution. Because the test is >=, a tie goes to
            ' the later solution. If the triplet has no survivor, its score stays 0 and
            ' les_sol_temp keeps its previous contents.
            Der_Sol = 0
            Bon_Accord_max = 0
            For I_Solution = 0 To Compteur_Sol
                If num_sol2(I_Solution) >= Bon_Accord_max Then

                    Bon_Accord_max = num_sol2(I_Solution)
                    Der_Sol = I_Solution

                    les_sol_temp(I_deb).fi1 = Solutions_Avec_Normal_distance(I_Solution).Euler1
                    les_sol_temp(I_deb).fi = Solutions_Avec_Normal_distance(I_Solution).Euler2
                    les_sol_temp(I_deb).fi2 = Solutions_Avec_Normal_distance(I_Solution).Euler3
                    somme_poids_rho_theta(I_deb) = somme_poids_rho_tht(I_Solution)
                    somme_centre_gravite_intensite(I_deb) = Centre_gravite_intensite(I_Solution)
                    Solutions_Avec_LambdaSol(I_deb) = Solutions_Avec_Normal_distance(I_Solution)

                End If
            Next
            ' Records the triplet's best score and its index, for the comparison across triplets
            ' below.
            num_sol_synth_calc_Euler(I_deb) = Bon_Accord_max
            indice_sol_synth_calc_Euler(I_deb) = Der_Sol

        Next

        Dim K_qtb As Integer
        Dim Les_Weldetec() As Weldetec
        Dim moy_theta, moy_rho As Single

        ' Reads the export checkbox on the Indexation form. When it is checked, per-band details
        ' of the winning solution are written to BRIVEREN_INDEXATION.
        If My.Forms.Indexation.CB_export_file_briveren.Checked Then

            ' Sized to the phase plane count. Preserve keeps values written for earlier pixels in
            ' any slot that this pixel does not overwrite.
            ReDim Preserve BRIVEREN_INDEXATION.intensite_bande(les_phases(I_phase).Nb_Plans - 1)
            ReDim Preserve BRIVEREN_INDEXATION.largeur_bande(les_phases(I_phase).Nb_Plans - 1)
            ReDim Preserve BRIVEREN_INDEXATION.rho_bande(les_phases(I_phase).Nb_Plans - 1)
            ReDim Preserve BRIVEREN_INDEXATION.tht_bande(les_phases(I_phase).Nb_Plans - 1)
            ReDim Preserve BRIVEREN_INDEXATION.miller_1_bande(les_phases(I_phase).Nb_Plans - 1)
            ReDim Preserve BRIVEREN_INDEXATION.miller_2_bande(les_phases(I_phase).Nb_Plans - 1)
            ReDim Preserve BRIVEREN_INDEXATION.miller_3_bande(les_phases(I_phase).Nb_Plans - 1)

            BRIVEREN_INDEXATION.nb_bande = les_phases(I_phase).Nb_Plans

        End If

        ' Starts below any score, so the first triplet always becomes the leader. The strict >
        ' means a tie keeps the earlier triplet.
        Big_accord_final = -2000
        For J_deb = 0 To nb_triplet_bande - 1
            If num_sol_synth_calc_Euler(J_deb) > Big_accord_final Then
                Big_accord_final = num_sol_synth_calc_Euler(J_deb)
                I_sol = indice_sol_synth_calc_Euler(J_deb)
                Eul_Temp.fi1 = les_sol_temp(J_deb).fi1
                Eul_Temp.fi = les_sol_temp(J_deb).fi
                Eul_Temp.fi2 = les_sol_temp(J_deb).fi2

                Solution_Trouvee = Solutions_Avec_LambdaSol(J_deb)

                ' Writes the leading solution's three bands at their band indices each time the
                ' leader changes. Entries written by an earlier leader stay unless the new one
                ' uses the same band index.
                If My.Forms.Indexation.CB_export_file_briveren.Checked Then

                    BRIVEREN_INDEXATION.intensite_bande(Solution_Trouvee.ib1) = Solution_Trouvee.intensite1
                    BRIVEREN_INDEXATION.intensite_bande(Solution_Trouvee.ib2) = Solution_Trouvee.intensite2
                    BRIVEREN_INDEXATION.intensite_bande(Solution_Trouvee.ib3) = Solution_Trouvee.intensite3
                    BRIVEREN_INDEXATION.largeur_bande(Solution_Trouvee.ib1) = Solution_Trouvee.largeur1
                    BRIVEREN_INDEXATION.largeur_bande(Solution_Trouvee.ib2) = Solution_Trouvee.largeur2
                    BRIVEREN_INDEXATION.largeur_bande(Solution_Trouvee.ib3) = Solution_Trouvee.largeur3
                    BRIVEREN_INDEXATION.rho_bande(Solution_Trouvee.ib1) = Solution_Trouvee.rho1
                    BRIVEREN_INDEXATION.rho_bande(Solution_Trouvee.ib2) = Solution_Trouvee.rho2
                    BRIVEREN_INDEXATION.rho_bande(Solution_Trouvee.ib3) = Solution_Trouvee.rho3
                    BRIVEREN_INDEXATION.tht_bande(Solution_Trouvee.ib1) = Solution_Trouvee.thetha1
                    BRIVEREN_INDEXATION.tht_bande(Solution_Trouvee.ib2) = Solution_Trouvee.thetha2
                    BRIVEREN_INDEXATION.tht_bande(Solution_Trouvee.ib3) = Solution_Trouvee.thetha3
                    BRIVEREN_INDEXATION.miller_1_bande(Solution_Trouvee.ib1) = Solution_Trouvee.h1
                    BRIVEREN_INDEXATION.miller_1_bande(Solution_Trouvee.ib2) = Solution_Trouvee.h2
                    BRIVEREN_INDEXATION.miller_1_bande(Solution_Trouvee.ib3) = Solution_Trouvee.h3
                    BRIVEREN_INDEXATION.miller_2_bande(Solution_Trouvee.ib1) = Solution_Trouvee.k1
                    BRIVEREN_INDEXATION.miller_2_bande(Solution_Trouvee.ib2) = Solution_Trouvee.k2
                    BRIVEREN_INDEXATION.miller_2_bande(Solution_Trouvee.ib3) = Solution_Trouvee.k3
                    BRIVEREN_INDEXATION.miller_3_bande(Solution_Trouvee.ib1) = Solution_Trouvee.l1
                    BRIVEREN_INDEXATION.miller_3_bande(Solution_Trouvee.ib2) = Solution_Trouvee.l2
                    BRIVEREN_INDEXATION.miller_3_bande(Solution_Trouvee.ib3) = Solution_Trouvee.l3

                End If
            End If
        Next

        ' The pixel is indexed only if the best score is strictly above nb_bande_lim. Otherwise it
        ' is stored as unindexed, with its score kept in BS.
        If Big_accord_final > nb_bande_lim Then

            K_qtb = -1
            For I1 = 0 To nb_triplet_bande - 1
                K1 = 0
                Do
                    ' Gathers every solution, from any band triplet, whose matched-band count
                    ' equals the best one. Counts are stored as Single, hence the 0.0001
                    ' tolerance. All rows per triplet are scanned, including rows never
                    ' filled, which hold 0 in slot 0.
                    If Math.Abs(contenu_paquet_i(I1, K1, 0) - Big_accord_final) < 0.0001 Then
                        K_qtb += 1
                        ' Grows by one slot per gathered solution. Les_Weldetec ends with K_qtb +
                        ' 1 entries.
                        ReDim Preserve Les_Weldetec(K_qtb)
                        Les_Weldetec(K_qtb) = EulToQuat(contenu_paquet_i(I1, K1, 1), contenu_paquet_i(I1, K1, 2), contenu_paquet_i(I1, K1, 3))
                        moy_theta = moy_theta + contenu_paquet_i(I1, K1, 4)
                        moy_rho = moy_rho + contenu_paquet_i(I1, K1, 5)
                    End If
                    K1 += 1
                Loop While K1 <= contenu_paquet_i.GetUpperBound(1)
            Next

            ' Averaging needs at least two gathered solutions. With exactly one, K_qtb is 0 and
            ' the pixel gets the zero branch below, while BS still gets the score.
            If K_qtb > 0 Then

                ' Average of the per-solution mean theta deviations, turned into degrees by the
                ' 180/π factor.
                moy_theta = moy_theta / (K_qtb + 1) * 180 / Math.PI
                ' Average rho deviation divided by Largeur, scaled by the detector width in mm,
                ' divided by Le_DD, then converted to an angle. For example, 2 / 640 × 32 / 16 =
                ' 0.00625, and its arctangent is about 0.358°.
                moy_rho = Math.Atan(moy_rho / (K_qtb + 1) / Largeur * param_scan.EBSD_detector_Width_mm / Le_DD) * 180 / Math.PI

                ' Averages the gathered orientations as quaternions, taking the phase crystal
                ' system into account, and returns Euler angles.
                Eul_Temp = moyenne_quat(Les_Weldetec, la_phase.SystemCrist)

                les_sol_2.fi1 = Eul_Temp.fi1
                les_sol_2.fi = Eul_Temp.fi
                les_sol_2.fi2 = Eul_Temp.fi2
                ' Stores the phase as I_phase + 1, so 0 can mean unindexed. BC gets the theta
                ' deviation in degrees and BS gets the best score.
                Les_resultats.phase(Index_X, Index_Y) = I_phase + 1
                Les_resultats.Phi1(Index_X, Index_Y) = Eul_Temp.fi1
                Les_resultats.Phi0(Index_X, Index_Y) = Eul_Temp.fi
                Les_resultats.Phi2(Index_X, Index_Y) = Eul_Temp.fi2
                Les_resultats.BC(Index_X, Index_Y) = moy_theta
                Les_resultats.BS(Index_X, Index_Y) = Big_accord_final
                ' Sum of the two angular deviations in degrees, converted back to radians.
                Les_resultats.MAD(Index_X, Index_Y) = (moy_rho + moy_theta) * Math.PI / 180

            Else

                ' Zero or one gathered solution: orientation and deviations are zeroed, but the
                ' score is still recorded.
                moy_theta = 0
                moy_rho = 0
                les_sol_2.fi1 = 0
                les_sol_2.fi = 0
                les_sol_2.fi2 = 0
                Les_resultats.phase(Index_X, Index_Y) = 0
                Les_resultats.Phi1(Index_X, Index_Y) = 0
                Les_resultats.Phi0(Index_X, Index_Y) = 0
                Les_resultats.Phi2(Index_X, Index_Y) = 0
                Les_resultats.BC(Index_X, Index_Y) = 0
                Les_resultats.BS(Index_X, Index_Y) = Big_accord_final
                Les_resultats.MAD(Index_X, Index_Y) = 0

            End If

        Else

            ' Best score at or below nb_bande_lim: stored as unindexed, with only the score kept.
            les_sol_2.fi1 = 0
            les_sol_2.fi = 0
            les_sol_2.fi2 = 0
            Les_resultats.phase(Index_X, Index_Y) = 0
            Les_resultats.Phi1(Index_X, Index_Y) = 0
            Les_resultats.Phi0(Index_X, Index_Y) = 0
            Les_resultats.Phi2(Index_X, Index_Y) = 0
            Les_resultats.BC(Index_X, Index_Y) = 0
            Les_resultats.BS(Index_X, Index_Y) = Big_accord_final
            Les_resultats.MAD(Index_X, Index_Y) = 0

        End If

        EulerTemp.fi1 = les_sol_2.fi1
        EulerTemp.fi = les_sol_2.fi
        EulerTemp.fi2 = les_sol_2.fi2

        la_phase = Nothing
    End Sub

    ''' <summary>
    ''' Returns a copy of tab whose second dimension runs to n_max, keeping the other two bounds.
    ''' For example, with a bound of 2000 and n_max = 2150, rows 2001 to 2150 come back as zeros.
    ''' n_max must be at least the current bound, and the only caller calls it only when n_max
    ''' exceeds that bound.
    ''' </summary>
    Private Function Agrandit_Paquet(ByVal tab(,,) As Single, ByVal n_max As Integer) As Single(,,)
        ' A new array is allocated rather than using ReDim Preserve, which can only change the
        ' last dimension of a multidimensional array.
        Dim nouveau(tab.GetUpperBound(0), n_max, tab.GetUpperBound(2)) As Single
        For i As Integer = 0 To tab.GetUpperBound(0)
            For j As Integer = 0 To tab.GetUpperBound(1)
                ' Copies every existing cell to the same position in the new array.
                For k As Integer = 0 To tab.GetUpperBound(2)
                    nouveau(i, j, k) = tab(i, j, k)
                Next
            Next
        Next
        Return nouveau
    End Function

End Module

' Computes, for each fibre component in Composante_Fract_Vol, a volume in column 8 (scaled by 100)
' and a value in column 9 (one plus a series sum), and it also fills that same table with discrete
' orientations. Cvol_fibre_ct builds crystal-side terms in Alphas and sample-side terms in Faic,
' using plnk_fibre from CALCSP_Fibre and cone integrals in Alpha_S from Precal_alpha_S, and sums
' them over even L from 4 to Lmaxp. Cvol_fibre_ht instead sums over every L from 2, using PL, CS1
' and CS2. Discretisation writes Euler angles in degrees to columns 1–3 and a width to column 7,
' then calls Calcul_Volume, often on a single candidate placed in row 1, and reads column 9 to
' decide acceptance. The table, Nb_Fract_Vol, Type_composante, lmin and xKc are shared, so each
' routine overwrites what the previous one left.
Imports System.Windows.Forms

Imports System.Math

Partial Class Texturex_Fortran

    '####################################
    '  Calcul du viemme de la texture
    '####################################

    'Computing the texture volume
    '--------------------------------
    Private Sub Cvol_fibre_ct()
        ' Computation of the volume of a fiber texture 
        Dim i_compos, n_point, L_l, k_k, i_pf, m_mg, l_lg, l_lg2, k_K4 As Integer
        Dim lnkcrp, mult As Double
        Dim cmh1, smh1, clnk, slnk As Double
        Dim coshmhr, sinhmhr As Double

        Dim Cklextlmn, Cklextmn, cmg As Double
        Dim alpha, phi1, val_cos_to_integ, Volume_texture, norme As Double
        Dim CoefC, CoefCi, PLKtheta As Double
        Dim Faic(,) As Double
        Dim Faias(,) As Double
        Dim Alphas(,) As Double
        Dim Z_Z As Double
        Dim coef_mult As Double
        Dim lat_30 As Double
        Dim pm As Double
        Dim same_l2m As Double
        Dim ome As Double
        Dim gam1 As Double

        '
        ReDim Faic(Lmaxm / 2, 4)
        ReDim Faias(Lmaxm / 2, 4)
        ReDim Alphas(Lmaxm / 2, Lmaxm)

        ' Angle d'integration pour le Volume 
        ' ----------------------------------- 
        ' Maximum considered angle to construct the fiber
        xKc = 24.0 ' The volume integration is performed over 0 deg to Ome 
        ' =24 degree allows to have an acceptable discetization
        lmin = 4
        ' Only rows typed "f" or "F" are processed; all other rows keep their columns 8 and 9 as
        ' they were.
        For i_compos = 1 To Nb_Fract_Vol
            If Type_composante(i_compos) = "f" Or Type_composante(i_compos) = "F" Then
                ' Decodage des informations sur la fibre 
                ome = Composante_Fract_Vol(i_compos, 7) * rad ' Fibre extracted 
                ' ome may be small (=10 deg) when you extrac this fibre from the diagram Phi2=0 
                gam1 = Composante_Fract_Vol(i_compos, 1)
                alpha = Composante_Fract_Vol(i_compos, 2)
                phi1 = Composante_Fract_Vol(i_compos, 3)
                ' Columns 1 to 3 hold the sample direction (x,y,z), scaled here to unit length;
                ' (3,0,4) has norme 5 and becomes (0.6,0,0.8). Below 1e-7 only a message is shown,
                ' and the raw values continue into the angles.
                norme = Sqrt(gam1 * gam1 + alpha * alpha + phi1 * phi1)
                If (norme > 0.0000001) Then
                    gam1 = gam1 / norme
                    alpha = alpha / norme
                    phi1 = phi1 / norme
                Else
                    MsgBox(" *** at least one fibre Is Not well defined (norme of (x,y,z) Is close to zero) ***")
                End If
                ' Along z the azimuth is undefined, so both angles are set to zero. Acos returns
                ' the polar angle in 0 to pi and Atan2 the azimuth in -pi to pi.
                If (gam1 * gam1 + alpha * alpha < 0.0000001) Then
                    cmh1 = 0.0
                    smh1 = 0.0
                Else
                    ' cmh1, the polar angle, is later passed to CALCSP_Fibre; smh1, the azimuth,
                    ' drives the m sums in the Faic pass.
                    cmh1 = Acos(phi1)
                    smh1 = Atan2(alpha, gam1)
                End If

                ' Columns 4 to 6 hold the crystal direction (h,k,l), normalised the same way;
                ' (1,1,0) becomes (0.707,0.707,0).
                lnkcrp = Composante_Fract_Vol(i_compos, 4)
                slnk = Composante_Fract_Vol(i_compos, 5)
                clnk = Composante_Fract_Vol(i_compos, 6)
                norme = Sqrt(lnkcrp * lnkcrp + slnk * slnk + clnk * clnk)
                If (norme > 0.0000001) Then
                    lnkcrp = lnkcrp / norme
                    slnk = slnk / norme
                    clnk = clnk / norme
                Else
                    MsgBox(" *** at least one fibre Is Not well defined (norme of (h,k,l) Is close to zero) ***")
                End If

                ' cmg becomes the polar angle Acos(l), and clnk is reused to hold the azimuth
                ' Acos(h/Sqrt(h²+k²)) in 0 to pi; for (0.707,0.707,0) this gives cmg = pi/2 and
                ' clnk = pi/4. Along l both are zero.
                If (lnkcrp * lnkcrp + slnk * slnk < 0.0000001) Then
                    cmg = 0.0
                    clnk = 0.0
                Else
                    cmg = Acos(clnk)
                    clnk = Acos(lnkcrp / Sqrt(lnkcrp * lnkcrp + slnk * slnk))
                End If
                ' First pass: for each even L and each basis index i_pf up to MdL(L), Alphas(L/2 -
                ' 1, i_pf) receives the crystal-direction term, a sum over k of a cosine series in
                ' cmg weighted by Cos(4(k-1)·clnk) and BB.
                For L_l = 4 To Lmaxp Step 2
                    n_point = L_l / 2 - 1
                    ' "\" is integer division, which truncates.
                    ' L=4 gives 2, L=6 gives 2, L=8 gives 3 and L=10 gives 3.
                    l_lg = L_l \ 4 + 1
                    ' mult = Sqrt(4L+2); for L=4 it is Sqrt(18) ≈ 4.243.
                    mult = Sqrt(4 * L_l + 2.0)
                    For i_pf = 1 To MdL(L_l)
                        Cklextlmn = 0.0
                        For k_k = 1 To l_lg
                            ' k_K4 runs 0, 4, 8, … up to L, so l_lg counts the multiples of 4
                            ' within 0..L; for L=8 they are 0, 4 and 8.
                            k_K4 = 4 * (k_k - 1)
                            ' The l2=0 term enters at half weight; the loop below then adds each
                            ' even l2 from 2 to L with Cos(l2·cmg).
                            Cklextmn = X_Qlmn(L_l, k_K4, 0) * X_Qlmn(L_l, 0, 0) * mult / 2.0
                            For l_lg2 = 2 To L_l Step 2
                                Cklextmn = Cklextmn + X_Qlmn(L_l, k_K4, l_lg2) * X_Qlmn(L_l, 0, l_lg2) * mult * Cos(l_lg2 * cmg)
                            Next
                            ' Cos(k_K4·clnk) brings in the azimuth of the crystal direction, and
                            ' BB(L, i_pf, k) weights each k.
                            Cklextlmn = Cklextlmn + Cos(k_K4 * clnk) * Cklextmn * BB(L_l, i_pf, k_k)
                        Next
                        Alphas(n_point, i_pf) = Cklextlmn
                    Next
                Next
                ' Must run before the next pass, which reads plnk_fibre(L/2, m+1), filled here for
                ' the polar angle cmh1.
                CALCSP_Fibre(cmh1)
                For L_l = 4 To Lmaxp Step 2
                    ' Faic rows use L/2, one above the Alphas row L/2 - 1 for the same L, so the
                    ' sums below pair Faic(n_point+1) with Alphas(n_point).
                    n_point = L_l / 2
                    l_lg = MdL(L_l)
                    ' pm = 4π/(2L+1); L=4 gives 4π/9 ≈ 1.396.
                    pm = 4.0 * PI / (2.0 * L_l + 1.0)
                    For i_pf = 1 To l_lg
                        CoefC = 0.0
                        CoefCi = 0.0
                        For m_mg = 0 To L_l
                            coshmhr = Cos(m_mg * smh1)
                            sinhmhr = Sin(m_mg * smh1)
                            ' l_lg is reused as the 1-based column m+1; the i_pf loop bound was
                            ' fixed when that loop began, so this does not change its count.
                            l_lg = m_mg + 1
                            ' At m=0 the cosine part is halved and the sine part dropped; from m=1
                            ' on, both enter in full.
                            If (m_mg = 0) Then
                                mult = 0.5
                                coef_mult = 0.0
                            Else
                                mult = 1.0
                                coef_mult = 1.0
                            End If
                            PLKtheta = plnk_fibre(n_point, l_lg)
                            ' The two sums are the real and imaginary parts of (Coef_C +
                            ' i·Coef_CI)·(cos mφ + i·sin mφ), weighted by plnk_fibre; only the
                            ' real part carries the sign (-1)^m.
                            CoefC = CoefC + (-1.0) ^ m_mg * PLKtheta * (Coef_C(L_l, i_pf, l_lg) *
                                        coshmhr * mult - Coef_CI(L_l, i_pf, l_lg) * sinhmhr * coef_mult)
                            CoefCi = CoefCi + PLKtheta * (Coef_CI(L_l, i_pf, l_lg) * coshmhr _
                                             * mult + Coef_C(L_l, i_pf, l_lg) * sinhmhr * coef_mult)
                        Next
                        ' Both parts are scaled by pm for this L and by r2spi.
                        Faic(n_point, i_pf) = pm * CoefC * r2spi
                        Faias(n_point, i_pf) = pm * CoefCi * r2spi
                    Next
                Next
                ' Fills Alpha_S(0..Lmaxp) for the cone half-angle ome; it must run before the
                ' volume sum, which reads Alpha_S.
                Precal_alpha_S(ome, Lmaxp)

                Volume_texture = 0.0
                For L_l = 4 To Lmaxp Step 2
                    n_point = L_l / 2 - 1
                    lat_30 = 0.0
                    For m_mg = 0 To L_l
                        ' m=0 counts once and each m>0 counts twice.
                        If (m_mg = 0) Then
                            same_l2m = 1.0
                        Else
                            same_l2m = 2.0
                        End If
                        ' lat_30 folds the cone integrals Alpha_S(m) with X_Qlmn(L,0,m) into one
                        ' factor per L.
                        lat_30 = lat_30 + same_l2m * X_Qlmn(L_l, 0, m_mg) * Alpha_S(m_mg)
                    Next
                    val_cos_to_integ = 0.0
                    l_lg = MdL(L_l)
                    For i_pf = 1 To l_lg
                        ' Pairs the crystal term Alphas(L/2-1) with the sample term Faic(L/2)
                        ' across the basis index.
                        val_cos_to_integ = val_cos_to_integ + Alphas(n_point, i_pf) * Faic(n_point + 1, i_pf)
                    Next
                    Volume_texture = Volume_texture + lat_30 * val_cos_to_integ
                Next
                ' xKc was set to 24 at the top of this routine; Cvol_fibre_ht reads it as well.
                Volume_texture = Volume_texture * xKc
                Composante_Fract_Vol(i_compos, 8) = Volume_texture * 100.0
                ' Z_Z uses the same Faic–Alphas pairing without the cone factor; for L=4, Faic row
                ' 2 meets Alphas row 1. Column 9 becomes 1 + Z_Z, and Discretisation reads column
                ' 9 as its acceptance weight.
                Z_Z = 0.0
                For L_l = 4 To Lmaxp Step 2
                    n_point = L_l / 2
                    k_k = n_point - 1
                    l_lg = MdL(L_l)
                    For m_mg = 1 To l_lg
                        Z_Z = Z_Z + Faic(n_point, m_mg) * Alphas(k_k, m_mg)
                    Next

                Next
                Composante_Fract_Vol(i_compos, 9) = 1 + Z_Z
            End If
        Next
    End Sub

    ''' <summary>
    ''' Computes columns 8 and 9 for each fibre row from PL, CS1 and CS2 instead of the Alphas/Faic
    ''' route, summing every L from 2 to Lmaxp, odd values included.
    ''' </summary>
    Private Sub Cvol_fibre_ht()
        '   
        'Variables propres a CVOL_FIBRE
        '------------------------------

        '***********************************************************
        '
        Dim I1, i_compos, l_pair, k_pair, k_k, m_mg, mk As Integer
        Dim uktn, dp, dl, dm, dn, FP, FL, FM, SinMu, SinMk1, FFL As Double
        Dim FP1, FL1, FP2, FL2, FP3, FL3, UL, mu, kphi2, val_cos_to_integ, DP0, DP4 As Double
        lmin = 2
        For i_compos = 1 To Nb_Fract_Vol
            If Type_composante(i_compos) = "f" Or Type_composante(i_compos) = "F" Then
                ' Decodage des informations sur la fibre 
                mu = Composante_Fract_Vol(i_compos, 7) * rad
                ' Columns 1 to 3 are read as three angles in degrees and converted by rad;
                ' PreCalCos and PLMN1 are called once per fibre, before the sums that read CS1,
                ' CS2 and PL.
                FP = Composante_Fract_Vol(i_compos, 1) * rad
                FL = Composante_Fract_Vol(i_compos, 2) * rad
                FM = Composante_Fract_Vol(i_compos, 3) * rad
                PreCalCos(FP, FL, FM)
                PLMN1()
                '
                'Calcul le produit d'intigration

                '  1) Computation of the prodoct        
                '-------------------------------------
                ' Trace de la fibre
                val_cos_to_integ = 0.0
                ' DP0 starts at 1 and gathers every term over all L, k and m, so column 9 is 1
                ' plus the whole series, as in Cvol_fibre_ct.
                DP0 = 1.0
                For l_pair = lmin To Lmaxp
                    ' k_pair = Int(L/MulZ) + 1; if MulZ were 4, L=6 would give Int(1.5)+1 = 2.
                    k_pair = Int(l_pair / MulZ) + 1
                    kphi2 = 0.0
                    For k_k = 1 To k_pair
                        I1 = MulZ
                        ' uktn flips at the start of each m, so it equals +1 for even m and -1 for
                        ' odd m.
                        uktn = -1.0
                        If (k_k = 1) Then UL = un_sur_deux Else UL = un_sur_RAC2
                        For m_mg = 0 To l_pair
                            uktn = -uktn
                            mk = m_mg + 1
                            If (m_mg = 0) Then
                                FFL = one_d 'For l=0
                            Else
                                FFL = two_d 'For l>0
                            End If
                            ' Even m places PL slot 1 in dp and slot 2 in dm, odd m places them in
                            ' dl and dn, and the other pair is zero.
                            If (m_mg Mod 2 = 0) Then
                                dp = PL(l_pair, k_k, mk, 1)
                                dl = zero_d
                                dm = PL(l_pair, k_k, mk, 2)
                                dn = zero_d
                            Else
                                dp = zero_d
                                dl = PL(l_pair, k_k, mk, 1)
                                dm = zero_d
                                dn = PL(l_pair, k_k, mk, 2)
                            End If

                            ' Calcul du K-ieme coefficient de la demi-trace
                            FP1 = dp + uktn * dm
                            FL1 = dl - uktn * dn
                            FP2 = dl + uktn * dn
                            FL2 = dp - uktn * dm
                            ' FP3 and FL3 mix the pairs with CS2 for index k; SinMu and SinMk1
                            ' then mix again with CS1 for column mk before weighting by UL.
                            FP3 = CS2(k_k, 1) * FP1 - CS2(k_k, 2) * FL1
                            FL3 = CS2(k_k, 1) * FP2 + CS2(k_k, 2) * FL2
                            SinMu = UL * (CS1(mk, 1) * FP3 - CS1(mk, 2) * FL3)
                            SinMk1 = UL * (CS1(mk, 2) * FP3 + CS1(mk, 1) * FL3)
                            ' kphi2 holds the sum for this L only and is reset at each L.
                            kphi2 = kphi2 + SinMu * Coef_C(l_pair, k_k, mk) - SinMk1 * Coef_CI(l_pair, k_k, mk)
                            DP0 = DP0 + SinMu * Coef_C(l_pair, k_k, mk) - SinMk1 * Coef_CI(l_pair, k_k, mk)
                        Next
                    Next

                    ' Each L is weighted by (sin(Lμ)/L − sin((L+1)μ)/(L+1))/(2L+1); for L=2 and
                    ' μ=π/2 this is (0 + 1/3)/5 ≈ 0.0667.
                    val_cos_to_integ = val_cos_to_integ + kphi2 * (Sin(l_pair * mu) / l_pair - Sin((l_pair + 1) * mu) / (l_pair + 1)) / (2 * l_pair + 1)
                Next
                ' With xKc=24, μ=π/2 and a zero series, DP4 = 24/π·(1.571 − 1) ≈ 4.36, stored as
                ' 436 in column 8. xKc is not set here; it keeps whatever value was last assigned
                ' to it.
                DP4 = xKc / PI * (mu - Sin(mu) + val_cos_to_integ)
                Composante_Fract_Vol(i_compos, 8) = DP4 * 100.0
                Composante_Fract_Vol(i_compos, 9) = DP0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills Alpha_S(m) = ½∫₀^ome cos(mθ)·sinθ dθ for m from 0 to L_max, the cone integrals used by
    ''' Cvol_fibre_ct. m=1 has its own formula because the general one divides by m−1. For ome=π/2
    ''' this gives Alpha_S(0)=0.5, Alpha_S(1)=0.25 and Alpha_S(2)=1/12 − 1/4 ≈ −0.167.
    ''' </summary>
    Private Sub Precal_alpha_S(ByRef ome As Double, ByRef L_max As Integer)
        Dim m_m As Integer
        Dim np1, nm1 As Double
        Dim cosnp1o, cosnm1o As Double

        '
        Alpha_S(0) = 0.5 * (1.0 - Cos(ome))
        Alpha_S(1) = (Sin(ome) ^ 2.0) / 4.0
        For m_m = 2 To L_max
            np1 = m_m + 1.0
            nm1 = m_m - 1.0
            cosnp1o = Cos(np1 * ome)
            cosnm1o = Cos(nm1 * ome)
            Alpha_S(m_m) = (1.0 - cosnp1o) / 4.0 / np1 - (1.0 - cosnm1o) / 4.0 / nm1
        Next
    End Sub

    ''' <summary>
    ''' Fills plnk_fibre(L/2, m+1) for even L from 2 to Lmaxp and m from 0 to L at the fixed angle
    ''' angle_phi; Cvol_fibre_ct reads it with the same indices.
    ''' </summary>
    Private Sub CALCSP_Fibre(ByRef angle_phi As Double)
        Dim l_l, l_e, m_m, m_pair, m_e, i_e, m_k As Integer
        Dim l_event, l_odd, Alno As Double
        Dim AlnoCos, AlnoSin, Sum_event_alno2 As Double
        Dim Alno2() As Double

        ' Calcul des parties odd pour les moments Qlmn pairs pour Phi fixe  
        ReDim Alno2(Lmaxm / 2 + 1)
        For l_l = 2 To Lmaxp Step 2
            l_e = l_l / 2
            Alno = Sqrt(4 * l_l + 2.0)

            ' Calcul du signe (-1)^(m/2)     
            m_k = -1
            For m_m = 0 To l_l

                m_e = m_m + 1
                m_k = -m_k
                ' m_k alternates +1, −1 from m=0, marking even and odd m; l_odd is then 1, 1, −1,
                ' −1, 1 for m = 0 to 4.
                If (m_k > 0) Then
                    l_odd = (-1) ^ (m_m / 2)
                Else
                    l_odd = (-1) ^ ((m_m - 1) / 2)
                End If

                ' Alno2(i_e), with i_e = m_pair/2+1, stores each even m_pair term, with m_pair=0
                ' at half weight; its size Lmaxm/2+1 covers i_e up to Lmaxp/2+1.
                For m_pair = 0 To l_l Step 2
                    i_e = m_pair / 2 + 1
                    l_event = 1.0
                    If (m_pair = 0) Then l_event = 0.5
                    Alno2(i_e) = l_odd * l_event * Alno * X_Qlmn(l_l, m_m, m_pair) * X_Qlmn(l_l, 0, m_pair)
                Next

                Dim angle_mpair As Double
                Dim Coef_Event_Odd_to_sum As Double
                Coef_Event_Odd_to_sum = angle_phi
                Sum_event_alno2 = 0.0

                ' Even m sums cosines of m_pair·angle_phi from m_pair=0; odd m sums sines from 2,
                ' since the sine at m_pair=0 is zero.
                If (m_k > 0) Then
                    For m_pair = 0 To l_l Step 2
                        i_e = m_pair / 2 + 1
                        angle_mpair = Coef_Event_Odd_to_sum * m_pair
                        AlnoCos = Alno2(i_e) * Cos(angle_mpair)
                        Sum_event_alno2 = Sum_event_alno2 + AlnoCos
                    Next
                Else
                    For m_pair = 2 To l_l Step 2
                        i_e = m_pair / 2 + 1
                        angle_mpair = Coef_Event_Odd_to_sum * m_pair
                        AlnoSin = Alno2(i_e) * Sin(angle_mpair)
                        Sum_event_alno2 = Sum_event_alno2 + AlnoSin
                    Next
                End If
                plnk_fibre(l_e, m_e) = Sum_event_alno2
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills Composante_Fract_Vol with Euler-angle orientations in degrees according to
    ''' Code_Discret: random with a minimum spacing (1 and 2), a regular grid of cell centres (3),
    ''' grid-weighted random sampling (4), weighted random without spacing (5), or random around one
    ''' orientation (6). The random modes test a candidate by putting it alone in row 1, calling
    ''' Calcul_Volume and comparing column 9 times a uniform draw against a threshold.
    ''' </summary>
    Private Sub Discretisation()
        Dim Code_Sym, Num_Sym, i_oi As Integer
        Dim Phi1_c, Phi2_c, Deso, Cos_inf As Double
        Dim Lecture_Clmn As Boolean
        Dim j_oi, i_cell, i_phi1, i_phi, i_phi2, flag_ok, n_essais As Integer
        Dim Phi1_t, Phi_t, Phi2_t, Phi_c, Omega, Somme_Vol, Cos_sup As Double
        Dim Nb_max, Germe As Integer
        Dim Alea As New Random()

        Select Case From_CLM
            Case 1
            Case 2
                If Lecture_Clmn Then
                    Select Case la_Phase.SYM
                        Case "O"
                            LecClmn_Cub()
                        Case "C2", "D2", "C3", "D3", "C4", "D4", "C6", "D6"
                            LecClmn()
                        Case Else
                            MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                    End Select
                End If
        End Select

        ' Code_Sym is passed to Angle_Desorientation_2; for any other system only a message is
        ' shown and Code_Sym stays 0.
        Select Case la_Phase.SystemCrist
            Case "Cubic"
                Code_Sym = 1
            Case "Hexagonal"
                Code_Sym = 2
            Case "Tetragonal"
                Code_Sym = 3
            Case "Orthorhombic"
                Code_Sym = 4
            Case Else
                MsgBox("The crystal Symmetry: " & la_Phase.SystemCrist & ", is not yet implemented in TORVATRO.")
        End Select

        Select Case Code_Discret
            Case 1
                ' The spacing shrinks with the cube root of the count; Angle_Deso_Max 60 and 1000
                ' orientations give Omega = 6.
                Omega = Angle_Deso_Max / Nb_OI_Discret ^ (1.0 / 3.0)
                Randomize()
                i_oi = 1
                While i_oi <= Nb_OI_Discret
                    Phi1_t = Alea.NextDouble() * Phi1_limite
                    ' Phi comes from Acos of a uniform draw, so cos Φ is uniform and Φ lies in 0
                    ' to 90 degrees, which follows the sin Φ weight of Euler space.
                    Phi_t = Acos(Alea.NextDouble()) / rad
                    Phi2_t = Alea.NextDouble() * Phi2_limite
                    flag_ok = 1
                    ' For i_oi=1 this loop does not run, so the first candidate skips the spacing
                    ' test.
                    For j_oi = 2 To i_oi
                        Phi1_c = Composante_Fract_Vol(j_oi, 1)
                        Phi_c = Composante_Fract_Vol(j_oi, 2)
                        Phi2_c = Composante_Fract_Vol(j_oi, 3)
                        Angle_Desorientation_2(Code_Sym, Phi1_t, Phi_t, Phi2_t, Phi1_c, Phi_c, Phi2_c, Deso, Num_Sym)
                        If Deso < Omega Then
                            flag_ok = 0
                            Exit For
                        End If
                    Next
                    If flag_ok = 1 Then
                        ' Row 1 serves as scratch, so the candidate alone is evaluated through
                        ' Calcul_Volume. Accepted orientations are stored from row 2 on; the last
                        ' one accepted stays in row 1 only.
                        Composante_Fract_Vol(1, 1) = Phi1_t
                        Composante_Fract_Vol(1, 2) = Phi_t
                        Composante_Fract_Vol(1, 3) = Phi2_t
                        Composante_Fract_Vol(1, 7) = Omega
                        Nb_Fract_Vol = 1
                        Type_composante(1) = "C"c
                        Calcul_Volume()
                        ' Column 9 acts as the acceptance weight: at 0.1 a candidate passes when
                        ' the draw exceeds 0.5, about half the time, and at 0.05 or below it never
                        ' passes.
                        If Composante_Fract_Vol(1, 9) * Alea.NextDouble() > 0.05 Then
                            i_oi = i_oi + 1
                            If i_oi <= Nb_OI_Discret Then
                                Composante_Fract_Vol(i_oi, 1) = Phi1_t
                                Composante_Fract_Vol(i_oi, 2) = Phi_t
                                Composante_Fract_Vol(i_oi, 3) = Phi2_t
                                Composante_Fract_Vol(i_oi, 7) = Omega
                            End If
                            If i_oi Mod 100 = 0 Then
                                Public_Functions.active_PGB(i_oi, Nb_OI_Discret, 0, 0)
                            End If
                        End If
                    End If
                End While
                ' The whole set is then typed "C" and evaluated together.
                Nb_Fract_Vol = Nb_OI_Discret
                For i_oi = 1 To Nb_Fract_Vol
                    Type_composante(i_oi) = "C"c
                Next
                Calcul_Volume()

            Case 2
                Omega = Omega_Discret
                Nb_max = Min(Int(Angle_Deso_Max ^ 3 / Omega_Discret ^ 2.84), Nb_Fract_Vol_max)
                Randomize()
                Germe = Int(Cos_inf * 1000.0)
                i_oi = 1
                n_essais = 0
                ' Stops when the table is full or after 1000 draws without an acceptance; each
                ' acceptance resets n_essais to 1.
                While i_oi < Nb_Fract_Vol_max And n_essais < 1000
                    n_essais = n_essais + 1
                    Phi1_t = Alea.NextDouble() * Phi1_limite
                    Phi_t = Acos(Alea.NextDouble()) / rad
                    Phi2_t = Alea.NextDouble() * Phi2_limite
                    flag_ok = 1
                    For j_oi = 2 To i_oi
                        Phi1_c = Composante_Fract_Vol(j_oi, 1)
                        Phi_c = Composante_Fract_Vol(j_oi, 2)
                        Phi2_c = Composante_Fract_Vol(j_oi, 3)
                        Angle_Desorientation_2(Code_Sym, Phi1_t, Phi_t, Phi2_t, Phi1_c, Phi_c, Phi2_c, Deso, Num_Sym)
                        If Deso < Omega Then
                            flag_ok = 0
                            Exit For
                        End If
                    Next
                    If flag_ok = 1 Then
                        Composante_Fract_Vol(1, 1) = Phi1_t
                        Composante_Fract_Vol(1, 2) = Phi_t
                        Composante_Fract_Vol(1, 3) = Phi2_t
                        Composante_Fract_Vol(1, 7) = Omega
                        Nb_Fract_Vol = 1
                        Type_composante(1) = "C"c
                        Calcul_Volume()
                        ' The threshold here is 0.1 rather than 0.05.
                        If Composante_Fract_Vol(1, 9) * Alea.NextDouble() > 0.1 Then
                            i_oi = i_oi + 1
                            Composante_Fract_Vol(i_oi, 1) = Phi1_t
                            Composante_Fract_Vol(i_oi, 2) = Phi_t
                            Composante_Fract_Vol(i_oi, 3) = Phi2_t
                            Composante_Fract_Vol(i_oi, 7) = Omega
                            If i_oi Mod 100 = 0 Then
                                Public_Functions.active_PGB(i_oi, Nb_OI_Discret, 0, 0)
                            End If
                            n_essais = 1
                        End If
                    End If
                End While
                ' i_oi started at 1, so i_oi - 1 orientations were accepted, in rows 2 to i_oi.
                ' The last one moves into row 1.
                Composante_Fract_Vol(1, 1) = Composante_Fract_Vol(i_oi, 1)
                Composante_Fract_Vol(1, 2) = Composante_Fract_Vol(i_oi, 2)
                Composante_Fract_Vol(1, 3) = Composante_Fract_Vol(i_oi, 3)
                Composante_Fract_Vol(1, 7) = Composante_Fract_Vol(i_oi, 7)
                ' Nb_OI_Discret is overwritten with the number actually accepted.
                Nb_OI_Discret = i_oi - 1
                Nb_Fract_Vol = Nb_OI_Discret
                For i_oi = 1 To Nb_Fract_Vol
                    Type_composante(i_oi) = "C"c
                Next
                Calcul_Volume()

            Case 3
                Omega = Omega_Discret
                i_oi = 0
                ' Cell centres sit at (i − 0.5)·Omega; Phi1_limite 90 and Omega 5 give 18 steps at
                ' 2.5, 7.5, …, 87.5, and the cell count is the product of the three Int values.
                For i_phi1 = 1 To Int(Phi1_limite / Omega)
                    For i_phi = 1 To Int(Phi_limite / Omega)
                        For i_phi2 = 1 To Int(Phi2_limite / Omega)
                            i_oi = i_oi + 1
                            Composante_Fract_Vol(i_oi, 1) = (i_phi1 - 1 + 0.5) * Omega
                            Composante_Fract_Vol(i_oi, 2) = (i_phi - 1 + 0.5) * Omega
                            Composante_Fract_Vol(i_oi, 3) = (i_phi2 - 1 + 0.5) * Omega
                            Composante_Fract_Vol(i_oi, 7) = Omega
                        Next
                    Next
                Next
                Nb_OI_Discret = i_oi
                ' For the grid, progress is simply set to half.
                Public_Functions.active_PGB(50, 100, 0, 0)
                Nb_Fract_Vol = Nb_OI_Discret
                For i_oi = 1 To Nb_Fract_Vol
                    Type_composante(i_oi) = "C"c
                Next
                Calcul_Volume()

            Case 4
                Omega = Omega_Discret
                i_oi = 0
                For i_phi1 = 1 To Int(Phi1_limite / Omega)
                    For i_phi = 1 To Int(Phi_limite / Omega)
                        For i_phi2 = 1 To Int(Phi2_limite / Omega)
                            i_oi = i_oi + 1
                            Composante_Fract_Vol(i_oi, 1) = (i_phi1 - 1 + 0.5) * Omega
                            Composante_Fract_Vol(i_oi, 2) = (i_phi - 1 + 0.5) * Omega
                            Composante_Fract_Vol(i_oi, 3) = (i_phi2 - 1 + 0.5) * Omega
                            Composante_Fract_Vol(i_oi, 7) = Omega
                        Next
                    Next
                Next
                ' Nb_Fract_Vol is the cell count here and is still that count when it serves as
                ' the divisor below.
                Nb_Fract_Vol = i_oi
                For i_oi = 1 To Nb_Fract_Vol
                    Type_composante(i_oi) = "C"c
                Next
                Calcul_Volume()
                Somme_Vol = 0.0
                ' Columns 1–3, 7 and 8 are cleared in every row from 0, but column 9 keeps each
                ' cell's weight. The samples written below touch only columns 1–3, 7 and 8, so
                ' cell i_cell keeps its weight even after j_oi has passed it.
                For i_oi = 0 To Composante_Fract_Vol.GetLength(0) - 1
                    Composante_Fract_Vol(i_oi, 1) = 0
                    Composante_Fract_Vol(i_oi, 2) = 0
                    Composante_Fract_Vol(i_oi, 3) = 0
                    Composante_Fract_Vol(i_oi, 7) = 0
                    Composante_Fract_Vol(i_oi, 8) = 0
                    Somme_Vol = Somme_Vol + Composante_Fract_Vol(i_oi, 9)
                Next
                Randomize()
                i_oi = 1
                i_cell = 0
                j_oi = 1
                For i_phi1 = 1 To Int(Phi1_limite / Omega)
                    If i_phi1 Mod 6 = 0 Then
                        Public_Functions.active_PGB(i_phi1, Phi1_limite / Omega, 0, 0)
                    End If
                    For i_phi = 1 To Int(Phi_limite / Omega)
                        For i_phi2 = 1 To Int(Phi2_limite / Omega)
                            i_cell = i_cell + 1
                            Phi1_c = (i_phi1 - 1 + 0.5) * Omega
                            Phi_c = (i_phi - 1 + 0.5) * Omega
                            Phi2_c = (i_phi2 - 1 + 0.5) * Omega
                            ' Cos_inf and Cos_sup bound the cell's Φ band in cosine.
                            Cos_inf = Cos((i_phi - 1) * Omega * rad)
                            Cos_sup = Cos(i_phi * Omega * rad)
                            ' Draws per cell = Int(Nb_OI_Discret · weight / cells · sin Φc + 1);
                            ' 10000 orientations, 1000 cells, weight 2 and Φc = 45 give Int(14.14
                            ' + 1) = 15.
                            For i_oi = 1 To Int(Nb_OI_Discret * Composante_Fract_Vol(i_cell, 9) / Nb_Fract_Vol * Sin(Phi_c * rad) + 1.0)
                                Phi1_t = Phi1_c + (Alea.NextDouble() - 0.5) * Omega
                                ' Phi1 and Phi2 are jittered by up to Omega/2; cos Φ is drawn
                                ' within a quarter of the band width on either side of the band's
                                ' centre.
                                Phi_t = Acos((Alea.NextDouble() - 0.5) * (Cos_inf - Cos_sup) / 2.0 + (Cos_inf + Cos_sup) / 2.0) / rad
                                Phi2_t = Phi2_c + (Alea.NextDouble() - 0.5) * Omega
                                Composante_Fract_Vol(j_oi, 1) = Phi1_t
                                Composante_Fract_Vol(j_oi, 2) = Phi_t
                                Composante_Fract_Vol(j_oi, 3) = Phi2_t
                                Composante_Fract_Vol(j_oi, 7) = Omega
                                ' Each sample gets 1 in column 8, which becomes 1000 after the
                                ' final loop.
                                Composante_Fract_Vol(j_oi, 8) = 1
                                j_oi = j_oi + 1
                            Next
                        Next
                    Next
                Next
                Nb_Fract_Vol = j_oi - 1

            Case 5
                Randomize()
                ' Omega follows from the target count; Angle_Deso_Max 60 and 216 orientations give
                ' 216000/216 = 1000 and Omega ≈ 11.4.
                Omega = (Angle_Deso_Max ^ 3 / Nb_OI_Discret) ^ 0.35211267605633806
                i_oi = 1
                ' No spacing test here; candidates pass only when column 9 times a draw exceeds
                ' 0.5, and rows 2 to Nb_OI_Discret are filled.
                While i_oi < Nb_OI_Discret
                    Phi1_t = Alea.NextDouble() * Phi1_limite
                    Phi_t = Acos(Alea.NextDouble()) / rad
                    Phi2_t = Alea.NextDouble() * Phi2_limite
                    Composante_Fract_Vol(1, 1) = Phi1_t
                    Composante_Fract_Vol(1, 2) = Phi_t
                    Composante_Fract_Vol(1, 3) = Phi2_t
                    Composante_Fract_Vol(1, 7) = Omega
                    Nb_Fract_Vol = 1
                    Type_composante(1) = "C"c
                    Calcul_Volume()
                    If Composante_Fract_Vol(1, 9) * Alea.NextDouble() > 0.5 Then
                        i_oi = i_oi + 1
                        Composante_Fract_Vol(i_oi, 1) = Phi1_t
                        Composante_Fract_Vol(i_oi, 2) = Phi_t
                        Composante_Fract_Vol(i_oi, 3) = Phi2_t
                        Composante_Fract_Vol(i_oi, 7) = Omega
                    End If
                    If i_oi Mod 100 = 0 Then
                        Public_Functions.active_PGB(i_oi, Nb_OI_Discret, 0, 0)
                    End If
                End While
                Nb_Fract_Vol = Nb_OI_Discret
                For i_oi = 1 To Nb_Fract_Vol
                    Type_composante(i_oi) = "C"c
                Next
                Calcul_Volume()

            Case 6
                Omega = Omega_Discret
                Randomize()
                i_oi = 1
                j_oi = 1
                While i_oi < Nb_OI_Discret + 1
                    ' Phi1 and Phi2 lie within 2·Omega of FFi1_Discret and FFi2_Discret, while Phi
                    ' spans 0 to 180 degrees with cos Φ uniform. Only candidates within Omega of
                    ' (FFi1_Discret, FFi_Discret, FFi2_Discret) are kept, and the loop ends only
                    ' once Nb_OI_Discret have been accepted.
                    Phi1_t = FFi1_Discret + (Alea.NextDouble() - 0.5) * 4.0 * Omega
                    Phi_t = Acos(2.0 * Alea.NextDouble() - 1.0) / rad
                    Phi2_t = FFi2_Discret + (Alea.NextDouble() - 0.5) * 4.0 * Omega
                    ' j_oi counts the draws since the last acceptance and does not affect the
                    ' loop.
                    j_oi = j_oi + 1
                    Angle_Desorientation_2(Code_Sym, Phi1_t, Phi_t, Phi2_t, FFi1_Discret, FFi_Discret, FFi2_Discret, Deso, Num_Sym)
                    If Deso < Omega Then
                        Composante_Fract_Vol(i_oi, 1) = Phi1_t
                        Composante_Fract_Vol(i_oi, 2) = Phi_t
                        Composante_Fract_Vol(i_oi, 3) = Phi2_t
                        Composante_Fract_Vol(i_oi, 7) = Omega
                        i_oi = i_oi + 1
                        j_oi = 1
                    End If
                End While
                Nb_Fract_Vol = Nb_OI_Discret
                For i_oi = 1 To Nb_Fract_Vol
                    Type_composante(i_oi) = "C"c
                Next
                Calcul_Volume()
        End Select

        For i_oi = 1 To Nb_Fract_Vol
            ' Column 8 of the first Nb_Fract_Vol rows is multiplied by 1000.
            Composante_Fract_Vol(i_oi, 8) = Composante_Fract_Vol(i_oi, 8) * 1000.0
        Next
        i_oi = 1
    End Sub

End Class

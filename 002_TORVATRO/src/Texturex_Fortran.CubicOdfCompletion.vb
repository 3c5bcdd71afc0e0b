' Completes a sampled orientation distribution by positivity. Each routine repeatedly finds the
' grid points of fgt that lie below RO, projects the missing amount RO - f onto odd harmonic terms
' from L = 9 up to lmaxi (skipping 11), and adds that correction to fgt and to Coef_C/Coef_CI,
' scaled by an amplitude from a Newton search. FTEXCT works on the three-dimensional grids
' directly, while FTEXCT_1D flattens fgt_Chapo and uses the 1D basis arrays before copying the
' result back into fgt_Sortie. Both write the shared grids fgt, fgt_Chapo, fgt_Sortie and
' fgt_Domen, the ttcos table and the coefficient arrays. Each iteration must run in order: measure
' the deficit, test for a stop, project, find the amplitude, then update fgt and the coefficients.
Partial Class Texturex_Fortran

    '=============================================
    ' Routines for Orientation Distribution calculations
    '=============================================
    '
    'From Fortran Program: Complete      -> FTEXCT
    'From Fortran Program: Complete_1D   -> FTEXCT_1D
    '
    '=============================================

#Region "odf_completion"

    '*********************************************************************
    '     Ro = Isotropic part
    '
    Private Sub FTEXCT()
        Const PI As Double = Math.PI

        Dim J, I_iter, Ampli, I_Phi1, I_Phi, I_Phi2, Nb_mesures, Nb_Phi1_fgt, Nb_Phi_fgt, Nb_Phi2_fgt As Integer
        Dim Is_Iter, Is_L, I, J1phi1, J1phi, J1phi2, TFGcS0max As Integer
        Dim L, M, N, I_Boucle As Integer
        Dim Limp, SophShort As Integer
        Dim Coef_Poids_Sym As Integer

        Dim Icer, Nbsamples As Integer
        Dim IBoucle, JBoucle As Integer

        Dim W_pre As Double

        Dim Cards As Integer
        Dim TFGcS0, TFGs, TFGs_S0, SCORR1, SCORR1_S0, GOF1, RS, GOFmin As Double
        Dim S_OUT, CS, SNV_corr_M As Double


        Dim DFGcSold, DFGcS, DFGc_Snv, Gof_exp_n, DFGcS0max As Double
        Dim sumfzn, sumfgt2, sumfgtn, sumfgt, DFGAmplitude As Double
        Dim ampliold, amplinew, snum, sden As Double
        Dim TFGA, TFGH, TFGmax, TFGmin As Double
        Dim Coef_Poids_cp As Double
        Dim NB_PHI_02 As Integer

        Dim S_lmuni, SnvZ As Double
        Dim Poids_tot As Double
        Dim Tmc_00, Volume1o As Double
        Dim Length_ttcos As Integer
        Dim Tcos2 As Double
        Dim X2Len As Integer
        Dim Lmaxim As Integer
        Dim SophL, SophShort_i As Integer
        Dim S0O, CoefC_S0, CoefC_S2 As Double
        Dim Big_S, Long_Small As Integer

        Dim Anglep_sng_S_0 As Single

        Dim Volp As Double

        Dim Nu As Integer
        Dim Texturei As Double

        Dim s_l_m_u As Double
        Dim s_l_m_v As Double

        Dim coef_cs(,,), coef_cis(,,) As Double

        Limp = CInt(Lmaxm / 2.0 - 3.0)
        SophShort = CInt(Lmaxm / 6.0 + 1.0)

        ' I_Step_G counts this step of the overall progress; at the end it is compared with
        ' N_Step_G to decide whether this routine closes the progress bar.
        I_Step_G = I_Step_G + 1

        Call debut_PGB("Complete ODF calculation in progress", I_Step_G, N_Step_G)

        Dim Nb_iter As Integer
        ' At most Nb_Iter_Max - 1 passes run; with Nb_Iter_Max of 1 or less the loop is skipped
        ' and only the final index is computed from the unchanged fgt.
        Nb_iter = Nb_Iter_Max - 1

        Dim L_imp, M_imp, I_Lmuni As Integer
        Dim ALPHA1, Ampli1, RO As Double
        Dim S_CYCLI_m, F_test, FOLD, Dfg, Eps, Caux, Paux As Double
        Dim Nb_FGcS_correct As Integer
        Dim Indice_Texture_Debut As Double
        Dim Scorr_Debut, Gof_Debut, S_Init, S_Iter_corr, Delta_S_Iter, Crit_AMPLI, Crit_F, Gof_exp As Double
        Dim FGmin, FGmax, FGave, RAngstep, TAngstep, PHIAngstep, SS1, SS2, SS3 As Double
        Dim Nb_FGcS_corr_min As Integer
        Dim Global_Angular_Step, Angular_Step_deg As Double
        Dim Segmentation_Angulaire_Phi, TKS0, Segmentation_Angulaire_Ro, Segmentation_Angulaire_Theta, AGCType As Double
        Dim cdelta As Double

        ' RO is the floor the completion pushes the distribution up to: only points with f below
        ' RO are corrected.
        RO = Isotropic_part

        X2Len = lmaxi
        ' Prepac receives the highest order X2Len before any Tlmuni call in the loop below.
        Prepac(X2Len)

        Ampli = 10

        RAngstep = Angular_Step
        TAngstep = Angular_Step
        PHIAngstep = Angular_Step
        AGCType = Angular_Step_rad
        Segmentation_Angulaire_Phi = Angular_Step_rad

        NB_PHI_02 = nb_phi


        TKS0 = 1.0



        ' Only the exact string "ORTH" selects 32; every other value of TSymE uses 8. The factor
        ' scales both cdelta and SophLP1.
        If (TSymE = "ORTH") Then
            Coef_Poids_Sym = 32
        Else
            Coef_Poids_Sym = 8
        End If


        Nb_mesures = Nb_PHI1 * Nb_Phi * Nb_Phi2


        ' cdelta turns a weighted grid sum into a normalised integral: Coef_Poids_Sym times the
        ' phi1 and phi2 steps, over 8 pi squared. With a 5 degree step (0.08727 rad) and ORTH, 32
        ' x 0.007615 / 78.957 gives about 0.003086.
        cdelta = Coef_Poids_Sym * AGCType * Segmentation_Angulaire_Phi / (8.0 * PI * PI)

        ' ttcos holds the Phi weights, the integral of sin Phi over each node's cell. The first
        ' cell spans 0 to half a step, so for 5 degrees ttcos(1) = 1 - cos 2.5° ≈ 0.00095.
        ttcos(1) = 1.0 - (Math.Cos(Angular_Step_rad / 2.0))

        ' Interior cells run from half a step below to half a step above the node angle (J1phi -
        ' 1) x step; for J1phi = 2 and 5 degrees, cos 2.5° - cos 7.5° ≈ 0.0076.
        For J1phi = 2 To Nb_Phi - 1

            Tmc_00 = (J1phi - 1) * Angular_Step_rad - (Angular_Step_rad / 2.0)
            Tcos2 = Tmc_00 + Angular_Step_rad
            ttcos(J1phi) = Math.Cos(Tmc_00) - Math.Cos(Tcos2)

        Next J1phi
        ' The last cell ends at pi/2, so its weight is cos(pi/2 - step/2) - 0. The weights
        ' telescope to a total of 1 only when Nb_Phi - 1 steps reach pi/2, e.g. Nb_Phi = 19 for 5
        ' degrees.
        ttcos(Nb_Phi) = Math.Cos((PI / 2.0) - (Angular_Step_rad / 2.0))

        If (Ecriture_Log >= 1) Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("           Complete ODF by using positivity")
            IMP.WriteLine("           --------------------------------")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("  Parameters :  odd lmax = " + X2Len.ToString + "  max.nb.of iterations = " + Nb_iter.ToString + " Isotropic part = " + RO.ToString)
        End If

        ' Ampli1 = 1 selects the Newton amplitude search. The amplitude starts at 2 and each
        ' iteration's result seeds the next. Crit_AMPLI is the stop threshold on the summed
        ' deficit, and Nb_FGcS_corr_min caps the Newton passes at 10.
        Ampli1 = 1
        ampliold = 2.0
        DFGAmplitude = ampliold
        Nb_FGcS_corr_min = 10
        Crit_AMPLI = 10.0

        ' coef_cs and coef_cis hold one iteration's correction coefficients by (L, mu, nu). Every
        ' visited triple is overwritten, then added to Coef_C and Coef_CI once the amplitude is
        ' known.
        ReDim coef_cs(Lmaxm, Lmaxm, Lmaxm + 1)
        ReDim coef_cis(Lmaxm, Lmaxm, Lmaxm + 1)

        For Is_Iter = 1 To Nb_iter   ' boucle iterative sur le nombre d'iterations

            Call active_PGB(Is_Iter, Nb_iter, I_Step_G, N_Step_G)

            ' Per-iteration accumulators restart here. Volume1o starts at 100 and only ever
            ' decreases, so it shows 100 if every value of f exceeds that.
            sumfgt = 0
            sumfgt2 = 0
            sumfzn = 0
            SnvZ = 0
            Icer = 0
            Cards = 0
            Volume1o = 100

            TFGmax = 0.0
            TFGmin = 0.0
            TFGA = 0.0
            TFGH = 0.0

            For I_Phi1 = 1 To Nb_PHI1

                ' phi1 and phi2 use trapezoid weights (0.5 at the first and last node, 1
                ' elsewhere), while Phi uses the ttcos cell weight.
                Poids_tot = 1.0

                If (I_Phi1 = 1) Or (I_Phi1 = Nb_Phi1) Then
                    Poids_tot = 0.5
                End If

                For I_Phi = 1 To NB_PHI_02

                    Tcos2 = ttcos(I_Phi)

                    For I_Phi2 = 1 To Nb_Phi2

                        Coef_Poids_cp = 1.0

                        If (I_Phi2 = 1) Or (I_Phi2 = Nb_Phi2) Then
                            Coef_Poids_cp = 0.5
                        End If


                        TFGcS0 = fgt(I_Phi1, I_Phi, I_Phi2)

                        ' A point below RO gets fgt_Chapo = RO - f, the amount missing to reach
                        ' RO; every other point gets 0, so only deficient points feed the
                        ' projection. sumfgt adds these deficits unweighted, SnvZ adds them with
                        ' the integration weights, and Cards counts them.
                        If (TFGcS0 < RO) Then

                            fgt_Chapo(I_Phi1, I_Phi, I_Phi2) = (RO - fgt(I_Phi1, I_Phi, I_Phi2))

                            sumfgt = sumfgt + (RO - fgt(I_Phi1, I_Phi, I_Phi2))

                            SnvZ = SnvZ + (Poids_tot * Coef_Poids_cp * Tcos2 * (RO - fgt(I_Phi1, I_Phi, I_Phi2)))

                            Cards = Cards + 1
                            sumfzn = sumfzn + (Poids_tot * Coef_Poids_cp * Tcos2 * fgt(I_Phi1, I_Phi, I_Phi2))
                        Else
                            fgt_Chapo(I_Phi1, I_Phi, I_Phi2) = 0.0
                            Icer = Icer + 1
                            sumfgt2 = sumfgt2 + (Poids_tot * Coef_Poids_cp * Tcos2 * fgt(I_Phi1, I_Phi, I_Phi2))
                        End If

                        ' TFGmax starts at 0, so it reports 0 when every value is negative.
                        If (fgt(I_Phi1, I_Phi, I_Phi2) > TFGmax) Then
                            TFGmax = fgt(I_Phi1, I_Phi, I_Phi2)
                        End If
                        If (fgt(I_Phi1, I_Phi, I_Phi2) < Volume1o) Then
                            Volume1o = fgt(I_Phi1, I_Phi, I_Phi2)
                        End If
                        ' TFGA is the weighted mean square of f before this iteration's
                        ' correction; after scaling by cdelta it is the texture index written to
                        ' the log.
                        TFGA = TFGA + (Poids_tot * Coef_Poids_cp * Tcos2 * fgt(I_Phi1, I_Phi, I_Phi2) * fgt(I_Phi1, I_Phi, I_Phi2))

                    Next I_Phi2
                Next I_Phi
            Next I_Phi1

            SnvZ = SnvZ * cdelta
            TFGA = TFGA * cdelta
            ' FGave is the percentage of grid points below RO; e.g. 150 of 6859 points gives about
            ' 2.19.
            FGave = 100.0 * Cards / Nb_mesures
            Nb_FGcS_correct = Cards


            If (Ecriture_Log >= 1) Then
                IMP.WriteLine(" ")
                IMP.WriteLine("  ** Iter " + Is_Iter.ToString + ",   S = " + sumfgt.ToString("#.0000") + "  SNV = " + SnvZ.ToString("#.0000") + "  Ampli = " + ampliold.ToString("#.0000"))
                IMP.WriteLine("               fmax = " + TFGmax.ToString("#.0000") + "  fmin = " + Volume1o.ToString("#.0000") + "  Texture Index = " + TFGA.ToString("F4"))
            End If

            ' Stop before any new correction is built once the unweighted deficit sum is below 10.
            ' This sum grows with the number of deficient points, not only with their depth.
            If (Math.Abs(sumfgt) < Crit_AMPLI) Then Exit For
            '
            If (Is_Iter > 1) Then
                ' From the second iteration on, stop when the deficit changed by less than 0.5% of
                ' its current value; e.g. 200 then 199.5 gives 0.5, below 0.9975. Both branches
                ' leave the loop, and only one of them writes a message.
                Delta_S_Iter = Math.Abs(sumfgt - FOLD)
                If ((0.005 * sumfgt) > Delta_S_Iter) Then
                    If (Ecriture_Log < 1) Then
                        Exit For
                    Else
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")
                        IMP.WriteLine("          Stop after " + Is_Iter.ToString("#0") + " steps, Convergency reached")
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")
                        Exit For
                    End If
                End If
            End If


            ' FOLD keeps this iteration's deficit for the next comparison. It is set only after
            ' both tests, so the first iteration never reads it.
            FOLD = sumfgt

            ' ReDim clears fgt_Sortie, so the correction sums start from zero each iteration.
            ReDim fgt_Sortie(Nb_PHI1, Nb_Phi, Nb_Phi2)

            ' DO descente: LMAXI
            SophL = 4

            ' Only odd L from 9 to X2Len are visited, with 11 skipped: 9, 13, 15 and so on. If
            ' X2Len is below 9 the correction stays zero, so fgt and the coefficients do not
            ' change.
            For L = 9 To X2Len Step 2

                If (L <> 11) Then

                    SophL = L + 1

                    Dim SophLP1 As Double
                    ' SophLP1 is 2L + 1 times the symmetry factor; L = 9 with ORTH gives 19 x 32 =
                    ' 608.
                    SophLP1 = (2 * L + 1) * Coef_Poids_Sym

                    ' Within each mu, the first nu term enters the synthesis with weight 1 and
                    ' every later nu with weight 2 through ALPHA1.
                    For M = 1 To MdL(L)
                        ALPHA1 = 1.0
                        For N = 1 To SophL

                            s_l_m_u = 0

                            s_l_m_v = 0

                            ' The sums below read rtp_1_1 and xtp_1_1 right after this call, and
                            ' the synthesis reads rtf_1_1 and xtf_1_1, all taken as the values for
                            ' the current L, M, N.
                            Tlmuni(L, M, N)

                            For I_Phi1 = 1 To Nb_PHI1
                                For I_Phi = 1 To NB_PHI_02
                                    For I_Phi2 = 1 To Nb_Phi2

                                        ' Plain grid sums project the deficit onto the current
                                        ' term: the real part uses rtp_1_1, and the imaginary part
                                        ' uses xtp_1_1 with a minus sign. No integration weights
                                        ' are applied here.
                                        s_l_m_u = s_l_m_u + fgt_Chapo(I_Phi1, I_Phi, I_Phi2) * rtp_1_1(I_Phi1, I_Phi, I_Phi2)
                                        s_l_m_v = s_l_m_v - fgt_Chapo(I_Phi1, I_Phi, I_Phi2) * xtp_1_1(I_Phi1, I_Phi, I_Phi2)

                                    Next I_Phi2
                                Next I_Phi
                            Next I_Phi1

                            ' Scaling by SophLP1 gives the correction coefficient. It is stored so
                            ' that the same value can later be added to Coef_C and Coef_CI.
                            TFGs = s_l_m_u * SophLP1
                            coef_cs(L, M, N) = TFGs

                            TFGs_S0 = s_l_m_v * SophLP1
                            coef_cis(L, M, N) = TFGs_S0
                            '
                            For I_Phi1 = 1 To Nb_PHI1
                                For I_Phi = 1 To NB_PHI_02
                                    For I_Phi2 = 1 To Nb_Phi2

                                        ' The correction field accumulates, for every visited
                                        ' term, the real part minus the imaginary part. It is the
                                        ' direction along which f is moved.
                                        fgt_Sortie(I_Phi1, I_Phi, I_Phi2) = fgt_Sortie(I_Phi1, I_Phi, I_Phi2) + ALPHA1 * (TFGs * rtf_1_1(I_Phi1, I_Phi, I_Phi2) - TFGs_S0 * xtf_1_1(I_Phi1, I_Phi, I_Phi2))
                                    Next I_Phi2
                                Next I_Phi
                            Next I_Phi1

                            ALPHA1 = 2.0

                        Next N
                    Next M

                End If

            Next L

            '
            '***************************************************************
            '
            '      newton method to calculate the amplitude
            '
            '***************************************************************
            '
            If (Ampli1 = 1) Then  '--> calcul de l'amplitude
                '
                For JBoucle = 1 To Nb_FGcS_corr_min

                    ' Newton search for the amplitude a: each pass fixes the set of points still
                    ' below RO at the current a, then solves a = -Σ w (f - RO) d / Σ w d² over
                    ' that set. That is where the weighted sum of (f + a d - RO)² over the set
                    ' stops changing with a.
                    amplinew = DFGAmplitude
                    ' A pass ends the search when the amplitude moves by less than 1% of its value
                    ' at the start of that pass.
                    DFGcS0max = DFGAmplitude / 100.0

                    For I_Phi1 = 1 To Nb_PHI1
                        For I_Phi = 1 To NB_PHI_02
                            For I_Phi2 = 1 To Nb_Phi2

                                ' fgt_Domen is 1 for points that would still lie below RO after
                                ' the trial step, and 0 otherwise; only marked points enter the
                                ' two sums.
                                TFGcS0 = fgt(I_Phi1, I_Phi, I_Phi2) + DFGAmplitude * fgt_Sortie(I_Phi1, I_Phi, I_Phi2)
                                If (TFGcS0 < RO) Then
                                    fgt_Domen(I_Phi1, I_Phi, I_Phi2) = 1.0
                                Else
                                    fgt_Domen(I_Phi1, I_Phi, I_Phi2) = 0.0
                                End If

                            Next I_Phi2
                        Next I_Phi
                    Next I_Phi1


                    sumfgt = 0.0
                    sumfgt2 = 0.0

                    For I_Phi1 = 1 To Nb_PHI1

                        Poids_tot = 1.0
                        If ((I_Phi1 = 1) Or (I_Phi1 = Nb_Phi1)) Then
                            Poids_tot = 0.5
                        End If
                        For I_Phi = 1 To NB_PHI_02

                            Tcos2 = ttcos(I_Phi)
                            For I_Phi2 = 1 To Nb_Phi2
                                Coef_Poids_cp = 1.0
                                If ((I_Phi2 = 1) Or (I_Phi2 = Nb_Phi2)) Then Coef_Poids_cp = 0.5

                                ' Volp is the same integration weight used for the deficit sums
                                ' above.
                                Volp = Poids_tot * Tcos2 * Coef_Poids_cp

                                Dim fgt_Sortie_value As Double
                                fgt_Sortie_value = fgt_Sortie(I_Phi1, I_Phi, I_Phi2)
                                ' sumfgt is the numerator and sumfgt2 the denominator of the
                                ' amplitude formula; e.g. sums of -4 and 2 give a = 2.
                                sumfgt = sumfgt + fgt_Domen(I_Phi1, I_Phi, I_Phi2) * Volp * (fgt(I_Phi1, I_Phi, I_Phi2) - RO) * fgt_Sortie_value
                                sumfgt2 = sumfgt2 + fgt_Domen(I_Phi1, I_Phi, I_Phi2) * Volp * fgt_Sortie_value * fgt_Sortie_value
                            Next I_Phi2
                        Next I_Phi
                    Next I_Phi1


                    ' A non-positive denominator means no marked point carries any correction; the
                    ' previous amplitude is kept instead of dividing by it.
                    If (sumfgt2 <= 0.0) Then
                        DFGAmplitude = amplinew
                    Else
                        DFGAmplitude = -sumfgt / sumfgt2
                    End If

                    If (Ecriture_Log >= 1) Then IMP.WriteLine("       --> JO= " + JBoucle.ToString + "  XLOLD=" + amplinew.ToString("#.0000") + "  XLNEW=" + DFGAmplitude.ToString("#.0000") + "  SNUM=" + sumfgt.ToString("#.0000") + "  SDEN=" + sumfgt2.ToString("#.0000"))


                    ' If ten passes end without meeting this test, the last amplitude is used
                    ' anyway.
                    If (Math.Abs(DFGAmplitude - amplinew) < DFGcS0max) Then Exit For

                Next JBoucle

                ' The accepted amplitude drives both updates below and is the starting guess for
                ' the next iteration's search.
                ampliold = DFGAmplitude
            Else

                ampliold = 1.0

            End If


            Dim Lth As Integer

            ' fgt moves along the correction by the accepted amplitude; the next iteration
            ' measures its deficit from this new grid.
            For IBoucle = 1 To Nb_PHI1 '     update F(g)
                For JBoucle = 1 To NB_PHI_02
                    For Lth = 1 To Nb_Phi2
                        fgt(IBoucle, JBoucle, Lth) = fgt(IBoucle, JBoucle, Lth) + ampliold * fgt_Sortie(IBoucle, JBoucle, Lth)
                    Next Lth
                Next JBoucle
            Next IBoucle


            'DO descente: LMAXI

            For L = 9 To X2Len Step 2
                If (L <> 11) Then

                    SophL = L + 1

                    For M = 1 To MdL(L)

                        For N = 1 To SophL
                            ' The coefficients get the same amplitude times the stored correction
                            ' coefficients, so they stay in step with the grid update. The loop
                            ' bounds must match the projection loops exactly.
                            Coef_C(L, M, N) = Coef_C(L, M, N) + (ampliold * coef_cs(L, M, N))
                            Coef_CI(L, M, N) = Coef_CI(L, M, N) + (ampliold * coef_cis(L, M, N))
                        Next N

                    Next M

                End If
            Next L


        Next Is_Iter

        ' Runs once after the last coefficient update, whichever way the loop ended.
        Call Indice_Texture_Spectre()

        If (Ecriture_Log >= 4) Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("            Calculated Odd C(l,mu,nu) Coefficients")
            IMP.WriteLine("            ======================================")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")

            ' The log lists every odd L from 9 upward, including L = 11, which the completion
            ' leaves unchanged.
            For L = 9 To X2Len Step 2

                SophL = L + 1
                For M = 1 To MdL(L)

                    Dummy_txt = "  L = " + L.ToString("#00") + " mu = " + M.ToString("#0") + " real: "
                    For N = 1 To SophL
                        Dummy_txt = Dummy_txt + Coef_C(L, M, N).ToString("#.00000") + "  "
                    Next N
                    IMP.WriteLine(Dummy_txt)

                    Dummy_txt = "                imag: "
                    For N = 1 To SophL
                        Dummy_txt = Dummy_txt + Coef_CI(L, M, N).ToString("#.00000") + "  "
                    Next N
                    IMP.WriteLine(Dummy_txt)


                Next M
            Next L

        End If

        ' Final index: weighted sum of f squared over the corrected grid, times cdelta. GOF1 and
        ' GOFmin record the largest and smallest f, starting from 0 and 100.
        sumfgt = 0.0
        GOF1 = 0.0
        GOFmin = 100.0
        For I_Phi1 = 1 To Nb_PHI1

            Poids_tot = 1.0
            If (I_Phi1 = 1) Or (I_Phi1 = Nb_Phi1) Then
                Poids_tot = 0.5
            End If

            For I_Phi = 1 To NB_PHI_02

                Tcos2 = ttcos(I_Phi)

                For I_Phi2 = 1 To Nb_Phi2

                    Coef_Poids_cp = 1.0
                    If ((I_Phi2 = 1) Or (I_Phi2 = Nb_Phi2)) Then
                        Coef_Poids_cp = 0.5
                    End If

                    TFGcS0 = fgt(I_Phi1, I_Phi, I_Phi2)
                    sumfgt = sumfgt + Coef_Poids_cp * Poids_tot * Tcos2 * TFGcS0 * TFGcS0

                    If (TFGcS0 > GOF1) Then GOF1 = TFGcS0
                    If (TFGcS0 < GOFmin) Then GOFmin = TFGcS0

                Next I_Phi2
            Next I_Phi
        Next I_Phi1

        ' When the weight factor 32 was chosen for ORTH, the index is divided by 4. Other
        ' spellings got the factor 8 at the top, so they are not divided.
        If (Coef_Poids_Sym = 32) Then
            sumfgt = sumfgt * cdelta / 4.0
        Else
            sumfgt = sumfgt * cdelta
        End If

        TIndex = sumfgt

        ' The progress bar is closed only when this was the last global step or no step count was
        ' set.
        If (N_Step_G = I_Step_G) Or (N_Step_G = 0) Then

            Call fin_PGB()

        End If

    End Sub

    '*********************************************************************
    Private Sub FTEXCT_1D()

        Dim LIMP, SophShort As Integer
        Dim Lmaxim As Integer
        Lmaxim = Lmaxm + 1
        ' The local arrays are sized from Lmaxm; e.g. Lmaxm = 22 gives LIMP = 8, SophShort = 5
        ' (CInt rounds 4.67 up) and Lmaxim = 23, so each array is 9 x 6 x 24 because the bounds
        ' are inclusive.
        LIMP = CInt(Lmaxm / 2.0 - 3.0)
        SophShort = CInt(Lmaxm / 6.0 + 1.0)
        Dim Fll(LIMP, SophShort, Lmaxim) As Double
        Dim Fc(LIMP, SophShort, Lmaxim) As Double
        Dim Dfll(LIMP, SophShort, Lmaxim) As Double
        Dim DFCOR(LIMP, SophShort, Lmaxim) As Double

        Dim Tcos2 As Double

        Dim Volume1o As Double
        Dim J, Cards, I_iter, Ampli, I_Phi1, I_Phi, I_Phi2, Nb_mesures, Nb_Phi1_fgt, Nb_Phi_fgt, Nb_Phi2_fgt As Integer
        Dim Is_Iter, Is_L, I, J1phi1, J1phi, J1phi2, TFGcS0max, X2Len, Length_ttcos As Integer
        Dim L, M, N, I_Boucle As Integer
        Dim icer, Nbsamples As Integer
        Dim IBoucle, JBoucle, Lth As Integer
        Dim SophL, Coef_Poids_Sym As Integer
        Dim Big_S As Long

        Dim W_pre As Double

        Dim TFGcS0, TFGs, TFGs_S0, SCORR1, SCORR1_S0, GOF1, RS, GOFmin As Double
        Dim S_OUT, CS, SNV_corr_m As Double
        Dim DFGcSold, DFGcS, DFGc_Snv, Gof_exp_n, DFGcS0max As Double
        Dim sumfzn, sumfgt2, sumfgt, DFGAmplitude As Double
        Dim ampliold, amplinew, snum, sden As Double
        Dim TFGA, TFGH, TFGmax, TFGmin As Double
        Dim Coef_Poids_cp, Coef_Poids_Phi As Double
        Dim NB_PHI_02 As Integer
        Dim S_lmuni, snvz As Double
        Dim Poids_tot, Tmc_00 As Double
        Dim Tcos11, Vol_o As Double

        Dim coef_cs(,,), coef_cis(,,) As Double

        Dim Omu_s_l_m_u As Double
        Dim Omv_s_l_m_v As Double
        Dim Big_S_v As Double
        Dim Anglep_sng_S_0 As Single

        Dim Volp, T_v, Big_s_u, Nb_Mesures_u As Double

        Dim s_l_m_u, s_l_m_v As Double
        Dim i_uv, Nu As Integer

        Dim Omega_Vol As Double

        Dim Nb_iter, L_imp, M_imp, I_Lmuni As Integer

        Dim ALPHA1, Ampli1, RO As Double
        Dim S_CYCLI_m, F_test, FOLD, Dfg, Eps, Caux, Paux As Double
        Dim Nb_FGcS_correct As Integer
        Dim Indice_Texture_Debut As Double
        Dim Scorr_Debut, Gof_Debut As Double
        Dim S_Init, S_Iter_corr, Delta_S_Iter, Crit_AMPLI, Crit_F, Gof_exp, SS1, SS11, SS2 As Double
        Dim FGmin, FGmax, FGave As Double
        Dim RAngstep, TAngstep, PHIAngstep, SS3 As Double
        Dim Nb_FGcS_corr_min As Integer
        Dim Global_Angular_Step, Angular_Step_deg As Double
        Dim Segmentation_Angulaire_Phi As Double
        Dim TKS0, Segmentation_Angulaire_Ro As Double
        Dim Segmentation_Angulaire_Theta, AGCType, cdelta As Double

        Dim X_Texture As Double


        ' Same iteration limit as FTEXCT: at most Nb_Iter_Max - 1 passes.
        Nb_iter = Nb_Iter_Max - 1

        RO = Isotropic_part

        X2Len = lmaxi
        Prepac(X2Len)

        Const PI As Double = Math.PI


        Ampli = 10

        RAngstep = Angular_Step
        TAngstep = Angular_Step
        PHIAngstep = Angular_Step
        AGCType = Angular_Step_rad
        Segmentation_Angulaire_Phi = Angular_Step_rad

        NB_PHI_02 = nb_phi

        TKS0 = 1.0


        If (TSymE = "ORTH") Then
            Coef_Poids_Sym = 32
        Else
            Coef_Poids_Sym = 8
        End If


        Nb_mesures = Nb_PHI1 * Nb_Phi * Nb_Phi2

        cdelta = Coef_Poids_Sym * AGCType * Segmentation_Angulaire_Phi / (8.0 * PI * PI)

        ' ttcos is rebuilt with the same cell weights as in FTEXCT, so either routine leaves the
        ' same values in the shared table.
        ttcos(1) = 1.0 - (Math.Cos(Angular_Step_rad / 2.0))

        For J1phi = 2 To Nb_Phi - 1
            Tmc_00 = (J1phi - 1) * Angular_Step_rad - (Angular_Step_rad / 2.0)
            Tcos2 = Tmc_00 + Angular_Step_rad
            ttcos(J1phi) = Math.Cos(Tmc_00) - Math.Cos(Tcos2)
        Next J1phi
        ttcos(Nb_Phi) = Math.Cos((PI / 2.0) - (Angular_Step_rad / 2.0))

        If (Ecriture_Log >= 1) Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("           Complete ODF by using positivity")
            IMP.WriteLine("           --------------------------------")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("  Parameters :  odd lmax = " + X2Len.ToString + "  max.nb.of iterations = " + Nb_iter.ToString + " Isotropic part = " + RO.ToString)
        End If

        Ampli1 = 1
        ampliold = 2.0
        DFGAmplitude = ampliold
        Nb_FGcS_corr_min = 10
        Crit_AMPLI = 10.0


        ReDim coef_cs(Lmaxm, Lmaxm, Lmaxm + 1)
        ReDim coef_cis(Lmaxm, Lmaxm, Lmaxm + 1)

        For Is_Iter = 1 To Nb_iter   ' boucle iterative sur le nombre d'iterations

            ' Progress is reported with zero step counts; this routine never opens or closes the
            ' progress bar itself.
            Call active_PGB(Is_Iter, Nb_iter, 0, 0)

            sumfgt = 0
            sumfgt2 = 0
            sumfzn = 0
            SnvZ = 0
            Icer = 0
            Cards = 0
            Volume1o = 100

            TFGmax = 0.0
            TFGmin = 0.0
            TFGA = 0.0
            TFGH = 0.0

            For I_Phi1 = 1 To Nb_PHI1
                Poids_tot = 1.0
                If (I_Phi1 = 1) Or (I_Phi1 = Nb_Phi1) Then
                    Poids_tot = 0.5
                End If

                For I_Phi = 1 To NB_PHI_02
                    Coef_Poids_Phi = 1.0
                    ' The Phi end nodes keep full weight because their end cells are already
                    ' half-width in ttcos.
                    If (I_Phi = 1) Or (I_Phi = Nb_Phi) Then
                        Coef_Poids_Phi = 1.0
                    End If
                    Tcos2 = ttcos(I_Phi)
                    For I_Phi2 = 1 To Nb_Phi2
                        Coef_Poids_cp = 1.0

                        If (I_Phi2 = 1) Or (I_Phi2 = Nb_Phi2) Then
                            Coef_Poids_cp = 0.5
                        End If


                        TFGcS0 = fgt(I_Phi1, I_Phi, I_Phi2)
                        ' Same deficit rule as in FTEXCT: fgt_Chapo = RO - f below RO and 0
                        ' elsewhere. sumfgt and SnvZ collect the unweighted and weighted deficits.
                        If (TFGcS0 < RO) Then

                            fgt_Chapo(I_Phi1, I_Phi, I_Phi2) = -(TFGcS0 - RO)

                            sumfgt = sumfgt + (RO - TFGcS0)

                            SnvZ = SnvZ + (Poids_tot * Coef_Poids_Phi * Coef_Poids_cp * Tcos2 * (RO - TFGcS0))

                            Cards = Cards + 1
                            sumfgt2 = sumfgt2 + (Poids_tot * Coef_Poids_Phi * Coef_Poids_cp * Tcos2 * TFGcS0)
                        Else
                            fgt_Chapo(I_Phi1, I_Phi, I_Phi2) = 0.0
                            icer = icer + 1
                            sumfzn = sumfzn + (Poids_tot * Coef_Poids_Phi * Coef_Poids_cp * Tcos2 * TFGcS0)
                        End If

                        If (TFGcS0 > TFGmax) Then TFGmax = TFGcS0
                        If (TFGcS0 < Volume1o) Then Volume1o = TFGcS0

                        ' TFGA leaves out Coef_Poids_Phi, which is 1 at every node, so it matches
                        ' FTEXCT's logged index.
                        TFGA = TFGA + (Poids_tot * Coef_Poids_cp * Tcos2 * TFGcS0 * TFGcS0)

                    Next I_Phi2
                Next I_Phi
            Next I_Phi1
            SnvZ = SnvZ * cdelta
            TFGA = TFGA * cdelta
            FGave = 100.0 * Cards / Nb_mesures
            Nb_FGcS_correct = Cards

            If (Ecriture_Log >= 1) Then
                IMP.WriteLine("  ** Iter " + Is_Iter.ToString + ",   S = " + sumfgt.ToString("#.0000") + "  SNV = " + SnvZ.ToString("#.0000") + "  Ampli = " + ampliold.ToString("#.0000"))
                IMP.WriteLine("               fmax = " + TFGmax.ToString("#.0000") + "  fmin = " + Volume1o.ToString("#.0000") + "  Texture Index = " + TFGA.ToString("F4"))
            End If


            ' Same two stopping tests as FTEXCT: unweighted deficit below 10, or less than 0.5%
            ' change from the previous iteration.
            If (Math.Abs(sumfgt) < Crit_AMPLI) Then Exit For

            If (Is_Iter > 1) Then
                Delta_S_Iter = Math.Abs(sumfgt - FOLD)
                If ((0.005 * sumfgt) > Delta_S_Iter) Then
                    If (Ecriture_Log < 1) Then
                        Exit For
                    Else
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")
                        IMP.WriteLine("          Stop after " + Is_Iter.ToString("#0") + " steps, Convergency reached")
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")
                        Exit For
                    End If
                End If
            End If


            FOLD = sumfgt

            '
            For I_Phi1 = 1 To Nb_PHI1
                ' fgt_Sortie is zeroed here because it keeps its values between iterations. The
                ' projection accumulates into fgt_Sortie_1D, which is cleared next.
                For I_Phi = 1 To NB_PHI_02
                    For I_Phi2 = 1 To Nb_Phi2
                        fgt_Sortie(I_Phi1, I_Phi, I_Phi2) = 0.0
                    Next I_Phi2
                Next I_Phi
            Next I_Phi1


            ' Clears fgt_Sortie_1D over its whole length, not just the grid's share.
            For Big_S = 0 To fgt_Sortie_1D.GetUpperBound(0)
                fgt_Sortie_1D(Big_S) = 0.0
            Next Big_S


            ' Flattening order: phi2 varies fastest, then Phi, then phi1, so the index is ((i1 -
            ' 1) x Nb_Phi + (iPhi - 1)) x Nb_Phi2 + (i2 - 1). With 19 Phi and 19 phi2 nodes, point
            ' (2, 1, 1) lands at 361. Every later flat loop relies on this same order.
            Big_S = -1

            For I_Phi1 = 1 To Nb_PHI1
                For I_Phi = 1 To NB_PHI_02
                    For I_Phi2 = 1 To Nb_Phi2

                        Big_S = Big_S + 1
                        fgt_Chapo_1D(Big_S) = fgt_Chapo(I_Phi1, I_Phi, I_Phi2)

                    Next
                Next
            Next

            '
            ' DO descente: LMAXI
            '
            For L = 9 To X2Len Step 2
                If (L <> 11) Then

                    SophL = L + 1

                    Dim SophLP1 As Double
                    SophLP1 = (2 * L + 1) * Coef_Poids_Sym


                    For M = 1 To MdL(L)
                        ALPHA1 = 1.0

                        For N = 1 To SophL
                            s_l_m_u = 0

                            s_l_m_v = 0

                            ' Tlmuni_1D is called for each triple before the flat sums. Those sums
                            ' read rtp_1D, xtp_1D, rtf_1D and xtf_1D as the values for the current
                            ' L, M, N.
                            Tlmuni_1D(L, M, N)

                            Big_S = -1

                            ' J and Big_S advance together from 0 to Nb_PHI1 x Nb_Phi x Nb_Phi2 -
                            ' 1, so every 1D array used here needs at least that many entries.
                            For J = 0 To Nb_PHI1 * Nb_Phi * Nb_Phi2 - 1

                                Big_S = Big_S + 1
                                s_l_m_u = s_l_m_u + fgt_Chapo_1D(Big_S) * rtp_1D(Big_S)
                                s_l_m_v = s_l_m_v - fgt_Chapo_1D(Big_S) * xtp_1D(Big_S)

                            Next J

                            ' Scaling and storage match FTEXCT: SophLP1 = (2L + 1) x
                            ' Coef_Poids_Sym.
                            TFGs = s_l_m_u * SophLP1
                            coef_cs(L, M, N) = TFGs

                            TFGs_S0 = s_l_m_v * SophLP1
                            coef_cis(L, M, N) = TFGs_S0

                            '
                            For J = 0 To Nb_PHI1 * Nb_Phi * Nb_Phi2 - 1
                                fgt_Sortie_1D(J) = fgt_Sortie_1D(J) + ALPHA1 * (TFGs * rtf_1D(J) - TFGs_S0 * xtf_1D(J))
                            Next J
                            ' ALPHA1 becomes 2 after the first nu, as in FTEXCT, so later nu terms
                            ' count twice.
                            ALPHA1 = 2.0

                        Next N
                    Next M

                End If
            Next L

            '
            ' Four Dimensional descente
            '
            Big_S = -1

            ' Unflattens in the same index order. fgt_Chapo gets back its own values, while
            ' fgt_Sortie receives the new correction used by the grid update below.
            For I_Phi1 = 1 To Nb_PHI1
                For I_Phi = 1 To NB_PHI_02
                    For I_Phi2 = 1 To Nb_Phi2

                        Big_S = Big_S + 1
                        fgt_Chapo(I_Phi1, I_Phi, I_Phi2) = fgt_Chapo_1D(Big_S)
                        fgt_Sortie(I_Phi1, I_Phi, I_Phi2) = fgt_Sortie_1D(Big_S)

                    Next
                Next
            Next
            '
            '***************************************************************
            '
            '      newton method to calculate the amplitude
            '
            '***************************************************************
            '
            If (Ampli1 = 1) Then  '--> calcul de l'amplitude
                '
                For JBoucle = 1 To Nb_FGcS_corr_min

                    ' Same Newton search as in FTEXCT, but the correction is read from
                    ' fgt_Sortie_1D through a running flat index. That index must stay in step
                    ' with the three nested loops.
                    amplinew = DFGAmplitude
                    DFGcS0max = DFGAmplitude / 100.0

                    Big_S = -1
                    For I_Phi1 = 1 To Nb_PHI1
                        For I_Phi = 1 To NB_PHI_02
                            For I_Phi2 = 1 To Nb_Phi2

                                Big_S = Big_S + 1
                                TFGcS0 = fgt(I_Phi1, I_Phi, I_Phi2) + DFGAmplitude * fgt_Sortie_1D(Big_S)
                                If (TFGcS0 < RO) Then
                                    fgt_Domen(I_Phi1, I_Phi, I_Phi2) = 1.0
                                Else
                                    fgt_Domen(I_Phi1, I_Phi, I_Phi2) = 0.0
                                End If
                            Next I_Phi2
                        Next I_Phi
                    Next I_Phi1


                    sumfgt = 0.0
                    sumfgt2 = 0.0
                    Big_S = -1
                    For I_Phi1 = 1 To Nb_PHI1
                        Poids_tot = 1.0
                        If ((I_Phi1 = 1) Or (I_Phi1 = Nb_Phi1)) Then
                            Poids_tot = 0.5
                        End If
                        For I_Phi = 1 To NB_PHI_02
                            Coef_Poids_Phi = 1.0
                            If ((I_Phi = 1) Or (I_Phi = Nb_Phi)) Then
                                Coef_Poids_Phi = 1.0
                            End If
                            Tcos2 = ttcos(I_Phi)
                            For I_Phi2 = 1 To Nb_Phi2
                                Big_S = Big_S + 1
                                Coef_Poids_cp = 1.0
                                If ((I_Phi2 = 1) Or (I_Phi2 = Nb_Phi2)) Then Coef_Poids_cp = 0.5

                                ' Volp omits ttcos here; the sums apply it separately, which gives
                                ' the same weights as FTEXCT.
                                Volp = Poids_tot * Coef_Poids_Phi * Coef_Poids_cp

                                sumfgt = sumfgt + fgt_Domen(I_Phi1, I_Phi, I_Phi2) * Volp * Tcos2 * (fgt(I_Phi1, I_Phi, I_Phi2) - RO) * fgt_Sortie_1D(Big_S)
                                sumfgt2 = sumfgt2 + fgt_Domen(I_Phi1, I_Phi, I_Phi2) * Volp * Tcos2 * fgt_Sortie_1D(Big_S) * fgt_Sortie_1D(Big_S)
                            Next I_Phi2
                        Next I_Phi
                    Next I_Phi1

                    ' A non-positive denominator keeps the previous amplitude; otherwise a =
                    ' -sumfgt / sumfgt2.
                    If (sumfgt2 <= 0.0) Then
                        DFGAmplitude = amplinew
                    Else
                        DFGAmplitude = -sumfgt / sumfgt2
                    End If
                    If (Ecriture_Log >= 1) Then IMP.WriteLine("       --> JO= " + JBoucle.ToString + "  XLOLD=" + ((amplinew).ToString("#.0000")) + "  XLNEW=" + ((DFGAmplitude).ToString("#.0000")) + "  SNUM=" + (sumfgt.ToString("#.0000")) + "  SDEN=" + sumfgt2.ToString("#.0000"))
                    ' Same 1% stop test; after ten passes the last value is accepted.
                    If (Math.Abs(DFGAmplitude - amplinew) < DFGcS0max) Then Exit For
                Next JBoucle

                ampliold = DFGAmplitude
            Else

                ampliold = 1.0

            End If
            '
            For IBoucle = 1 To Nb_PHI1 '     update F(g)
                For JBoucle = 1 To NB_PHI_02
                    For Lth = 1 To Nb_Phi2
                        fgt(IBoucle, JBoucle, Lth) = fgt(IBoucle, JBoucle, Lth) + ampliold * fgt_Sortie(IBoucle, JBoucle, Lth)
                    Next Lth
                Next JBoucle
            Next IBoucle
            '
            ' DO descente: LMAXI
            '
            For L = 9 To X2Len Step 2
                If (L <> 11) Then

                    SophL = L + 1

                    For M = 1 To MdL(L)
                        For N = 1 To SophL
                            ' Mirrors FTEXCT: the accepted amplitude times this iteration's
                            ' projection coefficients is added to Coef_C and Coef_CI.
                            Coef_C(L, M, N) = Coef_C(L, M, N) + (ampliold * coef_cs(L, M, N))
                            Coef_CI(L, M, N) = Coef_CI(L, M, N) + (ampliold * coef_cis(L, M, N))
                        Next N
                    Next M

                End If
            Next L
        Next Is_Iter

        ' Runs once after the loop, whichever way it ended.
        Call Indice_Texture_Spectre()

        '
        If (Ecriture_Log >= 4) Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("            Calculated Odd C(l,mu,nu) Coefficients")
            IMP.WriteLine("            ======================================")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            ' The log lists every odd L from 9 upward, including L = 11, which stays unchanged
            ' here.
            For L = 9 To X2Len Step 2
                SophL = L + 1
                For M = 1 To MdL(L)
                    Dummy_txt = "  L = " + L.ToString("#00") + " mu = " + M.ToString("#0") + " real: "
                    For N = 1 To SophL
                        Dummy_txt = Dummy_txt + Coef_C(L, M, N).ToString("#.00000") + "  "
                    Next N
                    IMP.WriteLine(Dummy_txt)
                    Dummy_txt = "             imag: "
                    For N = 1 To SophL
                        Dummy_txt = Dummy_txt + Coef_CI(L, M, N).ToString("#.00000") + "  "
                    Next N
                    IMP.WriteLine(Dummy_txt)
                Next M
            Next L
        End If


        ' X_Texture is the same weighted sum of f squared as FTEXCT's final index, scaled by
        ' cdelta, with no extra division for ORTH.
        X_Texture = 0
        GOF1 = 0.0
        GOFmin = 100.0

        For I_Phi1 = 1 To Nb_PHI1
            Poids_tot = 1.0

            If (I_Phi1 = 1) Or (I_Phi1 = Nb_Phi1) Then
                Poids_tot = 0.5
            End If

            For I_Phi = 1 To NB_PHI_02
                Tcos2 = ttcos(I_Phi)
                For I_Phi2 = 1 To Nb_Phi2
                    Coef_Poids_cp = 1.0

                    If (I_Phi2 = 1) Or (I_Phi2 = Nb_Phi2) Then
                        Coef_Poids_cp = 0.5
                    End If

                    TFGcS0 = fgt(I_Phi1, I_Phi, I_Phi2)
                    X_Texture = X_Texture + (Poids_tot * Coef_Poids_cp * Tcos2 * (TFGcS0 ^ 2.0))

                    If TFGcS0 > GOF1 Then GOF1 = TFGcS0
                    If TFGcS0 < GOFmin Then GOFmin = TFGcS0

                Next I_Phi2
            Next I_Phi
        Next I_Phi1

        ' With ORTH, cdelta already carries the factor 32, so this value is four times FTEXCT's
        ' TIndex for the same grid.
        X_Texture = X_Texture * cdelta

    End Sub
#End Region

End Class

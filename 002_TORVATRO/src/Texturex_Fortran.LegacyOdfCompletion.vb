' Part of Texturex_Fortran. One routine iteratively corrects an orientation-distribution grid
' `fgt` over the (phi1, phi, phi2) sections. Wherever a value falls below `Isotropic_part`, it
' projects the deficit onto odd-order harmonic terms and adds a scaled copy back to both the grid
' and the odd coefficients `coef_C` / `coef_CI`. The grid, the coefficient tables, the basis
' tables `rtp`/`xtp`/`rtf`/`xtf` and the work grids are class fields shared with the other
' routines. The second routine reallocates those work grids, then runs `FTEXCT` between two calls
' to `Calcul_Sections`.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Friend Class Texturex_Fortran


    ''' <summary>
    ''' Each pass measures the below-isotropic deficit and stops when it is small or stalls.
    ''' Otherwise it projects the deficit onto odd orders n = 7, 9, … `lmaxi`, fits an amplification
    ''' factor over the cells still below the isotropic level, and adds factor × correction to
    ''' `fgt`, `coef_C` and `coef_CI`. It needs `ttcos`, `fgt`, the basis tables and the coefficient
    ''' tables to be allocated at least to `nb_phi1`/`nb_phi`/`nb_phi2` and `lmaxi` before the call.
    ''' </summary>
    Private Sub FTEXHT_Original()
        Dim rw As Integer
        Dim ll, mm, nn, sr, LLIN, LP2, Num_Iter, n_total, k1, k, n, m, ii1, len_type, len_fich As Integer
        Dim jj, ii, mi, ind_m_r, ifaibl As Integer
        Dim Con, Cpe, Cpo, Cte, Cto, Soiv, Somp, Somi, R_total, Biso, xl, xmu, xnu, term, WT, WP, ZI As Double
        Dim ff, sommimax, adif, sommim, Ampli, epsi, Pourcent As Double
        Dim xrcos1, xrcos2, WPH, ffm, NAMPLI, soimas, denior, W, fgt_E, WI As Double
        Dim RTH, XTH As Double(,,)
        Dim iFichier As Integer

        Dim sing As Integer
        Dim deniigr As Integer
        Dim ligni As Integer

        rw = Lmaxm
        LLIN = rw / 2 - 3

        LP2 = rw / 6 + 1
        ' Absolute threshold on the summed deficit `ff`: a pass with `ff` below 1 ends the
        ' iteration at once.
        ZI = 1

        ' -- Progress bar

        I_Step_G += 1
        debut_PGB("Complete ODF calculation in progress", I_Step_G, N_Step_G)


        ' One less than `Nb_Iter_Max` passes at most; with `Nb_Iter_Max` = 1 the loop body never
        ' runs and only the final statistics are computed.
        Num_Iter = Nb_Iter_Max - 1

        n_total = nb_phi1 * nb_phi * nb_phi2
        ReDim RTH(0 To Lmaxp, 0 To Lmaxp, 0 To Lmaxp + 1)
        ReDim XTH(0 To Lmaxp, 0 To Lmaxp, 0 To Lmaxp + 1)
        ' Scale applied to every weighted grid sum below, so that `sommimax`, `sommim` and
        ' `TIndex` come out as normalised integrals rather than raw cell sums.
        R_total = Angular_Step_rad * Angular_Step_rad * xKc / (8 * PI * PI)
        ' Calcul du poids...

        ttcos(1) = 1 - Cos(Angular_Step_rad / 2.0#)
        For jj = 2 To nb_phi - 1
            xrcos1 = (jj - 1) * Angular_Step_rad - Angular_Step_rad / 2.0#
            xrcos2 = xrcos1 + Angular_Step_rad
            ttcos(jj) = Cos(xrcos1) - Cos(xrcos2)
        Next jj
        ttcos(nb_phi) = Sin(Angular_Step_rad / 2.0#)

        If (Ecriture_Log >= 1) Then
            IMP.WriteLine("")
            IMP.WriteLine("")
            IMP.WriteLine("      Iterative procedure to calculate the ODF")
            IMP.WriteLine("      ****************************************")
            IMP.WriteLine("")
            IMP.WriteLine("     ODD LMAX= " + lmaxi.ToString + " Max NB. of iterations = " + Num_Iter.ToString + "  Isotropic part = " + Isotropic_part.ToString)
            IMP.WriteLine("")
        End If

        ' `general_convergence` is set to 1 and never changed here, so the amplification search
        ' always runs. `amplification_factor_i` is not reset inside the pass loop, so each search
        ' starts from the previous pass's fitted factor.
        Dim general_convergence As Integer
        Dim amplification_first As Integer
        Dim amplification_factor As Double
        Dim amplification_factor_i As Double
        amplification_factor_i = 2
        amplification_factor = 2

        general_convergence = 1
        amplification_first = 10
        ' Each pass leaves `fgt` and the coefficient tables updated in place, so the next pass
        ' measures the corrected grid.
        For k1 = 1 To Num_Iter
            active_PGB(k1, Num_Iter, I_Step_G, N_Step_G)
            ff = 0
            sommimax = 0
            sommim = 0
            TIndex = 0
            adif = 0
            ' Starting min seed; the running max `adif` starts at 0, so the logged fmax is never
            ' below 0.
            Somp = 100
            len_type = 0
            len_fich = 0


            For jj = 1 To nb_phi2

                ' Trapezoid weights: the end sections in phi2 (and in phi1 below) count half,
                ' since they sit on the boundary of the integration range.
                Wp = 1.0#
                If (jj = 1 Or jj = nb_phi2) Then Wp = 0.5

                For ii = 1 To nb_phi

                    ' weight scheme

                    WPH = ttcos(ii)
                    For mi = 1 To nb_phi1

                        WT = 1.0#
                        If (mi = 1 Or mi = nb_phi1) Then WT = 0.5


                        sommim = sommim + WT * WPH * Wp * fgt(mi, ii, jj)
                        TIndex = TIndex + WT * WPH * Wp * fgt(mi, ii, jj) * fgt(mi, ii, jj)

                        If (fgt(mi, ii, jj) > adif) Then adif = fgt(mi, ii, jj)
                        If (fgt(mi, ii, jj) < Somp) Then Somp = fgt(mi, ii, jj)
                        ' `fgt_Chapo` holds the deficit below the isotropic level and zero
                        ' elsewhere; `ff` sums it unweighted, and `len_fich` / `len_type` count
                        ' cells below and at-or-above the level.
                        If fgt(mi, ii, jj) < Isotropic_part Then
                            fgt_Chapo(mi, ii, jj) = (Isotropic_part - fgt(mi, ii, jj))
                            ff = ff + (Isotropic_part - fgt(mi, ii, jj))
                            sommimax = sommimax + WT * WPH * Wp * (Isotropic_part - fgt(mi, ii, jj))
                            len_fich = len_fich + 1
                        Else
                            fgt_Chapo(mi, ii, jj) = 0.0#
                            len_type = len_type + 1
                        End If

                    Next mi

                Next ii

            Next jj

            sommimax = sommimax * R_total
            sommim = sommim * R_total
            TIndex = TIndex * R_total


            ' Share of cells below the isotropic level, e.g. 1 000 deficient cells out of 20 000
            ' gives 5.
            Pourcent = 100 * len_fich / n_total
            ' print matrice de chapo
            If (k1 = 1) Then
                ' On the first pass only, the deficit grid is dumped as binary: three Integer
                ' section counts, the angular step three times as Single, then one Single per cell
                ' with phi1 varying fastest and phi2 slowest.
                iFichier = FreeFile()
                Dim name_Chapo As String = DirName_TORVATRO + "\Euler_section_chapo_" + nb_phi1.ToString + "_" + nb_phi.ToString + "_" + nb_phi2.ToString + ".dat"
                FileOpen(iFichier, name_Chapo, OpenMode.Binary, OpenAccess.Write)
                FilePut(iFichier, nb_phi1)
                FilePut(iFichier, nb_phi)
                FilePut(iFichier, nb_phi2)
                FilePut(iFichier, CSng(Angular_Step))
                FilePut(iFichier, CSng(Angular_Step))
                FilePut(iFichier, CSng(Angular_Step))

                For jj = 1 To nb_phi2
                    For ii = 1 To nb_phi
                        For mi = 1 To nb_phi1
                            FilePut(iFichier, CSng(fgt_Chapo(mi, ii, jj)))
                        Next mi
                    Next ii
                Next jj
                FileClose(iFichier)
            End If


            If (Ecriture_Log >= 1) Then
                IMP.WriteLine("   ** I = " + k1.ToString + "  sum of negative values = " + sommimax.ToString + "  AMPLI=" + amplification_factor.ToString)
                IMP.WriteLine("             fmax = " + adif.ToString + "  fmin = " + Somp.ToString)
                IMP.WriteLine("             texture index = " + TIndex.ToString + "  snorme = " + sommim.ToString)
                IMP.WriteLine("             % neg. val. = " + Pourcent.ToString)
            End If

            ' Two stops: the summed deficit below `ZI`, or, from the second pass, a change smaller
            ' than 0.5 % of it. For example, `ff` = 200 gives `epsi` = 1, so the loop ends if the
            ' previous `ff` was within 1 of 200.
            If (Abs(ff) < ZI) Then Exit For
            If (k1 > 1) Then
                Ampli = Abs(ffm - ff)
                epsi = 0.005 * ff
                If (epsi > Ampli) Then
                    If (Ecriture_Log >= 1) Then
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")
                        IMP.WriteLine("           STOP AFTER " + k1.ToString("#00") + " steps : convergence has been reached")
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")
                    End If
                    Exit For
                End If

            End If

            ffm = ff

            ' Reallocating zeroes the correction grid; this is required because the projection
            ' below only adds into it.
            ReDim fgt_Sortie(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)

            ' Projects the deficit onto each odd order n, with columns m = 2 … Int(n / MulZ) + 1
            ' and n + 1 terms each. `m − 1` indexes the fourth dimension of the basis tables, so
            ' `lmaxi` must keep that index within those tables' bounds.
            For n = 7 To lmaxi Step 2
                mm = n + 1
                deniigr = Int(n / MulZ) + 1
                Con = 2 * n + 1

                ' Creation des matrices T

                Calcul_T_Hexa_impair(n)

                For m = 2 To deniigr
                    term = 1
                    ind_m_r = m - 1
                    For sr = 1 To mm
                        Soiv = 0
                        Cpo = 0

                        For mi = 1 To nb_phi1
                            For ii = 1 To nb_phi
                                For jj = 1 To nb_phi2
                                    Soiv = Soiv + fgt_Chapo(mi, ii, jj) * rtp(mi, ii, jj, ind_m_r, sr)
                                    Cpo = Cpo - fgt_Chapo(mi, ii, jj) * xtp(mi, ii, jj, ind_m_r, sr)
                                Next jj
                            Next ii
                        Next mi

                        ' Each projection is scaled by 2n + 1; for n = 7 that is 15.
                        Cpe = Soiv * Con
                        RTH(n, m, sr) = Cpe
                        Cpo = Cpo * Con
                        XTH(n, m, sr) = Cpo


                        For mi = 1 To nb_phi1
                            For ii = 1 To nb_phi
                                For jj = 1 To nb_phi2
                                    ' The correction is rebuilt from the projections with the
                                    ' `rtf`/`xtf` tables; the first term of each column counts
                                    ' once and every later term twice, through `term`.
                                    fgt_Sortie(mi, ii, jj) = fgt_Sortie(mi, ii, jj) + term * (Cpe * rtf(mi, ii, jj, ind_m_r, sr) - Cpo * xtf(mi, ii, jj, ind_m_r, sr))

                                Next jj
                            Next ii
                        Next mi

                        term = 2
                    Next sr


                Next m
            Next n


            ' Same layout as the deficit dump, this time with the first pass's correction grid.
            If (k1 = 1) Then
                iFichier = FreeFile()
                Dim name_chapo As String = DirName_TORVATRO + "\Euler_section_Sortie_" + nb_phi1.ToString + "_" + nb_phi.ToString + "_" + nb_phi2.ToString + ".dat"
                FileOpen(iFichier, name_chapo, OpenMode.Binary, OpenAccess.Write)
                FilePut(iFichier, nb_phi1)
                FilePut(iFichier, nb_phi)
                FilePut(iFichier, nb_phi2)
                FilePut(iFichier, CSng(Angular_Step))
                FilePut(iFichier, CSng(Angular_Step))
                FilePut(iFichier, CSng(Angular_Step))

                For jj = 1 To nb_phi2
                    For ii = 1 To nb_phi
                        For mi = 1 To nb_phi1
                            FilePut(iFichier, CSng(fgt_Sortie(mi, ii, jj)))
                        Next mi
                    Next ii
                Next jj
                FileClose(iFichier)
            End If

            If (general_convergence = 1) Then
                ' Fixed-point search, at most `amplification_first` rounds: pick the cells a trial
                ' factor would still leave below the isotropic level, refit the factor on those
                ' cells, and repeat.
                For ifaibl = 1 To amplification_first

                    AMPLI = amplification_factor_i
                    NAMPLI = AMPLI / 100

                    For mi = 1 To nb_phi1
                        For ii = 1 To nb_phi
                            For jj = 1 To nb_phi2
                                ' `fgt_Domen` marks with 1 the cells that stay below the isotropic
                                ' level after adding `AMPLI` times the correction.
                                If (fgt(mi, ii, jj) + fgt_Sortie(mi, ii, jj) * AMPLI < Isotropic_part) Then
                                    fgt_Domen(mi, ii, jj) = 1
                                Else
                                    fgt_Domen(mi, ii, jj) = 0
                                End If
                            Next jj
                        Next ii
                    Next mi

                    soimas = 0
                    denior = 0
                    For jj = 1 To nb_phi2
                        Wp = 1.0#
                        If (jj = 1 Or jj = nb_phi2) Then Wp = 0.5
                        For ii = 1 To nb_phi
                            WPH = ttcos(ii)
                            For mi = 1 To nb_phi1
                                WT = 1.0#
                                If (mi = 1 Or mi = nb_phi1) Then WT = 0.5


                                W = WT * Wph * Wp

                                fgt_E = fgt_Sortie(mi, ii, jj)
                                ' These sums give the weighted least-squares factor a = −Σw(f −
                                ' iso)E / ΣwE², which makes f + aE closest to the isotropic level
                                ' over the marked cells.
                                soimas = soimas + fgt_Domen(mi, ii, jj) * w * (fgt(mi, ii, jj) - Isotropic_part) * fgt_E
                                denior = denior + fgt_Domen(mi, ii, jj) * w * fgt_E * fgt_E
                            Next mi
                        Next ii
                    Next jj

                    ' An empty domain or an all-zero correction leaves `denior` at 0; the trial
                    ' factor is then kept, and with a positive factor the tolerance test ends the
                    ' search.
                    If denior <= 0 Then
                        amplification_factor_i = AMPLI ' multiplier will again r be amplif
                    Else
                        amplification_factor_i = -soimas / denior
                    End If

                    ' Relative tolerance of 1 % of the trial value, e.g. a trial of 2 with a refit
                    ' of 3 differs by 1 > 0.02, so the search continues from 3.
                    If (Abs(amplification_factor_i - AMPLI) < NAMPLI) Then Exit For
                Next ifaibl

                amplification_factor = amplification_factor_i
            Else
                amplification_factor = 1.0#
            End If


            ' Applies the chosen factor to the grid; the same factor must go into the coefficients
            ' below so they keep describing the corrected grid.
            For mi = 1 To nb_phi1
                For ii = 1 To nb_phi
                    For jj = 1 To nb_phi2
                        fgt(mi, ii, jj) = fgt(mi, ii, jj) + amplification_factor * fgt_Sortie(mi, ii, jj)

                    Next jj
                Next ii
            Next mi


            For n = 7 To lmaxi Step 2
                mm = n + 1
                deniigr = Int(n / MulZ) + 1
                For m = 2 To deniigr
                    For sr = 1 To mm
                        ' Accumulates the scaled projections over all passes, over the same n, m
                        ' and term ranges as the projection loop.
                        coef_C(n, m, sr) = coef_C(n, m, sr) + amplification_factor * RTH(n, m, sr)
                        coef_CI(n, m, sr) = coef_CI(n, m, sr) + amplification_factor * XTH(n, m, sr)
                    Next sr
                Next m
            Next n

        Next k1

        ' Final weighted statistics are taken on the corrected grid, with the same weights and
        ' `R_total` scaling as in the pass loop.
        adif = -100
        Somp = 100
        TIndex = 0
        sommim = 0


        For jj = 1 To nb_phi2
            Wp = 1.0#
            If (jj = 1 Or jj = nb_phi2) Then Wp = 0.5
            For ii = 1 To nb_phi
                WI = 1.0#
                WPH = ttcos(ii)

                For mi = 1 To nb_phi1
                    WT = 1.0#
                    If (mi = 1 Or mi = nb_phi1) Then WT = 0.5

                    fgt_E = fgt(mi, ii, jj)
                    sommim = sommim + WT * WI * Wp * WPH * fgt_E
                    TIndex = TIndex + WT * WI * Wp * WPH * fgt_E * fgt_E

                    If (fgt_E > adif) Then adif = fgt_E
                    If (fgt_E < Somp) Then Somp = fgt_E
                Next mi

            Next ii
        Next jj


        sommim = sommim * R_total
        TIndex = TIndex * R_total

        ' At the most detailed log level, prints the accumulated odd coefficients, with mu = m −
        ' 1, one line of real and one of imaginary values per column.
        If (Ecriture_Log >= 4) Then

            n = 7
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("            Calculated Odd C(l,mu,nu) Coefficients")
            IMP.WriteLine("            ======================================")
            IMP.WriteLine(" ")
            For ll = n To lmaxi Step 2
                sing = (ll / 2) - 2
                mm = ll + 1
                deniigr = Int(ll / MulZ) + 1
                IMP.WriteLine(" ")
                IMP.WriteLine("          L = " + ll.ToString)
                IMP.WriteLine("          =========")
                For m = 2 To deniigr
                    ligni = m - 1
                    IMP.WriteLine(" ")
                    Dummy_txt = " mu = " + ligni.ToString("#0") + " real: "
                    For nn = 1 To mm
                        ' An extra space before non-negative values keeps the columns aligned with
                        ' negative ones, whose minus sign takes that position.
                        If coef_C(ll, m, nn) >= 0 Then Dummy_txt += " "
                        Dummy_txt += " " + coef_C(ll, m, nn).ToString("#0000.00000")
                    Next nn
                    IMP.WriteLine(Dummy_txt)
                    Dummy_txt = "        imag: "
                    For nn = 1 To mm
                        If (coef_CI(ll, m, nn) >= 0) Then Dummy_txt += " "
                        Dummy_txt += " " + coef_CI(ll, m, nn).ToString("#0000.00000")
                    Next nn
                    IMP.WriteLine(Dummy_txt)
                Next m
            Next ll
        End If

        ' The progress bar is closed only by the last step of the global sequence, or when no step
        ' count was set.
        If ((N_Step_G = I_Step_G) Or (N_Step_G = 0)) Then
            fin_PGB()
        End If

    End Sub

    ''' <summary>
    ''' The two `Calcul_Sections` calls bracket the allocation and `FTEXCT`. Every work grid and
    ''' basis table is reallocated in between, so each run starts from zeroed arrays.
    ''' </summary>
    Private Sub Synthese_from_Xray_Cubique()
        Dim ind_m, kl, iFichier As Integer

        Call Calcul_Sections()
        '---------------------------------------------------------------

        ReDim fgt_Chapo(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)
        ReDim fgt_Sortie(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)
        ReDim fgt_Chapo_1D(0 To nb_phi1 * nb_phi * nb_phi2 - 1)
        ReDim fgt_Sortie_1D(0 To nb_phi1 * nb_phi * nb_phi2 - 1)
        ReDim fgt_Domen(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)

        ' The fourth dimension 0 … `lmaxp` / 4 holds the column index m − 1 and the fifth 0 …
        ' `lmaxp` + 1 the term index, the same indices `FTEXHT_Original` reads from these tables.
        ReDim rtf(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2, 0 To lmaxp / 4, 0 To lmaxp + 1)
        ReDim xtf(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2, 0 To lmaxp / 4, 0 To lmaxp + 1)
        ReDim rtp(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2, 0 To lmaxp / 4, 0 To lmaxp + 1)
        ReDim xtp(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2, 0 To lmaxp / 4, 0 To lmaxp + 1)

        ReDim rtf_1_1(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)
        ReDim xtf_1_1(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)
        ReDim rtp_1_1(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)
        ReDim xtp_1_1(0 To nb_phi1, 0 To nb_phi, 0 To nb_phi2)

        ReDim rtf_1D(0 To nb_phi1 * nb_phi * nb_phi2 - 1)
        ReDim xtf_1D(0 To nb_phi1 * nb_phi * nb_phi2 - 1)
        ReDim rtp_1D(0 To nb_phi1 * nb_phi * nb_phi2 - 1)
        ReDim xtp_1D(0 To nb_phi1 * nb_phi * nb_phi2 - 1)

        ReDim css1(0 To Lmaxp / 4 + 1, 0 To nb_phi, 0 To Lmaxp + 1, 0 To Lmaxp / 2 - 3)
        ReDim css2(0 To Lmaxp / 4 + 1, 0 To nb_phi, 0 To Lmaxp + 1, 0 To Lmaxp / 2 - 3)
        ReDim pcss1(0 To Lmaxp / 4 + 1, 0 To nb_phi, 0 To Lmaxp + 1, 0 To Lmaxp / 2 - 3)
        ReDim pcss2(0 To Lmaxp / 4 + 1, 0 To nb_phi, 0 To Lmaxp + 1, 0 To Lmaxp / 2 - 3)

        ' Runs between the allocation above and the second `Calcul_Sections` call, so it sees
        ' freshly zeroed grids.
        Call FTEXCT()
        ' call to x-ray inv pole figure

        Call Calcul_Sections()

    End Sub

End Class

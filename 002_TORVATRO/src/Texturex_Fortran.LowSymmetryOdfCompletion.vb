' Completes an orientation distribution by iteratively adding odd-order harmonic terms until the
' values on the phi1, Phi, phi2 grid in fgt stop falling below Isotropic_part. Each pass measures
' the deficit below that level and projects it onto odd l coefficients from 7 up to lmaxi. It then
' rebuilds a correction field from those coefficients, picks a step size by a short line search,
' and adds the scaled correction both to fgt and to Coef_C/Coef_CI. Calcul_Qlmn runs once before
' the passes, and each grid point needs PreCalCos (or its split variants) followed by PLMN1 before
' PL, CS1 and CS2 are read.
Partial Class Texturex_Fortran

#Region "Constant"
#End Region

#Region "Variables"
#End Region

#Region "Arrays"

#End Region

#Region "Declare Public Variables"

#End Region

#Region "Declare Private Variables"

#End Region

    Private Sub FTEXHT()

        'C***********************FTEXHT ************************************
        '
        '        COMPLETE ODF CALCULATION
        '
        '*****************************************************************

        Dim CI, amf, Wk As Integer
        Wk = Lmaxm
        CI = Wk / 2.0R - 3.0R
        amf = Wk / 6.0R + 1.0R
        Dim l, l1, i, j, k, h, m, n, p, iout, niter, icount, l_start, ia, count_neg, count_pos As Integer
        Dim gg, val, qqq, Alpha, CL, CLQ, somaf, speak, summ, sump, Phi As Double
        Dim snorme, TEX_ODD, PhiB, Phiv, Phit, seuil, pct_neg As Double
        Dim SCHAT, SCHAT0, SGG, SG As Double
        Dim sfmax, sfmin, ssp, pro, wgt, dcos, ss_pr, pro_max, xaux, cosa, modifv, dfv As Double
        Dim xpl1, xpl2, xpl3, xpl4, xsum1, xsum2, xsum3, xsum4 As Double
        Dim xdata1, xdata2, xdata3, xdata4 As Double
        Dim PO As Integer
        Dim alpha_si(Lmaxm) As Object

        ' Advances the shared step counter so the progress bar shows this as the next stage of the
        ' overall run.
        ModulepublicDeclarations.I_Step_G = ModulepublicDeclarations.I_Step_G + 1
        Call Public_Functions.debut_PGB("Complete ODF calculation in progress", ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)

        ' The pass loop runs from 1 to niter, so at most Nb_Iter_Max - 1 passes are made.
        niter = Nb_Iter_Max - 1
        ss_pr = 78.95683520871486
        seuil = 1.0#
        ' Total node count, used as the denominator for the percentage of nodes below the
        ' isotropic level.
        somaf = nb_phi1 * nb_phi * nb_phi2

        ' Only odd orders from 7 upward are corrected; every harmonic loop below starts here and
        ' steps by 2.
        l_start = 7
        ' Allocated once before the pass loop and cleared at the start of each pass, so each pass
        ' sums only its own deficit.
        Dim Sum_coef_S(lmaxi, lmaxi, lmaxi + 1), Sum_coef_D(lmaxi, lmaxi, lmaxi + 1) As Double
        ' Scale applied to the weighted grid sums so they become integrals over orientation space;
        ' ss_pr and xKc enter only through this fixed ratio.
        pro = Angular_Step_rad * Angular_Step_rad * xKc / ss_pr
        ' ttcos holds the Phi weight of each row, the integral of sin Phi across the cell around
        ' that node. The first node covers only half a cell, so it gets 1 - cos(step/2). With a 5°
        ' step that is about 0.00095, while node 2 gets cos 2.5° - cos 7.5°, about 0.0076.
        ttcos(1) = 1.0R - Math.Cos(Angular_Step_rad / 2.0R)
        For i = 2 To nb_phi - 1
            sump = (i - 1) * Angular_Step_rad - Angular_Step_rad / 2.0R
            summ = sump + Angular_Step_rad
            ttcos(i) = Math.Cos(sump) - Math.Cos(summ)
        Next i
        ttcos(nb_phi) = Math.Sin(Angular_Step_rad / 2.0R)

        ' Prepares data the harmonic evaluation relies on; it has to run before PLMN1 is called
        ' inside the passes.
        Call Calcul_Qlmn()
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("")
            IMP.WriteLine("      Iterative procedure to calculate the ODF")
            IMP.WriteLine("      ****************************************")
            IMP.WriteLine("")
            IMP.WriteLine("     ODD LMAX= " & lmaxi.ToString & " Max NB. of iterations = " & niter.ToString & "  Isotropic part = " & Isotropic_part.ToString)
            IMP.WriteLine("")
        End If
        iout = 1
        PO = 10
        pro_max = 2.0R
        PhiB = 2.0R
        For icount = 1 To niter

            Call Public_Functions.active_PGB(icount, niter, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)

            SCHAT = 0.0R
            SGG = 0.0R
            snorme = 0.0R
            TIndex = 0.0R
            sfmax = 0.0R
            sfmin = 100.0R
            count_neg = 0
            count_pos = 0
            ' Trapezoidal sum over the grid: end nodes in phi1 and phi2 get half weight and each
            ' Phi row takes its ttcos weight, so snorme integrates f and TIndex integrates f
            ' squared.
            For k = 1 To nb_phi2
                cosa = 1.0R
                If k = 1 Or k = nb_phi2 Then cosa = 0.5R
                For j = 1 To nb_phi
                    ssp = ttcos(j)
                    For i = 1 To nb_phi1
                        gg = 1.0R
                        If i = 1 Or i = nb_phi1 Then gg = 0.5R
                        val = fgt(i, j, k)
                        snorme = snorme + gg * ssp * cosa * val
                        TIndex = TIndex + gg * ssp * cosa * val * val

                        If val > sfmax Then sfmax = val
                        If val < sfmin Then sfmin = val

                        ' Nodes below Isotropic_part store their deficit in fgt_Chapo, which is
                        ' the field projected below; all other nodes get zero so they add nothing
                        ' to the projection.
                        If val < Isotropic_part Then
                            fgt_Chapo(i, j, k) = Isotropic_part - val
                            ' SCHAT sums the deficits without weights and drives the stop tests;
                            ' SGG is the weighted version and is only logged.
                            SCHAT = SCHAT + (Isotropic_part - val)
                            SGG = SGG + gg * ssp * cosa * (Isotropic_part - val)
                            count_neg = count_neg + 1
                        Else
                            fgt_Chapo(i, j, k) = 0.0R
                            count_pos = count_pos + 1
                        End If
                    Next i
                Next j
            Next k
            SGG = SGG * pro
            snorme = snorme * pro
            TIndex = TIndex * pro
            pct_neg = 100.0R * count_neg / somaf
            If Ecriture_Log >= 1 Then
                IMP.WriteLine("   ** I = " & icount.ToString & "  sum of negative values = " & SGG.ToString & "  AMPLI=" & PhiB.ToString)
                IMP.WriteLine("             fmax = " & sfmax.ToString & "  fmin = " & sfmin.ToString)
                IMP.WriteLine("             texture index = " & TIndex.ToString & "  snorme = " & snorme.ToString)
                IMP.WriteLine("             % neg. val. = " & pct_neg.ToString)
            End If

            ' Two stop tests: the raw deficit sum is below seuil, or it changed by less than 0.5%
            ' since the previous pass. For example SCHAT0 = 200 and SCHAT = 199.5 give SG = 0.5,
            ' below 0.005 × 199.5 ≈ 1.0, so the loop ends before fgt is changed again.
            If Math.Abs(SCHAT) < seuil Then Exit For
            If icount > 1 Then
                SG = Math.Abs(SCHAT0 - SCHAT)
                If 0.005 * SCHAT > SG Then
                    If Ecriture_Log < 1 Then Exit For
                    IMP.WriteLine(" ")
                    IMP.WriteLine(" ")
                    IMP.WriteLine("           STOP AFTER " & icount.ToString("#00") & " steps : convergence has been reached")
                    IMP.WriteLine(" ")
                    IMP.WriteLine(" ")
                    Exit For
                End If
            End If
            SCHAT0 = SCHAT

            ' fgt_Sortie is recreated on every pass.
            ReDim fgt_Sortie(nb_phi1, nb_phi, nb_phi2)
            ReDim Sum_coef_S(lmaxi, lmaxi, lmaxi + 1), Sum_coef_D(lmaxi, lmaxi, lmaxi + 1)

            ' With Alpha at zero, CL is zero and Alpha < CLQ holds, so the weight qqq is always
            ' 2·l1 + 1, for example 15 for l1 = 7.
            Alpha = 0.0R
            CL = -Alpha * Alpha / 4.0R
            CLQ = 0.0001R
            For i = 1 To nb_phi1
                Phiv = (i - 1) * Angular_Step_rad
                For j = 1 To nb_phi
                    Phit = (j - 1) * Angular_Step_rad
                    For k = 1 To nb_phi2
                        Phi = (k - 1) * Angular_Step_rad
                        ' Only deficit nodes contribute, so grid points at or above the isotropic
                        ' level skip the Legendre evaluation entirely.
                        If fgt_Chapo(i, j, k) > 0.0R Then
                            ' PreCalCos fills the angle tables read as CS1 and CS2 and PLMN1 fills
                            ' PL for this orientation; both must be current for the node before
                            ' the sums use them.
                            Call PreCalCos(Phiv, Phit, Phi)
                            Call PLMN1()

                            For l1 = l_start To lmaxi Step 2

                                l = Int(l1 / MulZ) + 1
                                qqq = 2 * l1 + 1

                                If Alpha < CLQ Then
                                    qqq = 2 * l1 + 1
                                Else
                                    qqq = (Math.Exp(l1 * l1 * CL) - Math.Exp((l1 + 1) ^ 2 * CL)) / (1.0R - Math.Exp(CL))
                                End If
                                For m = 2 To l

                                    Dim fi As Integer = MulZ
                                    gg = -1.0R
                                    If m = 1 Then
                                        xaux = un_sur_deux
                                    Else
                                        xaux = un_sur_RAC2
                                    End If
                                    ' gg alternates +1, -1, ... starting at n = 0, and the parity
                                    ' of n decides whether the PL pair goes into the even slots
                                    ' (xpl1, xpl3) or the odd slots (xpl2, xpl4). For even n this
                                    ' gives xsum1 = PL1 + PL2 and xsum4 = PL1 - PL2; for odd n,
                                    ' xsum2 = PL1 + PL2 and xsum3 = PL1 - PL2.
                                    For n = 0 To l1
                                        gg = -gg
                                        p = n + 1
                                        If (n \ 2) * 2 = n Then
                                            xpl1 = PL(l1, m, p, 1)
                                            xpl2 = zero_d
                                            xpl3 = PL(l1, m, p, 2)
                                            xpl4 = zero_d
                                        Else
                                            xpl1 = zero_d
                                            xpl2 = PL(l1, m, p, 1)
                                            xpl3 = zero_d
                                            xpl4 = PL(l1, m, p, 2)
                                        End If
                                        xsum1 = xpl1 + gg * xpl3
                                        xsum2 = xpl2 - gg * xpl4
                                        xsum3 = xpl2 + gg * xpl4
                                        xsum4 = xpl1 - gg * xpl3
                                        xdata1 = CS2(m, 1) * xsum1 - CS2(m, 2) * xsum2
                                        xdata2 = CS2(m, 1) * xsum3 + CS2(m, 2) * xsum4
                                        ' xdata3 and xdata4 are the real and imaginary parts of
                                        ' the CS1(p) pair multiplied as a complex number by
                                        ' (xdata1, xdata2), scaled by xaux.
                                        xdata3 = xaux * (CS1(p, 1) * xdata1 - CS1(p, 2) * xdata2)
                                        xdata4 = xaux * (CS1(p, 2) * xdata1 + CS1(p, 1) * xdata2)
                                        ' Each deficit is added into the real and imaginary sums
                                        ' weighted by qqq; the imaginary sum is built with a minus
                                        ' sign, and the synthesis subtracts xdata4 times it, so
                                        ' that product enters TEX_ODD with a positive sign.
                                        Sum_coef_S(l1, m, p) = Sum_coef_S(l1, m, p) + qqq * xdata3 * fgt_Chapo(i, j, k)
                                        Sum_coef_D(l1, m, p) = Sum_coef_D(l1, m, p) - qqq * xdata4 * fgt_Chapo(i, j, k)
                                    Next n
                                Next m
                            Next l1
                        End If
                    Next k
                Next j
            Next i

            ' alpha_si weights each nu index: p = 1 (n = 0) counts once and every other p twice.
            For ia = 0 To alpha_si.GetLength(0) - 1
                alpha_si(ia) = two_d
            Next ia
            alpha_si(1) = one_d
            ' The synthesis loop is ordered Phi, phi1, phi2 so PLMN1 runs once per Phi row and
            ' only the phi1 and phi2 angle tables are refreshed in the inner loops.
            For j = 1 To nb_phi
                Phit = (j - 1) * Angular_Step_rad
                Call PreCalCos_Phi(Phit)
                Call PLMN1()
                For i = 1 To nb_phi1
                    Phiv = (i - 1) * Angular_Step_rad
                    Call PreCalCos_Phi1(Phiv)
                    For k = 1 To nb_phi2
                        Phi = (k - 1) * Angular_Step_rad
                        Call PreCalCos_Phi2(Phi)
                        TEX_ODD = 0.0R
                        For l1 = l_start To lmaxi Step 2
                            l = Int(l1 / MulZ) + 1
                            For m = 1 To l
                                Dim fi As Integer = MulZ
                                gg = -1.0R
                                If m = 1 Then
                                    Alpha = un_sur_deux
                                Else
                                    Alpha = un_sur_RAC2
                                End If
                                For n = 0 To l1
                                    gg = -gg
                                    p = n + 1
                                    If (n \ 2) * 2 = n Then
                                        xpl1 = PL(l1, m, p, 1)
                                        xpl2 = zero_d
                                        xpl3 = PL(l1, m, p, 2)
                                        xpl4 = zero_d
                                    Else
                                        xpl1 = zero_d
                                        xpl2 = PL(l1, m, p, 1)
                                        xpl3 = zero_d
                                        xpl4 = PL(l1, m, p, 2)
                                    End If

                                    xsum1 = xpl1 + gg * xpl3
                                    xsum2 = xpl2 - gg * xpl4
                                    xsum3 = xpl2 + gg * xpl4
                                    xsum4 = xpl1 - gg * xpl3
                                    xdata1 = CS2(m, 1) * xsum1 - CS2(m, 2) * xsum2
                                    xdata2 = CS2(m, 1) * xsum3 + CS2(m, 2) * xsum4
                                    xdata3 = Alpha * alpha_si(p) * (CS1(p, 1) * xdata1 - CS1(p, 2) * xdata2)
                                    xdata4 = Alpha * alpha_si(p) * (CS1(p, 2) * xdata1 + CS1(p, 1) * xdata2)
                                    TEX_ODD = TEX_ODD + xdata3 * Sum_coef_S(l1, m, p) - xdata4 * Sum_coef_D(l1, m, p)


                                Next n
                            Next m
                        Next l1
                        ' The correction field is one_d plus the odd sum, evaluated at every node,
                        ' including those with no deficit.
                        fgt_Sortie(i, j, k) = one_d + TEX_ODD
                    Next k
                Next i
            Next j


            ' Line search for the step PhiB. Minimizing the weighted sum of (fgt - Isotropic_part
            ' + a·fgt_Sortie)² over nodes still below the level gives a = -speak/sump; the domain
            ' is re-marked with the new a and the step repeated up to PO times.
            If iout = 1 Then
                For h = 1 To PO

                    ' The search starts from the step found in the previous pass (2.0 on the
                    ' first) and stops once the new value moves by less than 1% of the old one:
                    ' from 2.0, a result of 1.99 differs by 0.01 < 0.02 and ends it.
                    modifv = pro_max
                    dfv = modifv / 100.0R
                    For i = 1 To nb_phi1
                        For j = 1 To nb_phi
                            For k = 1 To nb_phi2
                                If fgt(i, j, k) + modifv * fgt_Sortie(i, j, k) < Isotropic_part Then
                                    fgt_Domen(i, j, k) = 1.0R
                                Else
                                    fgt_Domen(i, j, k) = 0.0R
                                End If
                            Next k
                        Next j
                    Next i
                    speak = 0.0R
                    sump = 0.0R
                    For k = 1 To nb_phi2
                        cosa = 1.0R
                        If k = 1 Or k = nb_phi2 Then cosa = 0.5R
                        For j = 1 To nb_phi
                            ssp = ttcos(j)
                            For i = 1 To nb_phi1
                                gg = 1.0R
                                If i = 1 Or i = nb_phi1 Then gg = 0.5R
                                wgt = gg * ssp * cosa
                                val = fgt_Sortie(i, j, k)
                                speak = speak + fgt_Domen(i, j, k) * wgt * (fgt(i, j, k) - Isotropic_part) * val
                                sump = sump + fgt_Domen(i, j, k) * wgt * val * val
                            Next i
                        Next j
                    Next k
                    ' An empty domain gives sump = 0, and the current step is kept.
                    If sump <= 0.0R Then
                        pro_max = modifv
                    Else
                        pro_max = -speak / sump
                    End If
                    SGG = Math.Abs(pro_max - modifv)
                    If SGG < dfv Then Exit For
                Next h
                PhiB = pro_max
            Else
                PhiB = 1.0R
            End If

            ' The scaled correction is added to every node, not only the deficit nodes.
            For i = 1 To nb_phi1
                For j = 1 To nb_phi
                    For k = 1 To nb_phi2
                        fgt(i, j, k) = fgt(i, j, k) + PhiB * fgt_Sortie(i, j, k)
                    Next k
                Next j
            Next i


            ' The same step scales the summed coefficients, so Coef_C and Coef_CI accumulate the
            ' corrections made over all passes.
            For l1 = l_start To lmaxi Step 2
                k = l1 + 1
                l = Int(l1 / MulZ) + 1
                For m = 2 To l
                    For n = 1 To k
                        Coef_C(l1, m, n) = Coef_C(l1, m, n) + PhiB * Sum_coef_S(l1, m, n)
                        Coef_CI(l1, m, n) = Coef_CI(l1, m, n) + PhiB * Sum_coef_D(l1, m, n)
                    Next n
                Next m
            Next l1

        Next icount

        ' Final integrals and extremes of the completed grid, using the same weights as inside the
        ' passes; TIndex is left holding the final texture index.
        sfmax = -100.0R
        sfmin = 100.0R
        TIndex = 0.0R
        snorme = 0.0R
        For k = 1 To nb_phi2
            cosa = 1.0R
            If k = 1 Or k = nb_phi2 Then cosa = 0.5R
            For j = 1 To nb_phi
                ssp = 1.0R
                dcos = ttcos(j)
                For i = 1 To nb_phi1
                    gg = 1.0R
                    If i = 1 Or i = nb_phi1 Then gg = 0.5R
                    val = fgt(i, j, k)
                    snorme = snorme + gg * ssp * cosa * dcos * val
                    TIndex = TIndex + gg * ssp * cosa * dcos * val * val
                    If val > sfmax Then sfmax = val
                    If val < sfmin Then sfmin = val
                Next i
            Next j
        Next k
        snorme = snorme * pro
        TIndex = TIndex * pro
        ' At log level 4 or above, each odd L is printed with one real and one imaginary row per
        ' mu = m - 1, each row holding L + 1 values.
        If Ecriture_Log >= 4 Then
            l_start = 7
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("            Calculated Odd C(l,mu,nu) Coefficients")
            IMP.WriteLine("            ======================================")
            IMP.WriteLine(" ")
            For i = l_start To lmaxi Step 2
                CI = i / 2.0R - 2.0R
                k = i + 1
                l = Int(i / MulZ) + 1
                IMP.WriteLine(" ")
                IMP.WriteLine("          L = " & i.ToString())
                IMP.WriteLine("          =========")
                For m = 2 To l
                    p = m - 1
                    IMP.WriteLine(" ")
                    Dummy_txt = " mu = " & p.ToString("#0") & " real: "
                    For n = 1 To k
                        ' A leading space pads non-negative values so they line up with negative
                        ' ones.
                        If Coef_C(i, m, n) >= 0.0 Then Dummy_txt += " "
                        Dummy_txt += " " & Coef_C(i, m, n).ToString("#0000.00000")
                    Next n
                    IMP.WriteLine(Dummy_txt)
                    Dummy_txt = "        imag: "
                    For n = 1 To k
                        If Coef_CI(i, m, n) >= 0.0 Then Dummy_txt += " "
                        Dummy_txt += " " & Coef_CI(i, m, n).ToString("#0000.00000")
                    Next n
                    IMP.WriteLine(Dummy_txt)
                Next m
            Next i
        End If
        ' The progress bar is closed only when this is the last step or no step count was set.
        If ModulepublicDeclarations.N_Step_G = ModulepublicDeclarations.I_Step_G Or ModulepublicDeclarations.N_Step_G = 0 Then
            Public_Functions.fin_PGB()
        End If

    End Sub


End Class

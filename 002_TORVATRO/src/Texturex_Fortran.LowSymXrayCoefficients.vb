' Fits and evaluates the even-degree harmonic coefficients of a texture from X-ray pole figures,
' using arrays shared across the class. The COEFIC variants and CLMUNC solve linear systems whose
' right-hand sides are sums over figures of RFLNHI and XFLNHI weighted by XK, and they store the
' solutions in Coef_C and Coef_CI. The two CALFPW routines work in the other direction. They
' project Coef_C and Coef_CI through XK back into RFLNHI and XFLNHI for one figure, then rebuild
' that figure on the ring-and-cell grid vfpp or on the point list Fdp_Rec. When JPARE is 1,
' rebuilt values are clipped at zero, raised to a power slightly above one and handed to NORFPC,
' which rescales the unmeasured rings of vfpp. NECRICT condenses Coef_C and Coef_CI into
' per-degree figures in C_bar_reel and TIndex.
Option Strict Off
Option Explicit On

Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' For each order index L from 1 to Lmaxp+1, builds one square system that couples every even
    ''' degree from JPP upward. It has one row per (degree, XK index) pair. The system is solved
    ''' through WMINV and PROMA2, and the solution is written back in the same row order to Coef_C
    ''' and, for L above 1, to Coef_CI.
    ''' </summary>
    Private Sub COEFIC()
        Dim ng As Integer
        Dim jmm1, jmm2, jmm4 As Integer

        ng = (Lmaxm / 6) + 1
        jmm1 = Lmaxm + 1
        jmm2 = Lmaxm / 2
        jmm4 = Lmaxm * (Lmaxm + 4) / 4

        ' All work arrays are sized by jdimix and rows start at 1, so the row count (the sum of ml
        ' over the degrees used) must not exceed jdimix.
        Dim AMAT(jdimix, jdimix), CB(jdimix), CBI(jdimix), BB(jdimix * jdimix) As Double
        Dim INDEX1(jdimix), INDEX2(jdimix), indic As Integer
        Dim PETIT, DETER As Double

        Dim AARG, AA, ABL, C, CI As Double
        Dim L, N, JM, JN, JP, JT, JUP, JUT, IP, IT, ML3, JMAX, JMAX1 As Integer
        Dim JPP, JTT, ML1, JMM, ML2, IM, KFR As Integer
        Dim srdpi, HUITPI, VASO, VAFPP, dnorm, VASOI, VAFPPI, cp, SP As Double
        Dim IPASSE As Integer
        ' PETIT is the magnitude below which matrix entries are forced to zero; at 0.0 no entry is
        ' ever cleared.
        PETIT = 0.0

        '   Coef_CI et Coef_C
        Dim Coef_ATTEN() As Double
        ' HUITPI scales every matrix entry, while srdpi only scales the order-0 correction
        ' subtracted from RFLNHI.
        HUITPI = 8.0 * System.Math.PI
        srdpi = System.Math.Sqrt(8.0 * System.Math.PI)
        '.............COEFIC.............................COEFIC.........................COEFIC................
        For JP = 0 To Lmaxp
            ' Sign of the whole matrix for this order; for example, JP = 3 gives -1 and JP = 4
            ' gives +1.
            AARG = (-1.0) ^ JP

            '  Debut colonne A modifier lors de Iw=2
            L = JP + 1

            ' The lowest degree in the system is (JP+1)\4 raised to an even value, but never below 2.
            ' JP=7 gives 8\4 = 2, and JP=12 gives 13\4 = 3, raised to 4.
            JPP = 2 * ((L \ 4 + 1) \ 2)
            If JPP <= 2 Then JPP = 2
            ' Row numbering restarts for each order, so each L gets an independent system in the
            ' low rows of AMAT, CB and CBI.
            ML3 = 0
            For JT = JPP To Lmaxp Step 2
                ' JT is always even here, so JT / 2 is exact and the Integer conversion does no
                ' rounding.
                JTT = JT / 2
                ML1 = ml(JTT)
                ' Only order 0 subtracts srdpi * PINT2(JTT) from every RFLNHI value before
                ' weighting; all other orders use RFLNHI unchanged.
                If JP = 0 Then
                    SP = srdpi * PINT2(JTT)
                Else
                    SP = 0.0
                End If

                For IT = 1 To ML1
                    ML3 = ML3 + 1
                    N = 0
                    VASO = 0.0
                    VAFPP = 0.0
                    ' The right-hand sides sum over the measured figures only (1 to
                    ' Nb_Figure_Exp), whereas CLMUNC also includes supplementary figures.
                    For KFR = 1 To Nb_Figure_Exp
                        VASO = VASO + XK(JTT, IT, KFR) * (RFLNHI(JTT, L, KFR) - SP)
                        VAFPP = VAFPP + XK(JTT, IT, KFR) * XFLNHI(JTT, L, KFR)
                    Next
                    CBI(ML3) = VAFPP
                    CB(ML3) = VASO
                    ' The column loop runs over the same degrees and ml counts as the row loop, so
                    ' after the last row N equals ML3 and the matrix is square.
                    For JM = JPP To Lmaxp Step 2
                        JMM = JM / 2
                        ML2 = ml(JMM)
                        dnorm = 1.0 / (2 * JM + 1)
                        ABL = TIPPLN(JMM, JTT, L)
                        For IM = 1 To ML2
                            N = N + 1
                            VASO = 0.0
                            For KFR = 1 To Nb_Figure_Exp
                                VASO = VASO + XK(JTT, IT, KFR) * XK(JMM, IM, KFR)
                            Next
                            ' Entry = 8π·(-1)^JP/(2JM+1)·TIPPLN(JMM,JTT,L)·Σ
                            ' XK(JTT,IT,k)·XK(JMM,IM,k); for example, JM = 4 gives dnorm = 1/9.
                            AMAT(ML3, N) = HUITPI * AARG * dnorm * ABL * VASO
                            If Math.Abs(AMAT(ML3, N)) < PETIT Then AMAT(ML3, N) = 0.0
                        Next
                    Next
                Next
            Next
            ' N holds the column count of the last row built, so this halts only if the row and
            ' column degree ranges ever disagree.
            If N <> ML3 Then
                MsgBox("PB. RANG MAT. DE COEFIC") : Stop
            End If
            indic = ML3
            ' The log line reports indic as the rank and DETER as the determinant returned by
            ' WMINV.
            WMINV(AMAT, indic, DETER, INDEX1, INDEX2, BB)
            If Ecriture_Log >= 4 Then IMP.WriteLine("  Coefic : N =" + JP.ToString + " Rang =" + indic.ToString + "  Deter. = " & DETER)

            ' PROMA2 is applied to CB for every order but to CBI only when JP is not 0, so for
            ' order 0 CBI keeps its raw sums and is never copied out.
            Call PROMA2(AMAT, CB, indic)
            If JP <> 0 Then Call PROMA2(AMAT, CBI, indic)

            '  Fin colonne A modifier lors de Iw=2
            ML3 = 0
            For JT = JPP To Lmaxp Step 2
                JTT = JT / 2
                ML1 = ml(JTT)
                For IT = 1 To ML1
                    ML3 = ML3 + 1
                    ' The copy walks degrees and XK indices in the same order used to number rows;
                    ' for example, if ml is 1 for degrees 2 and 4 and JPP is 2, row 1 goes to
                    ' Coef_C(2,1,L) and row 2 to Coef_C(4,1,L).
                    Coef_C(JT, IT, L) = CB(ML3)
                    If JP <> 0 Then
                        Coef_CI(JT, IT, L) = CBI(ML3)
                    End If
                Next
            Next

        Next

    End Sub

    ''' <summary>
    ''' Builds the same system as COEFIC with three differences: the order-0 correction is taken per
    ''' figure from PINT2_irreg, the lowest degree is L \ 4 with no rounding to even, and results
    ''' are copied back starting from lmin rather than JPP.
    ''' </summary>
    Private Sub COEFIC_Norme()
        Dim ng As Integer
        Dim jmm1, jmm2, jmm4 As Integer

        ng = (Lmaxm / 6) + 1
        jmm1 = Lmaxm + 1
        jmm2 = Lmaxm / 2
        jmm4 = Lmaxm * (Lmaxm + 4) / 4

        Dim AMAT(jdimix, jdimix), CB(jdimix), CBI(jdimix), BB(jdimix * jdimix) As Double
        Dim INDEX1(jdimix), INDEX2(jdimix), indic As Integer
        Dim PETIT, DETER As Double

        Dim AARG, AA, ABL, C, CI As Double
        Dim L, N, JM, JN, JP, JT, JUP, JUT, IP, IT, ML3, JMAX, JMAX1 As Integer
        Dim JPP, JTT, ML1, JMM, ML2, IM, KFR As Integer
        Dim srdpi, HUITPI, VASO, VAFPP, dnorm, VASOI, VAFPPI, cp, SP As Double
        Dim IPASSE As Integer
        PETIT = 0.0

        '   Coef_CI et Coef_C
        Dim Coef_ATTEN() As Double
        HUITPI = 8.0 * System.Math.PI
        srdpi = System.Math.Sqrt(8.0 * System.Math.PI)
        '.............COEFIC.............................COEFIC.........................COEFIC................
        For JP = 0 To Lmaxp
            AARG = (-1.0) ^ JP

            '  Debut colonne A modifier lors de Iw=2
            L = JP + 1

            ' JP from 0 to 10 gives at most 2 and is raised to 2; JP = 11 gives 12 \ 4 = 3, so the
            ' degrees then stepped by 2 are 3, 5 and so on.
            JPP = L \ 4
            If JPP <= 2 Then JPP = 2
            ML3 = 0
            For JT = JPP To Lmaxp Step 2
                JTT = JT / 2
                ML1 = ml(JTT)
                ' Reset for every degree and set only when JP is 0, so other orders subtract
                ' nothing.
                SP = 0.0

                For IT = 1 To ML1
                    ML3 = ML3 + 1
                    N = 0
                    VASO = 0.0
                    VAFPP = 0.0
                    For KFR = 1 To Nb_Figure_Exp
                        ' For order 0 the subtracted term differs per figure, because PINT2_irreg
                        ' is indexed by KFR.
                        If JP = 0 Then SP = srdpi * PINT2_irreg(JTT, KFR)
                        VASO = VASO + XK(JTT, IT, KFR) * (RFLNHI(JTT, L, KFR) - SP)
                        VAFPP = VAFPP + XK(JTT, IT, KFR) * XFLNHI(JTT, L, KFR)
                    Next
                    CBI(ML3) = VAFPP
                    CB(ML3) = VASO
                    For JM = JPP To Lmaxp Step 2
                        JMM = JM / 2
                        ML2 = ml(JMM)
                        dnorm = 1.0 / (2 * JM + 1)
                        ABL = TIPPLN(JMM, JTT, L)
                        For IM = 1 To ML2
                            N = N + 1
                            VASO = 0.0
                            For KFR = 1 To Nb_Figure_Exp
                                VASO = VASO + XK(JTT, IT, KFR) * XK(JMM, IM, KFR)
                            Next
                            AMAT(ML3, N) = HUITPI * AARG * dnorm * ABL * VASO
                            If Math.Abs(AMAT(ML3, N)) < PETIT Then AMAT(ML3, N) = 0.0
                        Next
                    Next
                Next
            Next
            If N <> ML3 Then
                MsgBox("PB. RANG MAT. DE COEFIC") : Stop
            End If
            indic = ML3
            WMINV(AMAT, indic, DETER, INDEX1, INDEX2, BB)
            If Ecriture_Log >= 4 Then IMP.WriteLine("  Coefic : N =" + JP.ToString + " Rang =" + indic.ToString + "  Deter. = " & DETER)

            Call PROMA2(AMAT, CB, indic)
            If JP <> 0 Then Call PROMA2(AMAT, CBI, indic)

            '  Fin colonne A modifier lors de Iw=2
            ML3 = 0
            ' CB was filled in row order starting at JPP, so each value lands on its own degree
            ' only when lmin equals JPP; CLMUNC sets lmin to 2.
            For JT = lmin To Lmaxp Step 2
                JTT = JT / 2
                ML1 = ml(JTT)
                For IT = 1 To ML1
                    ML3 = ML3 + 1
                    Coef_C(JT, IT, L) = CB(ML3)
                    If JP <> 0 Then
                        Coef_CI(JT, IT, L) = CBI(ML3)
                    End If
                Next
            Next

        Next

    End Sub

    ''' <summary>
    ''' Same as COEFIC, except that the order-0 correction comes from PINT2_irreg per figure and the
    ''' coupling factor comes from TIPPLN_irreg per figure inside the sum over figures.
    ''' </summary>
    Private Sub COEFIC_Norme_qui_marche_presque()
        Dim ng As Integer
        Dim jmm1, jmm2, jmm4 As Integer

        ng = (Lmaxm / 6) + 1
        jmm1 = Lmaxm + 1
        jmm2 = Lmaxm / 2
        jmm4 = Lmaxm * (Lmaxm + 4) / 4

        Dim AMAT(jdimix, jdimix), CB(jdimix), CBI(jdimix), BB(jdimix * jdimix) As Double
        Dim INDEX1(jdimix), INDEX2(jdimix), indic As Integer
        Dim PETIT, DETER As Double

        Dim AARG, AA, ABL, C, CI As Double
        Dim L, N, JM, JN, JP, JT, JUP, JUT, IP, IT, ML3, JMAX, JMAX1 As Integer
        Dim JPP, JTT, ML1, JMM, ML2, IM, KFR As Integer
        Dim srdpi, HUITPI, VASO, VAFPP, dnorm, VASOI, VAFPPI, cp, SP As Double
        Dim IPASSE As Integer
        PETIT = 0.0

        '   Coef_CI et Coef_C
        Dim Coef_ATTEN() As Double
        HUITPI = 8.0 * System.Math.PI
        srdpi = System.Math.Sqrt(8.0 * System.Math.PI)
        '.............COEFIC.............................COEFIC.........................COEFIC................
        For JP = 0 To Lmaxp
            AARG = (-1.0) ^ JP

            '  Debut colonne A modifier lors de Iw=2
            L = JP + 1

            JPP = 2 * ((L \ 4 + 1) \ 2)
            If JPP <= 2 Then JPP = 2
            ML3 = 0
            For JT = JPP To Lmaxp Step 2
                JTT = JT / 2
                ML1 = ml(JTT)
                SP = 0.0

                For IT = 1 To ML1
                    ML3 = ML3 + 1
                    N = 0
                    VASO = 0.0
                    VAFPP = 0.0
                    For KFR = 1 To Nb_Figure_Exp
                        ' SP is taken per figure here as well, and it stays 0.0 for every order
                        ' other than 0.
                        If JP = 0 Then SP = srdpi * PINT2_irreg(JTT, KFR)
                        VASO = VASO + XK(JTT, IT, KFR) * (RFLNHI(JTT, L, KFR) - SP)
                        VAFPP = VAFPP + XK(JTT, IT, KFR) * XFLNHI(JTT, L, KFR)
                    Next
                    CBI(ML3) = VAFPP
                    CB(ML3) = VASO
                    For JM = JPP To Lmaxp Step 2
                        JMM = JM / 2
                        ML2 = ml(JMM)
                        dnorm = 1.0 / (2 * JM + 1)
                        For IM = 1 To ML2
                            N = N + 1
                            VASO = 0.0
                            For KFR = 1 To Nb_Figure_Exp
                                ' ABL varies with KFR, so each matrix entry becomes Σ XK·XK·ABL_k
                                ' instead of one common ABL multiplying the whole sum.
                                ABL = TIPPLN_irreg(JMM, JTT, L, KFR)
                                VASO = VASO + XK(JTT, IT, KFR) * XK(JMM, IM, KFR) * ABL
                            Next
                            AMAT(ML3, N) = HUITPI * AARG * dnorm * VASO
                            If Math.Abs(AMAT(ML3, N)) < PETIT Then AMAT(ML3, N) = 0.0
                        Next
                    Next
                Next
            Next
            If N <> ML3 Then
                MsgBox("PB. RANG MAT. DE COEFIC") : Stop
            End If
            indic = ML3
            WMINV(AMAT, indic, DETER, INDEX1, INDEX2, BB)
            If Ecriture_Log >= 4 Then IMP.WriteLine("  Coefic : N =" + JP.ToString + " Rang =" + indic.ToString + "  Deter. = " & DETER)

            Call PROMA2(AMAT, CB, indic)
            If JP <> 0 Then Call PROMA2(AMAT, CBI, indic)

            '  Fin colonne A modifier lors de Iw=2
            ML3 = 0
            For JT = JPP To Lmaxp Step 2
                JTT = JT / 2
                ML1 = ml(JTT)
                For IT = 1 To ML1
                    ML3 = ML3 + 1
                    Coef_C(JT, IT, L) = CB(ML3)
                    If JP <> 0 Then
                        Coef_CI(JT, IT, L) = CBI(ML3)
                    End If
                Next
            Next

        Next

    End Sub

    Private Sub NECRICO(ByRef JPARE As Integer)
    End Sub


    ''' <summary>
    ''' When JPARE is 0, recomputes C_bar_reel and TIndex from Coef_C and Coef_CI for every even
    ''' degree; for any other JPARE value both keep their earlier contents.
    ''' </summary>
    Private Sub NECRICT(ByRef JPARE As Integer)
        Dim LN, LM, JM, IM, JN, IN_Renamed, JT, IT As Integer
        Dim ML4, MLN, JTT, MLM, MLT, LT, I As Integer
        Dim VASO, VASOI, VAPOI, VAPO As Double
        Dim SOMME1, SOMME2, SIGPAR, FACTN As Double


        If JPARE = 0 Then
            ' The whole array is cleared so that entries for degrees never visited, such as 0 and
            ' odd degrees, read 0.
            For I = 0 To C_bar_reel.GetLength(0) - 1
                C_bar_reel(I) = 0.0
            Next
            TIndex = 1.0
            For LN = 2 To Lmaxp Step 2
                LT = LN
                '  masses des 4 mailles
                JTT = LT / 2
                MLN = 2 * LN + 1
                MLT = ml(JTT)
                ML4 = MLN * MLT
                SOMME1 = 0.0
                SOMME2 = 0.0
                For JM = 0 To LT
                    LM = JM + 1
                    SIGPAR = (-1.0) ^ JM
                    ' Orders above 0 are counted twice, so orders 0 to LT stand for the 2·LT+1
                    ' signed orders of the degree.
                    FACTN = 2.0
                    If JM = 0 Then FACTN = 1.0
                    For IM = 1 To MLT
                        VASO = Coef_C(LT, IM, LM)
                        VASOI = Coef_CI(LT, IM, LM)
                        ' Example: C = 1 and CI = 0 give VAPO = 1 for order 0 and √2 for each
                        ' higher order, so degree 2 with ml = 1 sums to 1 + 2√2 ≈ 3.83.
                        VAPO = System.Math.Sqrt(FACTN * (VASO * VASO + VASOI * VASOI))
                        SOMME1 = SOMME1 + VAPO
                        SOMME2 = SOMME2 + VAPO * VAPO
                    Next
                Next
                ' Continuing that example, SOMME2 = 1 + 2 + 2 = 5 and MLN = 5, so TIndex grows by
                ' 1.
                TIndex = TIndex + SOMME2 / MLN

                ' Averages over (2·LT+1)·ml entries; in the same example, 3.83 / 5 ≈ 0.766.
                C_bar_reel(LT) = SOMME1 / ML4
            Next
        End If


        If Ecriture_Log >= 1 Then
            For JN = 2 To Lmaxp Step 2
                JTT = JN / 2
                MLT = ml(JTT)
                For IM = 1 To MLT
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Projects Coef_C and Coef_CI onto figure JFP to obtain RFLNHI and XFLNHI, then rebuilds vfpp
    ''' on the ring-and-cell grid. With JPARE = 1 it keeps measured rings, clips and sharpens the
    ''' other rings and renormalizes through NORFPC. Otherwise it records and logs the maximum and
    ''' minimum.
    ''' </summary>
    Private Sub CALFPW_XRAY_GR(ByRef JFP As Integer, ByRef JPARE As Integer)
        Dim JMM, JM, LM, JT, JTT, IT, MLJ, ML1, ML2, ML3 As Integer
        Dim I, J, K, II As Integer
        Dim SIGPAR, FACT1, FACT2, CTET, ATTE, VASO As Double
        Dim UN, VN, WN, XN, VASOI, VAFPPI, VAFPWI, VAPLNI As Double
        Dim JUT, JUP As Integer
        Dim VDFPLO, VDFPLI, VDFPLRI As Double
        Dim CP, vaplla, vaplla2, VAPLN, VAPLRI As Double
        Dim VASTIN, VASTIN2 As Double
        Dim cpa, cpc, FDPI, FDPI2 As Double
        Dim VAPFR, VAPFI, VAPFRI, VAPFRI2 As Double
        Dim KMAX, KMIN, IMAX, IMIN As Integer
        Dim JMAX, JMIN As Integer
        Dim ALPPN, VAMAX, VAMIN, VAMAX1, VAMAX2, VAMI1, VAMI2 As Double
        Dim piI180 As Double
        Dim cspj, CSPJC, spj, spjc As Double
        For JT = 2 To Lmaxp Step 2
            JTT = JT / 2
            MLJ = ml(JTT)
            ' For degree 2, FACT1 = 4π/5 ≈ 2.513.
            FACT1 = 4 * System.Math.PI / (2 * JT + 1)

            For JM = 0 To JT
                JUP = JM + 1
                SIGPAR = (-1.0) ^ JM

                UN = 0.0 : VN = 0.0
                WN = 0.0 : XN = 0.0
                For IT = 1 To MLJ
                    VASO = Coef_C(JT, IT, JUP) * XK(JTT, IT, JFP)
                    ' Positive and negative products are summed separately and added at the end,
                    ' which gives the same total as a direct sum with a different rounding order.
                    If VASO >= 0.0 Then
                        UN = UN + VASO
                    Else
                        VN = VN + VASO
                    End If

                    VASOI = Coef_CI(JT, IT, JUP) * XK(JTT, IT, JFP)
                    If VASOI >= 0.0 Then
                        WN = WN + VASOI
                    Else
                        XN = XN + VASOI
                    End If
                Next

                ' These overwrite the figure's RFLNHI and XFLNHI, which the COEFIC variants and
                ' CLMUNC later read as right-hand sides.
                RFLNHI(JTT, JUP, JFP) = SIGPAR * FACT1 * (UN + VN)
                XFLNHI(JTT, JUP, JFP) = SIGPAR * FACT1 * (WN + XN)
            Next
        Next
        ML1 = Nb_Couronne

        ML1 = Nb_Couronne
        ML3 = Nb_Case
        ' For a measured figure in the correction pass, only rings from Num_Prem_Cour_Non_Mes
        ' upward are recomputed; otherwise every ring is.
        If JPARE = 1 And JFP <= Nb_Figure_Exp Then
            JUP = Num_Prem_Cour_Non_Mes
            JUT = 1
        Else
            JUP = 1
            JUT = 1
        End If
        For K = 1 To ML1
            ' JUT is always 1 here, so K < JUT is never true and the test reduces to K >= JUP.
            If K < JUT Or K >= JUP Then
                For J = 1 To ML3
                    VDFPLO = 0.0
                    VDFPLI = 0.0
                    VDFPLRI = 0.0
                    VAPLRI = 0.0
                    I = 0
                    For JT = 2 To Lmaxp Step 2
                        JTT = JT / 2
                        For LM = 1 To JT + 1
                            ' Order 0 takes half weight on the cosine term and has no sine term.
                            If (LM - 1 = 0) Then
                                SIGPAR = 0.5
                                ATTE = 0.0
                            Else
                                SIGPAR = 1.0
                                ATTE = 1.0
                            End If
                            I = I + 1
                            VAPLN = PLNK(I, K)
                            cpa = SIGPAR * RFLNHI(JTT, LM, JFP) * VAPLN * TCOS(J, LM)
                            cpc = -ATTE * XFLNHI(JTT, LM, JFP) * VAPLN * TSIN(J, LM)
                            If (cpa >= 0.0) Then
                                VDFPLO = VDFPLO + cpa
                            Else
                                VDFPLI = VDFPLI + cpa
                            End If
                            If (cpc >= 0.0) Then
                                VDFPLRI = VDFPLRI + cpc
                            Else
                                VAPLRI = VAPLRI + cpc
                            End If
                        Next
                    Next
                    ' With all coefficients zero, every cell becomes 1.0, a uniform figure.
                    vfpp(J, K, JFP) = 1.0 + r2spi * (VDFPLO + VDFPLRI + VDFPLI + VAPLRI)
                Next
            End If
        Next

        If JPARE = 1 Then
            ' Reset for each figure, then accumulated with the negative values clipped below.
            xneghi(JFP) = 0.0
            JUP = Num_Prem_Cour_Non_Mes
            If JFP > Nb_Figure_Exp Then
                ' si c'est une fig sup on corrige toutes les couronnes et non juste la premiere non mesuree
                JUP = 1
            Else
                ' C'est une figure mesuree : on copie les couronnes mesurees de Fdp_Exp_GR vers vfpp
                For K = JUT To JUP - 1
                    For J = 1 To ML3
                        vfpp(J, K, JFP) = Fdp_Exp_GR(J, K, JFP)
                    Next
                Next
            End If

            ' Values above 1 grow and values below 1 shrink; for example, 2.0 becomes about 2.035
            ' and 0.5 about 0.491.
            ALPPN = 1.025

            For K = 1 To ML1
                ' Supplementary figures are processed on every ring; measured figures only on
                ' rings outside 1 to JUP-1, which hold copied data.
                If JFP > Nb_Figure_Exp OrElse Not (K >= JUT And K < JUP) Then
                    For J = 1 To ML3
                        VAPLN = vfpp(J, K, JFP)
                        ' Negative values are clipped to 0, and their sum is kept in xneghi for
                        ' this figure.
                        If VAPLN < 0.0 Then
                            xneghi(JFP) = xneghi(JFP) + VAPLN
                            vfpp(J, K, JFP) = 0.0
                        Else
                            vfpp(J, K, JFP) = vfpp(J, K, JFP) ^ ALPPN
                        End If
                    Next
                End If
            Next

            ' Rescales the rings just changed so that the figure's integral meets its target.
            Call NORFPC(JFP)

            Exit Sub
        End If

        For K = 1 To ML1
        Next

        KMAX = 1
        KMIN = 1
        JMAX = 1
        JMIN = 1
        ' Because the search starts at 0 and 100, a grid whose values all lie at or above 100
        ' reports a minimum of 100 at cell (1,1).
        VAMAX = 0.0
        VAMIN = 100.0
        For K = 1 To ML1
            For J = 1 To ML3
                VAPLN = vfpp(J, K, JFP)

                If VAPLN > VAMAX Then
                    VAMAX = VAPLN
                    JMAX = J
                    KMAX = K
                End If

                If VAPLN < VAMIN Then
                    VAMIN = VAPLN
                    JMIN = J
                    KMIN = K
                End If
            Next
        Next
        ' Cell index to degrees: with a step of 5 and IW_Case = 0, J = 3 gives 10 + 2.5 = 12.5
        ' (the cell centre); with IW_Case = 1 it gives 10 (the cell edge).
        VAMAX1 = (JMAX - 1) * Pas_Azimuth_deg + (1 - IW_Case) * Pas_Azimuth_deg / 2.0
        VAMAX2 = (KMAX - 1) * Pas_Decli_deg + (1 - IW_Cour) * Pas_Decli_deg / 2.0
        VAMI1 = (JMIN - 1) * Pas_Azimuth_deg + (1 - IW_Case) * Pas_Azimuth_deg / 2.0
        VAMI2 = (KMIN - 1) * Pas_Decli_deg + (1 - IW_Cour) * Pas_Decli_deg / 2.0
        FDP_Max(JFP) = VAMAX
        FDP_Min(JFP) = VAMIN

        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("          Recalculated Pole Figure (" + hkl_Exp(1, JFP).ToString + " " + hkl_Exp(2, JFP).ToString + " " + hkl_Exp(3, JFP).ToString + ")")
            IMP.WriteLine(" ")
            IMP.WriteLine("     * Maximal Value = " + VAMAX.ToString("#.000") + " at Phi = " + VAMAX1.ToString + " and Khi = " + VAMAX2.ToString)
            IMP.WriteLine("     * Minimal Value = " + VAMIN.ToString("#.000") + " at Phi = " + VAMI1.ToString + " and Khi = " + VAMI2.ToString)
            IMP.WriteLine("")
        End If

        If Ecriture_Log >= 2 Then
            For J = 1 To Nb_Couronne_Exp
                ' Only the first ring, the ring Nb_Couronne and the rings holding the maximum and
                ' the minimum are printed.
                If J = 1 Or J = ML1 Or J = KMAX Or J = KMIN Then
                    ' Prints 12 cells per line; the first line of a ring starts with CFI of that
                    ' ring.
                    For I = 1 To Nb_Case_Exp Step 12
                        If I = 1 Then
                            Dummy_txt = CFI(J).ToString("F2") + " * "
                        Else
                            Dummy_txt = "        * "
                        End If
                        For II = I To I + 11
                            If II > Nb_Case_Exp Then Exit For
                            Dummy_txt += vfpp(II, J, JFP).ToString + "  "
                        Next
                        IMP.WriteLine(Dummy_txt)
                    Next
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Irregular-grid counterpart of CALFPW_XRAY_GR. It computes RFLNHI and XFLNHI for figure i_fig
    ''' the same way, then rebuilds Fdp_Rec point by point with PLNK_irreg, keeping measured points
    ''' when JPARE is 1.
    ''' </summary>
    Private Sub CALFPW_XRAY(ByRef i_fig As Integer, ByRef JPARE As Integer)
        Call CALCSP_Xray(i_fig)
        '....................... CALCUL DES COEFFICIENTS A(L,N) ...

        Dim JMM, JM, JT, JTT, IT, MLJ, ML1, ML2, ML3, IM, J, I, LM As Integer
        Dim SIGPAR, FACT1, FACT2, CTET, ATTE, VASO As Double
        Dim UN, VN As Double
        Dim WN, XN As Double
        Dim VASOI, VAFPPI, VAFPWI, VAPLNI As Double
        Dim JUT, JUP, KMAX, KMIN As Integer
        Dim VASTIN, VASTIN2 As Double
        Dim VDFPLO, VDFPLI As Double
        Dim VAPLN As Double, VAPLRI As Double
        Dim CPA, CPC As Double
        Dim FPLNS As Double
        Dim FDPI, FDPI_prec, FDPI2 As Double
        Dim VAPFR, VAPFI, VAPFRI, VAPFRI2 As Double
        Dim IMAX, IMIN As Integer
        Dim PIO180 As Double
        Dim piI180 As Double
        Dim CSP, CSPC, SPI, SPIC, SP, SPC As Double
        Dim psi, S_1, spphc, spph, spth, SPTP As Double
        Dim ATTE1, VAMAX, VAMIN, VAMAX1, VAMAX2, VAMI1, VAMI2 As Double

        For JT = 2 To Lmaxp Step 2
            JTT = JT / 2
            MLJ = ml(JTT)
            FACT1 = 4 * System.Math.PI / (2 * JT + 1)
            For JM = 0 To JT
                JUP = JM + 1
                SIGPAR = (-1.0) ^ JM

                UN = 0.0 : VN = 0.0
                WN = 0.0 : XN = 0.0

                For IT = 1 To MLJ
                    VASO = Coef_C(JT, IT, JUP) * XK(JTT, IT, i_fig)
                    If VASO >= 0.0 Then
                        UN = UN + VASO
                    Else
                        VN = VN + VASO
                    End If

                    VASOI = Coef_CI(JT, IT, JUP) * XK(JTT, IT, i_fig)

                    If VASOI >= 0.0 Then
                        WN = WN + VASOI
                    Else
                        XN = XN + VASOI
                    End If
                Next


                RFLNHI(JTT, JUP, i_fig) = SIGPAR * FACT1 * (UN + VN)
                XFLNHI(JTT, JUP, i_fig) = SIGPAR * FACT1 * (WN + XN)
            Next
        Next

        ' Every point is recomputed unless this is the correction pass on a measured figure.
        If JPARE = 0 Or i_fig > Nb_Figure_Exp Then
            For J = 1 To Nb_data_Rec(i_fig)
                VDFPLO = 0.0
                VDFPLI = 0.0
                For JT = 2 To Lmaxp Step 2
                    JTT = JT / 2
                    For LM = 1 To JT + 1
                        If (LM - 1 = 0) Then
                            SIGPAR = 0.5
                            ATTE = 0.0
                        Else
                            SIGPAR = 1.0
                            ATTE = 1.0
                        End If
                        ' PLNK_irreg is indexed by degree, order and point, so no flat counter is
                        ' needed here.
                        VAPLN = PLNK_irreg(JTT, LM, J)

                        CPA = SIGPAR * RFLNHI(JTT, LM, i_fig) * VAPLN * TCOS(J, LM)
                        CPC = -ATTE * XFLNHI(JTT, LM, i_fig) * VAPLN * TSIN(J, LM)
                        VDFPLO = VDFPLO + CPA
                        VDFPLI = VDFPLI + CPC

                    Next
                Next
                Fdp_Rec(J, i_fig) = 1.0 + r2spi * (VDFPLO + VDFPLI)
            Next
        Else
            ' The loop starts at Nb_data_Exp itself, so the last measured point is computed here
            ' and then replaced by the copy below.
            For J = Nb_data_Exp(i_fig) To Nb_data_Rec(i_fig)
                VDFPLO = 0.0
                VDFPLI = 0.0
                For JT = 2 To Lmaxp Step 2
                    JTT = JT / 2
                    For LM = 1 To JT + 1
                        If (LM - 1 = 0) Then
                            SIGPAR = 0.5
                            ATTE = 0.0
                        Else
                            SIGPAR = 1.0
                            ATTE = 1.0
                        End If
                        VAPLN = PLNK_irreg(JTT, LM, J)

                        CPA = SIGPAR * RFLNHI(JTT, LM, i_fig) * VAPLN * TCOS(J, LM)
                        CPC = -ATTE * XFLNHI(JTT, LM, i_fig) * VAPLN * TSIN(J, LM)
                        VDFPLO = VDFPLO + CPA
                        VDFPLI = VDFPLI + CPC

                    Next
                Next
                Fdp_Rec(J, i_fig) = 1.0 + r2spi * (VDFPLO + VDFPLI)
            Next

            ' The copy runs after the computation, so measured points always end up holding
            ' Fdp_Exp.
            For J = 1 To Nb_data_Exp(i_fig)
                Fdp_Rec(J, i_fig) = Fdp_Exp(J, i_fig)
            Next
        End If

        If JPARE = 1 Then

            ' Milder exponent than on the regular grid; for example, 2.0 becomes about 2.007.
            ATTE1 = 1.005
            If i_fig > Nb_Figure_Exp Then
                For J = 1 To Nb_data_Rec(i_fig)
                    VAPLN = Fdp_Rec(J, i_fig)
                    If VAPLN < 0.0 Then
                        ' xneghi is not reset in this routine, so negative values add to whatever
                        ' it already holds.
                        xneghi(i_fig) = xneghi(i_fig) + VAPLN
                        Fdp_Rec(J, i_fig) = 0.0
                    Else
                        Fdp_Rec(J, i_fig) = Fdp_Rec(J, i_fig) ^ ATTE1
                    End If
                Next

            Else
                ' For measured figures only the points after Nb_data_Exp are clipped and
                ' sharpened.
                For J = Nb_data_Exp(i_fig) + 1 To Nb_data_Rec(i_fig)
                    VAPLN = Fdp_Rec(J, i_fig)
                    If VAPLN < 0.0 Then
                        xneghi(i_fig) = xneghi(i_fig) + VAPLN
                        Fdp_Rec(J, i_fig) = 0.0
                    Else
                        Fdp_Rec(J, i_fig) = Fdp_Rec(J, i_fig) ^ ATTE1
                    End If
                Next
            End If

            ' NORFPC reads and rescales vfpp for this index, not Fdp_Rec.
            Call NORFPC(i_fig)

            Exit Sub
        End If
        ' no correction
        IMAX = 1
        IMIN = 1
        VAMAX = 0.0
        VAMIN = 100.0
        For J = 1 To Nb_data_Rec(i_fig)
            VAPLN = Fdp_Rec(J, i_fig)

            If VAPLN > VAMAX Then
                VAMAX = VAPLN
                IMAX = J
            End If

            If VAPLN < VAMIN Then
                VAMIN = VAPLN
                IMIN = J
            End If
        Next
        ' Positions come from the figure's own point lists rather than from a grid step.
        VAMAX1 = Azimuth_Rec(IMAX, i_fig)
        VAMAX2 = Decli_Rec(IMAX, i_fig)
        VAMI1 = Azimuth_Rec(IMIN, i_fig)
        VAMI2 = Decli_Rec(IMIN, i_fig)
        FDP_Max(i_fig) = VAMAX
        FDP_Min(i_fig) = VAMIN

        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("          Recalculated Pole Figure (" + hkl_Exp(1, i_fig).ToString + " " + hkl_Exp(2, i_fig).ToString + " " + hkl_Exp(3, i_fig).ToString + ")")
            IMP.WriteLine(" ")
            IMP.WriteLine("     * Maximal Value = " + VAMAX.ToString("#.000") + " at Phi = " + VAMAX1.ToString + " And Khi = " + VAMAX2.ToString)
            IMP.WriteLine("     * Minimal Value = " + VAMIN.ToString("F3") + " at Phi = " + VAMI1.ToString + " And Khi = " + VAMI2.ToString)
        End If

    End Sub

    ''' <summary>
    ''' Rescales the rings of vfpp that are not measured for figure NUMFP so that the integral of
    ''' the figure matches FPML. The integral is taken ring by ring, as the cell sum times the
    ''' cosine band width times the azimuth step in radians.
    ''' </summary>
    Private Sub NORFPC(ByRef NUMFP As Integer)
        Dim JP2, J As Integer, IO, JO As Integer
        Dim TORD1, TORD2, SPI2 As Double
        Dim XNI, SOMT, SOMB, CZ, XNI1 As Double
        Dim JUP, JUT, JPC, JNC, JFP, JF As Integer
        Dim epsf1 As Double, epsfp1 As Double
        Dim pia As Double
        Dim FPML, PINT, ZIN, VDFPP, VDF0 As Double
        epsf1 = 0.000001
        epsfp1 = 0.000001
        SPI2 = 2.0 * System.Math.PI
        pia = Pas_Azimuth_deg * rad
        JP2 = Num_Prem_Cour_Non_Mes
        JO = Nb_Couronne
        ' A measured figure whose first unmeasured ring lies past the last ring has nothing to
        ' rescale.
        If NUMFP <= Nb_Figure_Exp And JP2 - 1 = JO Then Exit Sub

        If NUMFP <= Nb_Figure_Exp Then

            ' The measured part already contributes Fdp_Exp_Norme, so the computed rings must
            ' supply the rest of 2π.
            FPML = SPI2 - Fdp_Exp_Norme(NUMFP)
        Else
            FPML = SPI2
        End If

        JUP = JO
        JUT = Nb_Case
        ' Rings JPC to JNC-1 are skipped; for supplementary figures JPC = JNC = 1, so that range
        ' is empty.
        If NUMFP <= Nb_Figure_Exp Then
            JNC = JP2
            JPC = 1
        Else
            JNC = 1
            JPC = 1
        End If

        TORD1 = 0.0
        TORD2 = 0.0

        For J = 1 To JUP

            If Not (J >= JPC And J < JNC) Then
                PINT = COSBFI(J)
                ZIN = COSBFI(J + 1)

                VDFPP = 0.0
                For JF = 1 To JUT
                    VDFPP = VDFPP + vfpp(JF, J, NUMFP)
                Next

                ' TORD1 + TORD2 adds up each ring's sum times (COSBFI(J) - COSBFI(J+1)).
                TORD1 = TORD1 + VDFPP * PINT
                TORD2 = TORD2 - VDFPP * ZIN
            End If
        Next

        ' If the cells span 2π of azimuth and COSBFI runs from 1 to 0, a supplementary figure with
        ' every value at 1 gives VDF0 = 2π and XNI = 1.
        VDF0 = pia * (TORD1 + TORD2)

        ' A near-zero integral sets XNI to 0, which zeroes every ring the loop below touches.
        If VDF0 < epsf1 Then
            XNI = 0.0
        Else
            XNI = FPML / (VDF0)
        End If

        For J = 1 To JUP
            If NUMFP <= Nb_Figure_Exp Then
                If (J >= JPC And J < JNC) Then
                    GoTo CONTINUE_COURONNES
                End If
            End If
            For JF = 1 To JUT
                vfpp(JF, J, NUMFP) = XNI * vfpp(JF, J, NUMFP)
            Next
CONTINUE_COURONNES:
        Next


        If Ecriture_Log >= 3 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("      --> for P.F. no: " + NUMFP.ToString + "    Xni = " + XNI.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Solves the normal equations that undo the projection done in the CALFPW routines. For each
    ''' even degree and each order it solves the ml × ml system (4π/(2l+1))·(-1)^m·XKᵀXK·c = XKᵀR,
    ''' summing over measured and supplementary figures, and writes c into Coef_C and Coef_CI.
    ''' </summary>
    Private Sub CLMUNC()
        Dim AMAT(jdimix, jdimix), CB(jdimix), CBI(jdimix), BB(jdimix * jdimix) As Double
        Dim INDEX1(jdimix), INDEX2(jdimix), indic, iex As Integer
        Dim PETIT, DETER As Double

        Dim JM, JN, JP, JT, JUP, JUT, IP, IT, MLJ, JMAX, JMAX1 As Integer
        Dim JPP, JTT, JT_2, KFR, NBFIG As Integer
        Dim SRDPI, VASO, VAFPP, DNORM, VAFPPI, CP, CB_I, SOMN_AA, SOMN_As, SOMN_Ac As Double

        PETIT = 0.0

        Dim I, J, K, N, N1, CASN, countc As Integer
        Dim SRDPI1, VAPLN, VAPLNI, SOMRFL, SOMXFL, PLN As Double

        Dim xgri, p0, p1, cpa, cpc, sigpar, sommdecli, fact1, fact2 As Double
        Dim somm5, somm5_i, attenu, pib180 As Double


        ' Unlike COEFIC, supplementary figures are also summed.
        NBFIG = Nb_Figure_Exp + Nb_Figure_Sup
        ' lmin is a shared field. Setting it here also fixes the first degree used by
        ' COEFIC_Norme when it copies results back.
        lmin = 2
        For JP = lmin To Lmaxp Step 2
            JPP = JP / 2
            MLJ = ml(JPP)
            FACT1 = 4.0 * System.Math.PI / (2 * JP + 1)
            For JT = 0 To JP
                JUP = JT + 1

                SIGPAR = (-1.0) ^ JT
                ' The matrix depends on the order only through its sign, yet it is rebuilt for
                ' each order because WMINV overwrites AMAT.
                For JTT = 1 To MLJ
                    For JT_2 = 1 To MLJ
                        SOMN_AA = 0.0
                        For KFR = 1 To NBFIG
                            SOMN_AA = SOMN_AA + XK(JPP, JTT, KFR) * XK(JPP, JT_2, KFR)
                        Next
                        AMAT(JTT, JT_2) = FACT1 * SIGPAR * SOMN_AA
                    Next
                    SOMN_As = 0.0
                    SOMN_Ac = 0.0
                    For KFR = 1 To NBFIG
                        ' SOMN_As == somn5
                        SOMN_As = SOMN_As + RFLNHI(JPP, JUP, KFR) * XK(JPP, JTT, KFR)
                        ' SOMN_Ac == somn5_i
                        SOMN_Ac = SOMN_Ac + XFLNHI(JPP, JUP, KFR) * XK(JPP, JTT, KFR)
                    Next
                    CB(JTT) = SOMN_As
                    CBI(JTT) = SOMN_Ac
                Next

                ' For ml = 1 the system is a scalar division; if AMAT(1,1) is zero, the Double
                ' division gives infinity or NaN rather than an error.
                If (MLJ = 1) Then
                    CB(1) = CB(1) / AMAT(1, 1)
                    CBI(1) = CBI(1) / AMAT(1, 1)
                Else
                    WMINV(AMAT, MLJ, DETER, INDEX1, INDEX2, BB)
                    PROMA2(AMAT, CB, MLJ)
                    If JT <> 0 Then PROMA2(AMAT, CBI, MLJ)

                End If

                For JT_2 = 1 To MLJ
                    Coef_C(JP, JT_2, JUP) = CB(JT_2)
                    ' Order 0 has no imaginary part, so its CBI, which was never passed to PROMA2,
                    ' is replaced by zeros.
                    If JT = 0 Then
                        Coef_CI(JP, JT_2, JUP) = 0.0
                    Else
                        Coef_CI(JP, JT_2, JUP) = CBI(JT_2)
                    End If
                Next

            Next
        Next

    End Sub

End Class

' Rebuilds pole figures on a declination-by-azimuth grid from series coefficients, and finds their
' extremes and a texture index. CalcSP fills the shared tables TCOS, TSIN and PLNK, which every
' CalFPW variant reads, so it has to run before them. Each CalFPW variant works in three stages:
' it combines Coef_C/Coef_CI (or their Cyclique forms) with XK into per-(degree, order)
' amplitudes, sums amplitude × PLNK × cosine or sine into vfpp for pole figure JFP, then scans
' vfpp to fill FDPMAX, FDPMIN and PF_Index. Plgndr supplies the associated Legendre values that
' CalcSP stores in PLNK.
Imports System.IO
Imports System.Math

Partial Class Texturex_Fortran

    ' Variables appelé fréquemment dans TextureX *******************************************
    '**************************************************************************************

    ' Calcul Fonction Densité de Pôles

    ' Calcul Densité en Pole

    ' PARAMETER (LmaxM2P2 = 2*(LmaxM+1), LM2P22 = LmaxM2P2*LmaxM2P2)

    '**************************************************************************************
    '**************************************************************************************
    '*************************************************************************************
    Private Sub CalcSP()

        Dim LL, N, M, NT, NF, ibc, L As Integer
        Dim t, Phi(Nb_Couronne), TETA(Nb_Case), Theta(Nb_Couronne), FACBNK, PLgn As Double
        ' With IW_Case = 1 the first azimuth cell sits at 0; with IW_Case = 0 every cell is
        ' shifted by half a step. For example, a 5° step gives a first cell at 2.5°.
        Azimuth_ini = (1 - IW_Case) * Pas_Azimuth_rad / 2.0
        For ibc = 1 To Nb_Case
            TETA(ibc) = ((ibc - 1) * Pas_Azimuth_rad) + Azimuth_ini

            ' Column L holds harmonic order L-1, so column 1 is order 0 (cos = 1, sin = 0). The
            ' synthesis loops index these tables with N1 = n + 1 for that reason.
            For L = 1 To Lmaxp + 1
                TCOS(ibc, L) = Cos((L - 1) * TETA(ibc))
                TSIN(ibc, L) = Sin((L - 1) * TETA(ibc))
            Next L
        Next ibc
        ' The declination crowns follow the same rule as the azimuth cells, driven by IW_Cour.
        Decli_ini = (1 - IW_Cour) * Pas_Decli_rad / 2.0
        For ibc = 1 To Nb_Couronne
            Theta(ibc) = ((ibc - 1) * Pas_Decli_rad) + Decli_ini
            ' Phi holds the cosine of each crown's declination, which lies in [-1, 1] and is the x
            ' argument that Plgndr needs.
            Phi(ibc) = Cos(Theta(ibc))
        Next ibc
        ' LL is the running PLNK row, and orders M = 0..N of each even degree follow one another.
        ' Degree 2 uses rows 1–3, degree 4 uses rows 4–8 and degree 6 uses rows 9–15. Every
        ' synthesis loop must walk PLNK in exactly this order.
        LL = 0
        ' Only even degrees 2, 4, …, Lmaxp are tabulated, and degree 0 gets no row.
        For NT = 1 To Lmaxp / 2
            N = NT * 2

            For M = 0 To N
                LL = LL + 1
                ' calculation of fraction bnkfac
                t = 1
                ' This builds t = sqrt((N+M)!/(N-M)!). For M = 0 the loop is empty and t = 1; for
                ' N = 2, M = 2 it gives sqrt(1·2·3·4) = sqrt(24).
                For NF = N - M + 1 To N + M
                    t = t * Sqrt(NF)
                Next NF
                FACBNK = t
                For ibc = 1 To Nb_Couronne

                    Call Plgndr(N, M, Phi(ibc), PLgn)
                    ' The raw Legendre value is divided by the factorial ratio and scaled by
                    ' sqrt((2N+1)/2), which gives the normalised value stored for this degree,
                    ' order and crown.
                    PLNK(LL, ibc) = PLgn / FACBNK * Sqrt(((N * 2) + 1) / 2.0)

                Next ibc
            Next M
        Next NT
    End Sub
    ''' <summary>
    ''' Rebuilds pole figure JFP for the general case. First, amplitudes per even degree and order
    ''' are formed from Coef_C, Coef_CI and XK. Next, they are summed with PLNK, TCOS and TSIN over
    ''' every grid point into vfpp. Finally, the extremes and PF_Index are recorded and optionally
    ''' logged.
    ''' </summary>
    Private Sub CalFPW(ByRef JFP As Integer)
        ' Calcul de la pole figure recomposee suite à une factorisation en harmoniques sphériques

        Dim i, j, n, nth1, nth, L1, l2, N1, ibc, ibp As Integer
        Dim k1(1) As Integer
        Dim k2(1) As Integer
        Dim eps, eps1, norme, vint, FDPMaxi, FDPMini, plnfac As Double
        ' The first index is the half-degree l2 = L1/2, and the second is N1 = n + 1.
        Dim ampC1(Lmaxm / 2, Lmaxm + 1), ampS1(Lmaxm / 2, Lmaxm + 1), VC, VS As Double

        '
        ' polfig(i1,nth1) = 1. + 1/(2*pi)**2 * sum_{l,n} coefcs(l,n,hi_1)
        '                                          * PLNK(l,n,hi_3) * XKHPT(l,n,hi_P,nt)
        '                                          * epsi(n)*cos(n*phi_i1)* SIN(L/2*(hi_3+pi)) (1)
        '
        '                   + coefcc(l,n,hi_1)
        '                     * PLNK(l,n,hi_3) * XKHPT(l,n,hi_P,nt)
        '                     * epsi(n)*sin(n*phi_i1)* SIN(L/2*(hi_3+pi)) (2)
        '
        ' eps(n) = 1. (n=0) et 2. (n>0)
        '
        ' I : recomposition de (1)
        '
        '   Tcos(l,n,i1) = Cos(n*th(i1))
        '   Tsin(l,n,i1) = Sin(n*th(i1))

        ' Partie I a 1) : calcul de ampC1(nt,n) et ampS1(nt,n)

        For L1 = 2 To Lmaxp Step 2
            l2 = L1 \ 2
            ' This is the number of terms in the inner sum. For example, L1 = 6 with MulZ = 2
            ' gives 4 terms, with j = 0, 2, 4, 6.
            nth1 = L1 \ MulZ + 1
            ' 12.566… is 4π, so norme = 4π/(2L1+1).
            norme = 12.566370614359172 / (2 * L1 + 1)
            ' eps starts at -1 and is flipped before its first use, so it equals (-1)^n: +1 for n
            ' = 0 and -1 for n = 1.
            eps = -1.0 'SIN(l2*(hi_3+pi)) hi_3=0
            For n = 0 To L1
                N1 = n + 1
                eps = eps * (-1.0)
                VC = zero_d
                VS = zero_d
                For nth = 1 To nth1
                    j = (nth - 1) * MulZ
                    ' When j is even, the coefficient pair adds as given. When j is odd, the pair
                    ' is rotated, so the real part takes -Coef_CI and the imaginary part takes
                    ' Coef_C, as in multiplying the complex coefficient by i.
                    If (j \ 2) * 2 = j Then
                        VC = VC + Coef_C(L1, nth, N1) * XK(l2, nth, JFP)
                        VS = VS + Coef_CI(L1, nth, N1) * XK(l2, nth, JFP)
                    Else
                        VC = VC - Coef_CI(L1, nth, N1) * XK(l2, nth, JFP)
                        VS = VS + Coef_C(L1, nth, N1) * XK(l2, nth, JFP)
                    End If
                Next nth
                ampC1(l2, N1) = eps * norme * VC
                ampS1(l2, N1) = eps * norme * VS
            Next n
        Next L1

        '
        '   vfpp(i1,nth1) = 1. + norme * sum_{l,n} PLNK(l,n,hi_3)*XKHPT(l,n,hi_P,nt)
        '                                        * (
        '                                           ampC1(nt,n)*cos(n*phi_i1)
        '                                          +ampS1(nt,n)*sin(n*phi_i1)
        '                                          )

        ' Partie I a 2) : calcul de ampC2(nt,n) et ampS2(nt,n) (mais pas necessairement sommation de l)
        ' et calcul de vfpp

        For ibc = 1 To Nb_Couronne
            For ibp = 1 To Nb_Case
                VC = zero_d
                VS = zero_d
                ' i restarts at every grid point and has to advance exactly like LL in CalcSP, so
                ' that each term reads the right PLNK row.
                i = 0
                For L1 = 2 To Lmaxp Step 2
                    l2 = L1 \ 2
                    For n = 0 To L1
                        N1 = n + 1
                        ' For order 0 the cosine term gets half weight and the sine term is
                        ' dropped, since eps1 = 0.
                        If n = 0 Then
                            eps = 0.5
                            eps1 = 0.0
                        Else
                            eps = 1.0
                            eps1 = 1.0
                        End If
                        i = i + 1
                        plnfac = PLNK(i, ibc)
                        VC = VC + eps * ampC1(l2, N1) * plnfac * TCOS(ibp, N1)
                        ' The sine contribution is subtracted, not added.
                        VS = VS - eps1 * ampS1(l2, N1) * plnfac * TSIN(ibp, N1)
                    Next n
                Next L1
                ' The value is 1 plus r2spi times the summed cosine and sine contributions.
                vfpp(ibp, ibc, JFP) = 1.0 + r2spi * (VC + VS)
            Next ibp
        Next ibc

        ' II Determination du Maximum et du minimum et
        '    calcul de l'indice de texture PF_Index pour les fibres cristallographiques
        k1(0) = -1
        k1(1) = -1
        k2(0) = -1
        k2(1) = -1
        ' These sentinels mean an extreme is recorded only when some grid value passes ±100000.
        FDPMaxi = -100000.0
        FDPMini = 100000.0
        PF_Index(JFP) = 0.0

        For ibc = 1 To Nb_Couronne
            For ibp = 1 To Nb_Case
                vint = vfpp(ibp, ibc, JFP)
                ' The comparisons are strict, so on ties the first grid point met, crown by crown,
                ' is kept.
                If vint > FDPMaxi Then
                    FDPMaxi = vint
                    k1(0) = ibp
                    k1(1) = ibc
                End If
                If vint < FDPMini Then
                    FDPMini = vint
                    k2(0) = ibp
                    k2(1) = ibc
                End If
                ' The sine argument rebuilds the crown's declination with the same formula as
                ' Theta in CalcSP. The sum therefore weights f² by the sin(θ)·Δθ·Δβ area of each
                ' grid cell.
                PF_Index(JFP) = (+PF_Index(JFP) + vint * vint * Pas_Azimuth_rad * Pas_Decli_rad * Sin(((ibc - 1) * Pas_Decli_rad) + ((1 - IW_Cour) * Pas_Decli_rad / 2)))
            Next ibp
        Next ibc

        Dim Beta1, Phi1, Beta2, Phi2 As Double

        ' Grid indices are turned back into degrees with the same offset rule as CalcSP. For
        ' example, cell 3 with a 5° step and IW_Case = 1 gives 10°.
        Beta1 = (k1(0) - 1) * Pas_Azimuth_deg + ((1 - IW_Case) * Pas_Azimuth_deg / 2.0)
        Phi1 = (k1(1) - 1) * Pas_Decli_deg + ((1 - IW_Cour) * Pas_Decli_deg / 2.0)
        Beta2 = (k2(0) - 1) * Pas_Azimuth_deg + ((1 - IW_Case) * Pas_Azimuth_deg / 2.0)
        Phi2 = (k2(1) - 1) * Pas_Decli_deg + ((1 - IW_Cour) * Pas_Decli_deg / 2.0)

        FDPMAX(JFP) = FDPMaxi
        FDPMIN(JFP) = FDPMini

        ' The normalisation by 2π is applied once, after the whole grid has been summed.
        PF_Index(JFP) = PF_Index(JFP) / 2 / PI
        ' Log level 1 and above writes the extremes; level 2 and above also writes the grid rows.
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("          Recalculated Pole Figure (" & IHKL(1, JFP).ToString & " " & IHKL(2, JFP).ToString & " " & IHKL(3, JFP).ToString & ")")
            IMP.WriteLine("          ---------------------------------------")

            IMP.WriteLine("")
            IMP.WriteLine("     * Maximal Value = " & FDPMaxi.ToString("F3") & " at Beta = " & Beta1.ToString & "  and Phi = " & Phi1.ToString)
            IMP.WriteLine("     * Minimal Value = " & FDPMini.ToString("F3") & " at Beta = " & Beta2.ToString & "  and Phi = " & Phi2.ToString)

            If Ecriture_Log >= 2 Then
                Dummy_txt = " Beta: "
                For ibp = 1 To Nb_Case
                    Dummy_txt = Dummy_txt & (CBETA(ibp) * deg).ToString("F2") & " "
                Next ibp

                IMP.WriteLine("")
                IMP.WriteLine(Dummy_txt)
                IMP.WriteLine("")
                For ibc = 1 To Nb_Couronne
                    If ibc = 1 Or ibc = Nb_Couronne Or ibc = k1(0) Or ibc = k2(0) Then
                        Dummy_txt = (CFI(ibc) * deg).ToString("F2") & ": "
                        For ibp = 1 To Nb_Case
                            Dummy_txt = Dummy_txt & (vfpp(ibp, ibc, JFP)).ToString("F3") & "  "
                        Next ibp
                        IMP.WriteLine(Dummy_txt)
                    End If
                Next ibc
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same reconstruction as CalFPW, but from the complex coefficients
    ''' Coef_C_Cyclique/Coef_CI_Cyclique paired with the real and imaginary parts XK and XK_i. At
    ''' log level 4 it also writes the amplitudes.
    ''' </summary>
    Private Sub CalFPW_Cyclic(ByRef JFP As Integer)
        ' Calcul de la pole figure recomposee suite à une factorisation en harmoniques sphériques

        Dim i, n, nth1, nth, N1, L1, l2, ibp, ibc As Integer
        Dim k1(1) As Integer
        Dim k2(1) As Integer

        Dim eps, norme, vint, FDPMaxi, FDPMini, plnfac As Double
        ' These arrays are sized from Lmaxp, whereas CalFPW sizes them from Lmaxm.
        Dim ampC1(Lmaxp / 2, Lmaxp + 1), ampS1(Lmaxp / 2, Lmaxp + 1), VC, VS As Double
        '   Tcos(nt,N1,i1) = Cos(N1*th(i1)) avec N1 = n + 1
        '   Tsin(nt,N1,i1) = Sin(N1*th(i1)) avec N1 = n + 1

        ' Partie I a 1) : calcul de ampC1(l2,N1) et ampS1(l2,N1) avec N1 = n + 1

        For L1 = 2 To Lmaxp Step 2
            l2 = L1 \ 2
            nth1 = L1 \ MulZ + 1
            norme = 12.566370614359172 / (2 * L1 + 1)
            eps = -1.0        'SIN(l2*(hi_3+pi)) avec hi_3 = 0
            For n = 0 To L1
                N1 = n + 1
                eps = eps * (-1.0)  'SIN(l2*(hi_3+Pi))=eps_l(l,n) eps= eps_l(l,n)*(-1)^n avec hi_3 = 0
                VC = zero_d
                VS = zero_d
                For nth = 1 To nth1
                    If nth = 1 Then
                        ' Each term is the complex product (Coef_C + i·Coef_CI)(XK + i·XK_i): the
                        ' real part goes to VC and the imaginary part to VS. The offsets
                        ' Lmaxp\MulZ and Lmaxp shift the term and order indices, so nth = 1 reads
                        ' slot Lmaxp\MulZ and n = 0 reads slot Lmaxp. The first term has weight 1.
                        VC = VC + 1.0 * (Coef_C_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK(l2, nth, JFP) - Coef_CI_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK_i(l2, nth, JFP))
                        VS = VS + 1.0 * (Coef_CI_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK(l2, nth, JFP) + Coef_C_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK_i(l2, nth, JFP))
                    ElseIf n = 0 Then
                        ' After the first term, order 0 is weighted by sqrt(2).
                        VC = VC + Sqrt(2.0) * (Coef_C_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK(l2, nth, JFP) - Coef_CI_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK_i(l2, nth, JFP))
                        VS = VS + Sqrt(2.0) * (Coef_CI_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK(l2, nth, JFP) + Coef_C_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK_i(l2, nth, JFP))
                    Else
                        ' After the first term, every other order is weighted by sqrt(0.5).
                        VC = VC + Sqrt(0.5) * (Coef_C_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK(l2, nth, JFP) - Coef_CI_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK_i(l2, nth, JFP))
                        VS = VS + Sqrt(0.5) * (Coef_CI_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK(l2, nth, JFP) + Coef_C_Cyclique(L1, nth - 1 + Lmaxp \ MulZ, n + Lmaxp) * XK_i(l2, nth, JFP))
                    End If
                Next nth
                ampC1(l2, N1) = eps * norme * VC
                ampS1(l2, N1) = eps * norme * VS
            Next n
        Next L1

        '
        '   vfpp(i1,nth1) = 1. + norme * sum_{l,n} PLNK(l,n,hi_3)*XKHPT(l,n,hi_P,nt)
        '                                        * (
        '                                           ampC1(nt,n)*cos(n*phi_i1)
        '                                          +ampS1(nt,n)*sin(n*phi_i1)
        '                                          )

        ' Partie I a 2) : calcul de ampC2(nt,n) et ampS2(nt,n) (mais pas necessairement sommation de l)
        ' et calcul de vfpp

        For ibc = 1 To Nb_Couronne
            For ibp = 1 To Nb_Case
                VC = zero_d
                VS = zero_d
                i = 0
                For L1 = 2 To Lmaxp Step 2
                    ' L1 is even, so L1/2 is exact before it is converted to Integer.
                    l2 = L1 / 2
                    ' Order 0 is handled before the loop, with half weight and no sine term. i is
                    ' still advanced once for it, so that the PLNK rows stay aligned with CalcSP.
                    N1 = 1
                    i = i + 1
                    plnfac = PLNK(i, ibc)
                    VC = VC + 0.5 * ampC1(l2, N1) * plnfac * TCOS(ibp, N1)
                    For n = 1 To L1
                        N1 = n + 1
                        i = i + 1
                        plnfac = PLNK(i, ibc)
                        VC = VC + ampC1(l2, N1) * plnfac * TCOS(ibp, N1)
                        VS = VS - ampS1(l2, N1) * plnfac * TSIN(ibp, N1)
                    Next n
                Next L1
                vfpp(ibp, ibc, JFP) = 1.0 + r2spi * (VC + VS)
            Next ibp
        Next ibc

        ' II Determination du Maximum et du minimum et
        '    calcul de l'indice de texture PF_Index pour les fibres cristallographiques
        k1(0) = -1
        k1(1) = -1
        k2(0) = -1
        k2(1) = -1
        FDPMaxi = -100000.0
        FDPMini = 100000.0
        PF_Index(JFP) = 0.0

        For ibc = 1 To Nb_Couronne
            For ibp = 1 To Nb_Case
                vint = vfpp(ibp, ibc, JFP)
                If vint > FDPMaxi Then
                    FDPMaxi = vint
                    k1(0) = ibp
                    k1(1) = ibc
                End If
                If vint < FDPMini Then
                    FDPMini = vint
                    k2(0) = ibp
                    k2(1) = ibc
                End If
                PF_Index(JFP) = (+PF_Index(JFP) + vint * vint * Pas_Azimuth_rad * Pas_Decli_rad * Sin(((ibc - 1) * Pas_Decli_rad) + ((1 - IW_Cour) * Pas_Decli_rad / 2)))
            Next ibp
        Next ibc

        Dim Beta1, Phi1, Beta2, Phi2 As Double

        Beta1 = (k1(0) - 1) * Pas_Azimuth_deg + ((1 - IW_Case) * Pas_Azimuth_deg / 2.0)
        Phi1 = (k1(1) - 1) * Pas_Decli_deg + ((1 - IW_Cour) * Pas_Decli_deg / 2.0)
        Beta2 = (k2(0) - 1) * Pas_Azimuth_deg + ((1 - IW_Case) * Pas_Azimuth_deg / 2.0)
        Phi2 = (k2(1) - 1) * Pas_Decli_deg + ((1 - IW_Cour) * Pas_Decli_deg / 2.0)

        FDPMAX(JFP) = FDPMaxi
        FDPMIN(JFP) = FDPMini

        PF_Index(JFP) = PF_Index(JFP) / 2 / PI
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("          Recalculated Pole Figure (" & IHKL(1, JFP).ToString & " " & IHKL(2, JFP).ToString & " " & IHKL(3, JFP).ToString & ")")
            IMP.WriteLine("          ---------------------------------------")

            IMP.WriteLine("")
            IMP.WriteLine("     * Maximal Value = " & FDPMaxi.ToString("F3") & " at Beta = " & Beta1.ToString & "  and Phi = " & Phi1.ToString)
            IMP.WriteLine("     * Minimal Value = " & FDPMini.ToString("F3") & " at Beta = " & Beta2.ToString & "  and Phi = " & Phi2.ToString)

            If Ecriture_Log >= 2 Then
                Dummy_txt = " Beta: "
                For ibp = 1 To Nb_Case
                    Dummy_txt = Dummy_txt & (CBETA(ibp) * deg).ToString("F2") & " "
                Next ibp

                IMP.WriteLine("")
                IMP.WriteLine(Dummy_txt)
                IMP.WriteLine("")
                For ibc = 1 To Nb_Couronne
                    If ibc = 1 Or ibc = Nb_Couronne Or ibc = k1(0) Or ibc = k2(0) Then
                        Dummy_txt = (CFI(ibc) * deg).ToString("F2") & ": "
                        For ibp = 1 To Nb_Case
                            Dummy_txt = Dummy_txt & (vfpp(ibp, ibc, JFP)).ToString("F3") & "  "
                        Next ibp
                        IMP.WriteLine(Dummy_txt)
                    End If
                Next ibc

                ' Log level 4 and above writes each amplitude as real + imaginary. The format
                ' "#.000000" drops the leading zero, so 0.5 prints as ".500000".
                If Ecriture_Log >= 4 Then   ' Ecriture des Coefficients Directs
                    IMP.WriteLine(" ")
                    IMP.WriteLine("From ""CalFPW_Cyclic"" routine : ")
                    IMP.WriteLine("    - Control of F(l,n,hi) Coefficients")
                    For L1 = 2 To Lmaxp Step 2
                        Dummy_txt = " L = " & L1.ToString & vbNewLine
                        l2 = L1 / 2
                        For n = 0 To L1
                            N1 = n + 1
                            Dummy_txt = Dummy_txt & " N = " & n.ToString & " : " & ampC1(l2, N1).ToString("#.000000") _
                                    & " + " & ampS1(l2, N1).ToString("#.000000") & ".i" & vbNewLine
                        Next n
                        IMP.WriteLine(Dummy_txt)
                    Next L1
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Variant of the reconstruction that starts at degree 4 and reads MdL(L1) terms per degree. It
    ''' accumulates positive and negative contributions separately before combining them, then fills
    ''' vfpp, the extremes and PF_Index the same way as CalFPW.
    ''' </summary>
    Private Sub CalFPW_Cub(ByRef JFP As Integer)
        ' Calcul de la pole figure recomposee suite à une factorisation en harmoniques sphériques

        Dim i, n, L1, l2, l2m1, N1, ibp, ibc, tetaM As Integer
        Dim k1(1) As Integer
        Dim k2(1) As Integer

        Dim ampC, eps, eps1, norme, vint, FDPMaxi, FDPMini, plnfac, j, jS, j1 As Double
        ' These local arrays carry a JFP dimension, but a call writes and reads only slice JFP.
        Dim ampC1P(Lmaxm / 2, Lmaxm + 1, ifig_max), ampS1P(Lmaxm / 2, Lmaxm + 1, ifig_max) As Double
        Dim VCP, VSP, VCN, VSN As Double, ii, in2 As Integer

        Dim Beta1, Phi1, Beta2, Phi2 As Double

        '   Tcos(nt,N1,i1) = Cos(N1*th(i1)) avec N1 = n + 1
        '   Tsin(nt,N1,i1) = Sin(N1*th(i1)) avec N1 = n + 1

        ' Partie I a 1) : calcul de ampC1(l2,N1) et ampS1(l2,N1) avec N1 = n + 1

        ' calcul de ampC1 et ampS1

        For L1 = 4 To Lmaxp Step 2
            l2 = L1 / 2
            ' XK is read at row l2 - 1, so degree 4 uses XK row 1.
            l2m1 = l2 - 1
            tetaM = MdL(L1)
            norme = 12.566370614359172 / (2 * L1 + 1)
            For n = 0 To L1
                N1 = n + 1
                ' The ^ operator gives (-1)^n directly; there is no running sign flip here.
                eps = (-1.0) ^ n   'SIN(l2*(hi_3+Pi))=eps_l(l,n) eps= eps_l(l,n)*(-1)^n avec hi_3 = 0
                VCP = 0.0
                VCN = 0.0
                VSP = 0.0
                VSN = 0.0
                For i = 1 To tetaM
                    j = Coef_C(L1, i, N1) * XK(l2m1, i, JFP)
                    ' Positive and negative products go into separate sums and are added only at
                    ' the end. Up to rounding, the result equals the plain sum.
                    If j > 0 Then
                        VCP = VCP + j
                    Else
                        VCN = VCN + j
                    End If
                    jS = Coef_CI(L1, i, N1) * XK(l2m1, i, JFP)
                    If jS > 0 Then
                        VSP = VSP + jS
                    Else
                        VSN = VSN + jS
                    End If
                Next i
                ampC1P(l2, N1, JFP) = eps * norme * (VCP + VCN)
                ampS1P(l2, N1, JFP) = eps * norme * (VSP + VSN)
            Next n
        Next L1

        '
        '   vfpp(i1,nth1) = 1. + norme * sum_{l,n} PLNK(l,n,hi_3)*XKHPT(l,n,hi_P,nt)
        '                                        * (
        '                                           ampC1(nt,n)*cos(n*phi_i1)
        '                                          +ampS1(nt,n)*sin(n*phi_i1)
        '                                          )

        ' Partie I a 2) : calcul de ampC2(nt,n) et ampS2(nt,n) (mais pas necessairement sommation de l)
        ' et calcul de vfpp

        '   vfpp(i1,nt) = 1. + norme * sum_{l,n} PLNK(l,n,hi_3)*XKHPT(l,n,hi_P,nt)
        '                                        * (
        '                                           ampC1(nt,n)*cos(n*phi_i1)
        '                                          +ampS1(nt,n)*sin(n*phi_i1)
        '                                          )
        '
        'direct pole figure possibility :possibility
        ii = Nb_Couronne
        in2 = Nb_Case
        For ibc = 1 To ii
            For ibp = 1 To in2
                VCP = 0.0
                VCN = 0.0
                VSP = 0.0
                VSN = 0.0
                ' i starts at 3, so the first increment lands on row 4. That is degree 4, order 0
                ' in PLNK, which skips the three rows of degree 2.
                i = 3  'attention un decalage de trois par rapport a la relation de recurrence
                For L1 = 4 To Lmaxp Step 2
                    l2 = L1 / 2
                    For n = 0 To L1
                        N1 = n + 1
                        If n = 0 Then
                            eps = 0.5
                            eps1 = 0.0
                        Else
                            eps = 1.0
                            eps1 = 1.0
                        End If
                        i = i + 1
                        plnfac = PLNK(i, ibc)
                        j1 = eps * ampC1P(l2, N1, JFP) * plnfac * TCOS(ibp, N1)
                        If j1 > 0 Then
                            VCP = VCP + j1
                        Else
                            VCN = VCN + j1
                        End If
                        ampC = (-eps1 * ampS1P(l2, N1, JFP) * plnfac * TSIN(ibp, N1))
                        If ampC > 0.0 Then
                            VSP = VSP + ampC
                        Else
                            VSN = VSN + ampC
                        End If
                    Next n
                Next L1
                ' The four partial sums are combined only here, into 1 + r2spi × total.
                vfpp(ibp, ibc, JFP) = 1.0 + r2spi * (VCP + VCN + VSP + VSN)
            Next ibp
        Next ibc

        ' II Determination du Maximum et du minimum et
        '    calcul de l'indice de texture PF_Index pour les fibres cristallographiques

        k1(0) = -1
        k1(1) = -1
        k2(0) = -1
        k2(1) = -1
        FDPMaxi = -100000.0
        FDPMini = 100000.0
        PF_Index(JFP) = 0.0

        For ibc = 1 To Nb_Couronne
            For ibp = 1 To Nb_Case
                vint = vfpp(ibp, ibc, JFP)
                If vint > FDPMaxi Then
                    FDPMaxi = vint
                    k1(0) = ibp
                    k1(1) = ibc
                End If
                If vint < FDPMini Then
                    FDPMini = vint
                    k2(0) = ibp
                    k2(1) = ibc
                End If
                PF_Index(JFP) = (+PF_Index(JFP) + vint * vint * Pas_Azimuth_rad * Pas_Decli_rad * Sin(((ibc - 1) * Pas_Decli_rad) + ((1 - IW_Cour) * Pas_Decli_rad / 2)))
            Next ibp
        Next ibc
        FDPMAX(JFP) = FDPMaxi
        FDPMIN(JFP) = FDPMini

        PF_Index(JFP) = PF_Index(JFP) / 2 / PI
        If Ecriture_Log >= 1 Then
            ' Here Beta and Phi of the extremes are computed only when logging is on.
            Beta1 = (k1(0) - 1) * Pas_Azimuth_deg + ((1 - IW_Case) * Pas_Azimuth_deg / 2.0)
            Phi1 = (k1(1) - 1) * Pas_Decli_deg + ((1 - IW_Cour) * Pas_Decli_deg / 2.0)
            Beta2 = (k2(0) - 1) * Pas_Azimuth_deg + ((1 - IW_Case) * Pas_Azimuth_deg / 2.0)
            Phi2 = (k2(1) - 1) * Pas_Decli_deg + ((1 - IW_Cour) * Pas_Decli_deg / 2.0)

            IMP.WriteLine("")
            IMP.WriteLine("          Recalculated Pole Figure (" & IHKL(1, JFP).ToString & " " & IHKL(2, JFP).ToString & " " & IHKL(3, JFP).ToString & ")")
            IMP.WriteLine("          ---------------------------------------")

            IMP.WriteLine("")
            IMP.WriteLine("     * Maximal Value = " & FDPMaxi.ToString("F3") & " at Beta = " & Beta1.ToString & "  and Phi = " & Phi1.ToString)
            IMP.WriteLine("     * Minimal Value = " & FDPMini.ToString("F3") & " at Beta = " & Beta2.ToString & "  and Phi = " & Phi2.ToString)

            If Ecriture_Log >= 2 Then
                Dummy_txt = " Beta: "
                For ibp = 1 To Nb_Case
                    Dummy_txt = Dummy_txt & (CBETA(ibp) * deg).ToString("F2") & " "
                Next ibp

                IMP.WriteLine("")
                IMP.WriteLine(Dummy_txt)
                IMP.WriteLine("")
                For ibc = 1 To Nb_Couronne
                    If ibc = 1 Or ibc = Nb_Couronne Or ibc = k1(0) Or ibc = k2(0) Then
                        Dummy_txt = (CFI(ibc) * deg).ToString("F2") & ": "
                        For ibp = 1 To Nb_Case
                            Dummy_txt = Dummy_txt & (vfpp(ibp, ibc, JFP)).ToString("F3") & "  "
                        Next ibp
                        IMP.WriteLine(Dummy_txt)
                    End If
                Next ibc
            End If
        End If
    End Sub
    '**************************************************************************************
    '**************************************************************************************
    ' ********************************************************
    'IV. normalisation associee au calcul de l'indice de texture
    ' ********************************************************************************
    Private Sub Plgndr(ByRef l As Integer, ByRef m As Integer, ByRef x As Double, ByRef plm As Double)
        '    subroutine to calculate associated Legendre polynomials Plm (x)
        '    For l < 17,0 < = m < = l,-1.0 < =X< =1.0,Routine modifiée le 27-04-09
        '    en utilisant la relation de récurrence Plm(+)1 = [xP(2m+1).Plm- P(l+m).Plm(-1)] / (l.m+1)

        Dim fact, somm, pmm, pmmp1, pll As Double

        ' On out-of-range arguments a message box is shown, but the computation still goes on with
        ' the given values.
        If m < 0 Or m > l Or Abs(x) > 1.0 Then
            MsgBox(" Arguments non compatibles dans PLGNDR :" & l.ToString & "  " & m.ToString & "  " & x.ToString)
        End If
        ' The loop builds P_m^m = (-1)^m (2m-1)!! (1-x²)^(m/2). For example, m = 2 gives -s and
        ' then 3s², which is 3(1-x²).
        pmm = 1.0
        If m > 0 Then
            somm = Sqrt((1.0 - x) * (1.0 + x))
            fact = 1.0
            For i = 1 To m
                pmm = -pmm * fact * somm
                fact = fact + 2.0
            Next
        End If
        If l = m Then
            plm = pmm
        Else
            ' This seeds the recurrence with P_(m+1)^m = x(2m+1)P_m^m.
            pmmp1 = x * (2 * m + 1) * pmm
            If l = m + 1 Then
                plm = pmmp1
            Else
                ' The recurrence climbs in degree, keeping the last two values. For example, l =
                ' 2, m = 0 gives pll = (3x·x - 1)/2.
                For ll = m + 2 To l
                    pll = (x * (2 * ll - 1) * pmmp1 - (ll + m - 1) * pmm) / (ll - m)
                    pmm = pmmp1
                    pmmp1 = pll
                Next ll
                ' Here l ≥ m + 2, so the loop ran at least once and pll is set.
                plm = pll
            End If
        End If
        ' ---------------------
    End Sub
    '**************************************************************************************
End Class

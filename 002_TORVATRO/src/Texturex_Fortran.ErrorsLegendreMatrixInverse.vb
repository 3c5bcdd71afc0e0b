' Compares measured and reconstructed pole figures, and precomputes the angular integrals that
' feed the harmonic expansion, all through state shared at class level. The two error routines
' read measured values beside reconstructed values, which must already be filled for figure LIFI,
' and write per-figure percentages to Error_RP0 and Error_RP1. CIPPLN and CIPPLN_irreg build
' products of even-degree X_Qlmn coefficients, integrated over a declination band, into TIPPLN or
' TIPPLN_irreg. WMINV inverts a square matrix in place by Gauss-Jordan elimination with full
' pivoting. CALCSP_XRAY_GR fills azimuth-cell and ring tables, then reduces them in the same call
' to PPLLP, PINT2 and GAMAL.
Option Explicit On

Imports System.Math
Imports System.IO
Imports System.IO.StreamWriter
Imports System.Runtime.InteropServices
Imports Accord.Video.FFMPEG
Imports System.Reflection.Emit

Partial Friend Class Texturex_Fortran

    ' 1 = Grille standard

    ' 0 = Pas d'interpolation sur les angle_decompositions

    ' 0 = Pas d'interpolation sur les couronnes

    ' experimentales de la figure de pole => FPNPC

    ' P = 1 to Lmax/2++1
    ' N = 1 the 4*L+2
    ' P = -L to L
    ' n = 1 the 2*L+1
    ' K = Numero de figure



    Private Sub COERFP(ByRef LIFI As Integer)

        ' Le sous-programme "COERFP", calcule les coefficients d'erreur
        ' entre la FDP (LP: figure de pole) mesurée "Fdp_Exp_GR" et la FDP "vfpp"
        ' reconstituée a partir de la série tronquée de ses composantes sur les harmoniques sphériques de surface.

        Dim i, j, ijk, NRP0, NRP1, npcexp, npf As Integer

        ' Measured values at or below this floor are left out of the first relative error, so
        ' near-zero intensities never become the divisor of dif / measured.
        Dim GDRF As Double = 0.01

        ijk = 0
        NRP0 = 0
        NRP1 = 0

        Dim Aver_RP0 As Double = 0
        Dim Aver_RP1 As Double = 0
        Dim Err0 As Double = 0
        Dim Err1 As Double = 0

        ' Num_Prem_Cour() est base 0, c'est à dire Num_Prem_Cour()=0
        ' pour la premiere couronnes de la figure des poles expérimentales.

        npf = Nb_Couronne_Exp + IW_Cour
        ' The ring range runs from this figure's first measured ring to Nb_Couronne_Exp plus
        ' IW_Cour, so one more ring is compared when IW_Cour is 1.
        npcexp = Num_Prem_Cour(LIFI)

        ' La variable "dif" est la difference absolue entre les FDP 
        ' mesurées et reconstituées point par point

        Dim dif, MDRF, RMSRF, ERRF0, ERRF1 As Double

        For j = npcexp To npf   ' Boucle sur les couronnes.Un simple incrément
            ' est ajouté à l'angle de décimation pour
            ' tenir compte de l' "InterpolCour".

            For i = 1 To Nb_Case   ' Boucle sur les points de chaque couronnes

                ' ijk counts every compared point and is the divisor of both mean errors.
                ijk = ijk + 1
                ' Both sums use the absolute difference: Aver_RP0 sums it and Aver_RP1 sums its
                ' square.
                dif = Abs(Fdp_Exp_GR(i, j, LIFI) - vfpp(i, j, LIFI))
                Aver_RP0 = Aver_RP0 + dif
                Aver_RP1 = Aver_RP1 + dif * dif
                ' Worked case: measured 2.0 and rebuilt 1.5 give dif 0.5, adding 0.25 here and to
                ' Err1. Measured 0.5 and rebuilt 0.6 give dif 0.1, adding 0.2 here only, since 0.5
                ' is below 1.0. These two points yield ERRF0 = 100 * 0.45 / 2 = 22.5 and ERRF1 =
                ' 100 * 0.25 / 1 = 25.
                If Fdp_Exp_GR(i, j, LIFI) > GDRF Then
                    NRP0 = NRP0 + 1
                    Err0 = Err0 + dif / Fdp_Exp_GR(i, j, LIFI)
                End If
                ' The second relative error keeps only points whose measured value is at least
                ' 1.0, so NRP1 never exceeds NRP0.
                If Fdp_Exp_GR(i, j, LIFI) >= 1.0 Then
                    NRP1 = NRP1 + 1
                    Err1 = Err1 + dif / Fdp_Exp_GR(i, j, LIFI)
                End If

            Next i
        Next j

        ' MDRF is the mean absolute difference. RMSRF is the mean of squared differences, with no
        ' square root taken. Both are only logged.
        MDRF = Aver_RP0 / ijk
        RMSRF = Aver_RP1 / ijk
        ' These are the mean relative errors as percentages. If no point passed a threshold, the
        ' count and the sum are both zero, and the floating division gives NaN for that error.
        ERRF0 = 100 * Err0 / NRP0
        ERRF1 = 100 * Err1 / NRP1

        ' Only the two percentages outlive the call, stored under the figure index.
        Error_RP0(LIFI) = ERRF0
        Error_RP1(LIFI) = ERRF1

        ' At log level 1 or more, the figure's three hkl indices and all four measures are written
        ' to IMP.
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("    Error Coef. for (" & hkl_Exp(1, LIFI).ToString & " " & hkl_Exp(2, LIFI).ToString & " " & hkl_Exp(3, LIFI).ToString & ")")
            IMP.WriteLine("       Nb. of measured points = " & ijk.ToString)
            IMP.WriteLine("       Error Coef. Norm 1 = " & MDRF.ToString("F3") & "     Error Coef. Norm 2 = " & RMSRF.ToString("F3"))
            IMP.WriteLine("       NRP0 = " & NRP0.ToString & "  Err0 = " & ERRF0.ToString("F3") & "  NRP1 = " & NRP1.ToString & " Err1 = " & ERRF1.ToString("F3"))
        End If

    End Sub

    ''' <summary>
    ''' Computes the same measures as COERFP, but over a flat list of Nb_data_Exp(LIFI) scattered
    ''' points, comparing Fdp_Exp with Fdp_Rec instead of using the ring-by-cell grid. It also
    ''' records the figure's measured extremes.
    ''' </summary>
    Private Sub COERFP_irreg(ByRef LIFI As Integer)

        ' Le sous-programme "COERFP_irreg", calcule les coefficients d'erreur
        ' entre la FDP mesurée et la FDP reconstituée a partir de la série tronquée
        ' de ses composantes sur les harmoniques sphériques de surface.

        Dim i, NRP0, NRP1 As Integer

        Dim GDRF As Double = 0.01

        NRP0 = 0
        NRP1 = 0

        Dim Aver_RP0 As Double = 0
        Dim Aver_RP1 As Double = 0
        Dim Err0 As Double = 0
        Dim Err1 As Double = 0

        ' La variable "dif" est la difference absolue entre les FDP 
        ' mesurées et reconstituées point par point

        Dim dif, MDRF, RMSRF, ERRF0, ERRF1 As Double

        For i = 1 To Nb_data_Exp(LIFI)

            dif = Abs(Fdp_Exp(i, LIFI) - Fdp_Rec(i, LIFI))
            Aver_RP0 = Aver_RP0 + dif
            Aver_RP1 = Aver_RP1 + dif * dif
            If Fdp_Exp(i, LIFI) > GDRF Then
                NRP0 = NRP0 + 1
                Err0 = Err0 + dif / Fdp_Exp(i, LIFI)
            End If
            If Fdp_Exp(i, LIFI) >= 1.0 Then
                NRP1 = NRP1 + 1
                Err1 = Err1 + dif / Fdp_Exp(i, LIFI)
            End If

        Next i


        ' With Nb_data_Exp(LIFI) = 0 the loop does nothing, and both means become 0 / 0, which is
        ' NaN.
        MDRF = Aver_RP0 / Nb_data_Exp(LIFI)
        RMSRF = Aver_RP1 / Nb_data_Exp(LIFI)
        ' An empty threshold set is reported as 100 percent instead of being divided by zero.
        If NRP0 > 0 Then
            ERRF0 = 100 * Err0 / NRP0
        Else
            ERRF0 = 100
        End If
        If NRP1 > 0 Then
            ERRF1 = 100 * Err1 / NRP1
        Else
            ERRF1 = 100
        End If

        Error_RP0(LIFI) = ERRF0
        Error_RP1(LIFI) = ERRF1

        ' -------------------------------------------
        ' calcul des maxi et mini expérimentaux
        FDP_Exp_Max(LIFI) = -1000
        FDP_Exp_Min(LIFI) = +1000

        Dim FPE As Double

        ' A linear scan of the measured values updates the extremes. An empty figure leaves the
        ' starting values -1000 and +1000 in place.
        For i = 1 To Nb_data_Exp(LIFI)
            FPE = Fdp_Exp(i, LIFI)
            If FPE > FDP_Exp_Max(LIFI) Then FDP_Exp_Max(LIFI) = FPE
            If FPE < FDP_Exp_Min(LIFI) Then FDP_Exp_Min(LIFI) = FPE
        Next i

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("    Error Coef. for (" & hkl_Exp(1, LIFI).ToString & " " & hkl_Exp(2, LIFI).ToString & " " & hkl_Exp(3, LIFI).ToString & ")")
            IMP.WriteLine("       Nb. of measured points = " & Nb_data_Exp(LIFI).ToString)
            IMP.WriteLine("       Error Coef. Norm 1 = " & MDRF.ToString("F3") & "     Error Coef. Norm 2 = " & RMSRF.ToString("F3"))
            IMP.WriteLine("       NRP0 = " & NRP0.ToString & "  Err0 = " & ERRF0.ToString("F3") & "  NRP1 = " & NRP1.ToString & " Err1 = " & ERRF1.ToString("F3"))
        End If

    End Sub

    ''' <summary>
    ''' For every order N from 0 to Lmaxp, and every pair of even degrees (JP, JPM3) from KN up,
    ''' sums products of TCCQQ entries over their inner indices. Each product is integrated in
    ''' closed form between AMINCH and AMAXCH, and the total is stored in TIPPLN(JP/2, JPM3/2, N+1).
    ''' The bounds come either from the declination limits or from the standard ring grid.
    ''' </summary>
    Private Sub CIPPLN()

        ' Le sous-programme "CIPPLN" calcule les termes d'intégration des
        ' harmoniques spheriques généralisés associés  P(L+,n+). L'intégration
        ' s'effectue sur une couronne limitée par AMINCH et AMAXCH.

        Dim KN, N, JPM1, JP, JPNUMB, NO2JP, NP1 As Integer
        Dim JDIM1, J, I, L2, CC As Integer
        Dim JP4, JP5, JPCH, JPCH2, JPP1, JPM3, NREST As Integer
        Dim JS2, JL2 As Integer


        'DETERMINATION DE NLPMAX ET NLMAX
        ' ( DIMENSIONS DES TABLEAUX INTERMEDIAIRES )

        Dim NLPMAX As Integer = Lmaxm / 2 + 1 ' ( Lmaxm=18 , NLPMAX=10 )
        Dim NLMAX As Integer = Lmaxm / 2   ' ( Lmaxm=18 , NLMAX=9 )

        ' TCCQQ is indexed by degree / 2 and by inner index / 2 + 1, so Lmaxp must not exceed
        ' Lmaxm. It is refilled for each N. CTLMP2 uses slots 1 to 8 only, so ifig_max must be at
        ' least 8.
        Dim TCCQQ(NLMAX, NLPMAX) As Double ' Remplace A
        Dim CTLMP2(ifig_max) As Double

        Dim XNP, DLNPST, CKNP, FN As Double
        Dim A, B, AC, ID, IMIN2, ILMIN2, IMAX2 As Double
        Dim SMIN2L, SPLU2L, BMOY As Double
        Dim AMINCH, AMAXCH, ANLP As Double

        ' On a non-standard grid, the upper bound is the largest positive entry of Decli_Maxi,
        ' given in degrees and converted to radians at the end.
        If Grille_Standard = 0 Then
            Dim Cb As Double
            AMAXCH = 0
            For CC = 0 To Decli_Maxi.GetLength(0) - 1
                Cb = Decli_Maxi(CC)
                If Cb > 0 Then
                    If Cb > AMAXCH Then
                        AMAXCH = Cb
                    End If
                End If
            Next
            AMINCH = 0.0
            For CC = 0 To Decli_Mini.GetLength(0) - 1
                Cb = Decli_Mini(CC)
                If Cb > 0 Then
                    If Cb < AMINCH Then
                        AMINCH = Cb
                    End If
                End If
            Next
            AMAXCH = AMAXCH * rad
            AMINCH = AMINCH * rad
        End If

        ' On the standard grid, the band runs from 0 up to Nb_Couronne_Exp steps, plus half a step
        ' when IW_Cour is 1, capped at 90 degrees. For example, 18 rings of 5 degrees with IW_Cour
        ' = 1 give 92.5, capped to 90, which is pi/2. Any other Grille_Standard value leaves both
        ' bounds at 0.
        If Grille_Standard = 1 Then
            AMAXCH = Nb_Couronne_Exp * Pas_Decli_deg + IW_Cour * Pas_Decli_deg / 2.0
            If AMAXCH > 90 Then AMAXCH = 90.0
            AMAXCH = AMAXCH * rad
            AMINCH = 0.0
        End If

        ' XNP divides every left factor by 4. ANLP is the cutoff below which a TCCQQ entry is
        ' zeroed; at 0 nothing is ever zeroed, because an absolute value is never negative.
        XNP = 4.0
        ANLP = 0.0

        For N = 0 To Lmaxp
            NREST = N - (N \ 2) * 2   ' parite de N

            ' KN is the smallest even degree not below N, and at least 2. N = 0, 1 or 2 gives 2, N
            ' = 3 or 4 gives 4, and N = 5 gives 6. Odd degrees are never visited.
            If N <= 2 Then
                KN = 2
            Else
                KN = ((N + 1) \ 2) * 2
            End If
            NP1 = N + 1
            NO2JP = N \ 2   ' NO2JP=INTEGER PART DE (N/2)
            ' FN alternates in pairs of orders: N = 0 and 1 give +1, N = 2 and 3 give -1, and N =
            ' 4 and 5 give +1.
            FN = (-1.0) ^ NO2JP
            For JP = KN To Lmaxp Step 2    ' FACTORISATION par JP / 2.....ICI AVEC LE CUMUL
                ' DE LI2 DANS LE TABLOEAU A DE SOUS
                JPNUMB = JP / 2
                ' The normalisation factor is sqrt(4JP + 2); for example, JP = 4 gives sqrt(18).
                CKNP = Sqrt(4 * JP + 2)
                For JPM1 = 0 To JP Step 2
                    JDIM1 = JPM1 / 2 + 1
                    DLNPST = 1.0
                    If JPM1 = 0 Then DLNPST = 0.5
                    ' Each entry is the product of X_Qlmn at order N and at order 0, for the same
                    ' degree and inner index JPM1, with the JPM1 = 0 term halved.
                    TCCQQ(JPNUMB, JDIM1) = FN * DLNPST * CKNP * X_Qlmn(JP, N, JPM1) * X_Qlmn(JP, 0, JPM1)
                    If Abs(TCCQQ(JPNUMB, JDIM1)) < ANLP Then TCCQQ(JPNUMB, JDIM1) = 0.0
                Next JPM1
            Next JP   ' FIN DE LA FACTORISATION PAR JP/2
            ' This pass reads rows JP/2 and JPM3/2 of TCCQQ, which the pass above filled for the
            ' current N, so the two passes cannot be merged or swapped.
            For JP = KN To Lmaxp Step 2    ' CALCUL DES TERMES INTEGRES DE PLNK

                JPNUMB = JP / 2
                For JPM3 = KN To Lmaxp Step 2    ' calcul des Transformee de Fourier du coefficient X_q^l_(s-l_p)_n

                    JP4 = JPM3 / 2
                    SMIN2L = 0.0
                    SPLU2L = 0.0
                    BMOY = 0.0
                    For JPM1 = 0 To JP Step 2   ' JPM1=L-

                        JDIM1 = JPM1 / 2 + 1
                        JPCH = JPM1 + 1
                        JPCH2 = JPM1 - 1
                        JPP1 = 1 - JPM1
                        ' A carries the JP factor once per JPM1, and B carries the JPM3 factor
                        ' once per J.
                        A = TCCQQ(JPNUMB, JDIM1) / XNP
                        For J = 0 To JPM3 Step 2   ' CALCUL EN FAIT LE COS et SIN(CHM/2 ET CHP/2)

                            JP5 = J / 2 + 1
                            B = TCCQQ(JP4, JP5)
                            AC = A * B
                            ' JPM1 and J are both even, so all four frequencies are odd and never
                            ' zero, which keeps every division below finite. JPM1 = J = 0 gives 1,
                            ' -1, 1 and 1.
                            ID = JPCH - J   ' BORNE INFERIEURE DE L'INTEGRATION DE COS
                            IMIN2 = JPCH2 + J   ' BORNE SUPERIEURE DE COS
                            ILMIN2 = J + JPP1   ' BORNE INFERIEURE DE SIN
                            IMAX2 = JPCH + J   ' BORNE SUPERIEURE DE SIN

                            ' Terms 1 to 4 are taken at AMAXCH and terms 5 to 8 at AMINCH, each
                            ' with the opposite sign of its partner. Each pair is therefore an
                            ' antiderivative evaluated between the two bounds.
                            CTLMP2(1) = -AC * Cos(ID * AMAXCH) / ID
                            CTLMP2(2) = AC * Cos(IMIN2 * AMAXCH) / IMIN2
                            CTLMP2(3) = -AC * Cos(ILMIN2 * AMAXCH) / ILMIN2
                            CTLMP2(4) = -AC * Cos(IMAX2 * AMAXCH) / IMAX2
                            CTLMP2(5) = AC * Cos(ID * AMINCH) / ID
                            CTLMP2(6) = -AC * Cos(IMIN2 * AMINCH) / IMIN2
                            CTLMP2(7) = AC * Cos(ILMIN2 * AMINCH) / ILMIN2
                            CTLMP2(8) = AC * Cos(IMAX2 * AMINCH) / IMAX2
                            ' For odd N, the terms in IMIN2 and IMAX2 change sign at both bounds.
                            If NREST <> 0 Then
                                CTLMP2(2) = -CTLMP2(2)
                                CTLMP2(4) = -CTLMP2(4)
                                CTLMP2(6) = -CTLMP2(6)
                                CTLMP2(8) = -CTLMP2(8)
                            End If
                            ' Negative and positive terms go to separate accumulators, which are
                            ' added only when the entry is stored.
                            For L2 = 1 To 8
                                If CTLMP2(L2) < 0 Then
                                    SMIN2L = SMIN2L + CTLMP2(L2)
                                Else
                                    SPLU2L = SPLU2L + CTLMP2(L2)
                                End If
                            Next L2

                        Next J
                    Next JPM1
                    ' BMOY stays 0, so the entry is the sum of the two partial sums. The third
                    ' index is N + 1, so order 0 lands in slot 1.
                    TIPPLN(JPNUMB, JP4, NP1) = BMOY + SMIN2L + SPLU2L

                Next JPM3
            Next JP   ' FIN DU CALCUL DES TERMES INTEGRES DE P(L+,N+) POUR LA MINEM

        Next N  ' FIN DU CALCUL DES TIPPLN POUR TOUTES LES MINEM

        ' At log level 2 or more, only degree pairs whose members are 4 or Lmaxp are printed, each
        ' with its first max(JP, JPM3) + 1 order slots. N is reused here as that count.
        If Ecriture_Log >= 2 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From ""CIPPLN"" routine ")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")

            For JP = 4 To Lmaxp Step 2
                If JP = 4 Or JP = Lmaxp Then
                    JPNUMB = JP / 2
                    JS2 = JP + 1
                    For JPM3 = 4 To Lmaxp Step 2
                        If JPM3 = 4 Or JPM3 = Lmaxp Then
                            JP4 = JPM3 / 2
                            JL2 = JPM3 + 1
                            N = JS2
                            If JL2 > JS2 Then N = JL2
                            Dummy_txt = "  L = " & JP.ToString & " LP = " & JPM3.ToString
                            For I = 1 To N
                                Dummy_txt += "  " & TIPPLN(JPNUMB, JP4, I).ToString("#.000000")
                            Next I
                            IMP.WriteLine(" ")
                            IMP.WriteLine(Dummy_txt)
                            IMP.WriteLine(" ")
                        End If
                    Next JPM3
                End If
            Next JP

        End If

    End Sub

    ''' <summary>
    ''' Per-figure twin of CIPPLN. For grid types -1 and 0, the band bounds come from
    ''' Decli_Mini(i_fig) and Decli_Maxi(i_fig); for type 1 they come from the standard grid.
    ''' Results go to TIPPLN_irreg under index i_fig. The inner computation matches CIPPLN line for
    ''' line, so a formula change in one routine must be carried to the other.
    ''' </summary>
    Private Sub CIPPLN_irreg(ByRef i_fig As Integer)

        ' Le sous-programme "CIPPLN_irreg" calcule les termes d'intégration des
        ' harmoniques spheriques généralisés associés  P(L+,n+). L'intégration
        ' s'effectue sur une couronne limitée par AMINCH et AMAXCH.
        ' i_fig represente la figure des poles corespondant au plan de 
        ' reflexion hk.

        Dim N, KN, NO2JP, JPNUMB, JDIM1, NP1 As Integer
        Dim JPM3, JP4, JPM1, JPCH, JPCH2, JPP1, I, J, JP5 As Integer
        Dim L2, NREST, JL2, JS2 As Integer

        'DETERMINATION DE NLPMAX ET NLMAX
        ' ( DIMENSIONS DES TABLEAUX INTERMEDIAIRES )

        Dim NLPMAX As Integer = Lmaxm / 2 + 1 ' ( Lmaxm=18 , NLPMAX=10 )
        Dim NLMAX As Integer = Lmaxm / 2   ' ( Lmaxm=18 , NLMAX=9 )

        ' The same layout and size rule as in CIPPLN applies: Lmaxp must not exceed Lmaxm.
        Dim TCCQQ(NLMAX, NLPMAX) As Double ' Remplace A

        Dim XNP, CTLMP2(8), ANLP, DLNPST, CKNP, FN As Double
        Dim AMINCH, AMAXCH, A, B, AC, ID, IMIN2, ILMIN2, IMAX2 As Double
        Dim SMIN2L, SPLU2L, BMOY As Double

        ' lecture....dans "Extracrist"...des bornes maxi et mini Min et Max des couronnes

        If Grille_Standard = -1 Then
            ' Grid types -1 and 0 both read this figure's own limits, given in degrees and
            ' converted with rad.
            AMAXCH = Decli_Maxi(i_fig) * rad
            AMINCH = Decli_Mini(i_fig) * rad
        End If

        If Grille_Standard = 0 Then
            AMAXCH = Decli_Maxi(i_fig) * rad
            AMINCH = Decli_Mini(i_fig) * rad
        End If

        ' Grid type 1 ignores i_fig and uses the same capped band as CIPPLN.
        If Grille_Standard = 1 Then
            AMAXCH = Nb_Couronne_Exp * Pas_Decli_deg + IW_Cour * Pas_Decli_deg / 2.0
            If AMAXCH > 90 Then AMAXCH = 90.0
            AMAXCH = AMAXCH * rad
            AMINCH = 0.0
        End If

        XNP = 4.0
        ANLP = 0.0

        ' From here on the algorithm matches CIPPLN, including KN, FN, the odd frequencies and the
        ' eight closed-form terms.
        For N = 0 To Lmaxp
            NREST = N - (N \ 2) * 2   ' parite de N
            If N <= 2 Then
                KN = 2
            Else
                KN = ((N + 1) \ 2) * 2
            End If
            NP1 = N + 1
            NO2JP = N \ 2   ' NO2JP=INTEGER PART DE (N/2)
            FN = (-1.0) ^ NO2JP
            For JP = KN To Lmaxp Step 2    ' FACTORISATION par JP / 2.....ICI AVEC LE CUMUL
                ' DE LI2 DANS LE TABLOEAU A DE SOUS
                JPNUMB = JP / 2
                CKNP = Sqrt(4 * JP + 2)
                For JPM1 = 0 To JP Step 2
                    JDIM1 = JPM1 / 2 + 1
                    DLNPST = 1.0
                    If JPM1 = 0 Then DLNPST = 0.5
                    TCCQQ(JPNUMB, JDIM1) = FN * DLNPST * CKNP * X_Qlmn(JP, N, JPM1) * X_Qlmn(JP, 0, JPM1)
                    If Abs(TCCQQ(JPNUMB, JDIM1)) < ANLP Then TCCQQ(JPNUMB, JDIM1) = 0.0
                Next JPM1
            Next JP   ' FIN DE LA FACTORISATION PAR JP/2
            For JP = KN To Lmaxp Step 2    ' CALCUL DES TERMES INTEGRES DE PLNK

                JPNUMB = JP / 2
                For JPM3 = KN To Lmaxp Step 2    ' calcul des Transformee de Fourier du coefficient X_q^l_(s-l_p)_n

                    JP4 = JPM3 / 2
                    SMIN2L = 0.0
                    SPLU2L = 0.0
                    BMOY = 0.0
                    For JPM1 = 0 To JP Step 2   ' JPM1=L-

                        JDIM1 = JPM1 / 2 + 1
                        JPCH = JPM1 + 1
                        JPCH2 = JPM1 - 1
                        JPP1 = 1 - JPM1
                        A = TCCQQ(JPNUMB, JDIM1) / XNP
                        For J = 0 To JPM3 Step 2   ' CALCUL EN FAIT LE COS et SIN(CHM/2 ET CHP/2)

                            JP5 = J / 2 + 1
                            B = TCCQQ(JP4, JP5)
                            AC = A * B
                            ID = JPCH - J   ' BORNE INFERIEURE DE L'INTEGRATION DE COS
                            IMIN2 = JPCH2 + J   ' BORNE SUPERIEURE DE COS
                            ILMIN2 = J + JPP1   ' BORNE INFERIEURE DE SIN
                            IMAX2 = JPCH + J   ' BORNE SUPERIEURE DE SIN

                            CTLMP2(1) = -AC * Cos(ID * AMAXCH) / ID
                            CTLMP2(2) = AC * Cos(IMIN2 * AMAXCH) / IMIN2
                            CTLMP2(3) = -AC * Cos(ILMIN2 * AMAXCH) / ILMIN2
                            CTLMP2(4) = -AC * Cos(IMAX2 * AMAXCH) / IMAX2
                            CTLMP2(5) = AC * Cos(ID * AMINCH) / ID
                            CTLMP2(6) = -AC * Cos(IMIN2 * AMINCH) / IMIN2
                            CTLMP2(7) = AC * Cos(ILMIN2 * AMINCH) / ILMIN2
                            CTLMP2(8) = AC * Cos(IMAX2 * AMINCH) / IMAX2
                            If NREST <> 0 Then
                                CTLMP2(2) = -CTLMP2(2)
                                CTLMP2(4) = -CTLMP2(4)
                                CTLMP2(6) = -CTLMP2(6)
                                CTLMP2(8) = -CTLMP2(8)
                            End If
                            For L2 = 1 To 8
                                If CTLMP2(L2) < 0 Then
                                    SMIN2L = SMIN2L + CTLMP2(L2)
                                Else
                                    SPLU2L = SPLU2L + CTLMP2(L2)
                                End If
                            Next L2

                        Next J
                    Next JPM1
                    ' Results are stored per figure, so each call fills only the slice for its own
                    ' i_fig.
                    TIPPLN_irreg(JPNUMB, JP4, NP1, i_fig) = BMOY + SMIN2L + SPLU2L

                Next JPM3
            Next JP   ' FIN DU CALCUL DES TERMES INTEGRES DE P(L+,N+) POUR LA MINEM

        Next N  ' FIN DU CALCUL DES TIPPLN POUR TOUTES LES MINEM


        ' The printed pairs are chosen as in CIPPLN, but the values use default formatting.
        If Ecriture_Log >= 2 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From ""CIPPLN_irreg"" routine ")
            IMP.WriteLine("       Figure # " & i_fig.ToString)
            IMP.WriteLine(" ")

            For JP = 4 To Lmaxp Step 2
                If JP = 4 Or JP = Lmaxp Then
                    JPNUMB = JP / 2
                    JS2 = JP + 1
                    For JPM3 = 4 To Lmaxp Step 2
                        If JPM3 = 4 Or JPM3 = Lmaxp Then
                            JP4 = JPM3 / 2
                            JL2 = JPM3 + 1
                            N = JS2
                            If JL2 > JS2 Then N = JL2
                            Dummy_txt = "  L = " & JP.ToString & " LP = " & JPM3.ToString
                            For I = 1 To N
                                Dummy_txt += "  " & TIPPLN_irreg(JPNUMB, JP4, I, i_fig).ToString
                            Next I
                            IMP.WriteLine(" ")
                            IMP.WriteLine(Dummy_txt)
                            IMP.WriteLine(" ")
                        End If
                    Next JPM3
                End If
            Next JP

        End If

    End Sub

    ''' <summary>
    ''' Inverts the N by N matrix AQ in place by Gauss-Jordan elimination with full pivoting,
    ''' working on a column-major copy in A. L and M record each step's pivot row and column, so the
    ''' swaps can be undone on the inverse at the end. D returns the product of the pivots, or 0
    ''' when a zero pivot stops the work. All arrays start at index 1, so L and M need N + 1 slots
    ''' and A needs N*N + 1. Example: N = 1 and AQ(1,1) = 5 give D = 5 and AQ(1,1) = 0.2.
    ''' </summary>
    Private Sub WMINV(ByRef AQ(,) As Double, ByRef N As Integer, ByRef D As Double, ByRef L() As Integer, ByRef M() As Integer, ByRef A() As Double)

        ' Le sous-programme "WMINV" effectue l'inversion de matrice

        Dim I, IJ, IK, J, K, KI, KJ, KK As Integer
        Dim NK, IZ, JI, JP, JK, JQ, JR, NN As Integer
        Dim BIGA, HOLD As Double

        'SEARCH FOR LARGEST ELEMENT

        For I = 1 To N
            For J = 1 To N
                IJ = (I - 1) * N + J
                A(IJ) = AQ(J, I)
            Next J
        Next I

        D = 1.0
        NK = -N
        For K = 1 To N
            NK = NK + N
            L(K) = K
            M(K) = K
            KK = NK + K
            ' The search starts from the diagonal value and scans the remaining block of rows and
            ' columns K to N.
            BIGA = A(KK)
            For J = K To N
                IZ = N * (J - 1)
                For I = K To N
                    IJ = IZ + I
                    ' Only a strictly larger magnitude replaces BIGA, so among equal magnitudes
                    ' the first one met, column by column, is kept.
                    If (Abs(BIGA) - Abs((A(IJ))) < 0) Then
                        BIGA = A(IJ)
                        L(K) = I
                        M(K) = J
                    End If
                Next I
            Next J

            'INTERCHANGE ROWS

            J = L(K)
            ' When the pivot row lies below K, rows K and J are swapped across all columns, and
            ' the old row K is negated as it moves to row J.
            If (J - K <= 0) Then GoTo L30
            KI = K - N
            For I = 1 To N
                KI = KI + N
                HOLD = (-1.0) * A(KI)
                JI = KI - K + J
                A(KI) = A(JI)
                A(JI) = HOLD
            Next I

            'INTERCHANGE COLUMNS
L30:
            I = M(K)
            If (I - K <= 0) Then GoTo L50
            JP = N * (I - 1)
            For J = 1 To N
                JK = NK + J
                JI = JP + J
                HOLD = (-1.0) * A(JK)
                A(JK) = A(JI)
                A(JI) = HOLD
            Next J

            'DIVIDE COLUMN BY-MINUS PIVOT(VALUE OF PIVOT ELEMENT IS
            'CONTAINED IN BIGA

L50:
            ' A zero pivot means the whole remaining block is zero. D becomes 0 and control jumps
            ' straight to the copy-back, so AQ then holds partly reduced values rather than an
            ' inverse, and callers must test D.
            If (BIGA = 0) Then
                D = 0.0
                GoTo L150
            End If

            ' Every entry of the pivot column except the pivot itself is divided by minus the
            ' pivot.
            For I = 1 To N
                If (I - K <> 0) Then
                    IK = NK + I
                    A(IK) = A(IK) / (-BIGA)
                End If
            Next I

            'REDUCE MATRIX

            For I = 1 To N
                ' Each entry outside row K and column K gains the scaled pivot-column entry of its
                ' row times the pivot-row entry of its column. KJ addresses that row K entry.
                IK = NK + I
                HOLD = A(IK)
                IJ = I - N
                For J = 1 To N
                    IJ = IJ + N
                    If (I - K <> 0) And (J - K <> 0) Then
                        KJ = IJ - I + K
                        A(IJ) = (HOLD * A(KJ)) + A(IJ)
                    End If
                Next J
            Next I

            'DIVIDE ROW BY PIVOT
            KJ = K - N
            ' The pivot row is then divided by the pivot, skipping the pivot itself, which is
            ' replaced by its reciprocal just below.
            For J = 1 To N
                KJ = KJ + N
                If (J - K = 0) Then GoTo L90
                A(KJ) = A(KJ) / BIGA
L90:
            Next J

            'PRODUCT OF PIVOTS

            D = D * BIGA

            'REPLACE PIVOT BY RECIPROCAL

            A(KK) = 1.0 / BIGA
        Next K

        'FINAL ROW AND COLUMN INTERCHANGE

        K = N
L100:
        ' Swaps are undone from step N - 1 down to 1. K is decremented before use, so step N,
        ' which had only one candidate, is never revisited.
        K = K - 1
        If (K <= 0) Then GoTo L150
        I = L(K)
        ' A row exchange made at step K becomes, here, an exchange of columns K and L(K) of the
        ' inverse, again with one side negated.
        If (I - K <= 0) Then GoTo L120
        JQ = N * (K - 1)
        JR = N * (I - 1)
        For J = 1 To N
            JK = JQ + J
            HOLD = A(JK)
            JI = JR + J
            A(JK) = (-1.0) * A(JI)
            A(JI) = HOLD
        Next J
L120:
        ' Likewise, a column exchange made at step K becomes an exchange of rows K and M(K).
        J = M(K)
        If (J - K <= 0) Then GoTo L100
        KI = K - N
        For I = 1 To N
            KI = KI + N
            HOLD = A(KI)
            JI = KI - K + J
            A(KI) = (-1.0) * A(JI)
            A(JI) = HOLD
        Next I
        GoTo L100
L150:
        NN = N * N
        For I = 1 To NN
            J = 1 + (I - 1) \ N
            K = I - (J - 1) * N
            AQ(K, J) = A(I)
        Next I

    End Sub

    Private Sub CALCSP_XRAY_GR()

        ' Le sous-programme "CALCSP_XRAY_GR" calcule les tables de cosinus, sinus
        ' et de leurs primitives sur les cases azimutales (TCOS, TSIN, PCOS, PSIN),
        ' puis, sur la grille standard de couronnes, les termes P(l,n) (PLNK),
        ' leurs primitives (PPLNK, PPL0K) et les sommes PPLLP, PINT2 et GAMAL.

        Dim N, JP, JPNUMB, IP, JP5, JPM3, L, M, K, MIN, NAU, L1, L2 As Integer
        Dim I, J, J2 As Integer

        'DETERMINATION DE NLPMAX
        ' ( DIMENSION DU TABLEAU INTERMEDIAIRE )

        Dim NLPMAX As Integer = Lmaxm / 2 + 1 ' ( Lmaxm=18 , NLPMAX=10 )
        '-----------------------------------------------------------------

        Dim ZLPP5(4) As Double
        ' ZLPP3 holds, for the current degree N and order J, one coefficient per even inner index,
        ' at slot JPM3/2 + 1.
        Dim ZLPP3(NLPMAX) As Double

        ' AZIM holds ring boundaries in degrees; slot I + 1 is the upper edge of ring I.
        Dim AZIM(Nb_Couronne + 1) As Double

        Dim AZIM_Case(Nb_Case) As Double

        Dim BORECHI, BORPHI, XK, AZS, BMIN, BMAX, E, E1, E2 As Double
        Dim SMIN1, SPL1, SMIN2L, SPLU2L As Double
        Dim CKNP, SENS, FAYOLE, CHI, ANG_PHI, A_Cos, A_Sin, JP_Bmin, JM_Bmin As Double
        Dim ANG_P_Max, ANG_M_Max, ANG_P_Min, ANG_M_Min As Double
        Dim SPL, SMIN, A_PPL, SP1P, SM1P, CI, CI1 As Double


        '****************************************************************

        Azimuth_ini = (1 - IW_Case) * Pas_Azimuth_rad / 2.0

        ' With IW_Case = 0 the first centre sits half a step from 0; otherwise it sits at 0. A 5
        ' degree step gives centres 2.5, 7.5, ... or 0, 5, ..., and each cell spans its centre
        ' plus or minus half a step.
        For I = 1 To Nb_Case
            AZIM_Case(I) = (I - 1) * Pas_Azimuth_rad + Azimuth_ini
            BORPHI = AZIM_Case(I) - Pas_Azimuth_rad / 2.0
            BORECHI = AZIM_Case(I) + Pas_Azimuth_rad / 2.0
            ' Column N stores frequency k = N - 1, from 0 to Lmaxp. TCOS and TSIN sample cos(k
            ' phi) and sin(k phi) at the cell centre, and PCOS and PSIN integrate them over the
            ' cell.
            For N = 1 To Lmaxp + 1
                XK = N - 1
                TCOS(I, N) = Cos(XK * AZIM_Case(I))
                TSIN(I, N) = Sin(XK * AZIM_Case(I))
                ' For k = 0 the integrals are the cell width and 0, which avoids dividing by k.
                If N = 1 Then
                    PCOS(I, N) = Pas_Azimuth_rad
                    PSIN(I, N) = 0.0
                Else
                    PCOS(I, N) = (Sin(XK * BORECHI) - Sin(XK * BORPHI)) / XK
                    PSIN(I, N) = (Cos(XK * BORPHI) - Cos(XK * BORECHI)) / XK
                End If
            Next N
        Next I

        ' At log level 4, the first three and last three cells are printed for the three lowest
        ' and three highest frequencies.
        If Ecriture_Log >= 4 Then

            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("  From ""CALCSP_XRAY_GR"" routine :")
            IMP.WriteLine("  Sinus, Cosinus and primitives :")

            For N = 0 To Lmaxp
                I = N + 1
                If N <= 2 Or N >= Lmaxp - 2 Then

                    IMP.WriteLine(" ")
                    IMP.WriteLine("          N = " & N.ToString)
                    IMP.WriteLine(" ")
                    IMP.WriteLine("      Phi       borne 1       borne 2         cos        sin          prim. cos          prim. sin")

                    For J = 1 To 3
                        AZS = AZIM_Case(J)
                        BMIN = AZS - Pas_Azimuth_rad / 2.0
                        BMAX = AZS + Pas_Azimuth_rad / 2.0
                        IMP.WriteLine("      " & (AZIM_Case(J) * deg).ToString("#.00") & "      " & (BMIN * deg).ToString("#.00") & "        " & (BMAX * deg).ToString("#.00") & "             " & TCOS(J, I).ToString("#.0000") & "           " & TSIN(J, I).ToString("#.0000") & "         " & PCOS(J, I).ToString("#.0000") & "    " & PSIN(J, I).ToString("#.0000"))
                    Next J
                    IMP.WriteLine(" ")
                    For J2 = 1 To 3
                        J = Nb_Case + 1 - J2
                        AZS = AZIM_Case(J)
                        BMIN = AZS - Pas_Azimuth_rad / 2.0
                        BMAX = AZS + Pas_Azimuth_rad / 2.0
                        IMP.WriteLine("      " & (AZIM_Case(J) * deg).ToString("#.00") & "      " & (BMIN * deg).ToString("#.00") & "        " & (BMAX * deg).ToString("#.00") & "             " & TCOS(J, I).ToString("#.0000") & "           " & TSIN(J, I).ToString("#.0000") & "         " & PCOS(J, I).ToString("#.0000") & "    " & PSIN(J, I).ToString("#.0000"))
                    Next J2

                End If

            Next N

        End If

        '****************************************************
        '  grille standard
        '****************************************************
        NAU = Nb_Couronne + IW_Cour
        ' E1 and E2 shift the grid by half a step. With IW_Cour = 0 and 5 degree steps, centres
        ' CFI are 2.5, 7.5, ... and boundaries are 0, 5, 10, .... With IW_Cour = 1, centres are 0,
        ' 5, ... and boundaries are 2.5, 7.5, ..., after a first edge forced to 0.
        E = Pas_Decli_deg / 2.0
        E1 = (1 - IW_Cour) * E
        E2 = IW_Cour * E
        For I = 1 To NAU
            CFI(I) = (I - 1) * Pas_Decli_deg + E1
            AZIM(I) = (I - 1) * Pas_Decli_deg - E2
            If I = 1 Then AZIM(1) = 0
            COSBFI(I) = Cos(AZIM(I) * rad)
        Next I
        ' The first edge is pinned to 0 degrees and the top edge to 90, with their cosines set
        ' exactly to 1 and 0, whatever the step.
        AZIM(1) = 0
        COSBFI(1) = 1.0
        AZIM(NAU + 1) = 90
        COSBFI(NAU + 1) = 0

        ' MIN numbers the (N, J) rows of PLNK consecutively: N = 2 uses rows 1 to 3, N = 4 uses
        ' rows 4 to 8, and so on.
        JP = 1
        MIN = 0
        For N = 2 To Lmaxp Step 2
            JPNUMB = N / 2
            CKNP = Sqrt(4 * N + 2)
            IP = -1
            For J = 0 To N
                MIN = MIN + 1
                ' IP flips sign with J, so even J take the cosine branch and odd J the sine
                ' branch. SENS repeats in pairs: J = 0 and 1 give +1, J = 2 and 3 give -1, and J =
                ' 4 and 5 give +1.
                IP = -IP
                If IP > 0 Then
                    SENS = (-1) ^ (J / 2)
                Else
                    SENS = (-1) ^ ((J - 1) / 2)
                End If
                ' This is the same coefficient product as TCCQQ in CIPPLN, but with order J and
                ' sign SENS; the JPM3 = 0 term is halved.
                For JPM3 = 0 To N Step 2
                    JP5 = JPM3 / 2 + 1
                    FAYOLE = 1.0
                    If JPM3 = 0 Then FAYOLE = 0.5
                    ZLPP3(JP5) = SENS * FAYOLE * CKNP * X_Qlmn(N, J, JPM3) * X_Qlmn(N, 0, JPM3)
                Next JPM3
                For I = 1 To NAU
                    CHI = CFI(I)
                    BORPHI = AZIM(I)
                    BORECHI = AZIM(I + 1)
                    SPLU2L = 0.0 : SMIN2L = 0.0
                    SPL1 = 0.0 : SMIN1 = 0.0
                    If IP > 0 Then
                        For JPM3 = 0 To N Step 2
                            JP5 = JPM3 / 2 + 1
                            ' The product is formed before Mod and reduced modulo 360 degrees
                            ' before conversion to radians. Mod keeps the sign of its left side,
                            ' so the negative multiples below stay within (-360, 0].
                            ANG_PHI = (CHI * JPM3 Mod 360.0) * rad
                            A_Cos = ZLPP3(JP5) * Cos(ANG_PHI)
                            If A_Cos >= 0 Then
                                SPLU2L = SPLU2L + A_Cos
                            Else
                                SMIN2L = SMIN2L + A_Cos
                            End If
                            ' JPM3 is even, so JPM3 + 1 and JPM3 - 1 are odd and neither divisor
                            ' can be zero.
                            JP_Bmin = JPM3 + 1
                            JM_Bmin = JPM3 - 1
                            ANG_P_Max = (JP_Bmin * BORECHI Mod 360.0) * rad
                            ANG_M_Max = (JM_Bmin * BORECHI Mod 360.0) * rad
                            ANG_P_Min = (JP_Bmin * BORPHI Mod 360.0) * rad
                            ANG_M_Min = (JM_Bmin * BORPHI Mod 360.0) * rad
                            ' With m = JPM3, these four terms give twice the ring integral of
                            ' cos(m chi) sin chi, since that integrand equals half of
                            ' sin((m+1)chi) - sin((m-1)chi). The 0.5 is applied when PPLNK is
                            ' stored.
                            ZLPP5(1) = -ZLPP3(JP5) * Cos(ANG_P_Max) / JP_Bmin
                            ZLPP5(2) = ZLPP3(JP5) * Cos(ANG_M_Max) / JM_Bmin
                            ZLPP5(3) = ZLPP3(JP5) * Cos(ANG_P_Min) / JP_Bmin
                            ZLPP5(4) = -ZLPP3(JP5) * Cos(ANG_M_Min) / JM_Bmin
                            For K = 1 To 4
                                If ZLPP5(K) >= 0 Then
                                    SPL1 = SPL1 + ZLPP5(K)
                                Else
                                    SMIN1 = SMIN1 + ZLPP5(K)
                                End If
                            Next K
                        Next JPM3
                    Else
                        ' Odd orders use sines. JPM3 starts at 2 because the m = 0 term is zero
                        ' for both the value and the integral.
                        For JPM3 = 2 To N Step 2
                            JP5 = JPM3 / 2 + 1
                            ANG_PHI = (CHI * JPM3 Mod 360.0) * rad
                            A_Sin = ZLPP3(JP5) * Sin(ANG_PHI)
                            If A_Sin >= 0 Then
                                SPLU2L = SPLU2L + A_Sin
                            Else
                                SMIN2L = SMIN2L + A_Sin
                            End If
                            JP_Bmin = JPM3 + 1
                            JM_Bmin = JPM3 - 1
                            ANG_P_Max = (JP_Bmin * BORECHI Mod 360.0) * rad
                            ANG_M_Max = (JM_Bmin * BORECHI Mod 360.0) * rad
                            ANG_P_Min = (JP_Bmin * BORPHI Mod 360.0) * rad
                            ANG_M_Min = (JM_Bmin * BORPHI Mod 360.0) * rad
                            ' Likewise, these terms give twice the ring integral of sin(m chi) sin
                            ' chi, using sin((m-1)chi)/(m-1) - sin((m+1)chi)/(m+1) evaluated at
                            ' the two edges.
                            ZLPP5(1) = ZLPP3(JP5) * Sin(ANG_M_Max) / JM_Bmin
                            ZLPP5(2) = -ZLPP3(JP5) * Sin(ANG_P_Max) / JP_Bmin
                            ZLPP5(3) = -ZLPP3(JP5) * Sin(ANG_M_Min) / JM_Bmin
                            ZLPP5(4) = ZLPP3(JP5) * Sin(ANG_P_Min) / JP_Bmin
                            For K = 1 To 4
                                If ZLPP5(K) >= 0 Then
                                    SPL1 = SPL1 + ZLPP5(K)
                                Else
                                    SMIN1 = SMIN1 + ZLPP5(K)
                                End If
                            Next K
                        Next JPM3
                    End If
                    ' PLNK is the series value at the ring centre. PPLNK is the series integrated
                    ' over the ring with weight sin chi.
                    PLNK(MIN, I) = SPLU2L + SMIN2L
                    PPLNK(MIN, I) = 0.5 * (SPL1 + SMIN1)
                    ' The J = 0 integral for each even degree is kept as PPL0K(N/2, I), the only
                    ' table the sums below read.
                    If J = 0 Then PPL0K(JPNUMB, I) = PPLNK(MIN, I)
                Next I
            Next J
            JP = JP + (N * N + 3 * N + 2) / 2
        Next N


        ' At log level 4, degrees up to 4 and degree Lmaxp are printed for their two lowest and
        ' two highest orders, at rings 1, 2 and Nb_Couronne.
        If Ecriture_Log >= 4 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("    l  n    Khi: ,  P(l,n)   Khi: ,  P(l,n)   Khi: ,  P(l,n)  ")
            IMP.WriteLine(" ")

            MIN = 0
            For N = 2 To Lmaxp Step 2
                For J = 0 To N
                    MIN = MIN + 1
                    If ((N <= 4) Or (N = Lmaxp)) And ((J <= 1) Or (J >= N - 1)) Then

                        IMP.WriteLine("    " & N.ToString & "  " & J.ToString & "   " & CFI(1).ToString("#.00") & "     " & PLNK(MIN, 1).ToString("#.0000") & "    " & CFI(2).ToString("#.00") & "     " & PLNK(MIN, 2).ToString("#.0000") & "    " & CFI(Nb_Couronne).ToString("#.0000") & "  " & PLNK(MIN, Nb_Couronne).ToString("#.0000"))
                        IMP.WriteLine(" ")
                        IMP.WriteLine("    prim:           " & PPLNK(MIN, 1).ToString("#.0000") & "            " & PPLNK(MIN, 2).ToString("#.0000") & "           " & PPLNK(MIN, Nb_Couronne).ToString("#.0000"))

                    End If
                Next J
            Next N
        End If

        ' The sums cover only the measured rings, 1 to Nb_Couronne_Exp.
        L1 = 1
        L2 = Nb_Couronne_Exp
        For N = 2 To Lmaxp Step 2
            K = N / 2
            For M = 2 To N Step 2
                L = M / 2
                SPL = 0.0
                SMIN = 0.0
                For I = L1 To L2
                    ' PPLLP(K, L) is the sum over rings of PPL0K(K, I) * PPL0K(L, I). M runs only
                    ' up to N, so L <= K, and both cells are written to keep the table symmetric.
                    A_PPL = PPL0K(K, I) * PPL0K(L, I)
                    If A_PPL >= 0 Then
                        SPL = SPL + A_PPL
                    Else
                        SMIN = SMIN + A_PPL
                    End If
                Next I
                PPLLP(K, L) = SPL + SMIN
                PPLLP(L, K) = SPL + SMIN
            Next M
        Next N

        ' PINT2(K) sums PPL0K(K, I) over the measured rings. GAMAL(K) sums PPL0K(K, I) *
        ' (COSBFI(I) - COSBFI(I + 1)), weighting each ring by the difference of its boundary
        ' cosines.
        For N = 2 To Lmaxp Step 2
            K = N / 2
            SP1P = 0.0
            SM1P = 0.0
            SPL = 0.0
            SMIN = 0.0
            For I = L1 To L2
                CI = COSBFI(I)
                CI1 = COSBFI(I + 1)
                A_PPL = PPL0K(K, I)
                ' Positive and negative parts go to separate accumulators. For each ring, the two
                ' updates add A_PPL * CI and subtract A_PPL * CI1. For example, a ring from 0 to 5
                ' degrees weights its term by 1 - cos 5 degrees, about 0.0038.
                If A_PPL >= 0 Then
                    SP1P = SP1P + A_PPL
                    SPL = SPL + A_PPL * CI
                    SMIN = SMIN - A_PPL * CI1
                Else
                    SM1P = SM1P + A_PPL
                    SMIN = SMIN + A_PPL * CI
                    SPL = SPL - A_PPL * CI1
                End If
            Next I
            PINT2(K) = SP1P + SM1P
            GAMAL(K) = SPL + SMIN
        Next N

        ' Only a confirmation line is logged; the tables themselves are not printed.
        If Ecriture_Log >= 4 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("      PINT2 and GAMAL Calculated")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
        End If

    End Sub

End Class

' Computes inverse pole figures from harmonic coefficients and, for cylindrical texture
' components, their volume fractions. Each calfpinv variant first collapses Coef_C/Coef_CI (or
' their cyclic counterparts) with PLNK_IPF and the beta angle of figure JFPINV into per-degree
' terms C1 and C2. It then evaluates 1 plus their sum against XK_IPF over every crown and cell
' into vfpp, stores the extremes in FDPMAX/FDPMIN and can write a summary to IMP. The variants
' differ in which degrees L they visit and in how L maps to a table row. Calcul_Volume picks a
' fixed chain of routines from the phase's symmetry code; the cubic chain includes Cvolct98, and
' unsupported codes end with Texturex_Succes set to False.
Imports System.IO
Partial Friend Class Texturex_Fortran

    '****************************************************************************************
    '****************************************************************************************
    ' VARIABLES POUR LE CALCUL RAPIDE DES FIGURES DE POLE
    '****************************************************************************************

    '****************************************************************************************
    ' 20200107
    '****************************************************************************************

    '****************************************************************************************
    ' figures de pôle inverses, voir calfpinv 2001

    '****************************************************************************************
#Region "Calul des figure de pole par methode rapide"
    ''' <summary>
    ''' Works on even degrees from 4 upward. The first loop reduces each coefficient row (L, J) of
    ''' figure JFPINV to real terms by summing over N = 0..L, and the second evaluates the figure on
    ''' the whole grid. JFPINV is only read. C1 has a second bound of 4, so MdL(L) must stay at or
    ''' below 4 for every L reached, and Lmaxp/2 must not pass the row bound CInt(Lmaxm/2).
    ''' </summary>
    Private Sub calfpinv_cub(ByRef JFPINV As Integer) 'New 20180302

        Dim LT, l_1, M, J, N, L, PN, nc, nb As Integer
        Dim memPL, memCM, memCS, CMP, CSP, SA, SB, COEFF, Anglemax, Anglemaxfi, Anglemin, Angleminfi, Fmax, Fmin As Double
        Dim C1, C2 As Double(,)
        ReDim C1(CInt(Lmaxm / 2), 4)
        ReDim C2(CInt(Lmaxm / 2), 4)
        For L = 4 To Lmaxp Step 2
            ' For even L the halving is exact: L = 4 gives row 2 and L = 6 gives row 3, so rows 0
            ' and 1 stay zero here.
            LT = CInt(L / 2.0)
            M = MdL(L)

            ' Degree weight 4π/(2L+1); for L = 4 this is 4π/9 ≈ 1.396.
            COEFF = 4.0 * Math.PI / (2 * L + 1)
            For J = 1 To M
                SA = 0.0
                SB = 0.0
                For N = 0 To L
                    ' The angle is CBETA(JFPINV), the entry for this figure, so the cosines and
                    ' sines depend only on N and not on the grid cell.
                    CMP = Math.Cos(N * CBETA(JFPINV))
                    CSP = Math.Sin(N * CBETA(JFPINV))
                    PN = N + 1

                    ' The N = 0 term is halved on the cosine side and dropped on the sine side;
                    ' for N > 0 both parts count in full.
                    If N = 0 Then
                        memCM = 0.5
                        memCS = 0.0
                    Else
                        memCM = 1.0
                        memCS = 1.0
                    End If
                    ' PLNK_IPF is read at row LT, not L, so its layout must follow the same halved
                    ' indexing. SA takes the sign-alternating combination (-1)^N·P·(C·cos −
                    ' CI·sin), and SB takes (CI·cos + C·sin) without the sign; for N = 1 the SA
                    ' term flips sign and the SB term does not.
                    memPL = PLNK_IPF(LT, PN, JFPINV)
                    '
                    SA = SA + (-1) ^ N * memPL * (Coef_C(L, J, PN) * CMP * memCM - Coef_CI(L, J, PN) * CSP * memCS)
                    SB = SB + memPL * (Coef_CI(L, J, PN) * CMP * memCM + Coef_C(L, J, PN) * CSP * memCS)

                Next N

                ' Both terms carry the degree weight and the factor r2spi.
                C1(LT, J) = COEFF * SA * r2spi
                C2(LT, J) = COEFF * SB * r2spi

            Next J

        Next L

        '   Figure de pole dans l'espace reciproque (nc,nb,l) construction a l'aide de c1 et c2

        For nc = 1 To Nb_Couronne
            ' Each cell (nb, nc) is filled independently from the finished C1 table, so the first
            ' loop must be complete before this one starts.
            For nb = 1 To Nb_Case
                SA = 0.0
                For L = 4 To Lmaxp Step 2
                    LT = CInt(L / 2.0)
                    ' XK_IPF is indexed one row lower than C1: L = 4 reads C1 row 2 but XK_IPF row
                    ' 1, so in this cubic layout XK_IPF's row 1 holds degree 4.
                    l_1 = LT - 1
                    M = MdL(L)

                    For J = 1 To M
                        SA = SA + C1(LT, J) * XK_IPF(l_1, J, nc, nb)
                    Next J

                Next L
                ' The constant 1 is the uniform level: if every C1 is zero, each cell comes out as
                ' exactly 1.
                vfpp(nb, nc, JFPINV) = 1 + SA
            Next nb
        Next nc

        ' Start bounds for the scan. Strict comparisons mean that ties keep the first cell met,
        ' with nb in the outer loop and nc in the inner loop.
        Fmax = -100.0
        Fmin = 100.0
        For nb = 1 To Nb_Case
            For nc = 1 To Nb_Couronne
                If vfpp(nb, nc, JFPINV) > Fmax Then
                    Fmax = vfpp(nb, nc, JFPINV)
                    ' Positions are rebuilt from the grid steps, not read from CBETA/CFI. With an
                    ' azimuth step of 5, cell nb = 3 gives 10. The declination adds Decli_ini/rad
                    ' as an offset to (nc − 1) steps.
                    Anglemax = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Anglemaxfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
                If vfpp(nb, nc, JFPINV) < Fmin Then
                    Fmin = vfpp(nb, nc, JFPINV)
                    Anglemin = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Angleminfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
            Next nc
        Next nb
        ' Extremes are stored per figure index JFPINV, overwriting any earlier values for that
        ' figure.
        FDPMAX(JFPINV) = Fmax
        FDPMIN(JFPINV) = Fmin
        ' Output is written only when Ecriture_Log is at least 1: the figure direction from
        ' Xn_inv, both extremes with their positions, a beta header row and selected crown rows.
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("          Inverse Pole Figure (" & Xn_inv(1, JFPINV).ToString & " " & Xn_inv(2, JFPINV).ToString & " " & Xn_inv(3, JFPINV).ToString & ")")
            IMP.WriteLine("          ---------------------------------------")
            IMP.WriteLine(" ")
            IMP.WriteLine("     * Maximal Value = " & Fmax.ToString("F3") & " at Beta = " & Anglemax.ToString & "  and Phi = " & Anglemaxfi.ToString)
            IMP.WriteLine("     * Minimal Value = " & Fmin.ToString("F3") & " at Beta = " & Anglemin.ToString & "  and Phi = " & Angleminfi.ToString)
            Dummy_txt = " Beta: "
            For nb = 1 To Nb_Case
                ' Header angles are converted with deg and printed with two decimals.
                Dummy_txt &= (CBETA(nb) * deg).ToString("F2") & " "
            Next nb

            IMP.WriteLine(Dummy_txt)
            IMP.WriteLine(" ")
            For nc = 1 To Nb_Couronne
                ' Only the rows nc = 1 and nc = Nb_Couronne are printed; with a single crown, that
                ' row appears once.
                If (nc = 1) Or (nc = Nb_Couronne) Then
                    Dummy_txt = (CFI(nc) * deg).ToString("F2") & ": "
                    For nb = 1 To Nb_Case
                        Dummy_txt &= vfpp(nb, nc, JFPINV).ToString("F3") & "  "
                    Next nb
                    IMP.WriteLine(Dummy_txt)
                End If

            Next nc
        End If
    End Sub ' Subroutine CALFPINV_cub Option_Rapide
    '
    ' ********************************************************************************************
    '
    Private Sub calfpinv_BS(ByRef JFPINV As Integer) 'New 20180302

        Dim LT, M, J, N, L, PN, nc, nb As Integer
        Dim memPL, memCM, memCS, CMP, CSP, SA, SB, COEFF, Anglemax, Anglemaxfi, Anglemin, Angleminfi, Fmax, Fmin As Double
        Dim C1, C2 As Double(,)
        ' Both tables are square with bound CInt(Lmaxm/2), so MdL(L) must also stay within that
        ' bound.
        ReDim C1(CInt(Lmaxm / 2), CInt(Lmaxm / 2))
        ReDim C2(CInt(Lmaxm / 2), CInt(Lmaxm / 2))
        ' Unlike the cubic variant, even degrees start at 2, and L = 2 maps to row 1.
        For L = 2 To Lmaxp Step 2
            LT = CInt(L / 2.0)
            M = MdL(L)

            ' Same degree weight as in the cubic variant: 4π/5 for L = 2.
            COEFF = 4.0 * Math.PI / (2 * L + 1)
            For J = 1 To M
                SA = 0.0
                SB = 0.0
                For N = 0 To L
                    CMP = Math.Cos(N * CBETA(JFPINV))
                    CSP = Math.Sin(N * CBETA(JFPINV))
                    PN = N + 1

                    If N = 0 Then
                        memCM = 0.5
                        memCS = 0.0
                    Else
                        memCM = 1.0
                        memCS = 1.0
                    End If
                    ' PLNK_IPF uses the same halved row LT as C1 here.
                    memPL = PLNK_IPF(LT, PN, JFPINV)
                    '
                    SA = SA + (-1) ^ N * memPL * (Coef_C(L, J, PN) * CMP * memCM - Coef_CI(L, J, PN) * CSP * memCS)
                    SB = SB + memPL * (Coef_CI(L, J, PN) * CMP * memCM + Coef_C(L, J, PN) * CSP * memCS)

                Next N

                C1(LT, J) = COEFF * SA * r2spi
                C2(LT, J) = COEFF * SB * r2spi

            Next J

        Next L

        '   Figure de pole dans l'espace reciproque (nc,nb,l) construction a l'aide de c1 et c2

        For nc = 1 To Nb_Couronne
            For nb = 1 To Nb_Case
                SA = 0.0
                ' This loop visits the same degrees as the first loop, so every C1 row read here
                ' has been filled.
                For L = 2 To Lmaxp Step 2
                    LT = CInt(L / 2.0)
                    M = MdL(L)

                    For J = 1 To M
                        ' XK_IPF shares C1's row LT with no shift, unlike the cubic variant: L = 2
                        ' reads row 1 of both.
                        SA = SA + C1(LT, J) * XK_IPF(LT, J, nc, nb)
                    Next J

                Next L
                ' Same form as the cubic variant: baseline 1 plus the weighted sum.
                vfpp(nb, nc, JFPINV) = 1 + SA
            Next nb
        Next nc

        Fmax = -100.0
        Fmin = 100.0
        For nb = 1 To Nb_Case
            For nc = 1 To Nb_Couronne
                If vfpp(nb, nc, JFPINV) > Fmax Then
                    Fmax = vfpp(nb, nc, JFPINV)
                    Anglemax = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Anglemaxfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
                If vfpp(nb, nc, JFPINV) < Fmin Then
                    Fmin = vfpp(nb, nc, JFPINV)
                    Anglemin = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Angleminfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
            Next nc
        Next nb
        FDPMAX(JFPINV) = Fmax
        FDPMIN(JFPINV) = Fmin
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("          Inverse Pole Figure (" & Xn_inv(1, JFPINV).ToString & " " & Xn_inv(2, JFPINV).ToString & " " & Xn_inv(3, JFPINV).ToString & ")")
            IMP.WriteLine("          ---------------------------------------")
            IMP.WriteLine(" ")
            IMP.WriteLine("     * Maximal Value = " & Fmax.ToString("F3") & " at Beta = " & Anglemax.ToString & "  and Phi = " & Anglemaxfi.ToString)
            IMP.WriteLine("     * Minimal Value = " & Fmin.ToString("F3") & " at Beta = " & Anglemin.ToString & "  and Phi = " & Angleminfi.ToString)
            Dummy_txt = " Beta: "
            For nb = 1 To Nb_Case
                Dummy_txt &= (CBETA(nb) * deg).ToString("F2") & " "
            Next nb

            IMP.WriteLine(Dummy_txt)
            IMP.WriteLine(" ")
            For nc = 1 To Nb_Couronne
                If (nc = 1) Or (nc = Nb_Couronne) Then
                    Dummy_txt = (CFI(nc) * deg).ToString("F2") & ": "
                    For nb = 1 To Nb_Case
                        Dummy_txt &= vfpp(nb, nc, JFPINV).ToString("F3") & "  "
                    Next nb
                    IMP.WriteLine(Dummy_txt)
                End If

            Next nc
        End If
    End Sub ' Subroutine CALFPINV_BS Option_Rapide

    ''' <summary>
    ''' Visits every degree from 2 to Lmaxp, odd ones included, and stores degree L in row L rather
    ''' than L/2. PLNK_IPF, XK_IPF and the coefficient tables must therefore use this unhalved
    ''' layout when this variant is called.
    ''' </summary>
    Private Sub calfpinv_Pair_Impair_BS(ByRef JFPINV As Integer)
        Dim LT, M, J, N, L, PN, nc, nb As Integer
        Dim memPL, memCM, memCS, CMP, CSP, SA, SB, COEFF, AngleMAXbeta, Anglemaxfi, AngleMINbeta, Angleminfi, Fmax, Fmin As Double
        Dim C1, C2 As Double(,)
        ' Rows now run up to Lmaxp, so the tables are sized by Lmaxm itself; MdL(L) must also stay
        ' within Lmaxm.
        ReDim C1(Lmaxm, Lmaxm)
        ReDim C2(Lmaxm, Lmaxm)
        ' Step 1: L = 3 goes to row 3 and L = 4 to row 4.
        For L = 2 To Lmaxp
            LT = L
            M = MdL(L)

            COEFF = 4.0 * Math.PI / (2 * L + 1)
            For J = 1 To M
                SA = 0.0
                SB = 0.0
                For N = 0 To L
                    CMP = Math.Cos(N * CBETA(JFPINV))
                    CSP = Math.Sin(N * CBETA(JFPINV))
                    PN = N + 1

                    If N = 0 Then
                        memCM = 0.5
                        memCS = 0.0
                    Else
                        memCM = 1.0
                        memCS = 1.0
                    End If
                    memPL = PLNK_IPF(LT, PN, JFPINV)
                    '
                    SA = SA + (-1) ^ N * memPL * (Coef_C(L, J, PN) * CMP * memCM - Coef_CI(L, J, PN) * CSP * memCS)
                    SB = SB + memPL * (Coef_CI(L, J, PN) * CMP * memCM + Coef_C(L, J, PN) * CSP * memCS)

                Next N

                C1(LT, J) = COEFF * SA * r2spi
                C2(LT, J) = COEFF * SB * r2spi

            Next J

        Next L

        '   Figure de pole dans l'espace reciproque (nc,nb,l) construction a l'aide de c1 et c2

        For nc = 1 To Nb_Couronne
            For nb = 1 To Nb_Case
                SA = 0.0
                For L = 2 To Lmaxp
                    LT = L
                    M = MdL(L)

                    For J = 1 To M
                        SA = SA + C1(LT, J) * XK_IPF(LT, J, nc, nb)
                    Next J

                Next L
                ' Baseline 1 plus the sum over every degree from 2 to Lmaxp.
                vfpp(nb, nc, JFPINV) = 1 + SA
            Next nb
        Next nc

        Fmax = -100.0
        Fmin = 100.0
        For nb = 1 To Nb_Case
            For nc = 1 To Nb_Couronne
                If vfpp(nb, nc, JFPINV) > Fmax Then
                    Fmax = vfpp(nb, nc, JFPINV)
                    ' Positions are rebuilt from grid steps exactly as in the other variants.
                    AngleMAXbeta = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Anglemaxfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
                If vfpp(nb, nc, JFPINV) < Fmin Then
                    Fmin = vfpp(nb, nc, JFPINV)
                    AngleMINbeta = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Angleminfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
            Next nc
        Next nb
        FDPMAX(JFPINV) = Fmax
        FDPMIN(JFPINV) = Fmin
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("          Inverse Pole Figure (" & Xn_inv(1, JFPINV).ToString & " " & Xn_inv(2, JFPINV).ToString & " " & Xn_inv(3, JFPINV).ToString & ")")
            IMP.WriteLine("          ---------------------------------------")
            IMP.WriteLine(" ")
            IMP.WriteLine("     * Maximal Value = " & Fmax.ToString("F3") & " at Beta = " & AngleMAXbeta.ToString & "  and Phi = " & Anglemaxfi.ToString)
            IMP.WriteLine("     * Minimal Value = " & Fmin.ToString("F3") & " at Beta = " & AngleMINbeta.ToString & "  and Phi = " & Angleminfi.ToString)
            Dummy_txt = " Beta: "
            For nb = 1 To Nb_Case
                Dummy_txt &= (CBETA(nb) * deg).ToString("F2") & " "
            Next nb

            IMP.WriteLine(Dummy_txt)
            IMP.WriteLine(" ")
            For nc = 1 To Nb_Couronne
                If (nc = 1) Or (nc = Nb_Couronne) Then
                    Dummy_txt = (CFI(nc) * deg).ToString("F2") & ": "
                    For nb = 1 To Nb_Case
                        Dummy_txt &= vfpp(nb, nc, JFPINV).ToString("F3") & "  "
                    Next nb
                    IMP.WriteLine(Dummy_txt)
                End If

            Next nc
        End If

    End Sub

    ''' <summary>
    ''' Even degrees from 2 as in calfpinv_BS, but the coefficients come from the cyclic tables, and
    ''' the reconstruction uses C1 and C2 as a complex pair.
    ''' </summary>
    Private Sub calfpinv_BS_Cyclique(ByRef JFPINV As Integer) 'New 20180302

        Dim LT, M, J, N, L, PN, nc, nb As Integer
        Dim memPL, memCM, memCS, CMP, CSP, SA, SB, COEFF, Anglemax, Anglemaxfi, Anglemin, Angleminfi, Fmax, Fmin As Double
        Dim C1, C2 As Double(,)
        ' One column wider than in calfpinv_BS.
        ReDim C1(CInt(Lmaxm / 2), CInt(Lmaxm / 2 + 1))
        ReDim C2(CInt(Lmaxm / 2), CInt(Lmaxm / 2 + 1))
        For L = 2 To Lmaxp Step 2
            LT = CInt(L / 2)
            M = MdL(L)
            COEFF = 4.0 * Math.PI / (2 * L + 1)
            For J = 1 To M
                SA = 0.0
                SB = 0.0
                For N = 0 To L
                    CMP = Math.Cos(N * CBETA(JFPINV))
                    CSP = Math.Sin(N * CBETA(JFPINV))
                    PN = N + 1

                    If N = 0 Then
                        memCM = 0.5
                        memCS = 0.0
                    Else
                        memCM = 1.0
                        memCS = 1.0
                    End If
                    memPL = PLNK_IPF(LT, PN, JFPINV)
                    '
                    SA = SA + (-1) ^ N * memPL * (Coef_C_Cyclique(L, J - 1 + Lmaxp / MulZ, N + Lmaxp) * CMP * memCM - Coef_CI_Cyclique(L, J - 1 + Lmaxp / MulZ, N + Lmaxp) * CSP * memCS)
                    SB = SB + memPL * (Coef_CI_Cyclique(L, J - 1 + Lmaxp / MulZ, N + Lmaxp) * CMP * memCM + Coef_C_Cyclique(L, J - 1 + Lmaxp / MulZ, N + Lmaxp) * CSP * memCS)


                Next N

                ' Unlike the other variants, C2 is read by the reconstruction below, so both
                ' tables must be filled for every (LT, J).
                C1(LT, J) = COEFF * SA * r2spi
                C2(LT, J) = COEFF * SB * r2spi
            Next J
        Next L
        '   Figure de pole dans l'espace reciproque (nc,nb,l) construction a l'aide de c1 et c2
        For nc = 1 To Nb_Couronne
            For nb = 1 To Nb_Case
                SA = 0.0
                For L = 2 To Lmaxp Step 2
                    LT = CInt(L / 2)
                    M = MdL(L)
                    For J = 1 To M
                        ' Real part of the product of (C1 + i·C2) and (XK_IPF + i·XK_IPF_i),
                        ' namely C1·XK − C2·XKi.
                        SA = SA + C1(LT, J) * XK_IPF(LT, J, nc, nb) - C2(LT, J) * XK_IPF_i(LT, J, nc, nb)
                    Next J

                Next L
                ' Baseline 1 plus the real part summed over all even degrees.
                vfpp(nb, nc, JFPINV) = 1 + SA
            Next nb
        Next nc

        Fmax = -100.0
        Fmin = 100.0
        For nb = 1 To Nb_Case
            For nc = 1 To Nb_Couronne
                If vfpp(nb, nc, JFPINV) > Fmax Then
                    Fmax = vfpp(nb, nc, JFPINV)
                    Anglemax = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Anglemaxfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
                If vfpp(nb, nc, JFPINV) < Fmin Then
                    Fmin = vfpp(nb, nc, JFPINV)
                    Anglemin = CDbl(nb - 1) * CDbl(Pas_Azimuth_deg)
                    Angleminfi = CDbl(nc - 1) * CDbl(Pas_Decli_deg) + Decli_ini / rad
                End If
            Next nc
        Next nb
        FDPMAX(JFPINV) = Fmax
        FDPMIN(JFPINV) = Fmin
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("          Inverse Pole Figure (" & Xn_inv(1, JFPINV).ToString & " " & Xn_inv(2, JFPINV).ToString & " " & Xn_inv(3, JFPINV).ToString & ")")
            IMP.WriteLine("          ---------------------------------------")
            IMP.WriteLine(" ")
            IMP.WriteLine("     * Maximal Value = " & Fmax.ToString("F3") & " at Beta = " & Anglemax.ToString & "  and Phi = " & Anglemaxfi.ToString)
            IMP.WriteLine("     * Minimal Value = " & Fmin.ToString("F3") & " at Beta = " & Anglemin.ToString & "  and Phi = " & Angleminfi.ToString)
            Dummy_txt = " Beta: "
            For nb = 1 To Nb_Case
                Dummy_txt &= (CBETA(nb) * deg).ToString("F2") & " "
            Next nb

            IMP.WriteLine(Dummy_txt)
            IMP.WriteLine(" ")
            For nc = 1 To Nb_Couronne
                If (nc = 1) Or (nc = Nb_Couronne) Then
                    Dummy_txt = (CFI(nc) * deg).ToString("F2") & ": "
                    For nb = 1 To Nb_Case
                        Dummy_txt &= vfpp(nb, nc, JFPINV).ToString("F3") & "  "
                    Next nb
                    IMP.WriteLine(Dummy_txt)
                End If

            Next nc
        End If


    End Sub ' Subroutine CALFPINV_BS_Cyclique Option_Rapide


#End Region
    '
    ' ********************************************************************************************
    '
    Private Sub ECRITURE_IPF(ByRef JFP As Integer)


    End Sub


    ''' <summary>
    ''' Dispatches on the symmetry code of the current phase's space group. la_Phase.Spatial_Grp is
    ''' one-based, while les_spaces_groupes is read zero-based. Supported codes run a fixed chain of
    ''' routines in order. Every other code, including unrecognised ones, shows a message and sets
    ''' Texturex_Succes to False.
    ''' </summary>
    Private Sub Calcul_Volume()

        Select Case les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM

            Case "O"
                ' The order is fixed: MdL is filled by MdeL_Cub before Calcul_Qlmn, CSYMP,
                ' Cvolct98 and the fibre routines run, and Cvolct98 loops over MdL(L).
                MdeL_Cub(MdL) ' hexahédrique à faces centrées
                Calcul_Qlmn()
                CSYMP(Lmaxp) ' position pour symétrie
                Cvolct98()
                Cvol_fibre_Miller_num()
                Cvol_fibre_Euler_num_Cub()
            Case "T"
                Dim result1 As DialogResult
                ' Whatever button is pressed, the flag below ends as False.
                result1 = New MessageBox("This crystal symmetry ""T"" is not yet implemented in the TORVATRO volume fraction calculation.", False, False, "echec").ShowDialog()
                Select Case result1
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
                Texturex_Succes = False
            Case "D6"
                ' The c/a ratio is assigned before CMDEL and the rest of the chain run, so any of
                ' them that read csa see this phase's value.
                csa = la_Phase.latt_c / la_Phase.latt_a
                CMDEL() 'numbering scheme of the angular variables corresponding to an IPF hexagonal
                Calcul_Qlmn()
                Cvolht08()
                Cvol_fibre_Miller_num()
                Cvol_fibre_Euler_num()
            Case "C6"
                Dim result1 As DialogResult
                result1 = New MessageBox("This crystal symmetry ""C6"" is not yet implemented in the TORVATRO volume fraction calculation.", False, False, "echec").ShowDialog()
                Select Case result1
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
                Texturex_Succes = False
            Case "D3"
                ' D3 runs the same chain as D6.
                csa = la_Phase.latt_c / la_Phase.latt_a
                CMDEL() 'numbering scheme of the angular variables corresponding to an IPF hexagonal
                Calcul_Qlmn()
                Cvolht08()
                Cvol_fibre_Miller_num()
                Cvol_fibre_Euler_num()
            Case "C3"
                Dim result1 As DialogResult
                result1 = New MessageBox("This crystal symmetry ""C3"" is not yet implemented in the TORVATRO volume fraction calculation.", False, False, "echec").ShowDialog()
                Select Case result1
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
                Texturex_Succes = False
            Case "D4"
                csa = la_Phase.latt_c / la_Phase.latt_a
                ' D4 and D2 set b/a as well as c/a before running the same chain.
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                CMDEL() 'numbering scheme of the angular variables corresponding to an IPF hexagonal
                Calcul_Qlmn()
                Cvolht08()
                Cvol_fibre_Miller_num()
                Cvol_fibre_Euler_num()
            Case "C4"
                Dim result1 As DialogResult
                result1 = New MessageBox("This crystal symmetry ""C4"" is not yet implemented in the TORVATRO volume fraction calculation.", False, False, "echec").ShowDialog()
                Select Case result1
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
                Texturex_Succes = False
            Case "D2"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                CMDEL() 'numbering scheme of the angular variables corresponding to an IPF hexagonal
                Calcul_Qlmn()
                Cvolht08()
                Cvol_fibre_Miller_num()
                Cvol_fibre_Euler_num()
            Case "C2"
                Dim result1 As DialogResult
                result1 = New MessageBox("This crystal symmetry ""C2"" is not yet implemented in the TORVATRO volume fraction calculation.", False, False, "echec").ShowDialog()
                Select Case result1
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
                Texturex_Succes = False
            Case "C1"
                Dim result1 As DialogResult
                result1 = New MessageBox("This crystal symmetry ""C1"" is not yet implemented in the TORVATRO volume fraction calculation.", False, False, "echec").ShowDialog()
                Select Case result1
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
                Texturex_Succes = False
            Case Else
                Dim result1 As DialogResult
                ' Fallback for any code not listed above, including an empty one.
                result1 = New MessageBox("  *** volume fraction calculation : the symmetry has not been recognized  ***", False, False, "echec").ShowDialog()
                Select Case result1
                    Case Windows.Forms.DialogResult.Yes
                        Exit Select
                    Case Windows.Forms.DialogResult.No
                End Select
                Texturex_Succes = False
        End Select
    End Sub

#Region "Volume des fibres calculé par simple intégration"

    ''' <summary>
    ''' For each component of type c or C, computes a volume fraction into column 8 of
    ''' Composante_Fract_Vol and a harmonic sum into column 9. Components of other types keep those
    ''' columns unchanged.
    ''' </summary>
    Private Sub Cvolct98()
        '
        '     Subroutine calcul des volumes de fibre
        '
        Dim IC, L, N, NP, MP, M, MP1, M4 As Integer
        Dim SOMM, SI, SIP, VT, VO, VOP, CS1P, SNI, VC, fact, PH1, PH, PH2,
            XKV, XKVMOY, SXKMOY, SXKVMOY As Double

        ' xKc and lmin are shared fields that are set again on every call; lmin = 4 makes the
        ' degree loop start at 4.
        xKc = 24.0

        lmin = 4
        ' Calcul des proportions volumiques
        '
        ' Le calcul du volume de texture est separé, car il doit etre realise sur une partie entiere
        I_Step_G = 1
        For IC = 1 To Nb_Fract_Vol
            ' The progress bar advances once per component, counted from 0 to Nb_Fract_Vol − 1,
            ' including components that are skipped.
            Public_Functions.active_PGB(IC - 1, Nb_Fract_Vol - 1, I_Step_G, N_Step_G)
            'Ce calcul ne concerne que les composantes Cylindriques C
            If Type_composante(IC) = "c" Or Type_composante(IC) = "C" Then
                '
                VT = Composante_Fract_Vol(IC, 7) * rad
                ' Columns 1 to 3 hold the three angles and column 7 the spread VT; all four are
                ' multiplied by rad before use.
                PH1 = Composante_Fract_Vol(IC, 1) * rad
                PH = Composante_Fract_Vol(IC, 2) * rad
                PH2 = Composante_Fract_Vol(IC, 3) * rad
                '
                Call PreCalCos(PH1, PH, PH2)
                Call PLMN1()
                '
                SXKVMOY = 0.0
                ' SOMM starts at the uniform level 1 and collects every harmonic term over all L.
                ' XKV collects the same terms for the current L only, so that each degree can be
                ' weighted separately.
                SOMM = 1
                For L = lmin To Lmaxp
                    XKV = 0.0
                    For N = 0 To L
                        NP = N + 1
                        ' N = 0 counts once; N > 0 counts twice.
                        If N = 0 Then
                            fact = one_d
                        Else
                            fact = two_d
                        End If
                        For MP = 1 To MdL(L)
                            SI = zero_d
                            SIP = zero_d
                            ' Only M in steps of 4 contributes; M4 maps M = 0, 4, 8 to BB column
                            ' 1, 2, 3.
                            For M = 0 To L Step 4
                                MP1 = M + 1
                                M4 = CInt(M / 4 + 1)
                                ' The parity of N decides the pairing. Even N pairs the first CS2
                                ' component with the sum of the two PL planes and the second with
                                ' their difference. Odd N swaps the components and negates the sum
                                ' term.
                                If (N Mod 2) = 0 Then
                                    CS1P = CS2(MP1, 1) * (PL(L, MP1, NP, 1) + PL(L, MP1, NP, 2))
                                    SNI = CS2(MP1, 2) * (PL(L, MP1, NP, 1) - PL(L, MP1, NP, 2))
                                Else
                                    CS1P = -CS2(MP1, 2) * (PL(L, MP1, NP, 1) + PL(L, MP1, NP, 2))
                                    SNI = CS2(MP1, 1) * (PL(L, MP1, NP, 1) - PL(L, MP1, NP, 2))
                                End If
                                ' SI and SIP are the real and imaginary parts of the rotated
                                ' harmonic, combined with the N-angle cosines and sines in CS1.
                                SI = SI + fact * BB(L, MP, M4) * (CS1(NP, 1) * CS1P - CS1(NP, 2) * SNI)
                                SIP = SIP + fact * BB(L, MP, M4) * (CS1(NP, 2) * CS1P + CS1(NP, 1) * SNI)
                            Next M
                            ' Scaled by sq_pis2, then multiplied by the complex coefficient
                            ' (Coef_C + i·Coef_CI), keeping only the real part.
                            VO = SI * sq_pis2
                            VOP = SIP * sq_pis2
                            XKV = XKV + VO * Coef_C(L, MP, NP) - VOP * Coef_CI(L, MP, NP)
                            SOMM = SOMM + VO * Coef_C(L, MP, NP) - VOP * Coef_CI(L, MP, NP)
                        Next MP
                    Next N
                    ' Degree weight from the spread: sin(L·VT)/L − sin((L+1)·VT)/(L+1). VT = 0
                    ' makes every degree's contribution zero.
                    XKVMOY = Math.Sin(L * VT) / L - Math.Sin((L + 1) * VT) / (L + 1)
                    SXKMOY = (XKV * XKVMOY) / (2 * L + 1)
                    SXKVMOY = SXKVMOY + SXKMOY
                Next L
                ' With every XKV zero and VT = 0.1, VC = 24/π·(0.1 − sin 0.1) ≈ 7.639·0.000167 ≈
                ' 0.00127, stored below as 0.127. The harmonic sum SXKVMOY adds the
                ' texture-dependent correction to this isotropic part.
                VC = xKc / Math.PI * (VT - Math.Sin(VT) + SXKVMOY)
                ' Column 8 is stored in percent; column 9 receives the full value of SOMM.
                Composante_Fract_Vol(IC, 8) = VC * 100.0
                Composante_Fract_Vol(IC, 9) = SOMM
            End If
        Next IC

    End Sub

#End Region

End Class

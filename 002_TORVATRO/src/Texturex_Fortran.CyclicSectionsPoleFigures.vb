' Evaluates an orientation distribution f(g) on a phi1 × phi × phi2 grid from cyclic-symmetry
' harmonic coefficients. It then integrates f with per-cell weights to get normalization sums, a
' texture index and the grid extremes, and writes them to the log. Calcul_Pole_figure picks a
' chain of grid setup, coefficient and pole-figure routines from the phase's symmetry code and
' runs it once per requested figure; CAPITE_FDP comes first in each chain because it checks the
' grid parameters and sizes the shared azimuth tables and the vfpp result array. AngHi turns each
' stored (h k l) triple into an azimuth and a polar angle. The routines share class-level state,
' including the grids, the coefficient tables and the I_Step_G/N_Step_G progress counters, which
' each calculation bumps before starting its bar and checks afterwards to decide whether to close
' it.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Math
Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' Fills fgt with f = 1 + the sum over degrees m from lmin to Lmaxp of the real part of a
    ''' complex product for each (M_K, L_K) pair, then derives weighted sums over the grid. It reads
    ''' Coef_C_Cyclique/Coef_CI_Cyclique, MulZ, Lmaxp and the grid sizes, which must already be set,
    ''' and it overwrites fgt, fg_dg, fgt_Max, fgt_Min and TIndex.
    ''' </summary>
    Private Sub Calcul_Sections_Basse_Sym_Cyclique_New()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''                                                                          ''
        'Date de creation:  Juillet 2007                                             ''
        '                                                                           ''
        'Variables:         .fgt(nphi1,nphi,nphi2)    sections de la FDO             ''
        '                   .fgt_Max                  max THE ODF                    ''
        '                   .fgt_Min                  min THE ODF                    ''
        '                   .TIndex                   indice de texture              ''
        ''                                                                          ''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim A, B, c, d As Double
        Dim x, y, z As Integer
        Dim cf(Lmaxm + 1) As Double

        Dim AETA, eta, delta, aa As Double

        Dim m, M_K, L_K As Integer
        Dim mkl1(3) As Integer
        Dim mkl2(3) As Integer

        ' c_1/s_1 hold the real and imaginary parts of the current table term in the sum. c_1, c_2
        ' and s_2 are reused later as the three integration weights, so their earlier values do
        ' not carry over.
        Dim c_1, c_2, s_1, s_2, A_4 As Double
        Dim A_5, A_6, A_7, A_8 As Double


        ' ReDim discards any previous results. The arrays start at index 0 but every loop here
        ' runs 1..n, so index 0 in each dimension stays zero and is never scanned for max/min.
        ReDim fgt(nb_phi1, nb_phi, nb_phi2)         'valeur de la FDO
        ReDim fg_dg(nb_phi1, nb_phi, nb_phi2)        'valeur de la FDO * angle solide associe 

        'Si la valeur de f(phi1) a change, on calcule PLM1: polynomes de Legendre
        ' norm_f dans la base "Series-RL" et les coeff associes.

        lmin = 2

        For m = 0 To cf.GetLength(0) - 1 Step 1
            cf(m) = two_d
        Next
        cf(1) = one_d
        '*************************************************

        ModulepublicDeclarations.I_Step_G += 1
        Call debut_PGB("ODF sections calculation in progress", 0, 0)
        'Debut des phi (colatitude)
        For x = 1 To nb_phi

            Call active_PGB(x, nb_phi, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)

            ' The grid value for index x is (x − 1)·step, so x = 1 is angle 0; with a 5° step, x =
            ' 19 gives 90°.
            delta = (x - 1) * Angular_Step_rad
            Call PreCalCos_Phi(delta)

            ' PLMN1 runs once per phi value, after PreCalCos_Phi and before the phi1 and phi2
            ' loops, so the PL values read in the inner sums are not recomputed for each (phi1,
            ' phi2) pair.
            Call PLMN1()

            For y = 1 To nb_phi1    ' Phi1 debut

                eta = (y - 1) * Angular_Step_rad
                Call PreCalCos_Phi1(eta)

                'Calcul de la section phi1 ="eta"
                For z = 1 To nb_phi2

                    AETA = (z - 1) * Angular_Step_rad
                    Call PreCalCos_Phi2(AETA)

                    A_4 = 0
                    ' Summation starts at degree lmin = 2. The degree-0 part is the constant 1
                    ' added when fgt is stored, and degree 1 is not summed.
                    For m = lmin To Lmaxp

                        ' M_K runs from −(m \ MulZ) to m \ MulZ using integer division: with MulZ
                        ' = 4, m = 4 gives −1..1 and m = 3 gives only 0. The coefficient tables
                        ' use the offset Lmaxp \ MulZ (\ binds before +), so with Lmaxp = 22 and
                        ' MulZ = 4, M_K = −1 maps to column 4.
                        For M_K = -Int(m \ MulZ) To Int(m \ MulZ)
                            ' PL, CS1 and CS2 are read at |M_K| + 1 and |L_K| + 1, so a negative
                            ' index and its positive mirror share one 1-based entry. The four sign
                            ' branches below restore the sign by conjugating the matching factor.
                            mkl1(1) = Abs(M_K) + 1
                            For L_K = -m To m
                                mkl1(2) = Abs(L_K) + 1
                                ' With both indices non-negative, PL slot 1 is used as is. The
                                ' parity of L_K + M_K·MulZ puts the value in the real part when
                                ' even and in the imaginary part when odd.
                                If M_K >= 0 And L_K >= 0 Then
                                    If (L_K + M_K * MulZ) Mod 2 = 0 Then        'M+4*K = nombre pair   ---->  coef real
                                        c_1 = PL(m, mkl1(1), mkl1(2), 1)
                                        s_1 = zero_d
                                    Else                                        'M+4*K = nombre impair   ---->  coef IMG
                                        c_1 = zero_d
                                        s_1 = PL(m, mkl1(1), mkl1(2), 1)
                                    End If
                                    ' A_5 + i·A_6 is the complex product of (c_1 + i·s_1) with
                                    ' (CS2(.,1) + i·CS2(.,2)); A_7 + i·A_8 then multiplies that by
                                    ' (CS1(.,1) + i·CS1(.,2)).
                                    A_5 = CS2(mkl1(1), 1) * c_1 - CS2(mkl1(1), 2) * s_1
                                    A_6 = CS2(mkl1(1), 1) * s_1 + CS2(mkl1(1), 2) * c_1
                                    A_7 = CS1(mkl1(2), 1) * A_5 - CS1(mkl1(2), 2) * A_6
                                    A_8 = CS1(mkl1(2), 2) * A_5 + CS1(mkl1(2), 1) * A_6
                                    ' Adds Re[(A_7 + i·A_8)(C + i·CI)] = A_7·C − A_8·CI, so only
                                    ' the real part of the full product enters f. L_K is shifted
                                    ' by Lmaxp, so −m..m maps to columns Lmaxp − m..Lmaxp + m.
                                    A_4 = A_4 + A_7 * Coef_C_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp) - A_8 * Coef_CI_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp)
                                End If
                                ' Negative M_K with non-negative L_K uses PL slot 2, multiplied by
                                ' (−1)^(m + L_K + M_K·MulZ), which is exactly ±1.0 because the
                                ' exponent is an integer.
                                If M_K < 0 And L_K >= 0 Then
                                    ' VB Mod keeps the dividend's sign, but only = 0 is tested, so
                                    ' odd sums of either sign reach the Else branch. Example: L_K
                                    ' = 1, M_K = −1, MulZ = 4 gives −3, and −3 Mod 2 is −1, so the
                                    ' value goes to s_1.
                                    If (L_K + M_K * MulZ) Mod 2 = 0 Then        ' -M-4*K = nombre pair  ---->  coef IMG --->  A1, A2 = Conjugué complexe
                                        c_1 = PL(m, mkl1(1), mkl1(2), 2) * (-1.0) ^ (m + L_K + M_K * MulZ)
                                        s_1 = zero_d
                                    Else                                        ' -M-4*K = nombre impair  ---->  coef REAL ---->  A1, A2 = Conjugué complexe
                                        c_1 = zero_d
                                        s_1 = PL(m, mkl1(1), mkl1(2), 2) * (-1.0) ^ (m + L_K + M_K * MulZ)
                                    End If
                                    ' The signs on the CS2 terms are flipped relative to the first
                                    ' branch, which multiplies by the conjugate of the CS2 factor
                                    ' for negative M_K; the CS1 product stays unconjugated.
                                    A_5 = CS2(mkl1(1), 1) * c_1 + CS2(mkl1(1), 2) * s_1
                                    A_6 = CS2(mkl1(1), 1) * s_1 - CS2(mkl1(1), 2) * c_1
                                    A_7 = CS1(mkl1(2), 1) * A_5 - CS1(mkl1(2), 2) * A_6
                                    A_8 = CS1(mkl1(2), 2) * A_5 + CS1(mkl1(2), 1) * A_6
                                    A_4 = A_4 + A_7 * Coef_C_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp) - A_8 * Coef_CI_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp)
                                End If
                                ' Non-negative M_K with negative L_K uses the same slot 2 and sign
                                ' factor as the previous branch. Here it is the CS1 factor, in A_7
                                ' and A_8, that is conjugated.
                                If M_K >= 0 And L_K < 0 Then
                                    If (L_K + M_K * MulZ) Mod 2 = 0 Then        'M-4*K = nombre pair  ---->  coef IMG
                                        c_1 = PL(m, mkl1(1), mkl1(2), 2) * (-1.0) ^ (m + L_K + M_K * MulZ)
                                        s_1 = zero_d
                                    Else                                        'M-4*K = nombre impair  ---->  coef REAL
                                        c_1 = zero_d
                                        s_1 = PL(m, mkl1(1), mkl1(2), 2) * (-1.0) ^ (m + L_K + M_K * MulZ)
                                    End If
                                    A_5 = CS2(mkl1(1), 1) * c_1 - CS2(mkl1(1), 2) * s_1
                                    A_6 = CS2(mkl1(1), 1) * s_1 + CS2(mkl1(1), 2) * c_1
                                    A_7 = CS1(mkl1(2), 1) * A_5 + CS1(mkl1(2), 2) * A_6
                                    A_8 = CS1(mkl1(2), 2) * A_5 - CS1(mkl1(2), 1) * A_6
                                    A_4 = A_4 + A_7 * Coef_C_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp) - A_8 * Coef_CI_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp)
                                End If
                                ' With both indices negative, slot 1 is used without a sign
                                ' factor, and both the CS2 and CS1 factors are conjugated. The
                                ' four branches are mutually exclusive, so each (M_K, L_K) pair
                                ' contributes exactly once.
                                If M_K < 0 And L_K < 0 Then
                                    If (L_K + M_K * MulZ) Mod 2 = 0 Then        ' -M+4*K = nombre pair  ---->  coef REAL   ---->  A1, A2 = Conjugué complexe
                                        c_1 = PL(m, mkl1(1), mkl1(2), 1)
                                        s_1 = zero_d
                                    Else                                        ' -M+4*K = nombre impair  ---->  coef IMG   ---->  A1, A2 = Conjugué complexe
                                        c_1 = zero_d
                                        s_1 = PL(m, mkl1(1), mkl1(2), 1)
                                    End If
                                    A_5 = CS2(mkl1(1), 1) * c_1 + CS2(mkl1(1), 2) * s_1
                                    A_6 = CS2(mkl1(1), 1) * s_1 - CS2(mkl1(1), 2) * c_1
                                    A_7 = CS1(mkl1(2), 1) * A_5 + CS1(mkl1(2), 2) * A_6
                                    A_8 = CS1(mkl1(2), 2) * A_5 - CS1(mkl1(2), 1) * A_6
                                    A_4 = A_4 + A_7 * Coef_C_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp) - A_8 * Coef_CI_Cyclique(m, M_K + Lmaxp \ MulZ, L_K + Lmaxp)
                                End If
                            Next L_K
                        Next M_K
                    Next m
                    ' Stores f at (phi1 index, phi index, phi2 index). The sum adds deviations
                    ' from the uniform value 1 and can make f negative, which the integration
                    ' below separates out.
                    fgt(y, x, z) = one_d + A_4
                Next z
            Next y
        Next x

        'Calcul de l'indice de texture et verification de 
        ' la condition ("normal logique") INT|f(g)*dg| = 1
        'en eliminant les valeurs positives ou negatives f(g)<0
        eta = Phi1_limite / 360.0 * Phi_limite / 180.0 * Phi2_limite / 360.0

        'Calcul de Int(F.d(g))
        ' INT|f(g)*dg|
        ' Int(f^2.dg)
        A = 0
        B = 0
        C = 0
        d = 0
        'Debut des phi (colatitude)
        For x = 1 To nb_phi

            ' This is the same grid angle as in the first pass, here built from Angular_Step in
            ' degrees times rad.
            delta = (x - 1) * Angular_Step * rad

            ' c_2 integrates sin(phi) over the cell around delta. Interior cells use
            ' 2·sin(delta)·sin(h/2) = cos(delta − h/2) − cos(delta + h/2). The first cell covers
            ' 0..h/2, giving 1 − cos(h/2). The last uses sin(h/2) = cos(π/2 − h/2), the integral
            ' from π/2 − h/2 to π/2. Example with h = 5°: an interior cell at 45° gives about
            ' 0.0617 and the first cell about 0.00095.
            If x = 1 Then
                c_2 = 1.0 - Cos(Angular_Step_rad / two_d)
            ElseIf x = nb_phi Then
                c_2 = Sin(Angular_Step_rad / two_d)
            Else
                c_2 = Sin(delta) * 2.0 * Sin(Angular_Step_rad / 2.0)
            End If

            For y = 1 To nb_phi1

                ' The phi1 and phi2 weights give end cells half a step, because only half of each
                ' end cell lies inside the range. With a 5° step, h ≈ 0.08727 and the end weight
                ' is ≈ 0.04363.
                If y = 1 Or y = nb_phi1 Then
                    c_1 = (Angular_Step_rad / two_d)
                Else
                    c_1 = Angular_Step_rad
                End If

                For z = 1 To nb_phi2

                    If z = 1 Or z = nb_phi2 Then s_2 = (Angular_Step_rad / two_d) Else s_2 = Angular_Step_rad

                    ' A totals the weights alone, with no f, so after scaling it measures the
                    ' volume the grid integrates over.
                    A = A + (c_1 * c_2 * s_2)                                               'Stocker l'angle solide

                    ' Only positive f enters B (∫f dg) and C (∫f² dg) and keeps a weighted entry
                    ' in fg_dg. Zero and negative values go to d and leave fg_dg at 0, so B ≥ 0
                    ' and d ≤ 0.
                    If (fgt(y, x, z) > 0) Then
                        fg_dg(y, x, z) = fgt(y, x, z) * c_1 * c_2 * s_2
                        B = B + fg_dg(y, x, z)
                        C = C + fgt(y, x, z) * fgt(y, x, z) * c_1 * c_2 * s_2
                    Else
                        d = d + fgt(y, x, z) * c_1 * c_2 * s_2
                        fg_dg(y, x, z) = 0
                    End If

                Next z
            Next y
        Next x

        ' eta is the fraction of the full Euler-angle ranges (360°, 180°, 360°) covered by
        ' Phi1_limite, Phi_limite and Phi2_limite, and 8π² is the integral of sin(phi) over the
        ' full space (2π·2·2π). Example: limits 360, 90, 90 give eta = 1·0.5·0.25 = 0.125, so each
        ' sum is divided by π².
        B = B / eta / PI / PI / 8.0              'Sum(f(g)dg)
        C = C / eta / PI / PI / 8.0              'Sum(f^2(g)dg)
        A = A / eta / PI / PI / 8.0              'Sum(dg)
        d = d / eta / PI / PI / 8.0              'Sum(négative f(g)dg)

        'Normalize F(g)
        'Therefore by dividing F(g)dg by B = Sum(F(g)dg), ("normal logique" condition)
        ' = 1 now...

        For y = 1 To nb_phi1
            For x = 1 To nb_phi
                For z = 1 To nb_phi2
                    ' This divides by the scaled B from above. If no grid point has f > 0, B is 0
                    ' and every entry becomes NaN (0/0).
                    fg_dg(y, x, z) = fg_dg(y, x, z) / B
                Next z
            Next x
        Next y

        'La valeur maximal (fgt_Max) et la valeur minimal (fgt_Min)
        '  de f(g) et leur position
        fgt_Max = -10000
        ' The start values ±10000 act as sentinels, so a point is recorded only if f beats them.
        ' Strict comparisons keep the first occurrence in phi1, phi, phi2 loop order when values
        ' tie.
        fgt_Min = +10000
        For y = 1 To nb_phi1
            For x = 1 To nb_phi
                For z = 1 To nb_phi2
                    aa = fgt(y, x, z)

                    If (aa > fgt_Max) Then
                        fgt_Max = aa
                        ' mkl1 and mkl2 are reused here to hold the grid indices (slots 0..2) of
                        ' the max and min. The log turns them back into degrees with (index −
                        ' 1)·Angular_Step, in the order phi1, phi, phi2.
                        mkl1(0) = y
                        mkl1(1) = x
                        mkl1(2) = z
                    End If

                    If (aa < fgt_Min) Then
                        fgt_Min = aa
                        mkl2(0) = y
                        mkl2(1) = x
                        mkl2(2) = z
                    End If
                Next z
            Next x
        Next y

        ' The texture index is C, the scaled integral of f² over the points where f > 0.
        TIndex = C

        If (Ecriture_Log > 0) Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("    Texture Index: " & TIndex.ToString)
            IMP.WriteLine("    ODF  sections:")
            IMP.WriteLine("         * Sum(f^2(g)dg)        : " & C.ToString)           'Int(f**2*dg)
            IMP.WriteLine("         * Sum(f(g)dg)          : " & B.ToString)           'Int(f(g)*dg)
            IMP.WriteLine("         * Sum neg val.         : " & d.ToString)           'Sum des valeurs negative
            IMP.WriteLine("         * Sum(dg)              : " & A.ToString)           'Sum(dg)
            IMP.WriteLine("         * Max f(g)             : " & fgt_Max.ToString)    'valeur max de la FDO
            IMP.WriteLine("         * Max f(g) location    : " & ((mkl1(0) - 1) * Angular_Step).ToString & "  " & ((mkl1(1) - 1) * Angular_Step).ToString & "  " & ((mkl1(2) - 1) * Angular_Step).ToString) 'position de la valeur max
            IMP.WriteLine("         * Min f(g)             : " & fgt_Min.ToString)
            IMP.WriteLine("         * Min f(g) location    : " & ((mkl2(0) - 1) * Angular_Step).ToString & "  " & ((mkl2(1) - 1) * Angular_Step).ToString & "  " & ((mkl2(2) - 1) * Angular_Step).ToString)
        End If

        ' Closes the progress bar only when this was the last counted step or no step count was
        ' set, so chained calculations share one open bar.
        If N_Step_G = I_Step_G Or N_Step_G = 0 Then
            Call fin_PGB()
        End If

    End Sub

    ''' <summary>
    ''' Chooses the pole-figure chain from the space group's symmetry code. Each chain that does not
    ''' abort calls CAPITE_FDP first, then routines that fill shared tables, then one calculation
    ''' and one output call per figure. The "T" code and unrecognized codes set Texturex_Succes to
    ''' False and return without closing the progress bar.
    ''' </summary>
    Private Sub Calcul_Pole_figure()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''                                                                                  ''
        'Date de creation:  Juillet 2007                                                     ''
        '                                                                                   ''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim RepMatrice As Boolean
        Dim ifg As Integer
        Dim v_ifg_phase(ifig_max) As String

        'Lire les donnees du crystal_symetries

        If From_CLM = 1 Then

        ElseIf From_CLM = 2 Then

            If RepMatrice Then
                'Verifier l'ecriture de la table de multiplication
                'et la symetrie.
                Select Case la_Phase.SYM

                    Case "O"                                    'Cubique
                        LecClmn_Cub()

                    Case "C2", "C3", "C4", "C6", "D2", "D3", "D4", "D6"
                        LecClmn()
                    Case Else
                        MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                        ModulepublicDeclarations.Texturex_Succes = False
                        Exit Sub

                End Select
            End If
        End If

        ModulepublicDeclarations.I_Step_G += 1
        Call debut_PGB("Pole figures calculation in progress", ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)

        ' Spatial_Grp is read as 1-based, hence the − 1 into les_spaces_groupes.
        Select Case les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM

            Case "O"
                Symm_Cristal = "CUBI"
                ' The cubic chain differs from the others: it uses MdeL_Cub, Calcul_Qlmn,
                ' CSYMP(Lmaxp) and the _Cub calculation routines, and it sets no lattice ratios.
                Call MdeL_Cub(MdL)                   'Nb de directions plan par triplet {hkl}

                Call CAPITE_FDP()
                Call Calcul_Qlmn()
                Call CSYMP(Lmaxp)
                Call Canghi_Laue()
                Call CKLMHi()
                Call CalcSP_Cub()

                For ifg = 1 To NbFigure
                    ' Progress is reported 0-based, so the first figure reports 0 of NbFigure − 1;
                    ' with NbFigure = 1 the total passed is 0.
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW_Cub(ifg)
                    Call ECRITURE(ifg)
                Next

            Case "T"
                MsgBox("This crystal symmetry " & Chr(34) & "T" & Chr(34) & " is not yet implemented in TORVATRO pole figure calculation.")
                ModulepublicDeclarations.Texturex_Succes = False
                Exit Sub

            Case "D6"               'Hexagonal deg 6
                Symm_Cristal = "HEXA"
                ' Dihedral codes (D6, D3, D4, D2) use CKLMHiH_NR and CalFPW, while cyclic codes
                ' (C6, C3, C4, C2, C1) use CKLMHiH_NR_Cyclic and CalFPW_Cyclic. D6, C6 and D3 set
                ' only csa = c/a, leaving bsa as it was.
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW(ifg)                     '(ATTENTION)
                    Call ECRITURE(ifg)
                Next

            Case "C6"               'Hexagonal deg 6
                Symm_Cristal = "HEXA"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR_Cyclic()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW_Cyclic(ifg)
                    Call ECRITURE(ifg)
                Next

            Case "D3"               'Trigonal deg 3
                Symm_Cristal = "TRIG"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW(ifg)
                    Call ECRITURE(ifg)
                Next

            Case "C3"                'Trigonal deg 3
                Symm_Cristal = "TRIG"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR_Cyclic()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW_Cyclic(ifg)
                    Call ECRITURE(ifg)
                Next

            Case "D4"                'Quandrangle (Tetragonal) deg 4	 
                Symm_Cristal = "QUAD"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW(ifg)
                    Call ECRITURE(ifg)
                Next

            Case "C4"                 'Quandrangle (Tetragonal) deg 4	 
                Symm_Cristal = "QUAD"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR_Cyclic()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW_Cyclic(ifg)
                    ' C4 is the only chain that writes through ECRITURE_rot instead of ECRITURE.
                    Call ECRITURE_rot(ifg)
                Next

            Case "D2"                  'Orthorhombic deg 2
                Symm_Cristal = "ORTH"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW(ifg)
                    Call ECRITURE(ifg)
                Next

            Case "C2"                  'Monoclinic
                Symm_Cristal = "MONO"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR_Cyclic()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW_Cyclic(ifg)
                    Call ECRITURE(ifg)
                Next

            Case "C1"
                ' C1 shows the message but does not return: it goes on with the monoclinic
                ' settings and the cyclic chain.
                MsgBox("This crystal symmetry " & Chr(34) & "C1" & Chr(34) & " is not yet implemented in TORVATRO pole figure calculation.")
                Symm_Cristal = "MONO"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                Call CAPITE_FDP()
                Call CMDEL()
                Call Canghi_Laue()
                Call CKLMHiH_NR_Cyclic()
                Call CalcSP()

                For ifg = 1 To NbFigure
                    Call active_PGB(ifg - 1, NbFigure - 1, ModulepublicDeclarations.I_Step_G, ModulepublicDeclarations.N_Step_G)
                    Call CalFPW_Cyclic(ifg)
                    Call ECRITURE(ifg)
                Next

            Case Else
                MsgBox("  *** pole figure calculation : the symmetry has not been recognized  ***")
                ModulepublicDeclarations.Texturex_Succes = False
                Exit Sub

        End Select

        If N_Step_G = I_Step_G Or N_Step_G = 0 Then
            Call fin_PGB()
        End If

    End Sub

    ''' <summary>
    ''' Checks the grid parameters and sizes the shared tables. The checks only show a message and
    ''' do not stop, so out-of-range values still reach the ReDim.
    ''' </summary>
    Private Sub CAPITE_FDP()
        If NbFigure > ifig_max Or NbFigure < 0 Then
            MsgBox(" *** ATTENTION, the number Of pole figures Is too large (Or negative) ***")
        End If

        ' This is the number of azimuth steps per full turn, rounded to the nearest integer by +
        ' 0.5; a 5° step gives 72.
        Nb_Case = Int(360.0 / Pas_Azimuth_deg + 0.5)
        If Nb_Case > icase_max Or Nb_Case < 4 Then
            MsgBox("*** ATTENTION, the Step In azimuth Is too small ***")
        End If

        ' Counts declination rings over 0..90°, plus IW_Cour. The + 0.01 keeps a quotient such as
        ' 17.9999 from truncating to 17. Example: a 5° step with IW_Cour = 1 gives 19.
        Nb_Couronne = Int(90.0 / Pas_Decli_deg + 0.01) + IW_Cour
        If Nb_Couronne > icou_max Or Nb_Couronne < 4 Then
            MsgBox(" *** ATTENTION, the Step In declination Is too small ***")
        End If

        If IW_Case > 1 Or IW_Case < 0 Or IW_Cour > 1 Or IW_Cour < 0 Then
            MsgBox("*** ATTENTION, the values Of the parameters controling the grid type are incorrect (should be 0 Or 1) ***")
        End If

        ' ReDim without Preserve clears earlier contents. The cos/sin tables get Lmaxm + 2
        ' columns, and vfpp's last dimension runs 0..NbFigure, so NbFigure must already hold its
        ' final value here.
        ReDim TCOS(Nb_Case, Lmaxm + 1),
            TSIN(Nb_Case, Lmaxm + 1),
            PCOS(Nb_Case, Lmaxm + 1),
            PSIN(Nb_Case, Lmaxm + 1),
            vfpp(Nb_Case, Nb_Couronne + 1, NbFigure)
    End Sub

    Private Sub ECRITURE_rot(ByRef ifig As Integer)

        Dim w(Nb_Case * 2) As Double

    End Sub

    Private Sub ECRITURE(ByRef ifig As Integer)

    End Sub

    ''' <summary>
    ''' Converts each reflection (h k l) in IHKL into spherical angles. HIR(i, 2) gets the polar
    ''' angle acos(l / |hkl|) and HIR(i, 1) gets the azimuth of (h, k) in (0, 2π].
    ''' </summary>
    Private Sub AngHi()
        Dim ifip As Integer
        Dim H, K, Ll As Integer
        Dim AA As Double
        Dim BB As Double
        Dim c As Double
        Dim d As Double
        Dim ANG1 As Double
        Dim ANG2 As Double

        For ifip = 1 To NbFigure
            H = IHKL(1, ifip)
            K = IHKL(2, ifip)
            Ll = IHKL(3, ifip)
            c = Sqrt(H * H + K * K + Ll * Ll)
            AA = Ll / c
            ' The clamps keep rounding from pushing the cosine outside [−1, 1], where Acos would
            ' return NaN. An all-zero triple gives c = 0 and a NaN angle anyway.
            If (AA + 1.0) < 0 Then AA = -1.0
            If (AA - 1.0) > 0 Then AA = 1.0
            ANG1 = Acos(AA)
            ' With h = k = 0 the direction lies along the pole, so the azimuth is set to 0.
            If (H * H + K * K = 0) Then
                ANG2 = 0
            Else
                AA = H
                BB = K
                c = Sqrt(H * H + K * K)
                AA = AA / c
                BB = BB / c
                If (AA + 1.0) < 0 Then AA = -1.0
                If (AA - 1.0) > 0 Then AA = 1.0
                d = Acos(AA)

                ' Acos returns 0..π, so the sign of the k part picks the half-plane. Example: for
                ' (1 1 0), AA = BB ≈ 0.707 and d = π/4, so BB > 0 gives azimuth π/4, while (1 −1
                ' 0) gives 7π/4. BB = 0 takes the Else branch, so (1 0 0) gets 2π and (−1 0 0)
                ' gets π.
                If (BB > 0) Then
                    ANG2 = d
                Else
                    ANG2 = 2.0 * PI - d
                End If
            End If
            HIR(ifip, 1) = ANG2
            HIR(ifip, 2) = ANG1

        Next ifip
        ' The log table divides the angles by rad to give degrees and shows them with three
        ' decimals next to the radian values.
        If (Ecriture_Log >= 1) Then IMP.WriteLine("")
        If (Ecriture_Log >= 1) Then IMP.WriteLine("")
        If (Ecriture_Log >= 1) Then IMP.WriteLine("   HKL:  Beta (deg)   Beta (rad)   Phi (deg)   Phi (rad) ")

        If (Ecriture_Log >= 1) Then IMP.WriteLine("   === + ========== + ========== + ========= + ========= ")

        For ifip = 1 To NbFigure
            H = IHKL(1, ifip)
            K = IHKL(2, ifip)
            Ll = IHKL(3, ifip)

            If (Ecriture_Log >= 1) Then IMP.WriteLine("(" & H.ToString & " " & K.ToString & " " & Ll.ToString & ")" & "   " & (HIR(ifip, 1) / rad).ToString("F3") & "        " & HIR(ifip, 1).ToString("F3") & "        " & (HIR(ifip, 2) / rad).ToString("F3") & "      " & HIR(ifip, 2).ToString("F3"))

        Next
    End Sub

End Class

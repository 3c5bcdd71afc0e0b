' Evaluates a texture function on a regular grid of three angles (phi1, phi, phi2) from series
' coefficients, then integrates it, normalises it and logs statistics, with one routine per
' symmetry case: cubic, low symmetry and cyclic low symmetry. Each routine rebuilds the shared
' arrays fgt (function value at each node) and fg_dg (value times cell volume, normalised). It
' then sets the shared fgt_Max, fgt_Min and Entropie and advances the shared progress counter
' I_Step_G. Inside the grid loops, PreCalCos_Phi and PLMN1 run once per phi row, PreCalCos_Phi1
' once per phi1 column and PreCalCos_Phi2 once per node, each before the series terms for that
' node read PL, CS1 and CS2.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports NationalInstruments
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Math
Imports System.IO
Imports Accord
Imports Accord.Math
Imports Accord.Math.Decompositions
Imports Microsoft.VisualBasic.FileIO
Imports Accord.Statistics
Imports System.IO.Ports
Partial Class Texturex_Fortran
    'Constantes ****************

    'Section de l'ODF

    Private Sub Calcul_Sections_Cubique()

        Dim phi, phi1, phi_2, Snm2, Snm2_I, Tcg As Double
        Dim i, l, m, m1, n, i1 As Integer
        Dim nb(2) As Integer
        Dim fgt_Min_ind(2) As Integer
        ' ReDim discards any earlier contents. The arrays run from index 0 to each upper bound,
        ' but every grid loop here uses indices 1 to the bound, so index 0 in each dimension holds
        ' no grid value.
        ReDim fgt(nb_phi1, nb_phi, nb_phi2)
        ReDim fg_dg(nb_phi1, nb_phi, nb_phi2)
        Dim lm, poid, som1, som2, somme, sommeCp, sommeNbr, som_Neg, er, e1, e2 As Double
        Dim mult, i2, l1, lm1 As Integer
        ' Each node starts at 1.0 because the series below only adds the terms from l = lmin
        ' upward; this 1 is the constant term, matching the one_d + Tcg used by the other two
        ' routines.
        For i = LBound(fgt, 1) To UBound(fgt, 1)
            For l = LBound(fgt, 2) To UBound(fgt, 2)
                For m = LBound(fgt, 3) To UBound(fgt, 3)
                    fgt(i, l, m) = 1.0
                Next
            Next
        Next

        ' PGB
        I_Step_G += 1
        ' Unlike the two low-symmetry routines, this passes the real step counters rather than 0,
        ' 0.
        debut_PGB("ODF sections calculation in progress", I_Step_G, N_Step_G)

        'Calcul de l'ODF
        For l1 = 1 To nb_phi
            ' PGB
            active_PGB(l1, nb_phi, I_Step_G, N_Step_G)

            ' Grid index 1 maps to angle 0, and each further index adds Angular_Step_rad. For
            ' example, index 3 gives 2 * Angular_Step_rad.
            phi = (l1 - 1) * Angular_Step_rad
            ' PLMN1 must follow PreCalCos_Phi for the current phi, and both must finish before any
            ' PL value is read in the loops below.
            PreCalCos_Phi(phi)
            PLMN1()
            For lm1 = 1 To nb_phi1

                phi1 = (lm1 - 1) * Angular_Step_rad
                Call PreCalCos_Phi1(phi1)
                For m1 = 1 To nb_phi2
                    phi_2 = (m1 - 1) * Angular_Step_rad
                    Call PreCalCos_Phi2(phi_2)
                    ' For each order l, i1 runs from 0 to l. mult = i1 + 1 is its 1-based index
                    ' into PL, CS1 and the coefficient tables, and poid weights the i1 = 0 term by
                    ' one_d and all others by two_d.
                    For l = lmin To Lmaxp
                        For i1 = 0 To l
                            mult = i1 + 1
                            If i1 = 0 Then poid = one_d Else poid = two_d
                            ' n runs over the MdL(l) coefficient sets of order l. The same n
                            ' indexes BB here and Coef_C / Coef_CI after the inner sum.
                            For n = 1 To MdL(l)
                                som1 = zero_d
                                som2 = zero_d
                                ' Only every fourth m is visited. i = m + 1 indexes CS2 and PL,
                                ' and i2 = m / 4 + 1 indexes BB; for example m = 8 gives i = 9 and
                                ' i2 = 3. Because m is a multiple of 4, the division converts
                                ' exactly.
                                For m = 0 To l Step 4
                                    i = m + 1
                                    i2 = (m / 4) + 1
                                    ' The parity of i1 decides the pairing. For even i1, CS2
                                    ' column 1 multiplies the sum of PL's two columns and column 2
                                    ' multiplies their difference; for odd i1 the columns swap and
                                    ' the sum term changes sign.
                                    If i1 Mod 2 = 0 Then
                                        somme = CS2(i, 1) * (PL(l, i, mult, 1) + PL(l, i, mult, 2))
                                        sommeCp = CS2(i, 2) * (PL(l, i, mult, 1) - PL(l, i, mult, 2))
                                    Else
                                        somme = -CS2(i, 2) * (PL(l, i, mult, 1) + PL(l, i, mult, 2))
                                        sommeCp = CS2(i, 1) * (PL(l, i, mult, 1) - PL(l, i, mult, 2))
                                    End If
                                    ' som1 and som2 combine somme and sommeCp with the two CS1
                                    ' columns in the pattern of a complex product's real and
                                    ' imaginary parts.
                                    som1 = som1 + poid * BB(l, n, i2) * (CS1(mult, 1) * somme - CS1(mult, 2) * sommeCp)
                                    som2 = som2 + poid * BB(l, n, i2) * (CS1(mult, 2) * somme + CS1(mult, 1) * sommeCp)
                                Next m
                                Snm2 = som1 * sq_pis2
                                Snm2_I = som2 * sq_pis2
                                ' Adds the real part of (Snm2 + i Snm2_I) times (Coef_C + i
                                ' Coef_CI), so the node value sums those real parts over every l,
                                ' i1 and n.
                                fgt(lm1, l1, m1) = fgt(lm1, l1, m1) + Snm2 * Coef_C(l, n, mult) - Snm2_I * Coef_CI(l, n, mult)
                            Next n
                        Next i1
                    Next l
                Next m1
            Next lm1
        Next l1

        ' Calcul de l'integrale sur l'ODF

        'Pour sélectionner le volume de la section de l'ODF Phi1_limite
        'changer // Texturex.Frm\Libre\Form_Load
        lm = Phi1_limite / 360.0 * Phi_limite / 180.0 * Phi2_limite / 360.0

        ' lm, set just above, is the fraction of the full angular range covered by the section.
        ' For example, limits of 90, 90 and 90 give 0.25 * 0.5 * 0.25 = 0.03125.
        som1 = 0.0
        som2 = 0.0
        somme = 0.0
        sommeNbr = 0.0
        som_Neg = 0.0
        ' er is the exact integral of sin(phi) across the phi cell around each row. Middle rows
        ' span phi ± step/2, which gives 2 sin(phi) sin(step/2). The first row only spans 0 to
        ' step/2, giving 1 - cos(step/2). The last row uses the half cell below it, and
        ' sin(step/2) matches that integral when the row lies at π/2. With a 5° step, the first
        ' row gets about 0.00095 and a middle row at 45° gets about 0.0617.
        For l1 = 1 To nb_phi
            phi = (l1 - 1) * Angular_Step_rad
            If l1 = 1 Then
                er = 1.0 - Cos(Angular_Step_rad / two_d)
            ElseIf l1 = nb_phi Then
                er = Sin(Angular_Step_rad / two_d)
            Else
                er = Sin(phi) * 2.0 * Sin(Angular_Step_rad / two_d)
            End If
            For lm1 = 1 To nb_phi1
                ' The first and last nodes along phi1 and phi2 get half-width cells, so the edges
                ' of the section are not counted twice.
                If lm1 = 1 Or lm1 = nb_phi1 Then e1 = Angular_Step_rad / two_d Else e1 = Angular_Step_rad
                For m1 = 1 To nb_phi2
                    If m1 = 1 Or m1 = nb_phi2 Then e2 = Angular_Step_rad / two_d Else e2 = Angular_Step_rad
                    ' sommeNbr adds every cell volume whatever the sign of the function, giving
                    ' the total integration volume as a check on the weights.
                    sommeNbr = sommeNbr + e1 * er * e2
                    ' Only positive values enter the integrals, because Log would be undefined at
                    ' or below zero. Non-positive values are added to som_Neg instead, and their
                    ' fg_dg entries are set to 0.
                    If fgt(lm1, l1, m1) > 0.0 Then
                        fg_dg(lm1, l1, m1) = fgt(lm1, l1, m1) * e1 * er * e2
                        somme = somme + fg_dg(lm1, l1, m1)
                        som1 = som1 + fgt(lm1, l1, m1) * fgt(lm1, l1, m1) * e1 * er * e2
                        som2 = som2 + Log(fgt(lm1, l1, m1)) * fgt(lm1, l1, m1) * e1 * er * e2
                    Else
                        som_Neg = som_Neg + fgt(lm1, l1, m1) * e1 * er * e2
                        fg_dg(lm1, l1, m1) = 0.0
                    End If

                Next
            Next
        Next

        ' Each sum is divided by lm and by 8π², the volume of the full angle space with the
        ' sin(phi) weight. A uniform function of 1 over the covered range therefore gives somme
        ' and sommeNbr close to 1.
        somme = somme / lm / Pi / Pi / 8.0
        som1 = som1 / lm / Pi / Pi / 8.0
        sommeNbr = sommeNbr / lm / Pi / Pi / 8.0
        som_Neg = som_Neg / lm / Pi / Pi / 8.0
        som2 = som2 / lm / Pi / Pi / 8.0

        'Normalisation de la Section de l'ODF
        '========================

        For i = 1 To nb_phi1
            For l = 1 To nb_phi
                For m1 = 1 To nb_phi2
                    ' fg_dg holds unscaled cell integrals while somme is scaled, so after this
                    ' division the entries add up to lm * 8π². If no value is positive, somme is 0
                    ' and the division yields NaN.
                    fg_dg(i, l, m1) = (fg_dg(i, l, m1) / somme)
                Next
            Next
        Next

        'Recherche du maximum et du minimum
        fgt_Max = -10000.0
        ' The search starts from sentinels of ±10000. Strict comparisons keep the first node found
        ' in phi1-major order when several nodes tie.
        fgt_Min = 10000
        For lm1 = 1 To nb_phi1
            For l1 = 1 To nb_phi
                For m1 = 1 To nb_phi2
                    Tcg = fgt(lm1, l1, m1)
                    If Tcg > fgt_Max Then
                        fgt_Max = Tcg
                        nb(0) = lm1
                        nb(1) = l1
                        nb(2) = m1
                    End If
                    If Tcg < fgt_Min Then
                        fgt_Min = Tcg
                        fgt_Min_ind(0) = lm1
                        fgt_Min_ind(1) = l1
                        fgt_Min_ind(2) = m1
                    End If
                Next
            Next
        Next
        ' Entropie receives the integral of f ln f over the positive part, scaled the same way as
        ' the other sums.
        Entropie = som2

        ' Logged only when Ecriture_Log is at least 1. TIndex is printed as it stands, since this
        ' routine never sets it. Node indices are turned back into angles as (index - 1) *
        ' Angular_Step.
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("    Texture Index: " & TIndex.ToString)
            IMP.WriteLine("          Entropy: " & som2.ToString)
            IMP.WriteLine("    ODF  sections:")
            IMP.WriteLine("         * Sum(f^2(g)dg)        : " & (som1).ToString)
            IMP.WriteLine("         * Sum(f(g)dg)          : " & (somme).ToString)
            IMP.WriteLine("         * Sum neg val.         : " & som_Neg.ToString)
            IMP.WriteLine("         * Sum(dg)              : " & (sommeNbr).ToString)
            IMP.WriteLine("         * Max f(g)             : " & (fgt_Max).ToString)
            IMP.WriteLine("         * Max f(g) location    : " & (CSng(nb(0) - 1) * Angular_Step).ToString & "  " & (CSng(nb(1) - 1) * Angular_Step).ToString & "  " & (CSng(nb(2) - 1) * Angular_Step).ToString)
            IMP.WriteLine("         * Min f(g)             : " & (fgt_Min).ToString)
            IMP.WriteLine("         * Min f(g) location    : " & (CSng(fgt_Min_ind(0) - 1) * Angular_Step).ToString & "  " & (CSng(fgt_Min_ind(1) - 1) * Angular_Step).ToString & "  " & (CSng(fgt_Min_ind(2) - 1) * Angular_Step).ToString)
        End If

        ' The progress bar is closed only on the last planned step, or when no step count was set.
        If N_Step_G = I_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

    End Sub

    ''' <summary>
    ''' Low-symmetry version. Each node value is one_d plus the series sum, the sum runs over i up
    ''' to l / MulZ and every m from 0 to l, and the m weights come from fg_dgt instead of BB.
    ''' </summary>
    Private Sub Calcul_Sections_Basse_Sym()

        Dim coswt, coswtp, lreel, lim, limp, mpp, mpm, mmp1, mmm1 As Double
        Dim fg_dgt(Lmaxm + 1) As Double
        Dim l, m, m1, i, mi As Integer
        Dim phi, phi1, phi_2, Snm2, Snm2_I, Tcg, mt1, mt2 As Double
        Dim nb(3) As Integer
        Dim fgt_Min_ind(3) As Integer
        Dim lm, mult, som1, som2, som3, som_Neg, er, e1, e2 As Double
        Dim l1, lm1 As Integer
        Dim sommeNbr As Double
        ReDim fgt(nb_phi1, nb_phi, nb_phi2)
        ReDim fg_dg(nb_phi1, nb_phi, nb_phi2)
        ' This sets the shared lmin to 2, so the order range used afterwards by the cubic routine
        ' changes too.
        lmin = 2
        ' fg_dgt weights the m = 0 entry by one_d and every other entry by two_d, in the same way
        ' poid does in the cubic routine.
        For m = LBound(fg_dgt) To UBound(fg_dgt)
            fg_dgt(m) = two_d
        Next m
        fg_dgt(1) = one_d

        ' PGB
        I_Step_G += 1
        debut_PGB("ODF sections calculation in progress", 0, 0)

        'Calcul de l'ODF
        For l1 = 1 To nb_phi

            ' PGB
            active_PGB(l1, nb_phi, I_Step_G, N_Step_G)

            phi = (l1 - 1) * Angular_Step_rad
            PreCalCos_Phi(phi)
            PLMN1()

            For lm1 = 1 To nb_phi1

                phi1 = (lm1 - 1) * Angular_Step_rad
                Call PreCalCos_Phi1(phi1)

                For m1 = 1 To nb_phi2
                    phi_2 = (m1 - 1) * Angular_Step_rad
                    Call PreCalCos_Phi2(phi_2)


                    '3- Approximation de la fonction f(g)
                    Tcg = 0.0
                    For l = lmin To Lmaxp
                        ' For example, l = 6 with MulZ = 2 gives i from 1 to 4. Int floors the
                        ' floating quotient, and the i = 1 term takes the factor un_sur_deux while
                        ' the others take un_sur_RAC2.
                        For i = 1 To Int(l / MulZ) + 1
                            lreel = -1.0

                            If i = 1 Then
                                mult = un_sur_deux
                            Else
                                mult = un_sur_RAC2
                            End If
                            ' lreel is set to -1 before this loop and flipped at the start of each
                            ' pass, so it equals (-1)^mi: +1 at mi = 0, -1 at mi = 1, and so on.
                            For mi = 0 To l
                                lreel = -lreel
                                m = mi + 1
                                ' For even mi the PL values fill coswt and lim; for odd mi they
                                ' fill the primed pair. The other pair stays zero, so only half of
                                ' each combination below is nonzero.
                                If (mi \ 2) * 2 = mi Then
                                    coswt = PL(l, i, m, 1)
                                    coswtp = zero_d
                                    lim = PL(l, i, m, 2)
                                    limp = zero_d
                                Else
                                    coswt = zero_d
                                    coswtp = PL(l, i, m, 1)
                                    lim = zero_d
                                    limp = PL(l, i, m, 2)
                                End If
                                mmp1 = coswt + lreel * lim
                                mmm1 = coswtp - lreel * limp
                                mpp = coswtp + lreel * limp
                                mpm = coswt - lreel * lim
                                ' mt1 and mt2 rotate the mixed PL terms by CS2 row i, and Snm2 and
                                ' Snm2_I then rotate the result by CS1 row m. This follows the
                                ' real and imaginary pattern of a complex product.
                                mt1 = (CS2(i, 1) * mmp1) - (CS2(i, 2) * mmm1)
                                mt2 = (CS2(i, 1) * mpp) + (CS2(i, 2) * mpm)
                                Snm2 = mult * fg_dgt(m) * (CS1(m, 1) * mt1 - CS1(m, 2) * mt2)
                                Snm2_I = mult * fg_dgt(m) * (CS1(m, 2) * mt1 + CS1(m, 1) * mt2)

                                Tcg = Tcg + (Snm2 * Coef_C(l, i, m)) - (Snm2_I * Coef_CI(l, i, m))
                            Next mi
                        Next i
                    Next l
                    ' Unlike the cubic routine, fgt is written once per node from the accumulated
                    ' Tcg instead of being added to in place.
                    fgt(lm1, l1, m1) = one_d + Tcg
                Next m1
            Next lm1
        Next l1

        ' This is the same section fraction as in the cubic routine, and it must be nonzero for
        ' the divisions below.
        lm = Phi1_limite / 360.0 * Phi_limite / 180.0 * Phi2_limite / 360.0


        sommeNbr = 0.0
        som1 = 0.0
        som2 = 0.0
        som3 = 0.0
        som_Neg = 0.0
        For l1 = 1 To nb_phi
            ' Here phi is built as Angular_Step * rad rather than from Angular_Step_rad; it is
            ' used only to compute er for middle rows.
            phi = (l1 - 1) * Angular_Step * rad

            'Selon la Librairie Mathematiques Speciales (SALMON) page 333, Lmaxp 10 Décembre 1974 et www.mathematex.net
            If l1 = 1 Then
                er = 1.0 - Cos(Angular_Step_rad / two_d)
            ElseIf l1 = nb_phi Then
                er = Sin(Angular_Step_rad / two_d)
            Else
                er = Sin(phi) * 2.0 * Sin(Angular_Step_rad / 2.0)
            End If
            For lm1 = 1 To nb_phi1
                If lm1 = 1 Or lm1 = nb_phi1 Then e1 = Angular_Step_rad / two_d Else e1 = Angular_Step_rad
                For m1 = 1 To nb_phi2
                    If m1 = 1 Or m1 = nb_phi2 Then e2 = Angular_Step_rad / two_d Else e2 = Angular_Step_rad
                    sommeNbr = sommeNbr + e1 * er * e2
                    ' Same cell weights and positive-only rule as the cubic routine, but the sums
                    ' are renamed: som1 is the integral of f, som2 of f², and som3 of f ln f.
                    If fgt(lm1, l1, m1) > 0.0 Then
                        fg_dg(lm1, l1, m1) = fgt(lm1, l1, m1) * e1 * er * e2
                        som1 = som1 + fg_dg(lm1, l1, m1)
                        som2 = som2 + fgt(lm1, l1, m1) * fgt(lm1, l1, m1) * e1 * er * e2
                        som3 = som3 + Log(fgt(lm1, l1, m1)) * fgt(lm1, l1, m1) * e1 * er * e2
                    Else
                        som_Neg = som_Neg + fgt(lm1, l1, m1) * e1 * er * e2
                        fg_dg(lm1, l1, m1) = 0.0
                    End If
                Next
            Next
        Next
        som1 = som1 / lm / Pi / Pi / 8.0
        som2 = som2 / lm / Pi / Pi / 8.0
        sommeNbr = sommeNbr / lm / Pi / Pi / 8.0
        som_Neg = som_Neg / lm / Pi / Pi / 8.0
        som3 = som3 / lm / Pi / Pi / 8.0

        'Normalisation de la Section de l'ODF
        '========================

        For i = 1 To nb_phi1
            For l = 1 To nb_phi
                For m = 1 To nb_phi2
                    ' After this division the fg_dg entries add up to lm * 8π², because som1 was
                    ' already scaled.
                    fg_dg(i, l, m) = (fg_dg(i, l, m) / som1)
                Next m
            Next l
        Next i

        'Recherche du maximum et du minimum
        fgt_Max = -10000.0
        fgt_Min = 10000
        For lm1 = 1 To nb_phi1
            For l = 1 To nb_phi
                For m = 1 To nb_phi2
                    Tcg = fgt(lm1, l, m)
                    ' Strict comparisons keep the first node in lm1, l, m order when values tie.
                    If Tcg > fgt_Max Then
                        fgt_Max = Tcg
                        nb(0) = lm1
                        nb(1) = l
                        nb(2) = m
                    End If
                    If Tcg < fgt_Min Then
                        fgt_Min = Tcg
                        fgt_Min_ind(0) = lm1
                        fgt_Min_ind(1) = l
                        fgt_Min_ind(2) = m
                    End If
                Next m
            Next l
        Next lm1

        ' As in the cubic routine, Entropie is the scaled f ln f integral over the positive part.
        Entropie = som3

        If Ecriture_Log >= 1 Then

            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("    Texture Index: " & TIndex.ToString)
            IMP.WriteLine("          Entropy: " & som3.ToString)
            IMP.WriteLine("    ODF  sections:")
            IMP.WriteLine("         * Sum(f^2(g)dg)        : " & (som2).ToString)
            IMP.WriteLine("         * Sum(f(g)dg)          : " & (som1).ToString)
            IMP.WriteLine("         * Sum neg val.         : " & som_Neg.ToString)
            IMP.WriteLine("         * Sum(dg)              : " & (sommeNbr).ToString)
            IMP.WriteLine("         * Max f(g)             : " & (fgt_Max).ToString)
            IMP.WriteLine("         * Max f(g) location    : " & (CSng(nb(0) - 1) * Angular_Step).ToString & "  " & (CSng(nb(1) - 1) * Angular_Step).ToString & "  " & (CSng(nb(2) - 1) * Angular_Step).ToString)
            IMP.WriteLine("         * Min f(g)             : " & (fgt_Min).ToString)
            IMP.WriteLine("         * Min f(g) location    : " & (CSng(fgt_Min_ind(0) - 1) * Angular_Step).ToString & "  " & (CSng(fgt_Min_ind(1) - 1) * Angular_Step).ToString & "  " & (CSng(fgt_Min_ind(2) - 1) * Angular_Step).ToString)

        End If

        ' Closes the progress bar under the same condition as the cubic routine.
        If N_Step_G = I_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

    End Sub

    ''' <summary>
    ''' Cyclic low-symmetry version. Both the i index (mi) and the m index run over negative and
    ''' positive values, each sign case combines PL, CS1 and CS2 differently, and the coefficients
    ''' come from Coef_C_Cyclique and Coef_CI_Cyclique.
    ''' </summary>
    Private Sub Calcul_Sections_Basse_Sym_Cyclique()

        Dim fg_dgt(Lmaxm + 1) As Double
        Dim lm As Double
        Dim l, mi, m, mp As Integer
        Dim coswt, coswtp As Double
        Dim i, i4m, m1 As Integer
        Dim phi, phi1, phi_2, Snm2, Snm2_I, Tcg, mt1, mt2, er, e1, e2 As Double
        Dim nb_Max(3) As Integer
        Dim nb_Min(3) As Integer
        Dim l1, lm1 As Integer
        Dim som1, som2, som3, sommeNbr, som_Neg As Double

        ReDim fgt(nb_phi1, nb_phi, nb_phi2)
        ReDim fg_dg(nb_phi1, nb_phi, nb_phi2)

        ' This overrides the shared lmin as the low-symmetry routine does.
        lmin = 2

        For l = LBound(fg_dgt) To UBound(fg_dgt)
            fg_dgt(l) = two_d
        Next
        fg_dgt(1) = one_d

        ' PGB
        I_Step_G += 1
        debut_PGB("ODF sections calculation in progress", 0, 0)

        For l1 = 1 To nb_phi

            ' PGB
            active_PGB(l1, nb_phi, I_Step_G, N_Step_G)

            phi = (l1 - 1) * Angular_Step_rad
            PreCalCos_Phi(phi)
            PLMN1()

            For lm1 = 1 To nb_phi1

                phi1 = (lm1 - 1) * Angular_Step_rad
                Call PreCalCos_Phi1(phi1)
                For m1 = 1 To nb_phi2
                    phi_2 = (m1 - 1) * Angular_Step_rad
                    Call PreCalCos_Phi2(phi_2)
                    '3- Approximation de la fonction f(g)
                    Tcg = 0.0
                    For l = lmin To Lmaxp

                        ' mi runs symmetrically from -(l \ MulZ) to l \ MulZ, and i4m = |mi| + 1
                        ' indexes PL and CS2. For example, l = 6 with MulZ = 2 gives mi from -3 to
                        ' 3.
                        For mi = -Int(l \ MulZ) To Int(l \ MulZ)
                            i4m = Abs(mi) + 1

                            ' m covers -l to l, and mp = |m| + 1 indexes PL and CS1. Each (mi, m)
                            ' pair matches exactly one of the four sign blocks below.
                            For m = -l To l
                                mp = Abs(m) + 1

                                If mi >= 0 AndAlso m >= 0 Then
                                    ' This parity test also works for negative sums, because \
                                    ' truncates toward zero: (-3 \ 2) * 2 = -2, which is not -3, so
                                    ' -3 counts as odd.
                                    If ((m + mi * MulZ) \ 2) * 2 = m + mi * MulZ Then
                                        coswt = PL(l, i4m, mp, 1)
                                        coswtp = zero_d
                                    Else
                                        coswt = zero_d
                                        coswtp = PL(l, i4m, mp, 1)
                                    End If
                                    mt1 = (CS2(i4m, 1) * coswt) - (CS2(i4m, 2) * coswtp)
                                    mt2 = (CS2(i4m, 1) * coswtp) + (CS2(i4m, 2) * coswt)
                                    Snm2 = CS1(mp, 1) * mt1 - CS1(mp, 2) * mt2
                                    Snm2_I = CS1(mp, 2) * mt1 + CS1(mp, 1) * mt2
                                    ' The coefficient tables are indexed with offsets mi + Lmaxp \
                                    ' MulZ and m + Lmaxp so that negative indices land at 0 or
                                    ' above. With Lmaxp = 22 and MulZ = 2, mi = -11 and m = -22
                                    ' both map to 0.
                                    Tcg = Tcg + (Snm2 * Coef_C_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp)) - (Snm2_I * Coef_CI_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp))
                                End If

                                ' When only mi is negative, PL column 2 is used with sign (-1)^(l
                                ' + m + mi*MulZ), and the CS2 sine-column terms change sign
                                ' compared with the mi ≥ 0 case.
                                If mi < 0 AndAlso m >= 0 Then
                                    If ((m + mi * MulZ) \ 2) * 2 = m + mi * MulZ Then
                                        coswt = PL(l, i4m, mp, 2) * (-1.0) ^ (l + m + (mi * MulZ))
                                        coswtp = zero_d
                                    Else
                                        coswt = zero_d
                                        coswtp = PL(l, i4m, mp, 2) * (-1.0) ^ (l + m + (mi * MulZ))
                                    End If
                                    mt1 = (CS2(i4m, 1) * coswt) + (CS2(i4m, 2) * coswtp)
                                    mt2 = (CS2(i4m, 1) * coswtp) - (CS2(i4m, 2) * coswt)
                                    Snm2 = CS1(mp, 1) * mt1 - CS1(mp, 2) * mt2
                                    Snm2_I = CS1(mp, 2) * mt1 + CS1(mp, 1) * mt2
                                    Tcg = Tcg + (Snm2 * Coef_C_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp)) - (Snm2_I * Coef_CI_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp))

                                End If

                                ' When only m is negative, PL column 2 with the same sign factor
                                ' is used, and the CS1 column-2 terms are negated instead, which
                                ' conjugates the CS1 rotation.
                                If mi >= 0 AndAlso m < 0 Then
                                    If ((m + mi * MulZ) \ 2) * 2 = m + mi * MulZ Then
                                        coswt = PL(l, i4m, mp, 2) * (-1.0) ^ (l + m + (mi * MulZ))
                                        coswtp = zero_d
                                    Else
                                        coswt = zero_d
                                        coswtp = PL(l, i4m, mp, 2) * (-1.0) ^ (l + m + (mi * MulZ))
                                    End If
                                    mt1 = (CS2(i4m, 1) * coswt) - (CS2(i4m, 2) * coswtp)
                                    mt2 = (CS2(i4m, 1) * coswtp) + (CS2(i4m, 2) * coswt)
                                    Snm2 = CS1(mp, 1) * mt1 + CS1(mp, 2) * mt2
                                    Snm2_I = -(CS1(mp, 2) * mt1) + CS1(mp, 1) * mt2
                                    Tcg = Tcg + (Snm2 * Coef_C_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp)) - (Snm2_I * Coef_CI_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp))
                                End If

                                ' When both are negative, PL column 1 is used again, and both the
                                ' CS2 and the CS1 column-2 terms are negated.
                                If mi < 0 AndAlso m < 0 Then
                                    If ((m + mi * MulZ) \ 2) * 2 = m + mi * MulZ Then
                                        coswt = PL(l, i4m, mp, 1)
                                        coswtp = zero_d
                                    Else
                                        coswt = zero_d
                                        coswtp = PL(l, i4m, mp, 1)
                                    End If
                                    mt1 = (CS2(i4m, 1) * coswt) + (CS2(i4m, 2) * coswtp)
                                    mt2 = (CS2(i4m, 1) * coswtp) - (CS2(i4m, 2) * coswt)
                                    Snm2 = CS1(mp, 1) * mt1 + CS1(mp, 2) * mt2
                                    Snm2_I = -(CS1(mp, 2) * mt1) + CS1(mp, 1) * mt2
                                    Tcg = Tcg + (Snm2 * Coef_C_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp)) - (Snm2_I * Coef_CI_Cyclique(l, mi + Lmaxp \ MulZ, m + Lmaxp))
                                End If
                            Next m
                        Next mi

                    Next l
                    ' The constant term one_d is added once per node after all orders are summed.
                    fgt(lm1, l1, m1) = one_d + Tcg
                Next m1
            Next lm1

        Next l1

        ' This is the section fraction used to scale the sums, exactly as in the other routines.
        lm = Phi1_limite / 360.0 * Phi_limite / 180.0 * Phi2_limite / 360.0

        sommeNbr = 0.0
        som1 = 0.0
        som2 = 0.0
        som3 = 0.0
        som_Neg = 0.0

        For l1 = 1 To nb_phi

            ' As in the low-symmetry routine, this phi only feeds er for middle rows.
            phi = (l1 - 1) * Angular_Step * rad

            'Selon la Librairie Mathematiques Speciales (SALMON) page 333, Lmaxp 10 Décembre 1974 et www.mathematex.net
            If l1 = 1 Then
                er = 1.0 - Cos(Angular_Step_rad / two_d)
            ElseIf l1 = nb_phi Then
                er = Sin(Angular_Step_rad / two_d)
            Else
                er = Sin(phi) * 2.0 * Sin(Angular_Step_rad / 2.0)
            End If

            For lm1 = 1 To nb_phi1
                If lm1 = 1 Or lm1 = nb_phi1 Then e1 = Angular_Step_rad / two_d Else e1 = Angular_Step_rad
                For m1 = 1 To nb_phi2
                    If m1 = 1 Or m1 = nb_phi2 Then e2 = Angular_Step_rad / two_d Else e2 = Angular_Step_rad
                    sommeNbr = sommeNbr + e1 * er * e2
                    ' Positive values feed the f, f² and f ln f integrals; other values go to
                    ' som_Neg and leave a zero in fg_dg.
                    If fgt(lm1, l1, m1) > 0.0 Then
                        fg_dg(lm1, l1, m1) = fgt(lm1, l1, m1) * e1 * er * e2
                        som1 = som1 + fg_dg(lm1, l1, m1)
                        som2 = som2 + fgt(lm1, l1, m1) * fgt(lm1, l1, m1) * e1 * er * e2
                        som3 = som3 + Log(fgt(lm1, l1, m1)) * fgt(lm1, l1, m1) * e1 * er * e2
                    Else
                        som_Neg = som_Neg + fgt(lm1, l1, m1) * e1 * er * e2
                        fg_dg(lm1, l1, m1) = 0.0
                    End If
                Next
            Next
        Next
        som1 = som1 / lm / Pi / Pi / 8.0
        som2 = som2 / lm / Pi / Pi / 8.0
        sommeNbr = sommeNbr / lm / Pi / Pi / 8.0
        som_Neg = som_Neg / lm / Pi / Pi / 8.0
        som3 = som3 / lm / Pi / Pi / 8.0

        'Normalisation de la Section de l'ODF
        '========================

        For i = 1 To nb_phi1
            For l = 1 To nb_phi
                For m = 1 To nb_phi2
                    ' After this division the fg_dg entries add up to lm * 8π². If no node is
                    ' positive, som1 is 0 and the entries become NaN.
                    fg_dg(i, l, m) = (fg_dg(i, l, m) / som1)
                Next
            Next
        Next

        'Recherche du maximum et du minimum
        fgt_Max = -10000.0
        fgt_Min = 10000
        ' nb_Max and nb_Min record the first node reaching each extreme, in lm1, l, m order.
        For lm1 = 1 To nb_phi1
            For l = 1 To nb_phi
                For m = 1 To nb_phi2
                    Tcg = fgt(lm1, l, m)
                    If Tcg > fgt_Max Then
                        fgt_Max = Tcg
                        nb_Max(0) = lm1
                        nb_Max(1) = l
                        nb_Max(2) = m
                    End If
                    If Tcg < fgt_Min Then
                        fgt_Min = Tcg
                        nb_Min(0) = lm1
                        nb_Min(1) = l
                        nb_Min(2) = m
                    End If
                Next
            Next
        Next

        ' Entropie is set here and printed in the log below.
        Entropie = som3

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("    Texture Index: " & TIndex.ToString)
            IMP.WriteLine("          Entropy: " & som3.ToString)
            IMP.WriteLine("    ODF  sections:")
            IMP.WriteLine("         * Sum(f^2(g)dg)        : " & (som2).ToString)
            IMP.WriteLine("         * Sum(f(g)dg)          : " & (som1).ToString)
            IMP.WriteLine("         * Sum neg val.         : " & som_Neg.ToString)
            IMP.WriteLine("         * Sum(dg)              : " & (sommeNbr).ToString)
            IMP.WriteLine("         * Max f(g)             : " & (fgt_Max).ToString)
            IMP.WriteLine("         * Max f(g) location    : " & (CSng(nb_Max(0) - 1) * Angular_Step).ToString & "  " & (CSng(nb_Max(1) - 1) * Angular_Step).ToString & "  " & (CSng(nb_Max(2) - 1) * Angular_Step).ToString)
            IMP.WriteLine("         * Min f(g)             : " & (fgt_Min).ToString)
            IMP.WriteLine("         * Min f(g) location    : " & (CSng(nb_Min(0) - 1) * Angular_Step).ToString & "  " & (CSng(nb_Min(1) - 1) * Angular_Step).ToString & "  " & (CSng(nb_Min(2) - 1) * Angular_Step).ToString)
        End If

        ' Same closing rule for the progress bar as the other two routines.
        If N_Step_G = I_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

    End Sub

End Class

' Builds complex coefficients C(l,m,n) by summing over a list of weighted angle triples (Phi1,
' Phi, Phi2), each contributing products of PL values with the CS1 and CS2 factors, scaled by a
' width factor from FI0 and by the weight POIDS. After the sums, an ORTH or AXIZ sample symmetry
' clears selected entries. A texture index and per-degree mean magnitudes (C_bar_reel) are then
' derived from the squared coefficients, with optional log output to IMP. Both routines share
' class-level state: the input arrays, the degree limit Lmaxp, the step MulZ, the progress
' counters I_Step_G and N_Step_G, and the output arrays. The second routine runs the same steps
' but stores coefficients in Coef_C and Coef_CI with a quadrant index layout.
Option Explicit On
Imports System.IO

Partial Class Texturex_Fortran




    ''' <summary>
    ''' Fills Coef_C_Cyclique (real parts) and Coef_CI_Cyclique (imaginary parts) indexed (degree j,
    ''' k + Lmaxp\MulZ, n + Lmaxp), so negative k and n land in the low halves of dimensions 2 and
    ''' 3; with Lmaxp = 22 and MulZ = 2, k = -11..11 maps to 0..22 and n = -22..22 to 0..44.
    ''' </summary>
    Private Sub Grain_Basse_Sym_Cyclique()

        Dim i As Integer, j As Integer, k As Integer, Min_C As Integer
        Dim X_Cur As Double, otoz As Double, AR As Double, AI As Double
        Dim Poids_x As Double, ar_br_x As Double, ar_bi_x As Double, ai_bi_x As Double, ai_br_x As Double, M_a As Integer, M_b As Integer, Y0 As Double
        Dim B As Double, Y00 As Double, Y01 As Double, Y02 As Double, Y03 As Double, Y04 As Double, Y05 As Double

        ' Min_C is passed to LecCri and afterwards bounds the loop over triples i = 1..Min_C;
        ' everything below is skipped when Texturex_Succes is False after this call.
        Call LecCri(Min_C)


        If ModulepublicDeclarations.Texturex_Succes Then  'Error check

            Call Calcul_Qlmn() 'Calculate internal diagram


            Dim Fi0_lim As Double 'last condition
            ' Below this FI0 value the closed form for otoz is replaced by its limit 2j+1,
            ' avoiding a 0/0 as FI0 tends to zero.
            Fi0_lim = 0.0017


            ' Degrees 0 and 1 are never accumulated; each loop over j here starts at 2.
            lmin = 2

            ' ReDim without Preserve discards old contents, so every cell starts at zero before
            ' the += accumulation below; the middle bound must cover the largest index k +
            ' Lmaxp\MulZ = 2*(Lmaxp\MulZ).
            ReDim Coef_C_Cyclique(Lmaxp, 2 * Lmaxp / MulZ, 2 * Lmaxp)
            ReDim Coef_CI_Cyclique(Lmaxp, 2 * Lmaxp / MulZ, 2 * Lmaxp)

            ' The shared step counter advances before the progress display starts; fin_PGB after
            ' the loop closes it only when this is the last step or N_Step_G is zero.
            I_Step_G += 1
            debut_PGB("Texture calculation in progress", I_Step_G, N_Step_G)

            For i = 1 To Min_C Step 1

                ' Progress is updated every 200 triples, reported with an offset of 200 in both
                ' position and total.
                If (i Mod 200 = 0) Then active_PGB(i - 200, Min_C - 200, I_Step_G, N_Step_G)

                ' Called per triple before the inner loops read PL, CS1 and CS2; the angles of
                ' triple i reach the sums only through these two calls.
                Call PreCalCos(Phi1(i), Phi(i), Phi2(i))
                Call PLMN1()

                ' X_Cur = -FI0²/4; for example FI0 = 0.2 gives -0.01.
                X_Cur = -FI0(i) * FI0(i) / 4

                For j = lmin To Lmaxp Step 1

                    M_b = j \ MulZ + 1 'decal dans les tableaux (Abs(AR0...)

                    ' otoz = (e^(j²x) - e^((j+1)²x)) / (1 - e^x) with x = X_Cur; as x goes to 0
                    ' both parts vanish and the ratio tends to 2j+1, used directly below Fi0_lim.
                    ' Worked: FI0 = 0.2, j = 2 gives (0.96079 - 0.91393) / 0.00995 ≈ 4.71, against
                    ' 5.
                    If (FI0(i) < Fi0_lim) Then
                        otoz = 2 * j + 1
                    Else
                        otoz = (Math.Exp(j * j * X_Cur) - Math.Exp(((j + 1) ^ 2) * X_Cur)) / (1.0 - Math.Exp(X_Cur))
                    End If

                    ' Only multiples of MulZ are represented: the real second index is k*MulZ, as
                    ' used in the parity tests; with j = 5 and MulZ = 2, k runs -2..2.
                    For k = -(Int(j \ MulZ)) To Int(j \ MulZ)

                        ' M_a and Y00 are 1-based column indices from |k| and |n|; the signs of k
                        ' and n are carried by which PL slice is read and which factors are
                        ' conjugated.
                        M_a = Math.Abs(k) + 1

                        For L = -j To j

                            Y00 = Math.Abs(L) + 1

                            '----------Only for new coefficients conventions--------------------------------------------
                            If (k >= 0 AndAlso L >= 0) Then

                                ' Parity of n + k*MulZ decides whether the PL value goes on the
                                ' real or the imaginary axis; \ truncates toward zero, so
                                ' negatives work too: -3 \ 2 = -1, and -2 ≠ -3 marks it odd.
                                If (((L + (k * MulZ)) \ 2) * 2 = (L + (k * MulZ))) Then

                                    ' Same-sign quadrant (k ≥ 0, n ≥ 0) reads PL slice 1 with no
                                    ' sign factor.
                                    ar_br_x = PL(j, M_a, Y00, 1)
                                    ar_bi_x = zero_d

                                Else

                                    ar_br_x = zero_d
                                    ar_bi_x = PL(j, M_a, Y00, 1)

                                End If

                                ' Complex product (CS2(M_a,1) + i·CS2(M_a,2))·(ar_br_x +
                                ' i·ar_bi_x) into B + i·Y04, then multiplied by CS1 into Y05 +
                                ' i·Y03; column 1 holds real parts and column 2 imaginary parts.
                                B = CS2(M_a, 1) * ar_br_x - CS2(M_a, 2) * ar_bi_x
                                Y04 = CS2(M_a, 1) * ar_bi_x + CS2(M_a, 2) * ar_br_x

                                Y05 = CS1(Y00, 1) * B - CS1(Y00, 2) * Y04
                                Y03 = CS1(Y00, 2) * B + CS1(Y00, 1) * Y04

                                ' Accumulates the complex conjugate of the product, weighted by
                                ' otoz and POIDS(i): real part into Coef_C_Cyclique, negated
                                ' imaginary part into Coef_CI_Cyclique.
                                Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += otoz * Y05 * POIDS(i)
                                Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += -otoz * Y03 * POIDS(i)

                            End If

                            If (k < 0 AndAlso L >= 0) Then

                                If (((L + (k * MulZ)) \ 2) * 2 = (L + (k * MulZ))) Then

                                    ' Mixed signs read PL slice 2 times (-1)^(j + n + k*MulZ); for
                                    ' j = 2, n = 1, k = -1, MulZ = 2 the exponent is 1 and the
                                    ' factor is -1.
                                    ar_br_x = PL(j, M_a, Y00, 2) * ((-1) ^ (j + L + (k * MulZ)))
                                    ar_bi_x = zero_d

                                Else

                                    ar_br_x = zero_d
                                    ar_bi_x = PL(j, M_a, Y00, 2) * ((-1) ^ (j + L + (k * MulZ)))

                                End If

                                ' Negative k multiplies by the conjugate of CS2: B = c·r + s·a and
                                ' Y04 = c·a - s·r.
                                B = CS2(M_a, 1) * ar_br_x + CS2(M_a, 2) * ar_bi_x
                                Y04 = CS2(M_a, 1) * ar_bi_x - CS2(M_a, 2) * ar_br_x

                                Y05 = CS1(Y00, 1) * B - CS1(Y00, 2) * Y04
                                Y03 = CS1(Y00, 2) * B + CS1(Y00, 1) * Y04

                                Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += otoz * Y05 * POIDS(i)
                                Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += -otoz * Y03 * POIDS(i)

                            End If

                            If (k >= 0 AndAlso L < 0) Then

                                If (((L + (k * MulZ)) \ 2) * 2 = (L + (k * MulZ))) Then

                                    ar_br_x = PL(j, M_a, Y00, 2) * ((-1) ^ (j + L + (k * MulZ)))
                                    ar_bi_x = zero_d

                                Else

                                    ar_br_x = zero_d
                                    ar_bi_x = PL(j, M_a, Y00, 2) * ((-1) ^ (j + L + (k * MulZ)))

                                End If

                                B = CS2(M_a, 1) * ar_br_x - CS2(M_a, 2) * ar_bi_x
                                Y04 = CS2(M_a, 1) * ar_bi_x + CS2(M_a, 2) * ar_br_x

                                ' Negative n multiplies by the conjugate of CS1: Y05 = c·B + s·Y04
                                ' and Y03 = -s·B + c·Y04.
                                Y05 = CS1(Y00, 1) * B + CS1(Y00, 2) * Y04
                                Y03 = -CS1(Y00, 2) * B + CS1(Y00, 1) * Y04

                                Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += otoz * Y05 * POIDS(i)
                                Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += -otoz * Y03 * POIDS(i)

                            End If

                            If (k < 0 AndAlso L < 0) Then

                                If (((L + (k * MulZ)) \ 2) * 2 = (L + (k * MulZ))) Then

                                    ' Both indices negative read slice 1 without sign factor
                                    ' again, with both CS2 and CS1 conjugated.
                                    ar_br_x = PL(j, M_a, Y00, 1)
                                    ar_bi_x = zero_d

                                Else

                                    ar_br_x = zero_d
                                    ar_bi_x = PL(j, M_a, Y00, 1)

                                End If

                                B = CS2(M_a, 1) * ar_br_x + CS2(M_a, 2) * ar_bi_x
                                Y04 = CS2(M_a, 1) * ar_bi_x - CS2(M_a, 2) * ar_br_x

                                Y05 = CS1(Y00, 1) * B + CS1(Y00, 2) * Y04
                                Y03 = -CS1(Y00, 2) * B + CS1(Y00, 1) * Y04

                                Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += otoz * Y05 * POIDS(i)
                                Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) += -otoz * Y03 * POIDS(i)

                            End If

                        Next L


                    Next k

                Next j


            Next i

            If (N_Step_G = I_Step_G) Or (N_Step_G = 0) Then fin_PGB()

            ' The label is compared in three spellings only; any other mix of case, or any other
            ' label, leaves every coefficient as summed.
            If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then

                ' Only even degrees are touched: every imaginary part is cleared, and real parts
                ' where n is odd, so at j = 2 only the real parts at n = -2, 0 and 2 survive.
                For j = lmin To Lmaxp Step 2

                    For L = -j To j

                        For k = (-1) * Int(j / MulZ) To Int(j / MulZ)

                            If ((L \ 2) * 2 <> L) Then

                                Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) = zero_d

                            End If

                            Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) = zero_d

                        Next k

                    Next L

                Next j


            ElseIf TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then

                ' Every coefficient of even degree except L = 0 is cleared here, while odd
                ' degrees are kept.
                For j = lmin To Lmaxp Step 2
                    For L = -j To j

                        For k = (-1) * Int(j / MulZ) To Int(j / MulZ)

                            If L <> 0 Then
                                Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) = zero_d
                                Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) = zero_d
                            End If

                        Next k

                    Next L

                Next j

            End If

            ' TIndex starts at 1 and adds, per degree j ≥ 2, the sum of |C|² over all k and n
            ' divided by 2j+1.
            TIndex = 1

            ' Both loops cover indices 0..Lmaxp, the first dimension of the coefficient arrays, so
            ' C_bar_reel and C_bar_imag need at least Lmaxp+1 entries.
            For j = 0 To Coef_C_Cyclique.GetLength(0) - 1
                C_bar_reel(j) = 0
            Next j
            For j = 0 To Coef_CI_Cyclique.GetLength(0) - 1
                C_bar_imag(j) = 0
            Next j

            For j = 2 To Lmaxp Step 1

                Poids_x = 0
                ' M_b = j\MulZ + 1 counts the non-negative k values and enters the divisor of
                ' C_bar_reel.
                M_b = Int(j / MulZ) + 1

                For L = -j To j

                    ' Weight is 1 for every n, since negative n are stored explicitly.
                    ar_br_x = 1

                    For k = -(Int(j / MulZ)) To (Int(j / MulZ))

                        ' Y0 is |C|² of one cell; Poids_x sums it for TIndex, while C_bar_reel
                        ' sums its square root.
                        Y0 = (Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) * Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) + Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) * Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp))
                        Poids_x += ar_br_x * Y0
                        C_bar_reel(j) += ar_br_x * Math.Sqrt(Y0)

                    Next k

                Next L

                TIndex += Poids_x / ((2 * j + 1))
                ' The summed magnitudes are divided by M_b·(2j+1); for j = 2 and MulZ = 2 that is
                ' 2·5 = 10.
                C_bar_reel(j) = C_bar_reel(j) / (M_b * (2 * j + 1))

            Next j


            ' Level 2 or more logs the texture index; level 4 or more also dumps every
            ' coefficient.
            If Ecriture_Log >= 2 Then

                IMP.WriteLine(" ")
                IMP.WriteLine("From ""Grain_Cyclic_Sym"" routine :")
                IMP.WriteLine(" ")
                IMP.WriteLine("    - Texture Index : " & TIndex.ToString)


                If Ecriture_Log >= 4 Then

                    IMP.WriteLine(" ")
                    IMP.WriteLine("    - Special output for debugging C(l,m,n) coefficients for Cyclic low symmetries :")
                    IMP.WriteLine("    - Lmax : " & Lmaxp.ToString)

                    For j = 2 To Lmaxp Step 1

                        IMP.WriteLine(" ")
                        IMP.WriteLine("          L = " & j.ToString)
                        IMP.WriteLine("          =========")
                        IMP.WriteLine(" ")

                        For k = (-1) * Int(j / MulZ) To Int(j / MulZ)

                            IMP.WriteLine(" ")
                            ' One block per k: Dummy_txt is reset after this header and collects
                            ' an n line and a value line for each n, then is written once after
                            ' the n loop.
                            Dummy_txt = " m = " & k.ToString("#0") & " real + imag: "
                            IMP.WriteLine(Dummy_txt)
                            Dummy_txt = ""

                            For L = -j To j

                                Dummy_txt &= " n = " & L.ToString("#0") & vbCrLf
                                ' A leading space before positive values aligns them with negative
                                ' ones, which carry a minus sign in E3 format.
                                If (Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) > 0) Then Dummy_txt &= " "
                                Dummy_txt &= Coef_C_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp).ToString("E3") & " + "
                                If (Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp) > 0) Then Dummy_txt &= " "
                                Dummy_txt &= Coef_CI_Cyclique(j, k + Lmaxp \ MulZ, L + Lmaxp).ToString("E3") & ".i " & vbCrLf

                            Next L

                            IMP.WriteLine(Dummy_txt)
                        Next k

                    Next j

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pipeline as Grain_Basse_Sym_Cyclique, but with no Texturex_Succes check, sums into
    ''' Coef_C and Coef_CI, and loops only over 1-based k and n ≥ 0, each pass writing four cells
    ''' for the four sign combinations of k and n.
    ''' </summary>
    Private Sub Grain_Basse_Sym_Cyclique_old()

        Dim i As Integer, j As Integer, k As Integer, Min_C As Integer
        Dim X_Cur As Double, otoz As Double, AR As Double, AI As Double
        Dim Poids_x As Double, ar_br_x As Double, ar_bi_x As Double, ai_bi_x As Double, ai_br_x As Double, M_a As Integer, M_b As Integer, Y0 As Double
        Dim B As Double, Y00 As Double, Y01 As Double, Y02 As Double, Y03 As Double, Y04 As Double, Y05 As Double

        Call LecCri(Min_C)

        Call Calcul_Qlmn() 'Calculate internal diagram

        Dim Fi0_lim As Double 'last condition
        Fi0_lim = 0.0017

        lmin = 2

        ' Clears Coef_C_Cyclique and Coef_CI_Cyclique in place, keeping their current dimensions,
        ' since no ReDim is done here.
        For I0 = 0 To Coef_C_Cyclique.GetLength(0) - 1
            For j0 = 0 To Coef_C_Cyclique.GetLength(1) - 1
                For k0 = 0 To Coef_C_Cyclique.GetLength(2) - 1
                    Coef_C_Cyclique(I0, j0, k0) = 0.0
                Next
            Next
        Next
        For I0 = 0 To Coef_CI_Cyclique.GetLength(0) - 1
            For j0 = 0 To Coef_CI_Cyclique.GetLength(1) - 1
                For k0 = 0 To Coef_CI_Cyclique.GetLength(2) - 1
                    Coef_CI_Cyclique(I0, j0, k0) = 0.0
                Next
            Next
        Next

        I_Step_G += 1
        debut_PGB("Texture calculation in progress", I_Step_G, N_Step_G)

        For i = 1 To Min_C Step 1

            If (i Mod 200 = 0) Then active_PGB(i - 200, Min_C - 200, I_Step_G, N_Step_G)

            Call PreCalCos(Phi1(i), Phi(i), Phi2(i))
            Call PLMN1()

            X_Cur = -FI0(i) * FI0(i) / 4

            For j = lmin To Lmaxp Step 1

                M_b = Int(j / MulZ) + 1 'decal dans les tableaux (Abs(AR0...)

                If (FI0(i) < Fi0_lim) Then
                    otoz = 2 * j + 1
                Else
                    otoz = (Math.Exp(j * j * X_Cur) - Math.Exp(((j + 1) ^ 2) * X_Cur)) / (1.0 - Math.Exp(X_Cur))
                End If

                ' k is 1-based here; M_a = MulZ·(k-1) is the second index used in parity and sign
                ' tests, so MulZ = 2 and k = 3 give 4.
                For k = 1 To Int(j / MulZ) + 1

                    M_a = MulZ * (k - 1)
                    Y0 = -1
                    For L = 0 To j

                        Y0 = -Y0
                        ' Y00 = n+1 indexes PL and CS1; stored cells add Lmaxp to Y00 and/or
                        ' Lmaxp/2 to k to separate the four sign quadrants.
                        Y00 = L + 1

                        If (((L + M_a) \ 2) * 2 = (L + M_a)) Then
                            ar_br_x = PL(j, k, Y00, 1)
                            ar_bi_x = zero_d
                        Else
                            ar_br_x = zero_d
                            ar_bi_x = PL(j, k, Y00, 1)
                        End If

                        B = CS2(k, 1) * ar_br_x - CS2(k, 2) * ar_bi_x
                        Y04 = CS2(k, 1) * ar_bi_x + CS2(k, 2) * ar_br_x

                        Y05 = CS1(Y00, 1) * B - CS1(Y00, 2) * Y04
                        Y03 = CS1(Y00, 2) * B + CS1(Y00, 1) * Y04

                        ' First of four writes per (k, n): slice 1 with CS2 and CS1 unconjugated,
                        ' into cell (k + Lmaxp/2, Y00 + Lmaxp).
                        Coef_C(j, k + Lmaxp / 2, Y00 + Lmaxp) += otoz * Y05 * POIDS(i)
                        Coef_CI(j, k + Lmaxp / 2, Y00 + Lmaxp) += -otoz * Y03 * POIDS(i)

                        If (((L + M_a) \ 2) * 2 = (L + M_a)) Then
                            ar_br_x = PL(j, k, Y00, 2) * ((-1) ^ (j + L + M_a))
                            ar_bi_x = zero_d
                        Else
                            ar_br_x = zero_d
                            ar_bi_x = PL(j, k, Y00, 2) * ((-1) ^ (j + L + M_a))
                        End If

                        B = CS2(k, 1) * ar_br_x + CS2(k, 2) * ar_bi_x
                        Y04 = CS2(k, 1) * ar_bi_x - CS2(k, 2) * ar_br_x

                        Y05 = CS1(Y00, 1) * B - CS1(Y00, 2) * Y04
                        Y03 = CS1(Y00, 2) * B + CS1(Y00, 1) * Y04

                        ' Slice 2 with sign factor (-1)^(j + n + M_a) and conjugated CS2, into
                        ' cell (k, Y00 + Lmaxp).
                        Coef_C(j, k, Y00 + Lmaxp) += otoz * Y05 * POIDS(i)
                        Coef_CI(j, k, Y00 + Lmaxp) += -otoz * Y03 * POIDS(i)

                        If (((L + M_a) \ 2) * 2 = (L + M_a)) Then
                            ar_br_x = PL(j, k, Y00, 2) * ((-1) ^ (j + L + M_a))
                            ar_bi_x = zero_d
                        Else
                            ar_br_x = zero_d
                            ar_bi_x = PL(j, k, Y00, 2) * ((-1) ^ (j + L + M_a))
                        End If

                        B = CS2(k, 1) * ar_br_x - CS2(k, 2) * ar_bi_x
                        Y04 = CS2(k, 1) * ar_bi_x + CS2(k, 2) * ar_br_x

                        Y05 = CS1(Y00, 1) * B + CS1(Y00, 2) * Y04
                        Y03 = CS1(Y00, 2) * B - CS1(Y00, 1) * Y04

                        ' Slice 2 with sign factor and conjugated CS1, into cell (k + Lmaxp/2,
                        ' Y00).
                        Coef_C(j, k + Lmaxp / 2, Y00) += otoz * Y05 * POIDS(i)
                        Coef_CI(j, k + Lmaxp / 2, Y00) += -otoz * Y03 * POIDS(i)

                        If (((L + M_a) \ 2) * 2 = (L + M_a)) Then
                            ar_br_x = PL(j, k, Y00, 1)
                            ar_bi_x = zero_d
                        Else
                            ar_br_x = zero_d
                            ar_bi_x = PL(j, k, Y00, 1)
                        End If

                        B = CS2(k, 1) * ar_br_x + CS2(k, 2) * ar_bi_x
                        Y04 = CS2(k, 1) * ar_bi_x - CS2(k, 2) * ar_br_x

                        Y05 = CS1(Y00, 1) * B + CS1(Y00, 2) * Y04
                        Y03 = CS1(Y00, 2) * B - CS1(Y00, 1) * Y04

                        ' Slice 1 with both factors conjugated, into cell (k, Y00).
                        Coef_C(j, k, Y00) += otoz * Y05 * POIDS(i)
                        Coef_CI(j, k, Y00) += -otoz * Y03 * POIDS(i)

                    Next L

                Next k

            Next j

        Next i

        If (N_Step_G = I_Step_G) Or (N_Step_G = 0) Then fin_PGB()


        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then

            ' L is n+1 here, so even L means odd n (L = 2 is n = 1); for even degrees real parts
            ' at odd n and all imaginary parts are cleared, as in Grain_Basse_Sym_Cyclique.
            For j = lmin To Lmaxp Step 2

                M_b = Int(j / MulZ) + 1

                For L = 1 To j + 1

                    For k = 1 To M_b

                        If (((L \ 2) * 2 = L)) Then
                            Coef_C(j, k, L) = zero_d
                        End If
                        Coef_CI(j, k, L) = zero_d

                    Next k

                Next L

            Next j


        ElseIf TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then

            For j = lmin To Lmaxp Step 2

                M_b = Int(j / MulZ) + 1
                ' Starting at L = 2 keeps only n = 0 (L = 1) for even degrees.
                For L = 2 To j + 1

                    For k = 1 To M_b

                        Coef_C(j, k, L) = zero_d
                        Coef_CI(j, k, L) = zero_d

                    Next k

                Next L

            Next j

        End If

        TIndex = 1

        For j = 0 To C_bar_reel.GetLength(0) - 1
            C_bar_reel(j) = 0
        Next j
        For j = 0 To C_bar_imag.GetLength(0) - 1
            C_bar_imag(j) = 0
        Next j

        For j = 2 To Lmaxp Step 1

            Poids_x = 0
            M_b = Int(j / MulZ) + 1

            For L = 1 To j + 1

                ar_br_x = 1
                ' L = 1 (n = 0) weighs 2 and every other n weighs 1, since only n ≥ 0 are summed
                ' here.
                If L = 1 Then ar_br_x = 2

                For k = 1 To M_b

                    Y0 = Coef_C(j, k, L) * Coef_C(j, k, L) + Coef_CI(j, k, L) * Coef_CI(j, k, L)
                    Poids_x += ar_br_x * Y0
                    C_bar_reel(j) += ar_br_x * Math.Sqrt(Y0)

                Next k

            Next L

            TIndex += Poids_x / ((2 * j + 1))
            C_bar_reel(j) = C_bar_reel(j) / (M_b * (2 * j + 1))

        Next j


        If Ecriture_Log >= 2 Then

            IMP.WriteLine(" ")
            IMP.WriteLine("From ""Grain_Cyclic_Sym"" routine :")
            IMP.WriteLine(" ")
            IMP.WriteLine("    - Texture Index : " & TIndex.ToString)

            If Ecriture_Log >= 4 Then

                IMP.WriteLine(" ")
                IMP.WriteLine("Special output for debugging C(l,m,n) coefficients for Cyclic low symmetries :")
                IMP.WriteLine("    - Lmax : " & Lmaxp.ToString)
                For j = 2 To Lmaxp Step 1

                    IMP.WriteLine(" ")
                    IMP.WriteLine("          L = " & j.ToString)
                    IMP.WriteLine("          =========")
                    IMP.WriteLine(" ")

                    For k = (-1) * Int(j / MulZ) To Int(j / MulZ) Step 1

                        IMP.WriteLine(" ")
                        Dummy_txt = " m = " & k.ToString("#0") & " real + imag: "
                        IMP.WriteLine(Dummy_txt)

                        For L = (-1) * j To j Step 1

                            Dummy_txt = " n = " & L.ToString("#0") & vbCrLf
                            ' Signed k and n map to stored positions through Abs(k+1) and
                            ' Abs(n+1), adding Lmaxp/2 for k ≥ 0 and Lmaxp for n ≥ 0; k = -1 maps
                            ' to 0 and k = 0 to 1 + Lmaxp/2, and each n is written on its own.
                            If (k < 0 And L < 0) Then
                                If (Coef_C(j, Math.Abs(k + 1), Math.Abs(L + 1)) > 0) Then
                                    Dummy_txt &= " " & Coef_C(j, Math.Abs(k + 1), Math.Abs(L + 1)).ToString("E3") & " + "
                                Else
                                    Dummy_txt &= Coef_C(j, Math.Abs(k + 1), Math.Abs(L + 1)).ToString("E3") & " + "
                                End If
                                If (Coef_CI(j, Math.Abs(k + 1), Math.Abs(L + 1)) > 0) Then
                                    Dummy_txt &= " " & Coef_CI(j, Math.Abs(k + 1), Math.Abs(L + 1)).ToString("E3") & ".i " & vbCrLf
                                Else
                                    Dummy_txt &= Coef_CI(j, Math.Abs(k + 1), Math.Abs(L + 1)).ToString("E3") & ".i " & vbCrLf
                                End If

                            End If
                            If (k >= 0 And L < 0) Then

                                If (Coef_C(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1)) > 0) Then
                                    Dummy_txt &= " " & Coef_C(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1)).ToString("E3") & " + "
                                Else
                                    Dummy_txt &= Coef_C(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1)).ToString("E3") & " + "
                                End If
                                If (Coef_CI(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1)) > 0) Then
                                    Dummy_txt &= " " & Coef_CI(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1)).ToString("E3") & ".i " & vbCrLf
                                Else
                                    Dummy_txt &= Coef_CI(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1)).ToString("E3") & ".i " & vbCrLf
                                End If

                            End If
                            If (k < 0 And L >= 0) Then
                                If (Coef_C(j, Math.Abs(k + 1), Math.Abs(L + 1) + Lmaxp) > 0) Then
                                    Dummy_txt &= " " & Coef_C(j, Math.Abs(k + 1), Math.Abs(L + 1) + Lmaxp).ToString("E3") & " + "
                                Else
                                    Dummy_txt &= Coef_C(j, Math.Abs(k + 1), Math.Abs(L + 1) + Lmaxp).ToString("E3") & " + "
                                End If
                                If (Coef_CI(j, Math.Abs(k + 1), Math.Abs(L + 1) + Lmaxp) > 0) Then
                                    Dummy_txt &= " " & Coef_CI(j, Math.Abs(k + 1), Math.Abs(L + 1) + Lmaxp).ToString("E3") & ".i " & vbCrLf
                                Else
                                    Dummy_txt &= Coef_CI(j, Math.Abs(k + 1), Math.Abs(L + 1) + Lmaxp).ToString("E3") & ".i " & vbCrLf
                                End If

                            End If
                            If (k >= 0 And L >= 0) Then

                                If (Coef_C(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1) + Lmaxp) > 0) Then
                                    Dummy_txt &= " " & Coef_C(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1) + Lmaxp).ToString("E3") & " + "
                                Else
                                    Dummy_txt &= Coef_C(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1) + Lmaxp).ToString("E3") & " + "
                                End If
                                If (Coef_CI(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1) + Lmaxp) > 0) Then
                                    Dummy_txt &= " " & Coef_CI(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1) + Lmaxp).ToString("E3") & ".i " & vbCrLf
                                Else
                                    Dummy_txt &= Coef_CI(j, Math.Abs(k + 1) + Lmaxp / 2, Math.Abs(L + 1) + Lmaxp).ToString("E3") & ".i " & vbCrLf
                                End If

                            End If

                            IMP.WriteLine(Dummy_txt)

                        Next L

                    Next k

                Next j

            End If

        End If

    End Sub


End Class

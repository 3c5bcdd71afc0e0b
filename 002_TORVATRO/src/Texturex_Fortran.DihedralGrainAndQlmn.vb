' Builds the texture coefficients Coef_C and Coef_CI (real and imaginary parts, indexed by L, m
' column and n column) from a list of weighted orientations (Phi1, Phi, Phi2) that each have a
' spread FI0, and then computes a texture index. Grain_Basse_Sym_Diedral first calls LecCri, which
' fills POIDS, Phi1, Phi, Phi2 and FI0 either from the gridded fgt array or from the phase lists.
' It then calls Calcul_Qlmn to fill the X_Qlmn table once. For each orientation, PreCalCos fills
' the CS, CS1 and CS2 cosine/sine tables, PLMN1 combines them with X_Qlmn into PL, and the main
' loop adds the rotated and weighted PL values into the coefficients. All data passes through
' shared class arrays, so this call order must be kept.
Option Explicit On
Imports System.IO

Partial Friend Class Texturex_Fortran

#Region "Variables"

    ' Constants

    ' Private Variables

    ' Public Variables

    ' For writing in the LOG file

#End Region

#Region "Grain (basse symétrie Diédrale)"

    ' #######################################################################################################################################################################################
    ' #######################################################################################################################################################################################
    ' ##################
    ' ####            ####
    ' ####  Diédrale  ####
    ' ####            ####
    ' ##################
    ' #######################################################################################################################################################################################
    ' #######################################################################################################################################################################################
    Private Sub Grain_Basse_Sym_Diedral()

        Dim i, j, h As Integer, Nboi As Integer, COEF_, A1, A2, CC_, COEF As Double, L, M_, N, MM, NN, MPair As Integer,
            K90, LL, LI, Anc, Bid1, Bid2, Bid3, val_lim, Dummy_Dou_1, Dummy_Dou_2, Dummy_Dou_3, Dummy_Dou_4, CS_Reel, CS_Imag, Jpair As Double

        ' Read criteria
        Call LecCri(Nboi)

        ' #############################################################################################################################################################################
        ' #############################################################################################################################################################################
        ' #############################################################################################################################################################################
        ' #############################################################################################################################################################################
        ' Main loops are here
        If Texturex_Succes Then

            ' Calculate Qlmn coefficients
            Call Calcul_Qlmn()

            ' Below this spread (in radians) the spread factor is set to its limit 2L+1, because
            ' the general formula becomes 0/0 when FI0 is 0.
            val_lim = 0.0017

            ' lmin=2 (l=2n) lmin=1 (l=2n+1)
            lmin = 2

            ' Initialise les coefficients C et CI
            For i = 0 To Coef_C.GetLength(0) - 1
                For L = 0 To Coef_C.GetLength(1) - 1
                    For M_ = 0 To Coef_C.GetLength(2) - 1
                        Coef_C(i, L, M_) = 0.0
                    Next
                Next
            Next
            ' Both accumulators must start at zero because the orientation loop below only adds to
            ' them.
            For i = 0 To Coef_CI.GetLength(0) - 1
                For L = 0 To Coef_CI.GetLength(1) - 1
                    For M_ = 0 To Coef_CI.GetLength(2) - 1
                        Coef_CI(i, L, M_) = 0.0
                    Next
                Next
            Next

            ' Begin calculation
            I_Step_G = I_Step_G + 1
            debut_PGB("Texture calculation in progress", I_Step_G, N_Step_G)
            For h = 1 To Nboi

                ' The progress display is refreshed once per 200 orientations, with h and Nboi
                ' both offset by 200.
                If h Mod 200 = 0 Then
                    active_PGB(h - 200, Nboi - 200, I_Step_G, N_Step_G)
                End If

                ' PreCalCos must run before PLMN1, which reads CS. CS1 and CS2 are then used
                ' directly below for the Phi1 and Phi2 rotations.
                Call PreCalCos(Phi1(h), Phi(h), Phi2(h))
                Call PLMN1()
                ' K90 is -FI0²/4. For example, FI0 = 0.1 rad gives K90 = -0.0025.
                K90 = -FI0(h) * FI0(h) / 4.0

                For L = lmin To Lmaxp

                    ' MM counts the m columns 0, MulZ, 2·MulZ … up to L. For example, L = 4 and
                    ' MulZ = 2 give MM = 3.
                    MM = Int(L / MulZ) + 1

                    If FI0(h) < val_lim Then
                        COEF_ = 2 * L + 1
                    Else
                        ' With L = 2 and K90 = -0.0025 this gives (0.990050 − 0.977751) /
                        ' 0.0024969 ≈ 4.93, which is close to the limit 2L+1 = 5 used for very
                        ' small spreads.
                        COEF_ = (Math.Exp(L * L * K90) - Math.Exp(((L + 1) ^ 2) * K90)) / (1.0 - Math.Exp(K90))
                    End If

                    For M_ = 1 To MM
                        MPair = (MulZ * (M_ - 1))
                        ' A1 flips sign at the start of each n step, so it equals (-1)^n, starting
                        ' at +1 for n = 0.
                        A1 = -1.0

                        ' The m = 0 column (M_ = 1) is scaled by un_sur_deux, and every other
                        ' column by un_sur_RAC2.
                        If M_ = 1 Then
                            A2 = un_sur_deux
                        Else
                            A2 = un_sur_RAC2
                        End If

                        For N = 0 To L

                            A1 = -A1

                            NN = N + 1
                            ' NN is the 1-based index of n. PLMN1 fills each PL entry with either
                            ' a cosine sum or a sine sum. For even n the two PL values go into the
                            ' Anc/Bid2 slots, and for odd n into Bid1/Bid3, so two of the four
                            ' terms are always zero.
                            If ((N \ 2) * 2 = N) Then
                                Anc = PL(L, M_, NN, 1)
                                Bid1 = zero_d
                                Bid2 = PL(L, M_, NN, 2)
                                Bid3 = zero_d
                            Else
                                Anc = zero_d
                                Bid1 = PL(L, M_, NN, 1)
                                Bid2 = zero_d
                                Bid3 = PL(L, M_, NN, 2)
                            End If

                            ' Each combination joins the Phi term (PL index 1) with the π−Phi term
                            ' (PL index 2), weighted by (-1)^n.
                            Dummy_Dou_1 = Anc + A1 * Bid2
                            Dummy_Dou_2 = Bid1 - A1 * Bid3
                            Dummy_Dou_3 = Bid1 + A1 * Bid3
                            Dummy_Dou_4 = Anc - A1 * Bid2

                            ' These two lines mix the combinations with the cosine and sine of
                            ' MulZ·(M_−1)·Phi2 taken from CS2.
                            CS_Reel = CS2(M_, 1) * Dummy_Dou_1 - CS2(M_, 2) * Dummy_Dou_2
                            CS_Imag = CS2(M_, 1) * Dummy_Dou_3 + CS2(M_, 2) * Dummy_Dou_4

                            ' This is a complex multiplication by cos(n·Phi1) + i·sin(n·Phi1),
                            ' using CS1 at index NN = n+1.
                            LL = A2 * (CS1(NN, 1) * CS_Reel - CS1(NN, 2) * CS_Imag)
                            LI = A2 * (CS1(NN, 2) * CS_Reel + CS1(NN, 1) * CS_Imag)

                            ' The contribution is scaled by the spread factor and by the
                            ' normalised orientation weight. The imaginary part is subtracted, so
                            ' Coef_CI holds the conjugate sign.
                            Coef_C(L, M_, NN) = Coef_C(L, M_, NN) + COEF_ * LL * POIDS(h)
                            Coef_CI(L, M_, NN) = Coef_CI(L, M_, NN) - COEF_ * LI * POIDS(h)

                        Next
                    Next
                Next
            Next

            ' The progress display closes only after the last global step, or when no step count
            ' was set.
            If (N_Step_G = I_Step_G) Or (N_Step_G = 0) Then fin_PGB()

            ' Réinitialise les C(L,M,N) à zéro si N impair
            If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
                ' For ORTH, and only for even L, the real part is cleared where N is even (odd n,
                ' for example N = 2 means n = 1), and every imaginary part is cleared. The string
                ' comparison only matches the three spellings listed.
                For L = lmin To Lmaxp Step 2

                    MM = Int(L / MulZ) + 1

                    For N = 1 To L + 1
                        For M_ = 1 To MM
                            If (N \ 2) * 2 = N Then Coef_C(L, M_, N) = zero_d
                            Coef_CI(L, M_, N) = zero_d
                        Next
                    Next
                Next
            End If
            ' For AXIZ, only the n = 0 column (N = 1) is kept in both arrays for even L.
            If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
                For L = lmin To Lmaxp Step 2

                    MM = Int(L / MulZ) + 1

                    For N = 2 To L + 1
                        For M_ = 1 To MM
                            Coef_C(L, M_, N) = zero_d
                            Coef_CI(L, M_, N) = zero_d
                        Next
                    Next
                Next
            End If

            ' Calcul de l'indice de texture :
            TIndex = 1.0
            ' C_bar_imag is cleared here but is not filled in this routine.
            For j = 0 To C_bar_reel.GetLength(0) - 1
                C_bar_reel(j) = 0.0
            Next
            For j = 0 To C_bar_imag.GetLength(0) - 1
                C_bar_imag(j) = 0.0
            Next

            ' TIndex = 1 + Σ over L of Σ w·|C|² / (2L+1), with weight w = 1 for the n = 0 column
            ' and w = 2 for the others. Unlike the symmetry clean-up above, odd L are included
            ' here.
            For L = 2 To Lmaxp
                CC_ = 0.0
                MM = Int(L / MulZ) + 1
                For N = 1 To L + 1
                    If (N = 1) Then
                        COEF = 1.0
                    Else
                        COEF = 2.0
                    End If
                    For M_ = 1 To MM

                        Jpair = Coef_C(L, M_, N) * Coef_C(L, M_, N) + Coef_CI(L, M_, N) * Coef_CI(L, M_, N)
                        CC_ = CC_ + COEF * Jpair
                        C_bar_reel(L) = C_bar_reel(L) + COEF * Math.Sqrt(Jpair)

                    Next
                Next
                TIndex = TIndex + CC_ / (2 * L + 1)
                ' C_bar_reel(L) becomes the weighted mean magnitude over the MM·(2L+1) slots. For
                ' example, L = 2 with MulZ = 2 divides by 2·5 = 10.
                C_bar_reel(L) = C_bar_reel(L) / (MM * (2 * L + 1))
            Next

            ' ##########################################################################################################################################################################
            ' Si le N LOG = 2 ou + alors on écrit les coeff. dans le LOG
            If Ecriture_Log >= 2 Then

                ' At log level 2 or more the texture index is written, and at level 4 or more
                ' every coefficient for each L and m is also written.
                IMP.WriteLine(" ")
                IMP.WriteLine("From ""Grain_Diedral_Sym"" routine :")
                IMP.WriteLine(" ")

                ' Texture index
                IMP.WriteLine("    - Texture Index : " & TIndex.ToString)

                ' Si Ecriture_Log = 4 on écrit aussi les coeff.
                If Ecriture_Log >= 4 Then

                    IMP.WriteLine(" ")
                    IMP.WriteLine("    - Special output for debugging C(l,m,n) coefficients for Diedral low symmetries :")
                    IMP.WriteLine("    - Lmax : " & Lmaxp.ToString)

                    For L = 2 To Lmaxp

                        IMP.WriteLine(" ")
                        IMP.WriteLine("          L = " & L.ToString)
                        IMP.WriteLine("          =========")
                        For M_ = 1 To Int(L / MulZ) + 1
                            IMP.WriteLine(" ")

                            ' A non-negative value gets an extra leading space so that its columns
                            ' line up with the minus sign of negative values.
                            Dummy_txt = " m = " & (M_ - 1).ToString("#0") & " real: "
                            For N = 1 To L + 1
                                If Coef_C(L, M_, N) >= 0.0 Then Dummy_txt += " "
                                Dummy_txt += " " & Coef_C(L, M_, N).ToString("#0000.00000")
                            Next
                            IMP.WriteLine(Dummy_txt)
                            Dummy_txt = "       imag: "
                            For N = 1 To L + 1
                                If Coef_CI(L, M_, N) >= 0.0 Then Dummy_txt += " "
                                Dummy_txt += " " & Coef_CI(L, M_, N).ToString("#0000.00000")
                            Next
                            IMP.WriteLine(Dummy_txt)

                        Next
                    Next
                End If
            End If

        End If


    End Sub

    ' *****************************************************************************************************************************************************************
    ' Lecture et vérification des parametre dans le Fichier critere
    Private Sub LecCri(ByRef Nboi As Integer)

        Dim MO, NO, LO, H As Integer, N_PH As Long, alpha, Pas As Double

        ' Vérification des parametres du fichier critere
        If Lmaxp > Lmaxm Then
            ' Both Lmax values are checked against the array bound Lmaxm. A failure sets
            ' Texturex_Succes to False, which makes the caller skip the whole calculation.
            MsgBox("ATTENTION, the rang Lmax (for l even) is too large")
            Texturex_Succes = False
            Exit Sub
        End If
        If lmaxi > Lmaxm - 1 Then
            MsgBox("ATTENTION, the rang Lmax (for l odd) is too large")
            Texturex_Succes = False
            Exit Sub
        End If

        ' Read number of ideal orientations
        If Boxing = 1 Then
            ' Pas is the grid step in radians. The cell (LO, MO, NO) maps to angles ((LO−1),
            ' (MO−1), (NO−1))·Pas.
            Pas = Boxing_Step * rad

            ' EXPAND FGT TO 360 or 180

            ' IF Orth/Diedre
            If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
                ' The first quarter of the grid (LO ≤ i1_max/2, MO ≤ ii_max/2) is copied to three
                ' images. With i1_max = 72, cell LO = 1 goes to 37, to (72, ii_max−MO+1) and to
                ' (36, ii_max−MO+1), for every NO.
                For NO = 1 To i2_max
                    For MO = 1 To ii_max / 2
                        For LO = 1 To i1_max / 2
                            fgt(i1_max / 2 + LO, MO, NO) = fgt(LO, MO, NO)
                            fgt(i1_max - LO + 1, ii_max - MO + 1, NO) = fgt(LO, MO, NO)
                            fgt(i1_max / 2 - LO + 1, ii_max - MO + 1, NO) = fgt(LO, MO, NO)
                        Next
                    Next
                Next
            End If

            ' IF Monoclinique
            If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
                ' For MONY, only the image at (i1_max/2−LO+1, ii_max−MO+1) is written.
                For NO = 1 To i2_max
                    For MO = 1 To ii_max / 2
                        For LO = 1 To i1_max / 2
                            fgt(i1_max / 2 - LO + 1, ii_max - MO + 1, NO) = fgt(LO, MO, NO)
                        Next
                    Next
                Next
            End If
            ' For MONX, only the image that mirrors both LO and MO over the full range is written.
            If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
                For NO = 1 To i2_max
                    For MO = 1 To ii_max / 2
                        For LO = 1 To i1_max / 2
                            fgt(i1_max - LO + 1, ii_max - MO + 1, NO) = fgt(LO, MO, NO)
                        Next
                    Next
                Next
            End If
            ' For MONZ, every MO row is copied, shifted by half of the first angle range.
            If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
                For NO = 1 To i2_max
                    For MO = 1 To ii_max
                        For LO = 1 To i1_max / 2
                            fgt(i1_max / 2 + LO, MO, NO) = fgt(LO, MO, NO)
                        Next
                    Next
                Next
            End If
            ' For AXIZ, each (MO, NO) row is replaced by its mean over LO, so the density no
            ' longer depends on the first angle.
            If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "AxiZ" Or TSymE = "Axiz" Then
                For NO = 1 To i2_max
                    For MO = 1 To ii_max
                        alpha = 0.0
                        For LO = 1 To i1_max
                            alpha = alpha + fgt(LO, MO, NO)
                        Next
                        alpha = alpha / i1_max
                        For LO = 1 To i1_max
                            fgt(LO, MO, NO) = alpha
                        Next
                    Next
                Next
            End If

            ' Count the number of ideal orientations
            Nboi = 0
            ' Two passes are needed: the first counts the cells so the arrays can be sized, and
            ' the second fills them. Both passes use the same 1e-10 threshold, so the counts
            ' match.
            For NO = 1 To i2_max
                For MO = 1 To ii_max
                    For LO = 1 To i1_max
                        If fgt(LO, MO, NO) > 0.0000000001 Then
                            Nboi = Nboi + 1
                        End If
                    Next
                Next
            Next
            ' ReDim without Preserve discards the old contents. Index 0 is left unused because the
            ' fill below starts at 1.
            ReDim POIDS(Nboi), Phi1(Nboi), Phi(Nboi), Phi2(Nboi), FI0(Nboi)

            ' Generate the list of ideal orientations
            Nboi = 0
            For NO = 1 To i2_max
                For MO = 1 To ii_max
                    For LO = 1 To i1_max
                        If fgt(LO, MO, NO) > 0.0000000001 Then
                            Nboi = Nboi + 1
                            POIDS(Nboi) = fgt(LO, MO, NO)
                            ' With a 5° step, LO = 3 gives Phi1 = 2·5° expressed in radians,
                            ' because cell 1 maps to angle 0.
                            Phi1(Nboi) = (LO - 1) * Pas
                            Phi(Nboi) = (MO - 1) * Pas
                            Phi2(Nboi) = (NO - 1) * Pas
                            ' Every orientation gets the same spread Phi0, converted to radians.
                            FI0(Nboi) = Phi0 * rad
                        End If
                    Next
                Next
            Next

            ' This check runs only after the arrays have been sized to Nboi and filled.
            If Nboi > Nboimax Then
                MsgBox("ATTENTION, the number of ideal orientations is too large")
                Texturex_Succes = False
                Exit Sub
            End If

        End If

        ' -------------------------------------------------

        ' Read number of ideal orientations
        If Boxing = 0 Then

            ' When the phase list is too long, it is thinned by taking every H-th entry. For
            ' example, 2500 entries with Nboimax = 1000 give H = 3.5, which is rounded to 4 on
            ' assignment to an Integer. Then Nboi = (2500+3)\4 = 625, which is exactly the count
            ' of 1, 5, …, 2497.
            Nboi = Nb_Phase_i
            H = 1
            If Nboi > Nboimax Then H = (Nboi / Nboimax) + 1 : Nboi = (Nboi + H - 1) \ H
            If Nboi > Nboimax Then
                MsgBox("ATTENTION, the number of ideal orientations is too large, try the ""boxing"" option.")
                Texturex_Succes = False
                Exit Sub
            End If

            ' The weights are copied first because the ReDim below clears POIDS.
            Dim POIDS_anc(Nb_Phase_i)
            For LO = 1 To Nb_Phase_i
                POIDS_anc(LO) = POIDS(LO)
            Next

            ReDim POIDS(Nboi), Phi1(Nboi), Phi(Nboi), Phi2(Nboi), FI0(Nboi)

            N_PH = 0
            ' Entries skipped by the stride are dropped, and the normalisation below rescales the
            ' weights that remain.
            For LO = 1 To Nb_Phase_i Step H
                N_PH = N_PH + 1
                Phi1(N_PH) = Phi1_Phase(LO)
                Phi(N_PH) = Phi_Phase(LO)
                Phi2(N_PH) = Phi2_Phase(LO)
                FI0(N_PH) = Phi0 * rad
                POIDS(N_PH) = POIDS_anc(LO)
            Next
        End If

        ' Normalisation des Poids
        alpha = 0.0
        ' After this step the weights sum to 1 − XIso. The remaining share is not carried by any
        ' orientation.
        For LO = 1 To Nboi
            alpha = alpha + POIDS(LO)
        Next
        For LO = 1 To Nboi
            POIDS(LO) = (1.0 - XIso) * POIDS(LO) / alpha
        Next

    End Sub

#End Region

#Region "Calcul des Qlmn"

    ''' <summary>
    ''' Fills X_Qlmn(L, m, n) for 0 ≤ m, n ≤ L. Levels L ≤ 2 are seeded from Dlmn_Q. For L ≥ 3, the
    ''' interior entries come from a three-term recursion on levels L−1 and L−2, and the edge rows m
    ''' = L and m = L−1 come from a recursion in n, mirrored to (n, m) with a sign. Finally, every
    ''' odd-m entry is negated.
    ''' </summary>
    Private Sub Calcul_Qlmn()

        'post: calcul de la matrice Qlmn,
        ' test de note Qlmn/1


        Dim L, M_, N, LMAX, MM, NN As Integer, Anc, Bid, gamma, LL, Dzeta, Eta As Double

        ' Dzeta = 0 and Eta = 1 fix the free parameters of the recursions below. With these values
        ' the edge factor in the second n loop reduces to −(N−1)/N.
        LMAX = Lmaxp

        ' NOTE Qlmn/1 page A5
        Dzeta = 0.0
        Eta = 1.0

        ' The factorial and root tables must be ready before the first call to Dlmn_Q, which reads
        ' them.
        Call Calcul_Factorielle()
        Call Calcul_Racine_Fact()

        ' Array initialisation
        For L = 0 To X_Qlmn.GetLength(0) - 1
            For M_ = 0 To X_Qlmn.GetLength(1) - 1
                For N = 0 To X_Qlmn.GetLength(2) - 1
                    X_Qlmn(L, M_, N) = 0.0
                Next
            Next
        Next

        ' gamma is reused in every interior recursion step.
        gamma = Dlmn_Q(1, 0, 0)
        X_Qlmn(0, 0, 0) = 1.0
        X_Qlmn(1, 0, 0) = Dlmn_Q(1, 0, 0)
        X_Qlmn(1, 1, 0) = Dlmn_Q(1, 1, 0)
        X_Qlmn(1, 1, 1) = Dlmn_Q(1, 1, 1)
        X_Qlmn(2, 0, 0) = Dlmn_Q(2, 0, 0)
        X_Qlmn(2, 1, 0) = Dlmn_Q(2, 1, 0)
        X_Qlmn(2, 1, 1) = Dlmn_Q(2, 1, 1)
        X_Qlmn(2, 2, 0) = Dlmn_Q(2, 2, 0)
        X_Qlmn(2, 2, 1) = Dlmn_Q(2, 2, 1)
        X_Qlmn(2, 2, 2) = Dlmn_Q(2, 2, 2)

        ' Dlmn_Q refuses |n| > |m|, so the n > m entries of L ≤ 2 are copied from (m, n) with sign
        ' (-1)^(m−n).
        X_Qlmn(1, 0, 1) = -X_Qlmn(1, 1, 0)
        X_Qlmn(2, 0, 1) = -X_Qlmn(2, 1, 0)
        X_Qlmn(2, 0, 2) = X_Qlmn(2, 2, 0)
        X_Qlmn(2, 1, 2) = -X_Qlmn(2, 2, 1)

        For L = 3 To LMAX

            LL = L - 1

            ' NOTE Qlmn/1 Formule 13

            For M_ = 0 To L - 2
                ' The interior entries m, n ≤ L−2 read only levels L−1 and L−2. In this range L² −
                ' m² and L² − n² are never zero, so the square root in the divisor stays positive.
                MM = M_
                For N = 0 To L - 2
                    NN = N

                    ' NOTE Qlmn/1 Formule 20
                    Bid = (2.0 * L * L - L) / Math.Sqrt((CDbl(L * L) - CDbl(MM * MM)) * (CDbl(L * L) - CDbl(NN * NN)))

                    ' NOTE Qlmn/1 Formule 18
                    Anc = (gamma - MM * NN / L / LL) * X_Qlmn(L - 1, MM, NN)

                    ' NOTE Qlmn/1 Formule 21
                    Anc = Anc - Math.Sqrt((LL * LL - MM * MM) * (LL * LL - NN * NN)) / LL / (2 * L - 1.0) * X_Qlmn(L - 2, MM, NN)

                    ' For L = 3 this fills m, n ∈ {0, 1} from X_Qlmn(2, …) and X_Qlmn(1, …).
                    X_Qlmn(L, MM, NN) = Anc * Bid

                Next
            Next

            ' NOTE Qlmn/1 Formule 23
            X_Qlmn(L, L, L) = Dlmn_Q(L, L, L)
            X_Qlmn(L, L - 1, L - 1) = Dlmn_Q(L, L - 1, L - 1)

            ' NOTE Qlmn/1 Formule 22
            For N = L To 1 Step -1

                ' This loop walks n down from L−1 to 0 in row m = L. For example, L = 3 and N = 3
                ' give X(3,3,2) = −√6·X(3,3,3). The divisor L−N+1 is never below 1.
                X_Qlmn(L, L, N - 1) = -Math.Sqrt((L + N) / (L - N + 1)) * X_Qlmn(L, L, N) * Eta

                ' Mirror rule with sign (-1)^(m−n), where m = L and n = N−1.
                If (L - N + 1) Mod 2 = 0 Then
                    X_Qlmn(L, N - 1, L) = X_Qlmn(L, L, N - 1)
                Else
                    X_Qlmn(L, N - 1, L) = -X_Qlmn(L, L, N - 1)
                End If

            Next

            ' This loop starts from X(L, L−1, L), which the mirror step of the previous loop wrote
            ' when N−1 = L−1, so the two loops must run in this order.
            For N = L To 1 Step -1

                ' NOTE Qlmn/1 Formule 20
                Anc = (-L * Dzeta + (N - 1)) / (L * Dzeta - N)
                ' At N = 1 the factor is 0, so X(L, L−1, 0) is 0 for every L ≥ 3. At L = 3, N = 3
                ' it is −(2/3)·√6.
                Anc = Anc * Math.Sqrt((L + N) / (L - N + 1))

                X_Qlmn(L, L - 1, N - 1) = Anc * X_Qlmn(L, L - 1, N) * Eta

                ' Symmetry
                If (L - 1 - N + 1) Mod 2 = 0 Then
                    X_Qlmn(L, N - 1, L - 1) = X_Qlmn(L, L - 1, N - 1)
                Else
                    X_Qlmn(L, N - 1, L - 1) = -X_Qlmn(L, L - 1, N - 1)
                End If

            Next

        Next

        ' The odd-m sign flip must come last, because the recursions above read the unflipped
        ' values.
        For L = 1 To LMAX
            For M_ = 0 To L
                For N = 0 To L
                    If M_ Mod 2 = 1 Then X_Qlmn(L, M_, N) = -X_Qlmn(L, M_, N)
                Next
            Next
        Next

        ' At log level 5 the lower triangle n ≤ m of each level is written.
        If Ecriture_Log >= 5 Then

            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("From ""Calcul_QLMN"" routine :")
            IMP.WriteLine("")

            For L = 0 To LMAX
                IMP.WriteLine("M        L = " & L.ToString)
                For M_ = 0 To L
                    Dummy_txt = M_.ToString
                    For N = 0 To M_
                        Dummy_txt += "  " & X_Qlmn(L, M_, N).ToString
                    Next
                    IMP.WriteLine(Dummy_txt)
                Next
                IMP.WriteLine(" ")
            Next

        End If


    End Sub

    ' *****************************************************************************************************************************************************************
    ' Function de Dlmn pour la norme TORVATRO Q
    ' note Qlmn/1 page B3
    Private Function Dlmn_Q(ByRef ll As Integer, ByRef mm As Integer, ByRef nn As Integer) As Double

        ' Note Q pour les dzeta=0 i.e smm<=snn
        If Math.Abs(nn) > Math.Abs(mm) Then
            ' Only |n| ≤ |m| is accepted. Other arguments show a message and reach Stop.
            MsgBox("*** Warning, invalide arguments in function dlmn ***")
            Stop
        End If

        Dim Itotal, sum, deux_sur_r2, Anc, Bid As Double, ib As Integer
        ' deux_sur_r2 raised to 2·ll is 2^(−ll). For example, ll = 2 gives 0.25.
        deux_sur_r2 = Math.Sqrt(2.0) / 2.0
        Anc = racine_fact(ll + mm) * racine_fact(ll - mm) * racine_fact(ll + nn) * racine_fact(ll - nn)
        sum = 0.0
        Itotal = -1.0
        ' The terms alternate in sign with ib, and the whole sum is negated again when mm − nn is
        ' odd. With factorials in factorielle, Dlmn_Q(1,0,0) sums 0.5 − 0.5 = 0.
        For ib = 0 To ll - Math.Abs(mm)

            Itotal = -Itotal
            If (2 * ib + mm - nn) Mod 2 = 0 Then
                Bid = Itotal * deux_sur_r2 ^ (2 * ll)
            Else
                Bid = -Itotal * deux_sur_r2 ^ (2 * ll)
            End If
            ' For 0 ≤ nn ≤ mm, every factorial argument stays non-negative across ib = 0 … ll−mm.
            Bid = Bid / factorielle(ib) / factorielle(ll - mm - ib) / factorielle(ll + nn - ib) / factorielle(mm - nn + ib)
            sum = sum + Bid

        Next ib

        Dlmn_Q = Anc * sum

    End Function

#End Region

#Region "Autres routines"

    ' *****************************************************************************************************************************************************************
    ' Subroutine de precalculation des cosinus et sinus pour gagner du temps de calcul.
    ' *****************************************************************************************************************************************************************
    Private Sub PreCalCos(ByRef Fi1 As Double, ByRef Fi As Double, ByRef Fi2 As Double)

        ' Index 1 of CS holds multiples of Fi and index 2 holds multiples of π−Fi. Each table is
        ' offset by 1, so multiple k is stored at index k+1.
        Dim L, M_, N, LTheta As Integer, BETA As Double

        For M_ = 0 To Lmaxp
            N = M_ + 1
            BETA = M_ * Fi
            CS(1, N, 1) = Math.Cos(BETA)
            CS(1, N, 2) = Math.Sin(BETA)
            ' Reducing the angle modulo 2π does not change its cosine or sine. It only keeps the
            ' argument small.
            BETA = (M_ * (Math.PI - Fi)) Mod (2.0 * Math.PI)
            CS(2, N, 1) = Math.Cos(BETA)
            CS(2, N, 2) = Math.Sin(BETA)
        Next

        ' CS1 holds l·Fi1 for l = 0 … Lmaxp, which the main loop reads as n·Phi1.
        For L = 0 To Lmaxp
            M_ = L + 1
            BETA = L * Fi1
            CS1(M_, 1) = Math.Cos(BETA)
            CS1(M_, 2) = Math.Sin(BETA)
        Next

        ' CS2 has one row per m column, at angles 0, MulZ·Fi2, 2·MulZ·Fi2 …, matching the MM count
        ' in the main loop.
        For LTheta = 1 To (Lmaxp \ MulZ) + 1
            BETA = (MulZ * (LTheta - 1)) * Fi2
            CS2(LTheta, 1) = Math.Cos(BETA)
            CS2(LTheta, 2) = Math.Sin(BETA)
        Next

    End Sub

    ''' <summary>
    ''' Fills only CS1, in the same way as the second loop of PreCalCos.
    ''' </summary>
    Private Sub PreCalCos_Phi1(ByRef Fi1 As Double)
        Dim L, K1 As Integer, BETA As Double
        For L = 0 To Lmaxp
            K1 = L + 1
            BETA = L * Fi1
            CS1(K1, 1) = Math.Cos(BETA)
            CS1(K1, 2) = Math.Sin(BETA)
        Next

    End Sub
    Private Sub PreCalCos_Phi(ByRef Fi As Double)

        Dim M_, N As Integer, BETA As Double

        For M_ = 0 To Lmaxp
            N = M_ + 1
            BETA = M_ * Fi
            CS(1, N, 1) = Math.Cos(BETA)
            CS(1, N, 2) = Math.Sin(BETA)
            ' Unlike PreCalCos, this angle is not reduced modulo 2π. The cosine and sine values
            ' only differ by rounding.
            BETA = (M_ * (Math.PI - Fi))
            CS(2, N, 1) = Math.Cos(BETA)
            CS(2, N, 2) = Math.Sin(BETA)
        Next
    End Sub
    ''' <summary>
    ''' Fills only CS2, in the same way as the last loop of PreCalCos.
    ''' </summary>
    Private Sub PreCalCos_Phi2(ByRef Fi2 As Double)
        Dim LTheta As Integer, BETA As Double

        For LTheta = 1 To (Lmaxp \ MulZ) + 1
            BETA = (MulZ * (LTheta - 1)) * Fi2
            CS2(LTheta, 1) = Math.Cos(BETA)
            CS2(LTheta, 2) = Math.Sin(BETA)
        Next

    End Sub

    ' *****************************************************************************************************************************************************************
    ' cette subroutine est la subroutine PL pour la norme TORVATRO APDG ou Q avec les coefficient C(l,m,n)
    Private Sub PLMN1()

        ' note UD 6.5 page A5

        Dim Temp(Lmaxm) As Double
        ' For each L ≥ 1, each m step of MulZ and each n from 0 to L, PL holds Σ over N2 of
        ' w·X(L,m,N2)·X(L,N2,n)·trig(N2·angle), computed once for the angle Phi and once for
        ' π−Phi. L = 0 is not filled, and the main loop starts at lmin = 2.
        Dim Xlm, Sxlm, Clm As Double
        Dim Ddzeta As Integer, CoefTheta As Integer, CoefPhi As Integer
        Dim LTheta, LPhi, M_, M, N, M2, N2 As Integer, Impair As Boolean

        ' Stepping LPhi by MulZ and storing it at M = LPhi\MulZ + 1 gives the same column
        ' numbering as CS2 and the main loop.
        Ddzeta = MulZ
        CoefTheta = 1
        CoefPhi = 1
        For LTheta = 1 To Lmaxp Step CoefPhi
            For LPhi = 0 To LTheta Step Ddzeta
                For M_ = 0 To LTheta Step CoefTheta
                    N = LPhi + M_
                    ' When LPhi + n is even, Impair is True and the cosine sum is used. When it is
                    ' odd, the sine sum is used, and the sum skips N2 = 0 because sin 0 is 0.
                    If (N \ 2) * 2 - N <> 0 Then
                        Impair = False
                    Else
                        Impair = True
                    End If
                    ' The N2 = 0 term has weight 1 and every other N2 term has weight 2.
                    Xlm = 1.0
                    For N2 = 0 To LTheta
                        Temp(N2) = Xlm * X_Qlmn(LTheta, LPhi, N2) * X_Qlmn(LTheta, N2, M_)
                        Xlm = 2.0
                    Next
                    ' M2 = 1 reads the Fi multiples and M2 = 2 reads the π−Fi multiples. Sxlm and
                    ' Clm are reset for each M2, so only one of them is non-zero.
                    For M2 = 1 To 2
                        Sxlm = zero_d
                        Clm = zero_d
                        If Impair Then
                            For N2 = 0 To LTheta
                                Sxlm = Sxlm + Temp(N2) * CS(M2, N2 + 1, 1)
                            Next
                        Else
                            For N2 = 1 To LTheta
                                Clm = Clm + Temp(N2) * CS(M2, N2 + 1, 2)
                            Next
                        End If
                        M = LPhi \ Ddzeta + 1
                        N = M_ + 1
                        ' N = n+1 is the same 1-based index that the main loop reads as NN, up to
                        ' L+1.
                        PL(LTheta, M, N, M2) = Sxlm + Clm
                    Next
                Next
            Next
        Next

    End Sub

#End Region

End Class

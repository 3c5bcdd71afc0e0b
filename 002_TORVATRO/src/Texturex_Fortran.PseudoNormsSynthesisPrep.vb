Imports Accord.MachineLearning
Imports Accord.Math.Transforms
Imports HDF.PInvoke

Partial Friend Class Texturex_Fortran

#Region "Instance Variables - Ok"

    ' ---------------Sub: NOD ---------------

    ' ---------------Sub: SYSNOR ---------------

    ' ---------------Variables du struc.h adaptees en VBasic---------------

    ' ---------Tableaux combinant toutes les FDP experimentales --------

    'Intervale d'integration de la seconde figure, ( = (180-eta,) 180+eta pour le CFC,  = (90-eta,)  90+eta pour L-HCP )
    'Il est different de 0-Pi, dans le cas ou la symetrie est trigonale et pour la figure de base a symetrie L-HCP, ex. (0002)

    ' --------- Variables et tableaux utilises par le sous prog. "Synthese_From_XRay_Basse_Sym" ----------------

    '----------- tableaux des fonctions de base,T
    ' ---------------Sub: Synthese_from_Xray_Basse_Sym ---------------


    ' -----------Variables et tableaux utilises par le sous prog. "FTEX"--------------------
    '  PPLIP, GAMAL, ALFA, CRONHI et DELTA sont definis dans "Calc_Coef_de_Reduction_de_Poli"

    ' ----------------------------------------------

    ' MulZ est la multiplicite de symetrie; si MulZ=1 il n'y a pas d'effet

#End Region

#Region "Pseudo-normalisation des figures de pole"

    ' ========================================================================================
    ' Pseudo-normalisation des figures de pole  Ok
    ' ========================================================================================

    Private Sub SYSNOR_CUB()

        Dim DET As Double
        Dim linv As Integer
        Dim Jk, Lz, jdimi1 As Integer
        Dim n11, n12, n13 As Integer
        Dim i, j, k As Integer
        Dim lj, mj, nj As Integer
        Dim XL, XL1, Xlnlj As Double
        Dim FPQ, FPQN As Double
        Dim XK1, XK2, PIP1, SSUM As Double
        Dim RIG4PI, PI2, SMALL As Double
        Dim sume As Double
        Dim ssum1, Ss As Double
        Dim ik, lprim, ll As Integer
        Dim PNJ As Double

        'The pole figures have been formally normalized beforehand by being down normed to one

        '   ....... value of "Lmx" is forced to be odd from Calcul_Coef_Reduc of "Texture"

        'Therefore the first coeff. of GAMMA corresponds to the calculation of the average 
        'Value of odd SH function, always = 0, and the  equation  (6-9) of Bunge book is 
        'Not used, and the equation 6-16 is used iteratively.

        ' In that case, the major time calculation is used for calculate  BC(i, j, k) 
        ' With the widest L.h.s. Matrix possible (L and/or L' = Lmax to -Lmax +2 step 2, 
        'and l from -L to L and l' from -L' to L' )  

        'So one must have:

        jdimi1 = CInt(Lmaxm / 6 + 1)
        Lz = Lmaxm + 1
        Jk = CInt(Lmaxm / 2)       ' Jk = KW - 1 X.h.s. matrix side 
        Jk = CInt(Lmaxm * (Lmaxm + 4) / 4)

        ' Rows and columns start at 1, so the total of MdL(j) over even j from 4 to Lmaxp must not
        ' exceed jdimix, otherwise SMA and SB run out of range.
        Dim SMA(jdimix, jdimix) As Double
        Dim SB(jdimix) As Double
        Dim V(jdimix * jdimix) As Double

        Dim IS1(jdimix) As Integer
        Dim IR1(jdimix) As Integer

        RIG4PI = System.Math.Sqrt(4.0# * Math.PI)
        PI2 = 2 * Math.PI

        'Compute strings of the R.h.s. columns and coefficient matrices for each Lmax

        n11 = 4
        nj = 0


        ' Only even degrees from 4 up to Lmaxp enter the system. If Lmaxp is below 4, nothing is
        ' filled, linv is 0, and each normalisation reduces to 2*PI*DELTA(i)/CRONHI(i).
        For j = n11 To Lmaxp Step 2

            'Compute eq. 6-9 of Bunge book, but avec le facteur 4 * PI * remis,
            ' With the L prime = 0. See page 399. 
            'So GAMMA0 = BC(i, j, 0)             

            mj = CInt(j / 2)
            XL = 2 * j + 1

            For ik = 1 To MdL(j)
                nj = nj + 1
                n12 = 0

                For lprim = n11 To Lmaxp Step 2

                    lj = CInt(lprim / 2)
                    XL1 = 2 * lprim + 1
                    n13 = MdL(lprim)
                    Xlnlj = PPLLP(mj, lj)

                    For ll = 1 To n13
                        n12 = n12 + 1

                        SSUM = 0.0#
                        sume = 0.0#
                        For i = 1 To Nb_Figure_Exp     '1 to Nfig is ok, the 0 is a pondered average

                            PNJ = XK(mj - 1, ik, i) * XK(lj - 1, ll, i)
                            PIP1 = ALFA(mj, i) * ALFA(lj, i) / CRONHI(i)
                            FPQ = Xlnlj * PNJ
                            FPQN = -PNJ * PIP1

                            ' Positive and negative terms go to separate accumulators and are
                            ' added once at the end. The result is the plain sum; only the
                            ' rounding order differs.
                            If FPQ > 0.0 Then
                                SSUM = SSUM + FPQ
                            Else
                                sume = sume + FPQ
                            End If

                            If FPQN > 0.0 Then
                                SSUM = SSUM + FPQN
                            Else
                                sume = sume + FPQN
                            End If
                        Next i
                        ' The matrix is square only because the column counter n12 restarts for
                        ' each row and walks the same (lprim, ll) sequence as the row counter nj
                        ' walks (j, ik). Both loops must keep the same bounds and the same order.
                        SMA(nj, n12) = (SSUM + sume) * RIG4PI * XL / XL1

                    Next ll

                Next lprim

                XK1 = 0.0
                XK2 = 0.0
                For i = 1 To Nb_Figure_Exp ' OK
                    FPQ = XK(mj - 1, ik, i) * DELTA(i) * ALFA(mj, i) / CRONHI(i)
                    FPQN = -XK(mj - 1, ik, i) * GAMAL(mj)
                    If FPQ < 0.0 Then
                        XK2 = XK2 + FPQ
                    Else
                        XK1 = XK1 + FPQ
                    End If
                    If FPQN < 0.0 Then
                        XK2 = XK2 + FPQN
                    Else
                        XK1 = XK1 + FPQN
                    End If
                Next i

                SB(nj) = (XK1 + XK2) * XL

            Next ik

        Next j


        '  Resoudre le systeme d'eq. pour gamma.
        'calcule GAMMA des fonctions T(l,m,n) a i = 0, en utilisant l'eq. (6-16)

        linv = nj
        ' Entries smaller than 1e-40 in magnitude are set to exactly zero before the matrix goes
        ' to WMINV.
        SMALL = 1.0E-40
        For i = 1 To linv
            For j = 1 To linv
                SSUM = Math.Abs(SMA(i, j))
                If SSUM < SMALL Then
                    SMA(i, j) = 0.0#
                End If
            Next j
        Next i

        Call WMINV(SMA, linv, DET, IS1, IR1, V)

        'Ok Result : sb(1...Nj)
        Call PROMA2(SMA, SB, linv)


        If Ecriture_Log >= 4 Then
            'component calculation in the first variable (omega) of the reconstructed die id good
            k = 1
            For lprim = n11 To Lmaxp Step 2
                Lz = CInt(lprim / 2)
                n13 = MdL(lprim)
                k = k + n13

            Next lprim
        End If

        For i = 1 To Nb_Figure_Exp
            Ss = 0.0
            sume = 0.0
            ssum1 = 0.0
            ' n12 restarts for each figure, so SB(n12) is read in the same (lprim, ll) order in
            ' which its rows were built.
            n12 = 0

            For lprim = n11 To Lmaxp Step 2

                lj = CInt(lprim / 2)
                XL1 = 2 * lprim + 1
                n13 = MdL(lprim)


                For ll = 1 To n13
                    n12 = n12 + 1
                    PIP1 = ALFA(lj, i) * XK(lj - 1, ll, i) * SB(n12) / XL1
                    If PIP1 > 0.0 Then
                        sume = sume + PIP1
                    Else
                        ssum1 = ssum1 + PIP1
                    End If

                Next ll

            Next lprim

            Ss = RIG4PI * (sume + ssum1)

            ' Only indices 1 to Nb_Figure_Exp are written; index 0 keeps its value. A zero
            ' CRONHI(i) gives an infinite or NaN result, not an exception.
            Fdp_Exp_Norme(i) = PI2 * (DELTA(i) + Ss) / CRONHI(i)

        Next i

    End Sub

    Private Sub NECRICT_CUB(ByRef JPARE As Integer)

    End Sub

    Private Sub Pseudo_norme()
        Dim A As Integer
        Dim B As Integer
        Dim C As Integer
        Dim Fdp_intensite As Double
        ' This local hides the FDP_Weigth field array, which is not written here.
        Dim FDP_Weigth As Double
        Dim Poid_Val_Init As Double

        'Remove the negative intensities of all pole figures
        For A = 0 To Fdp_Exp.GetLength(0) - 1
            For B = 0 To Fdp_Exp.GetLength(1) - 1
                If (Fdp_Exp(A, B) < 0.0) Then
                    Fdp_Exp(A, B) = 0.0
                End If
            Next B
        Next A

        'Do for all pole figures
        For C = 1 To Nb_Figure_Exp
            Fdp_intensite = 0.0
            FDP_Weigth = 0.0

            For B = 1 To Nb_data_Exp(C)
                ' Each point is weighted by its solid-angle cell sin(chi) * d(azimuth) * d(chi),
                ' with angles in radians. At chi = 90 degrees with 5-degree steps, the weight is
                ' about 0.0873 * 0.0873 = 0.00762.
                Poid_Val_Init = Math.Sin(Decli_Exp(B, C)) * Pas_Azimuth_Exp(B, C) * Pas_Decli_Exp(B, C)
                FDP_Weigth = FDP_Weigth + Poid_Val_Init
                Fdp_intensite = Fdp_intensite + Fdp_Exp(B, C) * Poid_Val_Init
            Next B

            'Here verify that the pole figure is not zero - otherwise it is pointless to do calculation !
            If (Fdp_intensite < epsilon) Then
                ' A rejected figure is left unscaled, yet X_Norme is still written below. With no
                ' data points both sums are 0 and X_Norme becomes NaN.
                MsgBox(" *** Error during irregular PF normalisation, not enought or too low intensities *** ")
            Else
                'Do to bring the Fdp to 1 times the random level (1 time the spherical integral level)
                For B = 1 To Nb_data_Exp(C)
                    ' After this division the weighted mean of the figure is 1. A figure whose
                    ' weighted mean was 250 has every point divided by 250.
                    Fdp_Exp(B, C) = Fdp_Exp(B, C) / Fdp_intensite * FDP_Weigth
                Next B
            End If

            'X_Norme contains the real value of the pole figure normalisation factor
            X_Norme(C) = Fdp_intensite / FDP_Weigth
        Next C

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("  From ""Pseudo_Norme"" routine :")
            For C = 1 To Nb_Figure_Exp
                IMP.WriteLine(" - Pole Fig. (" & hkl_Exp(1, C).ToString() & " " & hkl_Exp(2, C).ToString() & " " & hkl_Exp(3, C).ToString() & ")  Norme = " & X_Norme(C).ToString())
            Next C
        End If

    End Sub

    'This sub uses the GR type array Fdp_Exp_GR(Nb_Case_Exp, Nb_Couronne_Exp, Nb_Figure_Exp)

    Private Sub Pseudo_norme_GR()
        Dim A As Integer, B As Integer, C As Integer
        Dim Fdp_Poids As Double, Fdp_intensite As Double, Poid_Val_Init As Double

        'Make the calculation for each pole figures
        For C = 1 To Nb_Figure_Exp
            'Find the last circle whose total intensity is zero
            Num_Prem_Cour(C) = 1
            ' The loop keeps the highest-numbered ring with no positive total, so the message
            ' fires only when the outermost ring is empty.
            For B = 1 To Nb_Couronne_Exp
                Fdp_intensite = 0.0
                For A = 1 To Nb_Case_Exp
                    Fdp_intensite = Fdp_intensite + Fdp_Exp_GR(A, B, C)
                Next A
                ' Ring sums use the raw values, before negatives are replaced below, so negative
                ' cells can cancel positive ones.
                If (Fdp_intensite <= 0.0) Then
                    Num_Prem_Cour(C) = B
                End If
            Next B

            If (Num_Prem_Cour(C) = Nb_Couronne_Exp) Then
                MsgBox("One circle is zero in pole figure number: " & C.ToString)
            End If
            ' The ring search only feeds the message. The start ring is then forced back to 1, so
            ' the log always reports khi starting at half a declination step.
            Num_Prem_Cour(C) = 1 'Not needed in the old TEXCALC.FOR program version 5
        Next C

        'Remove all pole figure negative intensities, Fdp_Exp_gr goes from 1 to X
        For A = 0 To Fdp_Exp_GR.GetLength(0) - 1
            For B = 0 To Fdp_Exp_GR.GetLength(1) - 1
                For C = 0 To Fdp_Exp_GR.GetLength(2) - 1
                    If Fdp_Exp_GR(A, B, C) < 0.0 Then
                        ' Negatives become 0.01 here rather than 0, and this happens after the
                        ' ring test.
                        Fdp_Exp_GR(A, B, C) = 0.01
                    End If
                Next C
            Next B
        Next A

        'Normalize all pole figures
        For C = 1 To Nb_Figure_Exp
            Fdp_intensite = 0.0
            Fdp_Poids = 0.0
            For B = 1 To Nb_Couronne_Exp
                'Note: The intensity for each decliation is uniformly distributed in 
                'an radial annulus of area Delta_Area
                Poid_Val_Init = Math.Sin((B - 1) * Pas_Decli_rad + Pas_Decli_rad / 2.0)

                For A = 1 To Nb_Case_Exp
                    ' Each cell is weighted by sin at its ring centre, (B - 0.5) steps. With
                    ' 5-degree steps, ring 1 is centred at 2.5 degrees and weighs about 0.0436.
                    Fdp_Poids = Fdp_Poids + Poid_Val_Init
                    Fdp_intensite = Fdp_intensite + Fdp_Exp_GR(A, B, C) * Poid_Val_Init
                Next A
            Next B

            Fdp_intensite = Fdp_intensite * Pas_Azimuth_rad * Pas_Decli_rad
            ' The weight total approximates the covered solid angle. For example, 72 cells of 5
            ' degrees by 18 rings of 5 degrees give close to 2*PI.
            Fdp_Poids = Fdp_Poids * Pas_Azimuth_rad * Pas_Decli_rad

            'Here verify that the pole figure is not zero - otherwise it is pointless to do calculation !
            If (Fdp_intensite < epsilon) Then
                MsgBox(" *** Error during PF normalisation, not enought or too low intensities *** ")
                If Debugger.IsAttached Then Debugger.Break()
            Else


                'Do to bring the Fdp to 1 times the random level (1 time the spherical integrale)
                X_Norme(C) = Fdp_intensite / Fdp_Poids

                ' X_Norme is set only for accepted figures, so a rejected figure keeps whatever
                ' value X_Norme(C) already held.
                For B = 1 To Nb_Couronne_Exp
                    For A = 1 To Nb_Case_Exp
                        Fdp_Exp_GR(A, B, C) = Fdp_Exp_GR(A, B, C) / Fdp_intensite * Fdp_Poids
                    Next A
                Next B
            End If

        Next C

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From ""Pseudo_Norme_GR"" routine :")
            For C = 1 To Nb_Figure_Exp
                ' Fdp_Poids depends only on the grid, so it is the same weight for every figure.
                IMP.WriteLine("    - Pole Fig. (" & hkl_Exp(1, C).ToString() & " " & hkl_Exp(2, C).ToString() & " " & hkl_Exp(3, C).ToString() & ")  Norme = " & (X_Norme(C)).ToString("#.000") & ",  Weigth = " & Fdp_Poids.ToString())
                IMP.WriteLine("      Khi from: " & ((Num_Prem_Cour(C) - 0.5) * Pas_Decli_deg).ToString() & " to " & ((Nb_Couronne_Exp - 0.5) * Pas_Decli_deg).ToString())
            Next C
        End If

    End Sub

    Private Sub Pseudo_norme_complete()
        Dim A As Integer
        Dim B As Integer
        Dim C As Integer
        Dim Fdp_intensite As Double
        ' This local hides the FDP_Weigth field array, which is not written here.
        Dim FDP_Weigth As Double
        Dim Poid_Val_Init As Double

        'Remove the negative intensities of all reconstructed pole figures
        For A = 0 To Fdp_Rec.GetLength(0) - 1
            For B = 0 To Fdp_Rec.GetLength(1) - 1
                If (Fdp_Rec(A, B) < 0) Then
                    Fdp_Rec(A, B) = 0.0
                End If
            Next B
        Next A

        For C = 1 To Nb_Figure_Exp

            'Duplicate the figure data in the Fdp_Rec() array
            For B = 1 To Nb_data_Exp(C)
                ' Only the first Nb_data_Exp(C) points are copied, and the copy happens after
                ' Fdp_Rec was clamped. Copied values are therefore negative wherever Fdp_Exp still
                ' holds negatives, while points beyond Nb_data_Exp(C) keep their own values.
                Fdp_Rec(B, C) = Fdp_Exp(B, C)
            Next B

            Fdp_intensite = 0.0
            FDP_Weigth = 0.0

            ' The integral runs over all Nb_data_Rec(C) points, and the same factor is then
            ' applied to both arrays so they stay on one scale.
            For B = 1 To Nb_data_Rec(C)
                Poid_Val_Init = Math.Sin(Decli_Rec(B, C)) * Pas_Azimuth_Rec(B, C) * Pas_Decli_Rec(B, C)
                FDP_Weigth = FDP_Weigth + Poid_Val_Init
                Fdp_intensite = Fdp_intensite + Fdp_Rec(B, C) * Poid_Val_Init
            Next B

            'Here verify that the pole figure is not zero - otherwise it is pointless to do calculation !
            If (Fdp_intensite < epsilon) Then
                MsgBox(" *** Error during irregular complete PF normalisation, not enought or too low intensities *** ")
            Else
                'Do to bring the Fdp to 1 times the random level (1 time the spherical integral level)
                For B = 1 To Nb_data_Rec(C)
                    Fdp_Rec(B, C) = Fdp_Rec(B, C) / Fdp_intensite * FDP_Weigth
                Next B

                For B = 1 To Nb_data_Exp(C)
                    Fdp_Exp(B, C) = Fdp_Exp(B, C) / Fdp_intensite * FDP_Weigth
                Next B
            End If

            'X_Norme contains the complete integrale normalisation factor
            X_Norme(C) = Fdp_intensite / FDP_Weigth
        Next C

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("  From ""Pseudo_Norme_Complete"" routine :")
            For C = 1 To Nb_Figure_Exp
                IMP.WriteLine(" - Pole Fig. (" & hkl_Exp(1, C).ToString() & " " & hkl_Exp(2, C).ToString() & " " & hkl_Exp(3, C).ToString() & ")  Norme = " & X_Norme(C).ToString())
            Next C
        End If

    End Sub

#End Region


#Region "========ISH === Series de Harmoniques sperique vers series de Ck(m,n) == "

    Private Sub Synthese_from_Xray_Basse_Sym()
        Call Calcul_Sections()

        ' nb_phi1, nb_phi, nb_phi2, Lmaxp_Sup and MulZ must be set before this call, since every
        ' table is sized from them.
        ReDim fgt_Chapo(nb_phi1, nb_phi, nb_phi2)
        ReDim fgt_Sortie(nb_phi1, nb_phi, nb_phi2)
        ReDim fgt_Domen(nb_phi1, nb_phi, nb_phi2)
        ' MulZ must be at least 1. The fourth bound rounds with CInt (Lmaxp_Sup = 10 with MulZ = 4
        ' gives 2), which is never below the Int(L / MulZ) used as the largest mu index when L <=
        ' Lmaxp_Sup.
        ReDim rtf(nb_phi1, nb_phi, nb_phi2, CInt(Lmaxp_Sup / MulZ), Lmaxp_Sup + 1)
        ReDim xtf(nb_phi1, nb_phi, nb_phi2, CInt(Lmaxp_Sup / MulZ), Lmaxp_Sup + 1)
        ReDim rtp(nb_phi1, nb_phi, nb_phi2, CInt(Lmaxp_Sup / MulZ), Lmaxp_Sup + 1)
        ReDim xtp(nb_phi1, nb_phi, nb_phi2, CInt(Lmaxp_Sup / MulZ), Lmaxp_Sup + 1)
        ReDim rtf_1_1(nb_phi1, nb_phi, nb_phi2)
        ReDim xtf_1_1(nb_phi1, nb_phi, nb_phi2)
        ReDim rtp_1_1(nb_phi1, nb_phi, nb_phi2)
        ReDim xtp_1_1(nb_phi1, nb_phi, nb_phi2)


        ' prepach and prepph ReDim and fill the cosine and sine tables and their primitives that
        ' Calcul_T_Hexa_impair reads. Any earlier contents of those tables are discarded.
        Call prepach()
        Call prepph()
        Call FTEXHT()


        Call Calcul_Sections()

    End Sub

    ' =======================================================================================
    '   Tables des coefficients exp(-i * m * phi) Ok 2022
    ' =======================================================================================
    Private Sub prepach()

        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        Dim e As Integer
        Dim f As Integer
        Dim g As Integer
        Dim PAXZ1, PAXZ2, PAXZ3 As Double
        Dim i As Double
        Dim j As Double
        Dim k As Double
        Dim l As Double
        ' These fixed sizes bound the grid, counting the extra boundary slot: nb_phi1 at most 360,
        ' nb_phi at most 89 and nb_phi2 at most 179.
        Dim ctin1(361) As Double
        Dim cfin1(360) As Double
        Dim cpsin2(90) As Double
        Dim ctin2(90) As Double
        Dim cpsin3(180) As Double
        Dim cfin3(180) As Double


        ' The first index is order + 1 because orders start at 0. Last index 1 holds the cosine
        ' and 2 the sine; index 0 of each dimension is left unused.
        ReDim csnfi1(Lmaxp_Sup + 1, nb_phi1, 2)      '(Lmax+1,Nbr_phi,2)                IB fort p1
        ReDim cssfi(Lmaxp_Sup + 1, nb_phi, 2)      '(Lmax+1,Nbr_phi,2)                IB fort p2
        ReDim csmfi2(CInt(Lmaxp_Sup / MulZ + 1), nb_phi2, 2)    '(Lmax / MULZ + 1,Nbr_Phib,2)      IB fort p3


        'Increments pour l'orientation en radians
        PAXZ1 = Angular_Step_rad
        PAXZ2 = Angular_Step_rad
        PAXZ3 = Angular_Step_rad

        'determination des angles reels en radians
        ctin1(1) = 0.0
        For a = 1 To nb_phi1
            ' Grid angles sit at (a - 1) steps, so with a 5-degree step they are 0, 5, 10 degrees
            ' and so on.
            cfin1(a) = (a - 1) * PAXZ1
            ctin1(a + 1) = a * PAXZ1 - (PAXZ1 / 2)
        Next a
        ctin1(nb_phi1 + 1) = Phi1_limite * rad

        ctin2(1) = 0.0
        For a = 1 To nb_phi
            cpsin2(a) = (a - 1) * PAXZ2
            ctin2(a + 1) = a * PAXZ2 - (PAXZ2 / 2)
        Next a
        ctin2(nb_phi + 1) = Phi_limite * rad

        cpsin3(1) = 0.0
        For a = 1 To nb_phi2
            cfin3(a) = (a - 1) * PAXZ3
            cpsin3(a + 1) = a * PAXZ3 - (PAXZ3 / 2)
        Next a
        cpsin3(nb_phi2 + 1) = Phi2_limite * rad

        ' on boucle sur phi1, phi2 et phi
        For a = 1 To nb_phi1
            i = cfin1(a)
            For b = 0 To Lmaxp_Sup
                c = b + 1
                j = b * i
                csnfi1(c, a, 1) = Math.Cos(j)
                csnfi1(c, a, 2) = Math.Sin(j)
            Next b
        Next a

        ' Only multiples of MulZ appear for phi2. With MulZ = 4 and Lmaxp_Sup = 8, d = 3 and the
        ' frequencies are 0, 4 and 8.
        d = CInt(Lmaxp_Sup / MulZ + 1)
        For a = 1 To nb_phi2
            k = cfin3(a)
            For e = 1 To d
                l = MulZ * (e - 1) * k
                csmfi2(e, a, 1) = Math.Cos(l)
                csmfi2(e, a, 2) = Math.Sin(l)
            Next e
        Next a

        For a = 1 To nb_phi
            i = cpsin2(a)
            For b = 0 To Lmaxp_Sup
                c = b + 1
                j = b * i
                cssfi(c, a, 1) = Math.Cos(j)
                cssfi(c, a, 2) = Math.Sin(j)
            Next b
        Next a

    End Sub


    ' =======================================================================================
    '   Tabulation primitives des Exp(-i * m * phi)   Ok 2022
    ' =======================================================================================
    Private Sub prepph()
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        Dim e As Integer
        Dim f As Integer
        Dim g As Double
        Dim h As Double
        Dim j As Double
        Dim k As Double
        Dim l As Double
        Dim int1 As Double
        Dim Paz1 As Double
        Dim Paz2 As Double
        Dim Paz3 As Double
        Dim tpd(4) As Double


        ReDim pcsnf1(Lmaxp_Sup + 1, nb_phi1, 2)  '(Lmax+1,Nbr_phi,2)                          IB fort p4
        ReDim pcsfi(Lmaxp_Sup + 1, nb_phi, 2)  '(Lmax+1,Nbr_phi,2)                          IB fort p5
        ReDim pcsmf2(CInt(Lmaxp_Sup / MulZ + 1), nb_phi2, 2) '(Lmax / MULZ + 1,Nbr_Phib,2)              IB fort p6


        'increments for angular orientation in radians
        Paz1 = Angular_Step_rad
        Paz2 = Angular_Step_rad
        Paz3 = Angular_Step_rad

        'mu and mub sub

        For a = 1 To nb_phi1
            ' Each cell is integrated from j to k. The first lower bound is forced to 0 and the
            ' last upper bound to the limit angle.
            j = (a * Paz1) - (Paz1 / 2)
            If (a = 1) Then j = 0

            k = j + Paz1
            If (a = nb_phi1) Then k = Phi1_limite * rad

            For b = 0 To Lmaxp_Sup
                c = b + 1
                l = b * j
                int1 = b * k

                If (b = 0) Then
                    ' For order 0 the antiderivative would divide by zero, so the real part stores
                    ' the step width and the imaginary part 0.
                    pcsnf1(c, a, 1) = Paz1
                    pcsnf1(c, a, 2) = 0.0
                Else
                    ' The real part is the integral of cos(b*phi1) and the imaginary part the
                    ' integral of sin(b*phi1) over the cell. For b = 1 from 0 to PI/2, both equal
                    ' 1.
                    pcsnf1(c, a, 1) = (Math.Sin(int1) - Math.Sin(l)) / b
                    pcsnf1(c, a, 2) = -(Math.Cos(int1) - Math.Cos(l)) / b
                End If

            Next b
        Next a


        d = CInt(Lmaxp_Sup / MulZ + 1)

        For a = 1 To nb_phi2
            j = (a * Paz3) - (Paz3 / 2)
            If (a = 1) Then j = 0

            k = j + Paz3
            If (a = nb_phi2) Then k = Phi2_limite * rad

            For e = 1 To d
                f = MulZ * (e - 1)
                l = f * j
                int1 = f * k

                If (f = 0) Then                         'For L' = 0
                    pcsmf2(e, a, 1) = Paz3
                    pcsmf2(e, a, 2) = 0.0
                Else
                    pcsmf2(e, a, 1) = (Math.Sin(int1) - Math.Sin(l)) / f
                    pcsmf2(e, a, 2) = -(Math.Cos(int1) - Math.Cos(l)) / f
                End If
            Next e
        Next a


        'psi and psib sub
        For a = 1 To nb_phi
            j = (a * Paz2) - (Paz2 / 2)
            If (a = 1) Then j = 0

            k = j + Paz2
            If (a = nb_phi) Then k = Phi_limite * rad

            ' These integrals carry an extra sin(Phi) factor: order c stores the integrals of
            ' cos(c*Phi)*sin(Phi) and sin(c*Phi)*sin(Phi).
            pcsfi(1, a, 1) = -(Math.Cos(k) - Math.Cos(j))               'Real part for Lmax = k = 0
            pcsfi(1, a, 2) = 0.0                                       'Imaginary part for Lmax = k = 0 
            pcsfi(2, a, 1) = -0.25 * (Math.Cos(2.0 * k) - Math.Cos(2.0 * j))                 'Real part for Lmax = k = 1
            pcsfi(2, a, 2) = 0.5 * Paz2 - 0.25 * (Math.Sin(2.0 * k) - Math.Sin(2.0 * j))     'Imaginary part for Lmax = k = 1 

            ' Orders 0 and 1 are handled above because the general formula divides by c - 1.
            For c = 2 To Lmaxp_Sup
                d = c + 1
                g = (c + 1) * k
                tpd(1) = -Math.Cos(g) / (c + 1)
                g = (c - 1) * k
                tpd(2) = Math.Cos(g) / (c - 1)
                h = (c + 1) * j
                tpd(3) = Math.Cos(h) / (c + 1)
                h = (c - 1) * j
                tpd(4) = -Math.Cos(h) / (c - 1)
                ' tpd(0) is never assigned and must stay 0, since Sum adds all five slots.
                pcsfi(d, a, 1) = 0.5 * tpd.Sum()
                g = (c - 1) * k
                tpd(1) = Math.Sin(g) / (c - 1)
                g = (c + 1) * k
                tpd(2) = -Math.Sin(g) / (c + 1)
                h = (c - 1) * j
                tpd(3) = -Math.Sin(h) / (c - 1)
                h = (c + 1) * j
                tpd(4) = Math.Sin(h) / (c + 1)
                pcsfi(d, a, 2) = 0.5 * tpd.Sum()

            Next c

        Next a

    End Sub

    ' =======================================================================================
    '   Calcul des produits des fonctions spheriques generalisees
    ' =======================================================================================
    Private Sub Calcul_T_Hexa_impair(ByRef L As Integer)
        '
        ' Calcule les produits des fonctions generalisees de Legendre de rang
        ' L Pour un rang donne (Ordre impair).
        ' L'integration phi2 est limitee aux valeurs comprises entre 0 et PI / (2* (MULZ))
        ' (see Bunge book for symmetry with MULZ = 4 )

        Dim Nb_Max_Phi As Integer = 90
        ' These local sizes require L <= Lmaxm and nb_phi <= 90.
        Dim TSOM(Lmaxm + 1) As Double
        Dim TP11(Nb_Max_Phi) As Double
        Dim TP12(Nb_Max_Phi) As Double
        Dim TP31(Nb_Max_Phi) As Double
        Dim TP32(Nb_Max_Phi) As Double
        Dim Lmaxp1 As Integer
        Dim Imu As Integer
        Dim Mz As Integer
        Dim JPh As Integer
        Dim K As Integer
        Dim K1 As Integer

        ' calcule les rang en theta (L ou l et lj)
        Dim F6 As Double
        Dim F0P As Double = Math.Sqrt(0.5)

        ' calcule les rangs en alfa ou khi (m et mi)
        Dim TRO1p As Double
        Dim TIK2sp, TIK2dpp As Double
        Dim TRO2dd As Double
        Dim ESOM As Double
        Dim EPSd As Integer
        Dim i As Integer
        Dim KSd As Integer
        Dim KLd As Integer
        Dim KSP As Integer
        Dim kpp As Integer
        Dim J1P As Integer
        Dim JD1P As Integer
        Dim ID1P As Integer
        Dim LJ32P As Double
        Dim LJ31P As Double
        Dim LJ12P As Double
        Dim LJ11P As Double

        Dim lin11sp, lin12sp As Double
        Dim linsp, cossp, linsd, cossd As Double
        Dim cosdp, cosdd, linspp, linsdp As Double
        Dim n, o As Integer

        KSd = 0
        KLd = 1

        ' Imu starts at 2, so m = 0 is never computed here. For L = 9 and MulZ = 4, Lmaxp1 = 3 and
        ' Mz takes the values 4 and 8.
        Lmaxp1 = CInt(Int(L / MulZ) + 1)

        ' Calcule les RP(l,m,n) a i=0 separes en 2 series : 
        ' une avec les termes pairs et une autre avec les termes impairs
        ' avec les relation de symetrie, C(l,-m,-n)=C(l,m,n) et C(l,-m,-n) = -C(l,mn) 

        For Imu = 2 To Lmaxp1
            i = Imu - 1
            Mz = (Imu - 1) * MulZ                 'Car m = i*mulz

            ' computing beginning
            JPh = 1
            F6 = F0P
            If (Imu = 1) Then F6 = 0.5
            K = -1

            For K1 = 0 To L
                J1P = K1 + 1
                ' K alternates +1, -1 from K1 = 0. For even K1, kpp is 1 and EPSd is 1 (cosine
                ' column); for odd K1, kpp is -1 and EPSd is 2 (sine column).
                K = -K
                kpp = -1
                If (Math.Abs(JPh + K) = 2) Then kpp = 1
                TRO1p = F6
                TIK2dpp = -F6
                TRO2dd = F6
                TIK2sp = F6
                If kpp <> 1 Then
                    TRO1p = -TRO1p
                    TIK2sp = -TIK2sp
                End If
                ' Term n = 0 is counted once and every n > 0 twice.
                ESOM = 1.0
                For n = 0 To L
                    TSOM(n + 1) = ESOM * X_Qlmn(L, Mz, n) * X_Qlmn(L, n, K1)
                    ESOM = 2.0
                Next n
                EPSd = 2
                If kpp = 1 Then EPSd = 1

                ' Direct calculation of Pl,cosphi and Pl,sinphi

                For KSP = 1 To nb_phi

                    LJ11P = 0.0
                    LJ12P = 0.0

                    ' Even n go into TP11 and TP31, odd n into TP12 and TP32. Reading cssfi and
                    ' pcsfi up to index L + 1 requires L <= Lmaxp_Sup.
                    For n = KSd To L Step 2
                        o = n + 1
                        LJ11P = LJ11P + TSOM(o) * cssfi(o, KSP, EPSd)
                        LJ12P = LJ12P + TSOM(o) * pcsfi(o, KSP, EPSd)
                    Next n

                    TP11(KSP) = 2 * LJ11P
                    TP31(KSP) = 2 * LJ12P

                    LJ31P = 0.0
                    LJ32P = 0.0

                    For n = KLd To L Step 2
                        o = n + 1
                        LJ31P = LJ31P + TSOM(o) * cssfi(o, KSP, EPSd)
                        LJ32P = LJ32P + TSOM(o) * pcsfi(o, KSP, EPSd)
                    Next n

                    TP12(KSP) = 2 * LJ31P
                    TP32(KSP) = 2 * LJ32P
                Next KSP

                For JD1P = 1 To nb_phi2

                    ' For odd K1 the cosine and sine columns of the phi2 table trade places.
                    If (kpp <> 1) Then
                        cossp = csmfi2(i + 1, JD1P, 2)
                        cossd = csmfi2(i + 1, JD1P, 1)
                    Else
                        cossp = csmfi2(i + 1, JD1P, 1)
                        cossd = csmfi2(i + 1, JD1P, 2)
                    End If

                    cosdp = cossd
                    cosdd = cossp

                    For KSP = 1 To nb_phi

                        lin11sp = TP11(KSP)
                        lin12sp = TP12(KSP)

                        For ID1P = 1 To nb_phi1
                            linsp = csnfi1(J1P, ID1P, 1)
                            linsd = csnfi1(J1P, ID1P, 2)
                            linspp = linsp
                            linsdp = linsd

                            ' The fourth index runs from 1, so slot 0 of rtf, xtf, rtp and xtp is
                            ' never written here.
                            rtf(ID1P, KSP, JD1P, i, J1P) = TRO1p * linsp * cossp * lin11sp + TIK2dpp * linsd * cossd * lin12sp
                            xtf(ID1P, KSP, JD1P, i, J1P) = TRO2dd * linspp * cosdp * lin12sp + TIK2sp * linsdp * cosdd * lin11sp
                        Next ID1P

                    Next KSP

                Next JD1P

                For JD1P = 1 To nb_phi2

                    If (kpp <> 1) Then
                        cossp = pcsmf2(i + 1, JD1P, 2)
                        cossd = pcsmf2(i + 1, JD1P, 1)
                    Else
                        cossp = pcsmf2(i + 1, JD1P, 1)
                        cossd = pcsmf2(i + 1, JD1P, 2)
                    End If

                    cosdp = cossd
                    cosdd = cossp

                    For KSP = 1 To nb_phi

                        lin11sp = TP31(KSP)
                        lin12sp = TP32(KSP)

                        For ID1P = 1 To nb_phi1
                            linsp = pcsnf1(J1P, ID1P, 1)
                            If (kpp <> 1) Then linsp = -pcsnf1(J1P, ID1P, 1)
                            linsd = -pcsnf1(J1P, ID1P, 2)
                            linspp = pcsnf1(J1P, ID1P, 1)
                            linsdp = pcsnf1(J1P, ID1P, 2)
                            If (kpp <> 1) Then linsdp = -pcsnf1(J1P, ID1P, 2)

                            rtp(ID1P, KSP, JD1P, Imu - 1, J1P) = F6 * (linsp * cossp * lin11sp + linsd * cossd * lin12sp)
                            xtp(ID1P, KSP, JD1P, Imu - 1, J1P) = F6 * (linspp * cosdp * lin12sp + linsdp * cosdd * lin11sp)
                        Next ID1P

                    Next KSP

                Next JD1P

            Next K1

        Next Imu

        'Ecrire les T(l,m,n) pour une orientation donnee
        If Ecriture_Log >= 4 Then
            Dim JLIMF As Integer
            Dim BG As String
            ' The logged orientation is fixed, so logging at level 4 needs nb_phi1 >= 52, nb_phi
            ' >= 2 and nb_phi2 >= 11.
            ID1P = 52
            KSP = 2
            JD1P = 11

            IMP.WriteLine("")
            IMP.WriteLine("")
            IMP.WriteLine("From ""Calcul_T_Hexa_impair"" routine : ")
            IMP.WriteLine("    - Control of T(l,m,n) functions at a given rang L = " & L.ToString())
            IMP.WriteLine("    - at orientation : " & ID1P.ToString() & " " & KSP.ToString() & " " & JD1P.ToString())

            'partie reelle et imaginaire des T
            IMP.WriteLine("Fnct.")
            ' Rows are labelled mu = i + 1 to match Imu in the loops above.
            For i = 1 To CInt(Int(L / MulZ) + 1 - 1)
                BG = " mu = "
                K = i + 1
                BG = BG & K.ToString("#0") & " real: "
                JLIMF = L + 1
                For J1P = 1 To JLIMF
                    If (rtf(ID1P, KSP, JD1P, i, J1P) >= 0) Then BG = BG & " "
                    BG = BG & rtf(ID1P, KSP, JD1P, i, J1P).ToString("#0000.00000") & " "
                Next J1P
                IMP.WriteLine(BG)
                BG = "        imag: "
                JLIMF = L + 1
                For J1P = 1 To JLIMF
                    If (xtf(ID1P, KSP, JD1P, i, J1P) >= 0) Then BG = BG & " "
                    BG = BG & xtf(ID1P, KSP, JD1P, i, J1P).ToString("#0000.00000") & " "
                Next J1P
                IMP.WriteLine(BG)
            Next i

            'partie reelle et imaginaire des primitives T'
            IMP.WriteLine("Prim.")
            For i = 1 To CInt(Int(L / MulZ) + 1 - 1)
                BG = " mu = "
                K = i + 1
                BG = BG & K.ToString("#0") & " real: "
                JLIMF = L + 1
                For J1P = 1 To JLIMF
                    If (rtp(ID1P, KSP, JD1P, i, J1P) >= 0) Then BG = BG & " "
                    BG = BG & rtp(ID1P, KSP, JD1P, i, J1P).ToString("#0000.00000") & " "
                Next J1P
                IMP.WriteLine(BG)
                BG = "        imag: "
                JLIMF = L + 1
                For J1P = 1 To JLIMF
                    If (xtp(ID1P, KSP, JD1P, i, J1P) >= 0) Then BG = BG & " "
                    BG = BG & xtp(ID1P, KSP, JD1P, i, J1P).ToString("#0000.00000") & " "
                Next J1P
                IMP.WriteLine(BG)
            Next i

        End If

    End Sub

#End Region


End Class

' Normalises X-ray pole figures for low (Laue) symmetry and then refines a distribution on a
' regular grid. Analyse_from_Xray_Basse_Sym drives the work in stages. First it merges the
' experimental and supplementary hkl into IHKL. It then repeats the irregular-point projection
' (NTOD2N) until the normalisation factors X_Norme stop changing. Last, it iterates on gridded
' figures, where the summed negative part xneghi decides when to stop. CALBEN reduces a gridded
' figure to ring integrals and moments (CRONHI, DELTA, ALFA), SYSNOR or SYS_NOR_PVH turn these
' into a linear system solved with WMINV and PROMA2 to give per-figure factors Fdp_Exp_Norme, and
' NORMFP_GR applies such a factor. Every routine exchanges data through shared class arrays, so
' each relies on earlier calls having filled them.
Imports System.IO

Partial Class Texturex_Fortran

    ' Routine to normalized after a inverse method of resolution

    ''' <summary>Analyse a partir de mesures de diffraction RX avec symétrie de "Laue"
    ''' Il faut fournir en ENTREE les variables NbFigue, hkl(3,NbFigure), Lmaxp </summary>
    Private Sub Analyse_from_Xray_Basse_Sym()
        Dim JPF As Integer, Nuteta0 As Integer, JFP As Integer, lvar As Integer, JCAS As Integer, JCOU As Integer, Loop_Iter As Integer
        Dim DIFFERENCE_XNEGATIVE As Double, DIFF_XNEG As Double, Seuil_XNEG_err As Double, LLMAXM As Integer, LLMAXP As Integer, Lg_Seuil As Integer, iter_bloque As Integer
        Dim Seuil_XNEG_Fig As Double, SEUIL As Double, DIFABS As Double, Loop_Iterm1 As Integer, Seuil_XNEG As Double, Nb_Fig_Tot As Integer, Dummy As Integer
        ' SEUIL is the mean absolute change in X_Norme, averaged over experimental figures, below
        ' which the normalisation loop stops. iter_bloque caps that loop at 10 passes. Loop_Iterm1
        ' makes the later grid loop run at most Nb_Iter_Max - 1 passes.
        SEUIL = 0.02
        Loop_Iterm1 = Nb_Iter_Max - 1
        iter_bloque = 10
        NbFigure = Nb_Figure_Exp + Nb_Figure_Sup
        Call CMDEL()
        '-> Routine Principale
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" From ""Analyse_from_Xray_Basse_Sym"" routine :")
            IMP.WriteLine("     Lmax initial guess : " & Lmaxp_Ini.ToString())
            IMP.WriteLine("     Lmax augmented     : " & Lmaxp_Sup.ToString())
            IMP.WriteLine("     Experimental PFs   : " & Nb_Figure_Exp.ToString())
            IMP.WriteLine("     Supplementary PFs  : " & Nb_Figure_Sup.ToString())
        End If

        '-> ROUTINE CALCUL_ET_ECRITURE

        Lmaxp = Lmaxp_Ini
        Call Calcul_Qlmn()
        NbFigure = Nb_Figure_Exp + Nb_Figure_Sup
        ' IHKL holds experimental indices in slots 1..Nb_Figure_Exp and supplementary ones right
        ' after. For example, with 3 experimental and 2 supplementary figures, hkl_Sup(.,1) lands
        ' in IHKL(.,4).
        For jfp = 1 To Nb_Figure_Exp
            IHKL(1, jfp) = hkl_Exp(1, jfp)
            IHKL(2, jfp) = hkl_Exp(2, jfp)
            IHKL(3, jfp) = hkl_Exp(3, jfp)
        Next
        For jfp = Nb_Figure_Exp + 1 To Nb_Figure_Exp + Nb_Figure_Sup
            IHKL(1, jfp) = hkl_Sup(1, jfp - Nb_Figure_Exp)
            IHKL(2, jfp) = hkl_Sup(2, jfp - Nb_Figure_Exp)
            IHKL(3, jfp) = hkl_Sup(3, jfp - Nb_Figure_Exp)
        Next

        ' PARTIE 1 CALCUL DES COEFFICIENTS DE NORMALISATION
        ' ******************************************************

        '-> ROUTINE CALCUL_EXP:
        Call Canghi_Laue() ' calcul de X_Norme() par inversion selon les formules de Eyring dans 

        '-> ROUTINE INVERSION_LAUE
        CKLMHiH_NR()

        '-> ROUTINE INVERSION
        Lmaxp = Lmaxp_Ini
        '-> Routine INVERSION_EXP:
        '-- Et donc toutes les ech. exp ont un meme Lmaxp(ex. Lmaxp=Lmaxp_Ini) et sont analysees
        For JFP = 1 To Nb_Figure_Exp
            ' CIPPLN_irreg is called once per experimental figure before the loop, so whatever it
            ' prepares is shared by every pass below.
            Call CIPPLN_irreg(JFP)
        Next
        ' Iterations: 
        For Loop_Iter = 1 To iter_bloque
            '--- Cree la valeur de X_Norme_complete a partir de X_Norme.
            If Loop_Iter > 1 Then
                For JFP = 1 To Nb_Figure_Exp
                    X_Norme_complete(JFP) = X_Norme(JFP)
                Next
            End If
            Nuteta0 = 0
            ' Coefficients for all figures are refreshed before COEFIC_Norme_qui_marche_presque
            ' and the per-figure CALFPW_XRAY calls run.
            For JFP = 1 To Nb_Figure_Exp
                Call NTOD2N(JFP)
            Next
            Call COEFIC_Norme_qui_marche_presque()
            For JFP = 1 To Nb_Figure_Exp
                Call CALFPW_XRAY(JFP, Nuteta0)
            Next
            Call Pseudo_norme_complete()
            ' This is the mean absolute change over experimental figures. With changes 0.01, 0.03
            ' and 0.02 the mean is 0.02, which is not below SEUIL, so another pass runs. After 10
            ' passes the loop ends without any message.
            DIFABS = 0.0#
            For JFP = 1 To Nb_Figure_Exp
                DIFABS += System.Math.Abs(X_Norme(JFP) - X_Norme_complete(JFP))
            Next
            DIFABS /= Nb_Figure_Exp
            If DIFABS < SEUIL Then Exit For
        Next
        '-> Routine CALCUL_EXP:
        Nuteta0 = 1
        ' The second stage switches to a regular grid: 36 rings of 2.5 degrees cover 0 to 90
        ' degrees of declination, and 72 cells of 5 degrees cover 360 degrees of azimuth.
        ' Decli_ini puts the first ring centre at 1.25 degrees. Nuteta0 = 1 makes NTOD2N_GR below
        ' read vfpp over this full grid.
        Nb_Couronne = 36
        Nb_Case = 72

        Pas_Decli_deg = 2.5
        Pas_Azimuth_deg = 5.0
        Pas_Decli_rad = Pas_Decli_deg * rad
        Pas_Azimuth_rad = Pas_Azimuth_deg * rad
        IW_Case = 0
        IW_Cour = 0
        Decli_ini = Pas_Decli_rad / 2.0#
        Azimuth_ini = 0
        ' Sets the first measured ring to 1 for figures 1..JCAS, which CALBEN, NORMFP_GR and
        ' NTOD2N_GR (with JPARE = 0) use as their starting ring.
        For lvar = 1 To JCAS
            Num_Prem_Cour(lvar) = 1
        Next
        '-> Routine INVERSION_EXP:
        '-- FDP INITIALE CONSTANTE:
        Call CAPITE_FDP()
        '-- Recherches des maxima > 0:
        Seuil_XNEG_Fig = -0.01
        Nb_Fig_Tot = Nb_Figure_Exp + Nb_Figure_Sup
        ' This is the stop target: the summed negative part over all figures must rise above -0.01
        ' per figure, for example -0.04 for 4 figures.
        DIFFERENCE_XNEGATIVE = Nb_Fig_Tot * Seuil_XNEG_Fig
        LLMAXP = Lmaxp_Ini
        LLMAXM = Lmaxp_Sup
        Lg_Seuil = 0
        ' Lg_Seuil becomes 1 only when the augmented order is higher. It then forces NTOD2N_GR on
        ' every figure during the first pass, and it is cleared from the second pass on.
        If Lmaxp_Sup > Lmaxp_Ini Then
            LLMAXM = Lmaxp_Sup
            Lg_Seuil = 1
        End If
        For Loop_Iter = 1 To Loop_Iterm1

            ' The sum restarts each pass and takes xneghi from all Nb_Fig_Tot figures,
            ' supplementary ones included.
            Seuil_XNEG = 0.0#
            If Loop_Iter > 1 Then Lg_Seuil = 0
            '-> ROUTINE CALCUL_EXP:
            Call CALCSP_XRAY_GR()
            For JFP = 1 To Nb_Fig_Tot
                '-> Routine CALCUL_EXP:
                Dummy = Loop_Iter
                Call CALFPW_XRAY_GR(JFP, Nuteta0)
                Seuil_XNEG += xneghi(JFP)
                Dummy = Loop_Iter
                ' Figures beyond JCOU whose negative part is above -0.01 skip reprojection unless
                ' Lg_Seuil is set. Their xneghi still counts, because it was added to Seuil_XNEG
                ' first.
                If JFP > JCOU And Lg_Seuil = 0 And xneghi(JFP) > Seuil_XNEG_Fig Then Continue For
                Call NTOD2N_GR(JFP, Nuteta0)
            Next
            '-- Etude de l'evolution de la fonction objectif:
            Somme_Val_Negative(Loop_Iter) = Seuil_XNEG
            If Ecriture_Log >= 1 Then
                IMP.WriteLine("")
                IMP.WriteLine("")
                IMP.WriteLine("")
                IMP.WriteLine("---> After iteration " & Loop_Iter.ToString() & " :  Xneg=" & Seuil_XNEG.ToString())
                For JFIG As Integer = 1 To JCAS
                    IMP.WriteLine("         * (" & IHKL(1, JFIG).ToString() & " " & IHKL(2, JFIG).ToString() & " " & IHKL(3, JFIG).ToString() & ") Neg.= " & xneghi(JFIG).ToString())
                Next
            End If
            ' CLMUNC runs before the stop test, so it is also called on the pass that triggers the
            ' exit.
            Call CLMUNC()

            ' Critere d'arret specifique
            If Seuil_XNEG > DIFFERENCE_XNEGATIVE OrElse (Loop_Iter <> 1 AndAlso DIFF_XNEG - Seuil_XNEG >= Seuil_XNEG_err) Then GoTo Fin_Iterations
            DIFF_XNEG = Seuil_XNEG
            Seuil_XNEG_err = 0.01 * DIFF_XNEG
        Next
        ' This line is reached only when every pass ran; the GoTo skips the message.
        If Ecriture_Log >= 1 Then IMP.WriteLine("*** End of iterations ***")

Fin_Iterations:
        ' Save Figure:
        Nuteta0 = 0
        ' After a full loop, Loop_Iter is one past Loop_Iterm1, that is Nb_Iter_Max; after the
        ' GoTo it is the pass that stopped.
        Nb_Iterations = Loop_Iter
        ' JPF = 1 selects NECRICO and any other value selects NECRICT; both receive Nuteta0 = 0,
        ' set just above.
        If JPF = 1 Then
            Call NECRICO(Nuteta0)
        Else
            Call NECRICT(Nuteta0)
        End If

        '-> Routine Calcul_EXP:
        Call CALCSP_XRAY_GR()
        ' After the final write, the grid figures are recomputed with Nuteta0 = 0 and each one is
        ' then passed to ECRITURE.
        For JFP = 1 To Nb_Fig_Tot
            Call CALFPW_XRAY_GR(JFP, Nuteta0)
        Next

        For JFP = 1 To Nb_Fig_Tot
            Call ECRITURE(JFP)
        Next

        Nuteta0 = 0
        ' Finally, experimental figures are recomputed on their irregular points and COERFP_irreg
        ' runs for each of them.
        For JFP = 1 To Nb_Figure_Exp
            Call CALFPW_XRAY(JFP, Nuteta0)
            Call COERFP_irreg(JFP)
        Next

    End Sub

    ''' <summary>
    ''' Reduces one gridded figure to ring integrals and three moment sets. ReSDX(JC) integrates
    ''' each ring over azimuth and over the cosine of declination. CRONHI sums the squares of these
    ''' integrals, and DELTA weights each by its ring's cosine width. ALFA(l/2) projects them onto
    ''' PPL0K for each even l up to Lmaxp. The routine reads rings Num_Prem_Cour(JFP) to
    ''' Nb_Couronne_Exp+IW_Cour and needs COSBFI one entry past the last ring.
    ''' </summary>
    Private Sub CALBEN(ByRef JFP As Integer)

        Dim JC, JCMIN, JCMAX, JL, JLS2, JM, NC, NM As Integer
        Dim BENICO, BENISI, PMOINS, PPLUS, RPMOINS, RPPLUS, ReSDX(), Somme_Negative, Somme_Positive, SP As Double

        ' ReSDX is sized icou_max, so the last ring index must not exceed icou_max.
        ReDim ReSDX(icou_max)
        JCMIN = Num_Prem_Cour(JFP)
        JCMAX = Nb_Couronne_Exp + IW_Cour
        NC = Nb_Case_Exp
        RPMOINS = Pas_Azimuth_rad
        For JC = JCMIN To JCMAX
            ReSDX(JC) = 0.0
            PMOINS = COSBFI(JC)
            PPLUS = COSBFI(JC + 1)
            SP = 0.0
            For JM = 1 To NC
                SP += Fdp_Exp_GR(JM, JC, JFP)
            Next
            ' For example, a cell sum of 10, an azimuth step of pi/36 (about 0.0873) and cosine
            ' bounds 1 and 0.999 give ReSDX of about 10 x 0.0873 x 0.001 = 0.000873.
            ReSDX(JC) = SP * RPMOINS * (PMOINS - PPLUS)
        Next
        CRONHI(JFP) = 0.0
        DELTA(JFP) = 0.0
        Somme_Negative = 0.0
        Somme_Positive = 0.0
        SP = 0.0
        For JC = JCMIN To JCMAX
            SP += ReSDX(JC) * ReSDX(JC)
            PMOINS = COSBFI(JC)
            PPLUS = COSBFI(JC + 1)
            Somme_Positive += PMOINS * ReSDX(JC)
            Somme_Negative -= PPLUS * ReSDX(JC)
        Next
        CRONHI(JFP) = SP
        DELTA(JFP) = Somme_Positive + Somme_Negative

        ' ALFA is indexed by l/2, so l = 4 fills ALFA(2, JFP).
        For JL = 2 To Lmaxp Step 2
            JLS2 = JL \ 2
            ALFA(JLS2, JFP) = 0.0
            Somme_Positive = 0.0
            Somme_Negative = 0.0
            For JC = JCMIN To JCMAX
                BENICO = PPL0K(JLS2, JC) * ReSDX(JC)

                ' Positive and negative terms are summed apart and joined at the end. The total is
                ' the plain sum; only the order of the additions changes.
                If BENICO >= 0.0 Then
                    Somme_Positive += BENICO
                Else
                    Somme_Negative += BENICO
                End If
            Next
            ALFA(JLS2, JFP) = Somme_Positive + Somme_Negative
        Next

    End Sub

    ''' <summary>
    ''' Builds and solves the normal equations for the C(l,mu,0) coefficients, then turns them into
    ''' one normalisation factor per experimental figure. It reads ALFA, DELTA and CRONHI, which
    ''' CALBEN fills per figure.
    ''' </summary>
    Private Sub SYSNOR()
        Dim Nl, D, Ff, i1,
            i2, j, k, icpt As Integer

        Nl = CInt(Lmaxm / 6 + 1)
        D = Lmaxm + 1
        Ff = CInt(Lmaxm / 2)
        k = CInt(Lmaxm * (Lmaxm + 4) / 4)

        ' A2 and B2 are used from index 1 up to jdimix. The unknown count NUETA (the sum of
        ' ml(l/2) over even l from 2 to Lmaxp) must therefore not exceed jdimix.
        Dim A2(jdimix, jdimix), B2(jdimix), D_Work(jdimix * jdimix) As Double
        Dim IT(jdimix), IW(jdimix) As Integer
        Dim M, N, L, L0, L1, LR, LT, MU, MU0, MU1, NUETA As Integer
        Dim D1, D2, D5,
            A0, AL0, AL1, CK0, CK, AO0, AO1, AI0, AI1 As Double
        Dim Coef_txt As String

        Dim determ, Seuil_Det As Double

        Dim EQ5 = Math.Sqrt(8.0# * Math.PI)
        Dim TPI = 2.0# * Math.PI

        'CALCUL DES COEFFICIENTS C(L,MU,0) 

        L = 2
        NUETA = 0

        ' Rows run over pairs (l, mu), with l even from 2 to Lmaxp and mu from 1 to ml(l/2);
        ' columns follow the same order. For example, with ml(1)=1 and ml(2)=2, row 1 is (2,1) and
        ' rows 2 and 3 are (4,1) and (4,2).
        For L0 = L To Lmaxp Step 2
            N = L0 \ 2
            MU0 = ml(N)

            D1 = 2.0# * L0 + 1.0#

            For LR = 1 To MU0
                NUETA = NUETA + 1
                LT = 0

                For L1 = L To Lmaxp Step 2

                    M = L1 \ 2
                    D2 = 2.0# * L1 + 1.0#
                    MU = ml(M)

                    D5 = PPLLP(N, M)

                    For MU1 = 1 To MU
                        LT += 1
                        AL0 = 0.0#
                        AL1 = 0.0#
                        For j = 1 To Nb_Figure_Exp
                            ' Each entry is a sum over experimental figures of PPLLP(N,M)·XK·XK
                            ' minus XK·XK·ALFA·ALFA/CRONHI, then scaled by sqrt(8
                            ' pi)(2L0+1)/(2L1+1). A figure whose CRONHI is zero makes the entry
                            ' infinite or NaN.
                            CK0 = XK(N, LR, j) * XK(M, MU1, j)
                            CK = ALFA(N, j) * ALFA(M, j) / CRONHI(j)

                            AO0 = D5 * CK0
                            AO1 = -CK0 * CK

                            If AO0 > 0.0# Then
                                AL0 = AL0 + AO0
                            Else
                                AL1 = AL1 + AO0
                            End If

                            If AO1 > 0.0# Then
                                AL0 = AL0 + AO1
                            Else
                                AL1 = AL1 + AO1
                            End If
                        Next
                        A2(NUETA, LT) = (AL0 + AL1) * EQ5 * D1 / D2
                    Next
                Next

                AI0 = 0.0#
                AI1 = 0.0#

                ' The right-hand side of each row is (2L0+1) times the sum over figures of
                ' XK·(DELTA·ALFA/CRONHI − GAMAL(N)).
                For j = 1 To Nb_Figure_Exp
                    AO0 = XK(N, LR, j) * DELTA(j) * ALFA(N, j) / CRONHI(j)
                    AO1 = -XK(N, LR, j) * GAMAL(N)
                    If AO0 < 0.0# Then
                        AI1 += AO0
                    Else
                        AI0 += AO0
                    End If
                    If AO1 < 0.0# Then
                        AI1 += AO1
                    Else
                        AI0 += AO1
                    End If
                Next
                B2(NUETA) = (AI0 + AI1) * D1
            Next
        Next
        LR = NUETA
        ' Entries below 1e-40 in magnitude are set to exactly zero before WMINV receives the LR by
        ' LR block.
        Seuil_Det = 1.0E-40
        For i1 = 1 To LR
            For i2 = 1 To LR
                If Math.Abs(A2(i1, i2)) < Seuil_Det Then A2(i1, i2) = 0.0#
            Next
        Next

        ' WMINV receives A2, the order LR, the integer arrays IT and IW and D_Work, and returns
        ' determ, which is logged at level 4. PROMA2 then replaces B2 by A2·B2, and from here on
        ' B2 is read as the C(l,mu,0) coefficients.
        Call WMINV(A2, LR, determ, IT, IW, D_Work)
        Call PROMA2(A2, B2, LR)

        If Ecriture_Log >= 4 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("   From ""SYSNOR"" routine  in normalization procedure, deter. = " & determ.ToString())
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("        calculated C(l,mu,0) coefficients")

            ' Groups the solution by l: i1 is the first index for the current l, and ml(l/2)
            ' values follow in the row order built above.
            i1 = 1
            For L0 = L To Lmaxp Step 2
                i2 = L0 \ 2
                MU = ml(i2)
                j = i1 + MU - 1
                Coef_txt = ""
                For LR = i1 To j
                    Coef_txt &= B2(LR).ToString() & "  "
                Next
                IMP.WriteLine(" ")
                IMP.WriteLine("    C(" & L0.ToString() & ",mu,0) " & Coef_txt)
                i1 += MU
            Next

        End If

        ' The factor for each figure is 2 pi (DELTA + sqrt(8 pi)·sum of ALFA·XK·C/(2l+1))/CRONHI.
        ' icpt walks B2 in the same (l, mu) order as the rows.
        For j = 1 To Nb_Figure_Exp
            AL0 = 0.0#
            AO0 = 0.0#
            AO1 = 0.0#
            icpt = 0
            For L0 = L To Lmaxp Step 2
                N = L0 \ 2
                D1 = 2.0# * L0 + 1.0#
                MU = ml(N)
                For LR = 1 To MU
                    icpt += 1
                    A0 = ALFA(N, j) * XK(N, LR, j) * B2(icpt) / D1
                    If A0 > 0.0# Then
                        AO0 += A0
                    Else
                        AO1 += A0
                    End If
                Next
            Next
            AL0 = EQ5 * (AO0 + AO1)
            Fdp_Exp_Norme(j) = TPI * (DELTA(j) + AL0) / CRONHI(j)
            If Ecriture_Log >= 1 Then
                If j = 1 Then IMP.WriteLine(" ")
                IMP.WriteLine("     ---> FOR (" & hkl_Exp(1, j).ToString() & " " & hkl_Exp(2, j).ToString() & " " & hkl_Exp(3, j).ToString() & ") Norm= " & Fdp_Exp_Norme(j).ToString())
            End If
        Next

    End Sub

    ''' <summary>
    ''' Repeats SYSNOR's construction, solve and factor computation step for step. Only the log
    ''' label and the temporary W used in the 1e-40 test differ, so both routines give the same
    ''' Fdp_Exp_Norme for the same inputs.
    ''' </summary>
    Private Sub SYS_NOR_PVH()
        Dim Nl, D, Ff, i1,
            i2, j, k, icpt As Integer

        Nl = CInt(Lmaxm / 6 + 1)
        D = Lmaxm + 1
        Ff = CInt(Lmaxm / 2)
        k = CInt(Lmaxm * (Lmaxm + 4) / 4)

        Dim A2(jdimix, jdimix), B2(jdimix), D_Work(jdimix * jdimix) As Double
        Dim IT(jdimix), IW(jdimix) As Integer
        Dim M, N, L, L0, L1, LR, LT, MU, MU0, MU1, NUETA As Integer
        Dim D1, D2, D5,
            A0, AL0, AL1, CK0, CK, AO0, AO1, AI0, AI1 As Double
        Dim Coef_txt As String

        Dim determ, Seuil_Det, W As Double

        Dim EQ5 = Math.Sqrt(8.0# * Math.PI)
        Dim TPI = 2.0# * Math.PI

        'CALCUL DES COEFFICIENTS C(L,MU,0) 

        L = 2
        NUETA = 0

        For L0 = L To Lmaxp Step 2
            N = L0 \ 2
            MU0 = ml(N)

            D1 = 2.0# * L0 + 1.0#

            For LR = 1 To MU0
                NUETA = NUETA + 1
                LT = 0

                For L1 = L To Lmaxp Step 2

                    M = L1 \ 2
                    D2 = 2.0# * L1 + 1.0#
                    MU = ml(M)

                    D5 = PPLLP(N, M)

                    For MU1 = 1 To MU
                        LT += 1
                        AL0 = 0.0#
                        AL1 = 0.0#
                        For j = 1 To Nb_Figure_Exp
                            CK0 = XK(N, LR, j) * XK(M, MU1, j)
                            CK = ALFA(N, j) * ALFA(M, j) / CRONHI(j)

                            AO0 = D5 * CK0
                            AO1 = -CK0 * CK

                            If AO0 > 0.0# Then
                                AL0 = AL0 + AO0
                            Else
                                AL1 = AL1 + AO0
                            End If

                            If AO1 > 0.0# Then
                                AL0 = AL0 + AO1
                            Else
                                AL1 = AL1 + AO1
                            End If
                        Next
                        A2(NUETA, LT) = (AL0 + AL1) * EQ5 * D1 / D2
                    Next
                Next

                AI0 = 0.0#
                AI1 = 0.0#

                For j = 1 To Nb_Figure_Exp
                    AO0 = XK(N, LR, j) * DELTA(j) * ALFA(N, j) / CRONHI(j)
                    AO1 = -XK(N, LR, j) * GAMAL(N)
                    If AO0 < 0.0# Then
                        AI1 += AO0
                    Else
                        AI0 += AO0
                    End If
                    If AO1 < 0.0# Then
                        AI1 += AO1
                    Else
                        AI0 += AO1
                    End If
                Next

                B2(NUETA) = (AI0 + AI1) * D1
            Next
        Next
        LR = NUETA
        Seuil_Det = 1.0E-40
        For i1 = 1 To LR
            For i2 = 1 To LR
                ' W only holds the magnitude for the 1e-40 test; the test itself matches SYSNOR's.
                W = Math.Abs(A2(i1, i2))
                If W < Seuil_Det Then A2(i1, i2) = 0.0#
            Next
        Next

        Call WMINV(A2, LR, determ, IT, IW, D_Work)
        Call PROMA2(A2, B2, LR)

        If Ecriture_Log >= 4 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("   From ""SYS_NOR_PVH"" routine  in normalization procedure, deter. = " & determ.ToString())
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("        calculated C(l,mu,0) coefficients")
            i1 = 1
            For L0 = L To Lmaxp Step 2
                i2 = L0 \ 2
                MU = ml(i2)
                j = i1 + MU - 1
                Coef_txt = ""
                For LR = i1 To j
                    Coef_txt &= B2(LR).ToString() & "  "
                Next
                IMP.WriteLine(" ")
                IMP.WriteLine("    C(" & L0.ToString() & ",mu,0) " & Coef_txt)
                i1 += MU
            Next
        End If

        For j = 1 To Nb_Figure_Exp
            AL0 = 0.0#
            AO0 = 0.0#
            AO1 = 0.0#
            icpt = 0
            For L0 = L To Lmaxp Step 2
                N = L0 \ 2
                D1 = 2.0# * L0 + 1.0#
                MU = ml(N)
                For LR = 1 To MU
                    icpt += 1
                    A0 = ALFA(N, j) * XK(N, LR, j) * B2(icpt) / D1
                    If A0 > 0.0# Then
                        AO0 += A0
                    Else
                        AO1 += A0
                    End If
                Next
            Next
            AL0 = EQ5 * (AO0 + AO1)
            Fdp_Exp_Norme(j) = TPI * (DELTA(j) + AL0) / CRONHI(j)
            If Ecriture_Log >= 1 Then
                If j = 1 Then IMP.WriteLine(" ")
                IMP.WriteLine("     ---> FOR (" & hkl_Exp(1, j).ToString() & " " & hkl_Exp(2, j).ToString() & " " & hkl_Exp(3, j).ToString() & ") Norm= " & Fdp_Exp_Norme(j).ToString())
            End If
        Next

    End Sub

    ''' <summary>
    ''' Scales one figure's measured rings by Fdp_Exp_Norme(JFP) and marks the unmeasured rings
    ''' below Num_Prem_Cour with -0.099. It then overwrites Fdp_Exp_Norme(JFP) with the integral of
    ''' the scaled figure and records its extrema in FDP_Exp_Max and FDP_Exp_Min.
    ''' </summary>
    Private Sub NORMFP_GR(ByRef JFP As Integer)

        Dim JCMIN, JCMAX, JC, Case1, NC, JMIN, JMAX As Integer
        Dim PMOINS, Som1, Som2, RPMOINS, FDPMIN, FDPMAX, FDPD, PPLUS As Double
        Dim FDP_Exp_GR_MAX, FDP_Exp_GR_MIN, PHIMAX, PHIMIN, CHIMAX, CHIMIN As Double
        Dim NORMA, FACTOR, NMIN1, NMIN2 As Integer
        JCMIN = Num_Prem_Cour(JFP)
        JCMAX = Nb_Couronne_Exp + IW_Cour
        NC = Nb_Case_Exp

        RPMOINS = Pas_Azimuth_rad
        ' NORMA is fixed at 1 here, so the integral block below always runs.
        NORMA = 1
        If JCMIN > 1 Then
            ' Here JC is the cell and Case1 the ring: the first index of Fdp_Exp_GR is the cell,
            ' as in the loops below.
            For Case1 = 1 To JCMIN - 1
                For JC = 1 To NC
                    Fdp_Exp_GR(JC, Case1, JFP) = -0.099
                Next
            Next
        End If

        For JC = JCMIN To JCMAX
            For Case1 = 1 To NC
                ' Scaling uses the factor held on entry, so it must come before the integral
                ' below, which replaces that factor.
                Fdp_Exp_GR(Case1, JC, JFP) = Fdp_Exp_Norme(JFP) * Fdp_Exp_GR(Case1, JC, JFP)
            Next
        Next

        If NORMA = 1 Then
            Fdp_Exp_Norme(JFP) = 0.0
            Som1 = 0.0
            Som2 = 0.0
            For JC = JCMIN To JCMAX
                FDPD = 0.0
                PMOINS = COSBFI(JC)
                PPLUS = COSBFI(JC + 1)
                For Case1 = 1 To NC
                    FDPD += Fdp_Exp_GR(Case1, JC, JFP)
                Next
                Som1 += FDPD * PMOINS
                Som2 -= FDPD * PPLUS
            Next
            ' The integral is Pas_Azimuth_rad times the sum over rings of the ring sum·(COSBFI(JC)
            ' − COSBFI(JC+1)), the same measure CALBEN uses.
            Fdp_Exp_Norme(JFP) = RPMOINS * (Som1 + Som2)
        End If
        '-- Recherche des valeur MAX et MIN sur une Figure de PFP
        JMIN = JCMIN
        JMAX = JCMIN
        NMIN1 = 1
        NMIN2 = 1
        ' The maximum starts at 0 and the minimum at 100. A figure with no positive value
        ' therefore reports a maximum of 0 at cell 1 of ring JCMIN, and one with all values above
        ' 100 reports a minimum of 100 there. Strict comparisons keep the first cell found on
        ' ties.
        FDP_Exp_GR_MAX = 0.0
        FDP_Exp_GR_MIN = 100.0
        For JC = JCMIN To JCMAX
            For Case1 = 1 To NC
                FDPD = Fdp_Exp_GR(Case1, JC, JFP)
                If FDPD > FDP_Exp_GR_MAX Then
                    FDP_Exp_GR_MAX = FDPD
                    NMIN1 = Case1
                    JMAX = JC
                End If
                If FDPD < FDP_Exp_GR_MIN Then
                    FDP_Exp_GR_MIN = FDPD
                    NMIN2 = Case1
                    JMIN = JC
                End If
            Next
        Next
        ' Positions are cell centres when IW_Case = 0. Cell 3 with 5-degree steps gives Phi = 10 +
        ' 2.5 = 12.5 degrees, and ring 4 with 2.5-degree steps gives Khi = 7.5 + 1.25 = 8.75
        ' degrees. IW_Case or IW_Cour = 1 drops the half step.
        PHIMAX = (NMIN1 - 1) * Pas_Azimuth_deg + (1 - IW_Case) * Pas_Azimuth_deg / 2.0#
        CHIMAX = (JMAX - 1) * Pas_Decli_deg + (1 - IW_Cour) * (Pas_Decli_deg) / 2.0#
        PHIMIN = (NMIN2 - 1) * Pas_Azimuth_deg + (1 - IW_Case) * Pas_Azimuth_deg / 2.0#
        CHIMIN = (JMIN - 1) * Pas_Decli_deg + (1 - IW_Cour) * Pas_Decli_deg / 2.0#

        FDP_Exp_Max(JFP) = FDP_Exp_GR_MAX
        FDP_Exp_Min(JFP) = FDP_Exp_GR_MIN

        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("          Normalised Pole Figure (" & hkl_Exp(1, JFP).ToString() & " " & hkl_Exp(2, JFP).ToString() & " " & hkl_Exp(3, JFP).ToString() & ")")
            IMP.WriteLine("")
            IMP.WriteLine("      * Maximal Value = " & FDP_Exp_GR_MAX.ToString("#.000") & " at Phi = " & PHIMAX.ToString() & " and Khi = " & CHIMAX.ToString())
            IMP.WriteLine("      * Minimal Value = " & FDP_Exp_GR_MIN.ToString("#.000") & " at Phi = " & PHIMIN.ToString() & " and Khi = " & CHIMIN.ToString())
            IMP.WriteLine("")
            If Ecriture_Log >= 2 Then
                ' The detailed listing prints only the first, last, minimum and maximum rings, 12
                ' cells per line, with the first line led by CFI(JC).
                For JC = JCMIN To JCMAX
                    If JC = JCMIN Or JC = JCMAX Or JC = JMIN Or JC = JMAX Then
                        For Case1 = 1 To NC Step 12
                            If Case1 = 1 Then
                                Dummy_txt = CFI(JC).ToString("#.00") & " * "
                            Else
                                Dummy_txt = "        * "
                            End If
                            For FACTOR = Case1 To Case1 + 11
                                If FACTOR > NC Then Exit For
                                Dummy_txt &= Fdp_Exp_GR(FACTOR, JC, JFP).ToString("#.0000") & "  "
                            Next
                            IMP.WriteLine(Dummy_txt)
                        Next
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces EQ by AQ·EQ over the leading NRANG rows and columns. CP holds the result until
    ''' every row is done, because each row reads the whole of EQ. CP is sized jdimix, so NRANG must
    ''' not exceed it.
    ''' </summary>
    Private Sub PROMA2(ByRef AQ As Double(,), ByRef EQ As Double(), ByRef NRANG As Integer)
        Dim CP(), AO0, AO1, AO As Double

        ReDim CP(jdimix)
        For i1 As Integer = 1 To NRANG
            CP(i1) = 0.0
            AO0 = 0.0
            AO1 = 0.0
            For i2 As Integer = 1 To NRANG
                AO = AQ(i1, i2) * EQ(i2)
                If AO >= 0.0# Then
                    AO0 += AO
                Else
                    AO1 += AO
                End If
            Next
            CP(i1) = AO0 + AO1
        Next

        For i1 As Integer = 1 To NRANG
            EQ(i1) = CP(i1)
        Next

    End Sub

    ''' <summary>
    ''' Projects one gridded figure onto harmonic coefficients F(l,n) for even l from 2 to Lmaxp and
    ''' n from 1 to l+1. Real parts go to RFLNHI and negated imaginary parts to XFLNHI, both scaled
    ''' by r2spi and weighted by FDP_Weigth(JFP). JPARE = 1 reads vfpp over the full grid from ring
    ''' 1; any other value reads Fdp_Exp_GR over the measured rings.
    ''' </summary>
    Private Sub NTOD2N_GR(ByRef JFP As Integer, ByRef JPARE As Integer)
        Dim JL, JLS2, JM, JN, JC, JCMAX, NC As Integer, JCMIN As Integer
        Dim NUETA As Integer
        Dim R2SP = r2spi

        If JPARE = 1 Then '-> V.H. pole figure
            JCMAX = Nb_Couronne + IW_Cour
            JCMIN = 1
            NC = Nb_Case
        Else
            JCMAX = Nb_Couronne_Exp + IW_Cour
            JCMIN = Num_Prem_Cour(JFP)
            NC = Nb_Case_Exp
        End If

        ' NUETA is a running index over all (l, n) pairs, so PPLNK rows follow l=2, n=1..3 as rows
        ' 1 to 3, then l=4, n=1..5 as rows 4 to 8, and so on.
        NUETA = 0
        Dim TREAL, TREAD, TREA, TREAN, TIMA, TIMD, TIM, TIMN, FDPM1, FDPM2, FDPM3, PPLNK_Bis As Double
        For JL = 2 To Lmaxp Step 2
            JLS2 = JL \ 2
            For JM = 1 To JL + 1
                NUETA += 1
                TREAL = 0.0#
                TIMA = 0.0#
                For JC = JCMIN To JCMAX
                    PPLNK_Bis = PPLNK(NUETA, JC)
                    TREA = 0.0#
                    TREAN = 0.0#
                    TIM = 0.0#
                    TIMN = 0.0#
                    ' Cell sums use PCOS and PSIN indexed by cell and n, and each ring's total is
                    ' then weighted by that ring's PPLNK value.
                    For JN = 1 To NC
                        FDPM1 = PCOS(JN, JM)
                        FDPM2 = PSIN(JN, JM)
                        If JPARE = 1 Then '-> V.H. pole figure
                            FDPM3 = FDP_Weigth(JFP) * vfpp(JN, JC, JFP) '-> V.H. pole figure
                        Else
                            FDPM3 = FDP_Weigth(JFP) * Fdp_Exp_GR(JN, JC, JFP)
                        End If
                        TREAD = FDPM3 * FDPM1
                        TIMD = FDPM3 * FDPM2
                        If TREAD >= 0.0# Then
                            TREA += TREAD
                        Else
                            TREAN += TREAD
                        End If
                        If TIMD >= 0.0# Then
                            TIM += TIMD
                        Else
                            TIMN += TIMD
                        End If
                    Next
                    TREAL += (TREA + TREAN) * PPLNK_Bis
                    TIMA += (TIM + TIMN) * PPLNK_Bis
                Next
                RFLNHI(JLS2, JM, JFP) = R2SP * TREAL
                XFLNHI(JLS2, JM, JFP) = -R2SP * TIMA
            Next
        Next

        '-- Ecriture eventuelle des coefficients pour comparer avec FORTRAN
        If Ecriture_Log >= 2 Then
            ' The listing appears only for JPARE = 0, and only for l = 2 and for l at least Lmaxp.
            If JPARE = 0 Then
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")
                IMP.WriteLine("          F(l,n) Coefficients for Pole Figure (" & hkl_Exp(1, JFP).ToString() & " " & hkl_Exp(2, JFP).ToString() & " " & hkl_Exp(3, JFP).ToString() & ")")
                IMP.WriteLine(" ")
                For JL = 2 To Lmaxp Step 2
                    JLS2 = JL \ 2
                    If JL < 4 Or JL >= Lmaxp Then
                        JM = JL + 1
                        IMP.WriteLine(" ")

                        Dummy_txt = "       N:  "
                        For JN = 0 To JL
                            Dummy_txt &= JN.ToString() & "          "
                        Next
                        IMP.WriteLine(Dummy_txt)
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")

                        Dummy_txt = "  L=" & JL.ToString("#0") & "  R.: "
                        For JN = 0 To JM
                            Dummy_txt &= RFLNHI(JLS2, JN, JFP).ToString("#.00000") & "   "
                        Next
                        IMP.WriteLine(Dummy_txt)

                        Dummy_txt = "       I.: "
                        For JN = 0 To JM
                            Dummy_txt &= XFLNHI(JLS2, JN, JFP).ToString("#.00000") & "   "
                        Next
                        IMP.WriteLine(Dummy_txt)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Performs the same projection as NTOD2N_GR, but over the irregular points of one experimental
    ''' figure. CALCSP_Xray(jfp) runs first, then each of the Nb_data_Exp(jfp) points adds
    ''' Fdp_Exp·PCOS or PSIN·PPLNK_irreg directly, without separate positive and negative sums.
    ''' </summary>
    Private Sub NTOD2N(ByRef jfp As Integer)

        Dim JL, JLS2, JM, JN, JC, NCOMPLET As Integer
        Dim TREAL, TREAD, TREA, TIMA, TIMD, TIM, FDPM1, FDPM2, FDPM3, R2SP, PPLNK_Bis As Double

        R2SP = r2spi

        Call CALCSP_Xray(jfp)

        For JL = 2 To Lmaxp Step 2
            JLS2 = JL \ 2
            For JM = 1 To JL + 1
                TREAL = 0.0#
                TIMA = 0.0#
                ' Here PCOS and PSIN are indexed by data point rather than grid cell, and
                ' PPLNK_irreg by (l/2, n, point).
                For JC = 1 To Nb_data_Exp(jfp)

                    PPLNK_Bis = PPLNK_irreg(JLS2, JM, JC)

                    FDPM1 = PCOS(JC, JM)
                    FDPM2 = PSIN(JC, JM)
                    FDPM3 = FDP_Weigth(jfp) * Fdp_Exp(JC, jfp)
                    TREAL += FDPM3 * FDPM1 * PPLNK_Bis
                    TIMA += FDPM3 * FDPM2 * PPLNK_Bis

                Next
                RFLNHI(JLS2, JM, jfp) = R2SP * TREAL
                XFLNHI(JLS2, JM, jfp) = -R2SP * TIMA
            Next
        Next

        '-- Ecriture eventuelle des coefficients pour comparer avec FORTRAN
        NCOMPLET = 0
        If Ecriture_Log >= 2 Then
            If NCOMPLET = 0 Then
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")


                IMP.WriteLine("          F(l,n) CoefficientsS for Non Regular Pole Figure (" & hkl_Exp(1, jfp).ToString() & " " & hkl_Exp(2, jfp).ToString() & " " & hkl_Exp(3, jfp).ToString() & ")")
                IMP.WriteLine(" ")
                For JL = 2 To Lmaxp Step 2
                    JLS2 = JL \ 2
                    If JL < 4 Or JL >= Lmaxp Then
                        JM = JL + 1
                        IMP.WriteLine(" ")

                        Dummy_txt = "      N:  "
                        For JN = 0 To JL
                            Dummy_txt &= JN.ToString() & " "
                        Next
                        IMP.WriteLine(Dummy_txt)
                        IMP.WriteLine(" ")
                        IMP.WriteLine(" ")

                        Dummy_txt = "  L=" & JL.ToString("#0") & "  R.:"
                        For JN = 0 To JM
                            Dummy_txt &= RFLNHI(JLS2, JN, jfp).ToString("#0000.00000") & " "
                        Next
                        IMP.WriteLine(Dummy_txt)

                        Dummy_txt = "          "
                        For JN = 0 To JM
                            Dummy_txt &= XFLNHI(JLS2, JN, jfp).ToString("#0000.00000") & " "
                        Next
                        IMP.WriteLine(Dummy_txt)
                    End If
                Next

            End If
        End If

    End Sub

End Class

' Runs the pole-figure analysis of X-ray data. Analyse_From_Xray picks an analysis routine from
' the phase's symmetry code and Grille_Standard, then runs the matching synthesis step. Each
' analysis routine follows the same order. It builds tables at the augmented order Lmaxp_Sup and
' loads measured, then supplementary, hkl into IHKL. It normalizes the measured figures and gets
' starting coefficients at Lmaxp_Ini. It then repeats figure recalculation and coefficient updates
' until the summed negativity is small enough, stops improving by 1%, or the pass limit is
' reached. The routines share state through class fields (Lmaxp, vfpp, xneghi, Somme_Val_Negative,
' grid settings), so the points where Lmaxp switches between Lmaxp_Ini and Lmaxp_Sup must stay
' where they are.
Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' Chooses the analysis and synthesis routines from la_Phase.SYM and Grille_Standard, always
    ''' for phase 1. Symm_Cristal, csa and bsa are set only inside branches. The D6, C6 and D3 codes
    ''' leave Symm_Cristal and bsa untouched, so those keep whatever the class already holds.
    ''' </summary>
    Private Sub Analyse_From_Xray()

        i_phase = 1

        Select Case la_Phase.SYM
            Case "O"
                Symm_Cristal = "CUBI"
                ' Grille_Standard 1 uses the GR normalization and routine, 0 the GPR routine, and
                ' -1 the irregular-grid routine. Any other value runs no analysis here, yet
                ' Synthese_from_Xray_Cubique below still runs.
                Select Case Grille_Standard
                    Case 1

                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Cubique_GR()
                    Case 0

                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Cubique_GPR()
                    Case -1

                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Cubique()
                End Select

                ' Runs for every cubic case, after the analysis branch if one was taken.
                Call Synthese_from_Xray_Cubique()

            ' The T and C3 codes only show a message: no analysis or synthesis runs and no
            ' symmetry field changes.
            Case "T"
                MsgBox("This crystal symmetry ""T"" is not yet implemented in TORVATRO pole figure calculation.")

            Case "D6"    ' hexagonal_D6h
                ' c/a ratio for the hexagonal and trigonal codes. For example, latt_a 2.95 and
                ' latt_c 4.68 give csa of about 1.586. bsa is not set on these branches.
                csa = la_Phase.latt_c / la_Phase.latt_a

                Select Case Grille_Standard
                    Case 1
                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Basse_Sym_GR()
                    ' For low symmetry, every Grille_Standard value other than 1, including 0 and
                    ' -1, goes to the non-GR routine.
                    Case Else
                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Basse_Sym()
                End Select

                Call Synthese_from_Xray_Basse_Sym()


            Case "C6"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Select Case Grille_Standard
                    Case 1
                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Basse_Sym_GR()
                    Case Else
                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Basse_Sym()
                End Select

                Call Synthese_from_Xray_Basse_Sym()


            Case "D3"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Select Case Grille_Standard
                    Case 1
                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Basse_Sym_GR()
                    Case Else
                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Basse_Sym()
                End Select

                Call Synthese_from_Xray_Basse_Sym()


            Case "C3"
                MsgBox("This crystal symmetry ""C3"" is not yet implemented in TORVATRO pole figure calculation.")


            ' Tetragonal, orthorhombic and monoclinic codes set both ratios. For example, a 5.0
            ' and b 6.0 give bsa 1.2.
            Case "D4"     ' Tetra
                Symm_Cristal = "QUAD"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                Select Case Grille_Standard
                    Case 1
                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Basse_Sym_GR()
                    Case Else
                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Basse_Sym()
                End Select

                Call Synthese_from_Xray_Basse_Sym()

            Case "C4"
                Symm_Cristal = "QUAD"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                Select Case Grille_Standard
                    Case 1
                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Basse_Sym_GR()
                    Case Else
                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Basse_Sym()
                End Select

                Call Synthese_from_Xray_Basse_Sym()

            Case "D2"      ' ortho
                Symm_Cristal = "ORTH"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                Select Case Grille_Standard
                    Case 1
                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Basse_Sym_GR()
                    Case Else
                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Basse_Sym()
                End Select


                Call Synthese_from_Xray_Basse_Sym()

            Case "C2"      ' mono
                Symm_Cristal = "MONO"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                Select Case Grille_Standard
                    Case 1
                        Call Pseudo_norme_GR()
                        Call Analyse_from_Xray_Basse_Sym_GR()
                    Case Else
                        Call Pseudo_norme()
                        Call Analyse_from_Xray_Basse_Sym()
                End Select


                Call Synthese_from_Xray_Basse_Sym()


            ' An unrecognized code is reported with the received symbol appended, and nothing else
            ' runs.
            Case Else
                MsgBox(" *** pole figure calculation : the symmetry has not been recognized :" + la_Phase.SYM)

        End Select


    End Sub


    ''' <summary>
    ''' Cubic analysis on the standard grid. It builds its tables at Lmaxp_Sup and gets starting
    ''' coefficients from the normalized measured figures at Lmaxp_Ini. It then alternates figure
    ''' recalculation with coefficient updates, tracking the summed negativity per pass in
    ''' Somme_Val_Negative.
    ''' </summary>
    Private Sub Analyse_from_Xray_Cubique_GR()
        Const PCEXS = -0.01
        Dim i, j, i1, i2, iwn, i4, i5, iexs, is2, is3, is4, is5, is7 As Integer
        Dim xneg, xneg1, pas10 As Double

        ' Passes run from 1 to Nb_Iter_Max - 1, so Nb_Iter_Max 10 allows at most 9 passes, and
        ' Somme_Val_Negative must hold that many entries.
        Dim Nb_Iters_Max_Local As Integer = Nb_Iter_Max - 1

        Lmaxp = Lmaxp_Ini
        ' For example, Nb_Couronne_Exp 15 with IW_Cour 2 gives 18.
        Num_Prem_Cour_Non_Mes = Nb_Couronne_Exp + IW_Cour + 1
        NbFigure = Nb_Figure_Exp + Nb_Figure_Sup
        If Ecriture_Log >= 1 Then

            IMP.WriteLine("")
            IMP.WriteLine("From ""Analyse_from_Xray_Cubique"" routine :")
            IMP.WriteLine("    - Lmax initial guess : " & Lmaxp_Ini.ToString)
            IMP.WriteLine("    - Lmax augmented     : " & Lmaxp_Sup.ToString)
            IMP.WriteLine("    - Experimental PFs   : " & Nb_Figure_Exp.ToString)
            IMP.WriteLine("    - Supplementary PFs  : " & Nb_Figure_Sup.ToString)
        End If
        Call CAPITE_FDP()

        Call MdeL_Cub(MdL)

        ' Lmaxp is raised to Lmaxp_Sup before Calcul_Qlmn and CSYMP so these tables reach the
        ' higher order used in later passes. It is lowered again before CIPPLN.
        Lmaxp = Lmaxp_Sup
        Call Calcul_Qlmn()

        Call CSYMP(Lmaxp)

        ' Measured indices fill IHKL columns 1..Nb_Figure_Exp and supplementary ones follow. With
        ' 3 measured and 2 supplementary figures, columns 4 and 5 take hkl_Sup columns 1 and 2.
        ' Later loops rely on this order when they test i2 <= Nb_Figure_Exp.
        For i2 = 1 To Nb_Figure_Exp
            IHKL(1, i2) = hkl_Exp(1, i2)
            IHKL(2, i2) = hkl_Exp(2, i2)
            IHKL(3, i2) = hkl_Exp(3, i2)
        Next i2

        For i2 = Nb_Figure_Exp + 1 To Nb_Figure_Exp + Nb_Figure_Sup
            IHKL(1, i2) = hkl_Sup(1, i2 - Nb_Figure_Exp)
            IHKL(2, i2) = hkl_Sup(2, i2 - Nb_Figure_Exp)
            IHKL(3, i2) = hkl_Sup(3, i2 - Nb_Figure_Exp)
        Next i2


        ' Canghi_Laue, CKLMHi and CALCSP_XRAY_GR run after IHKL is filled and while Lmaxp is still
        ' Lmaxp_Sup.
        Call Canghi_Laue()


        Call CKLMHi()


        Call CALCSP_XRAY_GR()


        ' The starting solution uses the initial order. CALBEN and SYSNOR_CUB run on the measured
        ' figures, then NORMFP_GR and NTOD2N_GR run with iwn 0, and only then does COEFIC_CUB
        ' compute the first coefficients.
        Lmaxp = Lmaxp_Ini
        Call CIPPLN

        For i2 = 1 To Nb_Figure_Exp
            Call CALBEN(i2)
        Next i2

        Call SYSNOR_CUB()

        ' Only measured figures are normalized here; supplementary figures first enter in the
        ' positivity loop.
        iwn = 0

        For i2 = 1 To Nb_Figure_Exp
            Call NORMFP_GR(i2)
            Call NTOD2N_GR(i2, iwn)
        Next i2
        Call COEFIC_CUB()
        ' iwn 1 is passed to every call inside the loop and is set back to 0 for the final
        ' recomputation.
        iwn = 1
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("  --> positivity (1st stage) activated")
            IMP.WriteLine("")
        End If
        ' xneg is the allowed total, i1 times -0.01, so 5 figures give -0.05. xneg1 carries the
        ' previous pass's total and starts at PCEXS.
        xneg1 = PCEXS
        i1 = Nb_Figure_Exp + Nb_Figure_Sup
        xneg = i1 * xneg1
        i2 = Lmaxp_Ini
        i5 = Lmaxp_Sup
        iexs = 0
        ' iexs is 1 only when the order is augmented, and it is cleared from the second pass on.
        ' As a result, only the first pass can feed every supplementary figure into NTOD2N_GR.
        If Lmaxp_Sup > Lmaxp_Ini Then iexs = 1
        For is2 = 1 To Nb_Iters_Max_Local
            Somme_Val_Negative(is2) = 0
            If is2 > 1 Then
                iexs = 0
            End If
            ' vfpp is zeroed over all three dimensions at the start of each pass so nothing from
            ' the previous pass is carried over.
            For is3 = 0 To UBound(vfpp, 1)
                For is4 = 0 To UBound(vfpp, 2)
                    For is5 = 0 To UBound(vfpp, 3)
                        vfpp(is3, is4, is5) = 0.0
                    Next
                Next
            Next
            ' On the first pass each figure is recalculated at Lmaxp_Ini, and Lmaxp is reset to
            ' Lmaxp_Sup right after; later passes use Lmaxp_Sup throughout. The xneghi value left
            ' by the recalculation is added to this pass's total.
            For i2 = 1 To i1
                Lmaxp = Lmaxp_Sup
                If is2 = 1 Then Lmaxp = Lmaxp_Ini
                Call CALFPW_XRAY_CUB_GR(i2, iwn)
                Somme_Val_Negative(is2) = Somme_Val_Negative(is2) + xneghi(i2)
                If is2 = 1 Then Lmaxp = Lmaxp_Sup
                ' Measured figures always go through NTOD2N_GR. A supplementary figure goes
                ' through only on the augmented first pass or when its xneghi is at or below
                ' -0.01.
                If i2 <= Nb_Figure_Exp Or iexs <> 0 Or xneghi(i2) <= PCEXS Then
                    Call NTOD2N_GR(i2, iwn)
                End If

            Next i2
            If Ecriture_Log >= 1 Then
                IMP.WriteLine("")
                IMP.WriteLine("")
                IMP.WriteLine("  ---> After iteration " & is2.ToString & " :  Xneg=" & Somme_Val_Negative(is2).ToString("#.000000"))

                For i2 = 1 To i1
                    IMP.WriteLine("         * (" & IHKL(1, i2).ToString & " " & IHKL(2, i2).ToString & " " & IHKL(3, i2).ToString & ") Neg.= " & xneghi(i2).ToString("#.000000"))

                Next i2
            End If

            ' CLMUNC_CUB runs before the stop test, so coefficients are updated even on the pass
            ' that ends the loop.
            Call CLMUNC_CUB()
            ' The loop stops when the total rises above xneg, for example -0.03 against -0.05.
            ' After the first pass it also stops when the total fails to rise by 1% of the
            ' previous one. With xneg1 -0.20, pas10 is -0.002: a total of -0.199 gives -0.001 >=
            ' -0.002 and stops, while -0.15 gives -0.05 and continues.
            If Somme_Val_Negative(is2) <= xneg Then
                If is2 = 1 Then
                Else
                    If (xneg1 - Somme_Val_Negative(is2)) >= pas10 Then
                        Exit For
                    End If
                End If
            Else

                Exit For

            End If


            ' pas10 is first assigned here, so the relative test above is only reached from the
            ' second pass.
            xneg1 = Somme_Val_Negative(is2)
            pas10 = 0.01 * xneg1


        Next
        iwn = 0
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("  ---> End of iterations")
        End If
        ' After Exit For, is2 keeps the stopping pass. If the loop runs out, it is
        ' Nb_Iters_Max_Local + 1, for example 10 when Nb_Iter_Max is 10. If Nb_Iter_Max is below 2
        ' the loop never runs and is2 is 1.
        Nb_Iterations = is2

        ' Only these three spellings select NECRICO; any other casing, such as "oRTH", takes
        ' NECRICT_CUB.
        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then

            Call NECRICO(iwn)

        Else

            Call NECRICT_CUB(iwn)
        End If
        ' With iwn back at 0, every figure, measured and supplementary, is recalculated from the
        ' final coefficients.
        For i2 = 1 To i1

            Call CALFPW_XRAY_CUB_GR(i2, iwn)

        Next i2

        If Ecriture_Log >= 1 Then
            ' This routine logs TIndex only when it is above 0.001.
            If TIndex > 0.001 Then
                IMP.WriteLine("")
                IMP.WriteLine("    Texture Index=" & TIndex.ToString)
                IMP.WriteLine("")
            End If

        End If


        ' COERFP covers measured figures only, while ECRITURE writes all i1 figures.
        For i2 = 1 To Nb_Figure_Exp
            Call COERFP(i2)
        Next i2


        For i2 = 1 To i1
            Call ECRITURE(i2)



        Next i2


    End Sub

    ''' <summary>
    ''' Same sequence as Analyse_from_Xray_Cubique_GR, reached when Grille_Standard is 0 after
    ''' Pseudo_norme. The Arret_Anticipe flag limits the end-of-iterations message to runs that used
    ''' up every pass, and the Texture Index is always logged.
    ''' </summary>
    Private Sub Analyse_from_Xray_Cubique_GPR()

        Const PCEXS = -0.01
        Dim i, ik, j, i1, i2, i5, iwn As Integer
        Dim is1, is2, is3, is4, is5, age1, is6, is7 As Integer
        Dim Nb_Iters_Max_Local, Iexs As Integer
        Dim A, Pas125, xneg, xneg1, pas10 As Double
        Dim Arret_Anticipe As Boolean = False


        Nb_Iters_Max_Local = Nb_Iter_Max - 1

        Lmaxp = Lmaxp_Ini
        Num_Prem_Cour_Non_Mes = Nb_Couronne_Exp + IW_Cour + 1
        NbFigure = Nb_Figure_Exp + Nb_Figure_Sup
        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine(" From ""Analyse_from_Xray_Cubique"" routine :")
            IMP.WriteLine("     Lmax initial guess : " & Lmaxp_Ini.ToString)
            IMP.WriteLine("     Lmax augmented     : " & Lmaxp_Sup.ToString)
            IMP.WriteLine("     Experimental PFs   : " & Nb_Figure_Exp.ToString)
            IMP.WriteLine("     Supplementary PFs  : " & Nb_Figure_Sup.ToString)

        End If
        Call CAPITE_FDP()

        Call MdeL_Cub(MdL)

        Lmaxp = Lmaxp_Sup
        Call Calcul_Qlmn()

        Call CSYMP(Lmaxp)

        For i2 = 1 To Nb_Figure_Exp


            IHKL(1, i2) = hkl_Exp(1, i2)
            IHKL(2, i2) = hkl_Exp(2, i2)
            IHKL(3, i2) = hkl_Exp(3, i2)
        Next i2

        For i2 = Nb_Figure_Exp + 1 To Nb_Figure_Exp + Nb_Figure_Sup
            IHKL(1, i2) = hkl_Sup(1, i2 - Nb_Figure_Exp)
            IHKL(2, i2) = hkl_Sup(2, i2 - Nb_Figure_Exp)
            IHKL(3, i2) = hkl_Sup(3, i2 - Nb_Figure_Exp)
        Next i2

        Call Canghi_Laue()

        Call CKLMHi()


        Call CALCSP_XRAY_GR()


        Lmaxp = Lmaxp_Ini
        Call CIPPLN

        For i2 = 1 To Nb_Figure_Exp
            Call CALBEN(i2)
        Next i2
        Call SYSNOR_CUB()

        iwn = 0

        For i2 = 1 To Nb_Figure_Exp


            Call NORMFP_GR(i2)
            Call NTOD2N_GR(i2, iwn)

        Next i2

        Call COEFIC_CUB()

        iwn = 1

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("  --> positivity (1st stage) activated")
            IMP.WriteLine(" ")
        End If
        xneg1 = PCEXS
        i1 = Nb_Figure_Exp + Nb_Figure_Sup
        xneg = i1 * xneg1
        i2 = Lmaxp_Ini
        i5 = Lmaxp_Sup
        ' Iexs and iexs are the same variable, because Visual Basic identifiers ignore case.
        If Lmaxp_Sup > Lmaxp_Ini Then
            Iexs = 1
        Else
            iexs = 0
        End If

        For is2 = 1 To Nb_Iters_Max_Local
            Somme_Val_Negative(is2) = 0
            If is2 > 1 Then

                Iexs = 0
            End If

            For is3 = 0 To UBound(vfpp, 1)
                For is4 = 0 To UBound(vfpp, 2)
                    For is5 = 0 To UBound(vfpp, 3)
                        vfpp(is3, is4, is5) = 0.0

                    Next
                Next

            Next
            For i2 = 1 To i1
                Lmaxp = Lmaxp_Sup
                If is2 = 1 Then Lmaxp = Lmaxp_Ini
                Call CALFPW_XRAY_CUB_GR(i2, iwn)


                Somme_Val_Negative(is2) = Somme_Val_Negative(is2) + xneghi(i2)

                If is2 = 1 Then Lmaxp = Lmaxp_Sup
                If i2 <= Nb_Figure_Exp Or iexs <> 0 Or xneghi(i2) <= PCEXS Then
                    Call NTOD2N_GR(i2, iwn)
                End If


            Next i2
            If Ecriture_Log >= 1 Then
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")
                IMP.WriteLine("  ---> After Iteration : " & is2.ToString & ":  Xneg= " & Somme_Val_Negative(is2).ToString)

                For i2 = 1 To i1
                    IMP.WriteLine("        * (" & IHKL(1, i2).ToString & " " & IHKL(2, i2).ToString & " " & IHKL(3, i2).ToString & ") Neg.= " & xneghi(i2).ToString)


                Next i2
            End If
            Call CLMUNC_CUB()
            ' The stopping rule is written as one chain: a total above xneg stops, the first pass
            ' always continues, and later passes stop unless the total rises by at least 1% of the
            ' previous one.
            If Somme_Val_Negative(is2) > xneg Then
                Arret_Anticipe = True
                Exit For
            ElseIf is2 = 1 Then
            ElseIf (xneg1 - Somme_Val_Negative(is2)) >= pas10 Then
                Arret_Anticipe = True
                Exit For
            End If

            xneg1 = Somme_Val_Negative(is2)
            pas10 = 0.01 * xneg1

        Next
        If Not Arret_Anticipe Then
            If Ecriture_Log >= 1 Then
                IMP.WriteLine("*** End of Iterations ***")
            End If
        End If

        iwn = 0
        Nb_Iterations = is2

        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
            Call NECRICO(iwn)
        Else
            Call NECRICT_CUB(iwn)
        End If

        For i2 = 1 To i1

            ' Final recalculation of every figure with iwn 0, as in the GR routine.
            Call CALFPW_XRAY_CUB_GR(i2, iwn)
        Next i2

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" Texture Index = " & TIndex.ToString)
        End If

        For i2 = 1 To Nb_Figure_Exp
            Call COERFP(i2)
        Next i2

        For i2 = 1 To i1
            Call ECRITURE(i2)

        Next i2


    End Sub

    ''' <summary>
    ''' Cubic analysis for figures on irregular grids. It first loops a pseudo-normalization of the
    ''' measured figures on their own grids. It then switches the shared grid fields to a fixed 36
    ''' by 72 layout and runs the same positivity passes as the GR routine. It ends with
    ''' irregular-grid output for the measured figures.
    ''' </summary>
    Private Sub Analyse_from_Xray_Cubique()

        Const PCEXS = -0.01
        ' Cap on the normalization passes below.
        Const Nb_iteration_Norme = 10
        Dim i, ik, j, i1, i2, i5, iis1, iwn As Integer
        Dim is1, is2, is3, is4, is5, age1, is6, is7 As Integer
        Dim ipp As Integer
        Dim Nb_Iters_Max_Local, Nb_Iteration_norme_Local, Iexs As Integer
        Dim A, Pas125 As Double
        Dim xneg, xneg1, pas10, seuil_norme, seuil_norme_2 As Double
        Dim Arret_Anticipe As Boolean = False

        Nb_Iters_Max_Local = Nb_Iter_Max - 1
        Nb_Iteration_norme_Local = Nb_iteration_Norme

        Lmaxp = Lmaxp_Ini
        Num_Prem_Cour_Non_Mes = Nb_Couronne_Exp + IW_Cour + 1
        NbFigure = Nb_Figure_Exp + Nb_Figure_Sup
        If Ecriture_Log >= 1 Then

            IMP.WriteLine(" ")
            IMP.WriteLine(" From ""Analyse_from_Xray_Cubique"" routine :")
            IMP.WriteLine("     Lmax initial guess : " & Lmaxp_Ini.ToString)
            IMP.WriteLine("     Lmax augmented     : " & Lmaxp_Sup.ToString)
            IMP.WriteLine("     Experimental PFs   : " & Nb_Figure_Exp.ToString)
            IMP.WriteLine("     Supplementary PFs  : " & Nb_Figure_Sup.ToString)
        End If
        Call CAPITE_FDP()


        Call MdeL_Cub(MdL)

        Lmaxp = Lmaxp_Sup
        Call Calcul_Qlmn()

        Call CSYMP(Lmaxp)

        For i2 = 1 To Nb_Figure_Exp


            IHKL(1, i2) = hkl_Exp(1, i2)
            IHKL(2, i2) = hkl_Exp(2, i2)
            IHKL(3, i2) = hkl_Exp(3, i2)
        Next i2

        For i2 = Nb_Figure_Exp + 1 To Nb_Figure_Exp + Nb_Figure_Sup
            IHKL(1, i2) = hkl_Sup(1, i2 - Nb_Figure_Exp)
            IHKL(2, i2) = hkl_Sup(2, i2 - Nb_Figure_Exp)
            IHKL(3, i2) = hkl_Sup(3, i2 - Nb_Figure_Exp)
        Next i2

        Call Canghi_Laue()

        Call CKLMHi()

        Lmaxp = Lmaxp_Ini

        ' CIPPLN_irreg is called once per measured figure at Lmaxp_Ini, where the regular routines
        ' call CIPPLN once in total.
        For i2 = 1 To Nb_Figure_Exp
            Call CIPPLN_irreg(i2)
        Next i2

        seuil_norme = 0.001

        ' Each normalization pass rebuilds coefficients from the normalized measured figures,
        ' recalculates those figures, and reruns Pseudo_norme_complete. Passes repeat until the
        ' mean change drops below seuil_norme or 10 passes are done.
        For iis1 = 1 To Nb_iteration_norme_Local

            ' From the second pass, X_Norme_complete takes the values X_Norme had before this
            ' pass's Pseudo_norme_complete, so the comparison below measures one pass's change.
            ' The first pass compares against whatever X_Norme_complete already holds.
            If iis1 > 1 Then
                For i2 = 1 To Nb_Figure_Exp
                    X_Norme_complete(i2) = X_Norme(i2)
                Next i2
            End If
            iwn = 0
            For i2 = 1 To Nb_Figure_Exp


                Call NTOD2N(i2)

            Next i2

            ' re-calcul des coefficient de l'ODF à partir des figures de poles normés ou pséudo_normes
            Call COEFIC_CUB_Norme_qui_marche_presque()
            For i2 = 1 To Nb_Figure_Exp
                Call CALFPW_XRAY_CUB(i2, iwn)
            Next i2

            For i2 = 1 To Nb_Figure_Exp
            Next i2

            ' ********* psedo normdes figure de pole complètes

            Call Pseudo_norme_complete()

            seuil_norme_2 = 0
            For i2 = 1 To Nb_Figure_Exp
                seuil_norme_2 = seuil_norme_2 + Math.Abs(X_Norme(i2) - X_Norme_complete(i2))
            Next i2

            ' Mean absolute change over the measured figures. For example, changes of 0.0005,
            ' 0.001 and 0.0015 average 0.001, which is not below 0.001, so another pass runs.
            seuil_norme_2 = seuil_norme_2 / Nb_Figure_Exp

            If seuil_norme_2 < seuil_norme Then
                Exit For
            End If
        Next iis1

        iwn = 1   'le signal est complet

        ' These assignments overwrite the measured-grid settings with a regular layout. 36
        ' declination steps of 2.5 degrees span 90 degrees, and 72 azimuth steps of 5 degrees span
        ' 360 degrees. The first declination is half a step (1.25 degrees), and Num_Prem_Cour is 1
        ' for all i1 figures.
        Nb_Couronne = 36
        Nb_Case = 72
        Pas_Decli_deg = 2.5
        Pas_Azimuth_deg = 5
        Pas_Decli_rad = Pas_Decli_deg * rad
        Pas_Azimuth_rad = Pas_Azimuth_deg * rad
        IW_Case = 0
        IW_Cour = 0
        Decli_ini = Pas_Decli_rad / 2
        Azimuth_ini = 0.0

        i1 = Nb_Figure_Exp + Nb_Figure_Sup

        For i2 = 1 To i1
            Num_Prem_Cour(i2) = 1
        Next i2


        If Ecriture_Log >= 1 Then

            IMP.WriteLine(" ")
            IMP.WriteLine("  --> positivity (1st stage) activated")
            IMP.WriteLine(" ")
        End If
        xneg1 = PCEXS
        xneg = i1 * xneg1
        i2 = Lmaxp_Ini
        i5 = Lmaxp_Sup

        If Lmaxp_Sup > Lmaxp_Ini Then
            Iexs = 1
        Else
            Iexs = 0
        End If
        ' CALCSP_XRAY_GR runs only after the grid switch, so it works on the new layout, with
        ' Lmaxp still at Lmaxp_Ini.
        Call CALCSP_XRAY_GR()

        For is2 = 1 To Nb_Iters_Max_Local
            ' Progress for this stage fills 0 to 50 of 100. For example, with 9 passes, pass 3
            ' reports Int(16.67) = 16.
            Call active_PGB(Int(50 * is2 / Nb_Iters_Max_Local), 100, I_Step_G, N_Step_G)
            Somme_Val_Negative(is2) = 0
            If is2 > 1 Then
                Iexs = 0
            End If
            For is3 = 0 To UBound(vfpp, 1)
                For is4 = 0 To UBound(vfpp, 2)
                    For is5 = 0 To UBound(vfpp, 3)
                        vfpp(is3, is4, is5) = 0.0
                    Next
                Next
            Next

            For i2 = 1 To i1
                Lmaxp = Lmaxp_Sup
                If is2 = 1 Then Lmaxp = Lmaxp_Ini
                Call CALFPW_XRAY_CUB_GR(i2, iwn)
                Somme_Val_Negative(is2) = Somme_Val_Negative(is2) + xneghi(i2)
                If is2 = 1 Then Lmaxp = Lmaxp_Sup
                If i2 <= Nb_Figure_Exp Or Iexs <> 0 Or xneghi(i2) <= PCEXS Then

                    Call NTOD2N_GR(i2, iwn)

                End If

            Next i2

            If Ecriture_Log >= 1 Then
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")
                IMP.WriteLine(" ")
                IMP.WriteLine("  ---> After Iteration : " & is2.ToString & ":  Xneg= " & Somme_Val_Negative(is2).ToString)

                For i2 = 1 To i1
                    IMP.WriteLine("        * (" & IHKL(1, i2).ToString & " " & IHKL(2, i2).ToString & " " & IHKL(3, i2).ToString & ") Neg.= " & xneghi(i2).ToString)


                Next i2
            End If
            Call CLMUNC_CUB()

            ' Same stopping rule and pas10 handling as the GPR routine.
            If Somme_Val_Negative(is2) > xneg Then
                Arret_Anticipe = True
                Exit For
            ElseIf is2 = 1 Then
            ElseIf (xneg1 - Somme_Val_Negative(is2)) >= pas10 Then
                Arret_Anticipe = True
                Exit For
            End If

            xneg1 = Somme_Val_Negative(is2)
            pas10 = 0.01 * xneg1


        Next is2
        If Not Arret_Anticipe Then
            If Ecriture_Log >= 1 Then
                IMP.WriteLine(" *** End of Iterations ***")
            End If
        End If
        iwn = 0
        Nb_Iterations = is2

        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
            Call NECRICO(iwn)
        Else
            Call NECRICT_CUB(iwn)
        End If

        For i2 = 1 To i1

            Call CALFPW_XRAY_CUB_GR(i2, iwn)
        Next i2

        If Ecriture_Log >= 1 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("    Texture Index = " & TIndex.ToString)
        End If

        ' Each measured figure is recalculated with CALFPW_XRAY_CUB, the routine used in the
        ' normalization loop, right before COERFP_irreg handles it. Supplementary figures are not
        ' recalculated this way.
        iwn = 0
        For i2 = 1 To Nb_Figure_Exp
            Call CALFPW_XRAY_CUB(i2, iwn)
            Call COERFP_irreg(i2)
        Next i2

        For i2 = 1 To i1
            Call ECRITURE(i2)
        Next i2

    End Sub

    ''' <summary>
    ''' Low-symmetry counterpart of the cubic GR routine. CMDEL, CKLMHiH_NR, SYSNOR, COEFIC,
    ''' CALFPW_XRAY_GR and CLMUNC take the place of the cubic calls, and CSYMP is not called. The
    ''' IHKL ordering, the Lmaxp switching and the stopping rule stay the same.
    ''' </summary>
    Private Sub Analyse_from_Xray_Basse_Sym_GR()
        Const PCEXS = -0.01
        Dim i, j, i1, i2, iwn, i4, i5, iexs, ipp, Nb_Iters_Max_Local As Integer
        Dim is2, is3, is4, is5 As Integer
        Dim A, xneg, xneg1, pas10 As Double
        Dim Arret_Anticipe As Boolean = False

        Nb_Iters_Max_Local = Nb_Iter_Max - 1

        Lmaxp = Lmaxp_Ini
        Num_Prem_Cour_Non_Mes = Nb_Couronne_Exp + IW_Cour + 1
        NbFigure = Nb_Figure_Exp + Nb_Figure_Sup
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine(" From ""Analyse_from_Xray_Basse_Sym_GR"" routine :")
            IMP.WriteLine("     Lmax initial guess : " & Lmaxp_Ini.ToString)
            IMP.WriteLine("     Lmax augmented     : " & Lmaxp_Sup.ToString)
            IMP.WriteLine("     Experimental PFs   : " & Nb_Figure_Exp.ToString)
            IMP.WriteLine("     Additional PFs     : " & Nb_Figure_Sup.ToString)
        End If
        Call CAPITE_FDP()

        Call CMDEL()
        ' Lmaxp is raised before Calcul_Qlmn and kept there through CALCSP_XRAY_GR, then lowered
        ' to Lmaxp_Ini for the starting coefficients.
        Lmaxp = Lmaxp_Sup
        Call Calcul_Qlmn()
        For i2 = 1 To Nb_Figure_Exp
            IHKL(1, i2) = hkl_Exp(1, i2)
            IHKL(2, i2) = hkl_Exp(2, i2)
            IHKL(3, i2) = hkl_Exp(3, i2)
        Next i2
        For i2 = Nb_Figure_Exp + 1 To Nb_Figure_Exp + Nb_Figure_Sup
            IHKL(1, i2) = hkl_Sup(1, i2 - Nb_Figure_Exp)
            IHKL(2, i2) = hkl_Sup(2, i2 - Nb_Figure_Exp)
            IHKL(3, i2) = hkl_Sup(3, i2 - Nb_Figure_Exp)
        Next i2

        Call Canghi_Laue()

        Call CKLMHiH_NR()

        Call CALCSP_XRAY_GR()
        Lmaxp = Lmaxp_Ini
        Call CIPPLN()

        For i2 = 1 To Nb_Figure_Exp
            Call CALBEN(i2)

        Next i2

        Call SYSNOR()

        iwn = 0
        For i2 = 1 To Nb_Figure_Exp
            Call NORMFP_GR(i2)
            Call NTOD2N_GR(i2, iwn)
        Next i2
        Call COEFIC()

        iwn = 1
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("")
            IMP.WriteLine("  --> positivity (1st stage) activated")
            IMP.WriteLine("")
        End If
        xneg1 = PCEXS
        i1 = Nb_Figure_Exp + Nb_Figure_Sup
        xneg = i1 * xneg1
        i2 = Lmaxp_Ini
        i5 = Lmaxp_Sup
        ' As in the cubic routines, only an augmented first pass sends every supplementary figure
        ' through NTOD2N_GR.
        iexs = 0
        If Lmaxp_Sup > Lmaxp_Ini Then iexs = 1
        For is2 = 1 To Nb_Iters_Max_Local
            Somme_Val_Negative(is2) = 0
            If is2 > 1 Then
                iexs = 0
            End If
            For is3 = 0 To UBound(vfpp, 1)
                For is4 = 0 To UBound(vfpp, 2)
                    For is5 = 0 To UBound(vfpp, 3)
                        vfpp(is3, is4, is5) = 0.0
                    Next
                Next
            Next
            For i2 = 1 To i1
                Lmaxp = Lmaxp_Sup
                If is2 = 1 Then Lmaxp = Lmaxp_Ini
                Call CALFPW_XRAY_GR(i2, iwn)
                Somme_Val_Negative(is2) = Somme_Val_Negative(is2) + xneghi(i2)
                If is2 = 1 Then Lmaxp = Lmaxp_Sup
                If i2 <= Nb_Figure_Exp Or iexs <> 0 Or xneghi(i2) <= PCEXS Then
                    Call NTOD2N_GR(i2, iwn)
                End If

            Next i2
            If Ecriture_Log >= 1 Then
                IMP.WriteLine("")
                IMP.WriteLine("")
                IMP.WriteLine("")
                IMP.WriteLine("---> After iteration " & is2.ToString & " :  Xneg=" & Somme_Val_Negative(is2).ToString)

                For i2 = 1 To i1
                    IMP.WriteLine("         * (" & IHKL(1, i2).ToString & " " & IHKL(2, i2).ToString & " " & IHKL(3, i2).ToString & ") Neg.= " & xneghi(i2).ToString)

                Next i2
            End If
            ' Coefficients are updated before the stop test. The stop test matches the cubic GR
            ' routine, but it also sets Arret_Anticipe so the end message only appears when all
            ' passes ran.
            Call CLMUNC()
            If Somme_Val_Negative(is2) <= xneg Then
                If is2 = 1 Then
                Else
                    If (xneg1 - Somme_Val_Negative(is2)) >= pas10 Then
                        Arret_Anticipe = True
                        Exit For
                    End If
                End If
            Else
                Arret_Anticipe = True
                Exit For
            End If

            xneg1 = Somme_Val_Negative(is2)
            pas10 = 0.01 * xneg1

        Next is2
        If Not Arret_Anticipe Then
            If Ecriture_Log >= 1 Then
                IMP.WriteLine("*** End of iterations ***")
            End If
        End If
        iwn = 0
        Nb_Iterations = is2

        If ipp = 1 Then
            Call NECRICO(iwn)
        Else

            Call NECRICT(iwn)
        End If

        For i2 = 1 To i1

            Call CALFPW_XRAY_GR(i2, iwn)


        Next i2

        ' TIndex is logged here without the 0.001 threshold.
        If Ecriture_Log >= 1 Then
            IMP.WriteLine("Texture Index=" & TIndex.ToString)
        End If

        ' COERFP runs for measured figures only, and ECRITURE then writes every figure, including
        ' supplementary ones.
        For i2 = 1 To Nb_Figure_Exp
            Call COERFP(i2)


        Next i2


        For i2 = 1 To i1

            Call ECRITURE(i2)


        Next i2


    End Sub


End Class

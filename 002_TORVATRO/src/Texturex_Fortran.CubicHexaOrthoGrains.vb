' Turns a set of weighted crystal orientations into complex expansion coefficients, held in Coef_C
' (real) and Coef_CI (imaginary), and derives a texture index from them. Calcul_Clmn reads the
' phase's symmetry symbol and sends cubic O to Grain_Cubique_Octoedral and dihedral or cyclic
' groups to other routines after storing lattice ratios; any other symbol sets Texturex_Succes to
' False. Each grain routine gets the point count from LecCri and clears both coefficient arrays.
' For every point it calls PreCalCos with the three Euler angles and then PLMN1, reads the CS1,
' CS2 and PL tables, and adds that point's terms weighted by POIDS and a spread factor from FI0.
' It then computes TIndex and the per-l mean magnitude C_bar_reel, and logs to IMP.
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' Picks the routine from the SYM symbol of the space-group entry at index Spatial_Grp - 1.
    ''' Each of the eight dihedral or cyclic symbols first stores csa = c/a, and D2 and C2 also
    ''' store bsa = b/a, so these ratios are set before the grain routine runs. Unsupported symbols
    ''' set Texturex_Succes to False, which is the only signal that no coefficients were produced.
    ''' </summary>
    Private Sub Calcul_Clmn()
        Dim Synom As String

        Synom = les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM

        Select Case Synom
            Case "O"
                Call Grain_Cubique_Octoedral()
                If Not Texturex_Succes Then Exit Sub
            ' T and C1 are recognised but only show a message. The dialog's answer does not change
            ' the outcome: Texturex_Succes is set to False either way.
            Case "T"
                Dim Message As String = "This crystal symmetry ""T"" is not yet implemented in the TORVATRO texture calculation."
                Dim result As DialogResult
                Dim Oui As Boolean = False
                Dim Non As Boolean = False
                Dim Boite As New MessageBox(Message, Oui, Non, "echec")
                result = Boite.ShowDialog()
                If result = DialogResult.Yes Then
                ElseIf result = DialogResult.No Then
                End If
                Texturex_Succes = False : Exit Sub

            Case "D6"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call Grain_Basse_Sym_Diedral()
                If Not Texturex_Succes Then Exit Sub
            Case "C6"
                csa = la_Phase.latt_c / la_Phase.latt_a
                Call Grain_Basse_Sym_Cyclique()
                If Not Texturex_Succes Then Exit Sub
            Case "D3"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call Grain_Basse_Sym_Diedral()
                If Not Texturex_Succes Then Exit Sub

            Case "C3"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call Grain_Basse_Sym_Cyclique()
                If Not Texturex_Succes Then Exit Sub
            Case "D4"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call Grain_Basse_Sym_Diedral()
                If Not Texturex_Succes Then Exit Sub
            Case "C4"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call Grain_Basse_Sym_Cyclique()
                If Not Texturex_Succes Then Exit Sub
            Case "D2"
                csa = la_Phase.latt_c / la_Phase.latt_a

                bsa = la_Phase.Latt_b / la_Phase.latt_a

                Call Grain_Basse_Sym_Diedral()
                If Not Texturex_Succes Then Exit Sub
            Case "C2"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                Call Grain_Basse_Sym_Cyclique()
                If Not Texturex_Succes Then Exit Sub
            Case "C1"
                Dim Message As String = "This crystal symmetry ""C1"" is not yet implemented in the TORVATRO texture calculation."
                Dim Non As Boolean = False
                Dim Oui As Boolean = False
                Dim Boite As New MessageBox(Message, Non, Oui, "echec")
                Dim result As DialogResult = Boite.ShowDialog()
                If result = DialogResult.Yes Then
                ElseIf result = DialogResult.No Then
                End If
                Texturex_Succes = False : Exit Sub

            Case Else
                Dim Message As String = "Torvatro texture calculation does not support this crystal symmetry!"
                Dim Oui As Boolean = False
                Dim Non As Boolean = False
                Dim Boite As New MessageBox(Message, Oui, Non, "echec")
                Dim result As DialogResult = Boite.ShowDialog()
                If result = DialogResult.Yes Then
                ElseIf result = DialogResult.No Then
                End If
                Texturex_Succes = False : Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Builds the coefficients for cubic O symmetry. MdeL_Cub fills MdL, the upper bound of m2 for
    ''' each l, and LecCri returns the point count; nothing further runs if LecCri cleared
    ''' Texturex_Succes. Each point adds, for every l from lmin to Lmaxp, a BB-weighted sum over m3
    ''' in steps of 4. The totals then pass through Symmetrise_CLMN before the index is computed.
    ''' </summary>
    Private Sub Grain_Cubique_Octoedral()

        Dim l As Integer
        Dim L2 As Integer
        Dim m As Integer
        Dim m2 As Integer
        Dim t2 As Integer
        Dim lm3 As Integer
        Dim MFI0 As Double
        Dim T1 As Double
        Dim t3 As Double
        Dim t4 As Double
        Dim t5 As Double
        Dim t6 As Double
        Dim GR1 As Double
        Dim GIR2 As Double
        Dim GR As Double
        Dim GIR As Double
        Dim FIMIN As Double
        ' P and Q buffer one point's real and imaginary terms for the map file, at indices 0 to
        ' 250.
        Dim P(250) As Double
        Dim Q(250) As Double


        Call MdeL_Cub(MdL)
        Dim Nombre_p As Integer
        Call LecCri(Nombre_p)
        If Texturex_Succes Then
            Call Calcul_Qlmn()
            Call CSYMP((Lmaxp))
            FIMIN = 0.0017
            ' Accumulation for the cubic case starts at l = 4.
            lmin = 4
            ' Both arrays are cleared in full because every point adds into them, and values left
            ' from an earlier call would otherwise be summed in.
            For i = 0 To Coef_C.GetLength(0) - 1
                For j = 0 To Coef_C.GetLength(1) - 1
                    For k = 0 To Coef_C.GetLength(2) - 1
                        Coef_C(i, j, k) = 0.0
                    Next
                Next
            Next

            For i = 0 To Coef_CI.GetLength(0) - 1
                For j = 0 To Coef_CI.GetLength(1) - 1
                    For k = 0 To Coef_CI.GetLength(2) - 1
                        Coef_CI(i, j, k) = 0.0
                    Next
                Next
            Next

            ' Each grain routine advances I_Step_G once before starting the bar; fin_PGB is called
            ' only when this is the last step or no step count was set.
            I_Step_G += 1
            debut_PGB("Texture calculation in progress", I_Step_G, N_Step_G)

            'ATTENTION calcul sur les rayons et non pas sur le carré du rayons
            ' ce qui fait qu'il y a un facteur exp(-(RPMIN*RPMIN)/4.) ici ,
            ' ce n'est pas le cas dans texturex.

            Dim Fich_Texture_Image As StreamWriter

            ' Code 7 turns on a per-point dump to C_maps.txt in DirName_TORVATRO; the same test
            ' guards every later write and the Close, so the writer is only used when it was
            ' opened.
            If Code_FDP_ODF = 7 Then
                Fich_Texture_Image = New StreamWriter(DirName_TORVATRO & "\C_maps.txt")
                Fich_Texture_Image.WriteLine("C Coefficients of each point of the map of phase " + EBSD_Interface.NUD_phase_tex_ebsd.Value.ToString)
                Fich_Texture_Image.WriteLine("Pix   X   Y   phi1(rad)   phi0(rad)   phi2(rad)   ...C-soefficients Real_i Imag_i)...")
            End If
            Dim Ligne_txt = ""
            Dim Ni As Integer

            For Ip = 1 To Nombre_p

                Ligne_txt = ""
                ' Ni starts at -1 so the first stored term lands at index 0, and it ends as the
                ' last used index, which bounds the write loop.
                Ni = -1
                ' Progress is updated every 200 points; for example, at Ip = 400 it reports 200
                ' out of Nombre_p - 200.
                If Ip Mod 200 = 0 Then active_PGB(Ip - 200, Nombre_p - 200, I_Step_G, N_Step_G)

                Call PreCalCos(Phi1(Ip), Phi(Ip), Phi2(Ip))
                Call PLMN1()
                'EXPONENTIAL BIDOUILLE
                MFI0 = -FI0(Ip) * FI0(Ip) / 4.0
                ' MFI0 = -FI0²/4 is computed once per point, so each l only needs exponentials of
                ' l² and (l+1)² times it.
                For l = lmin To Lmaxp
                    ' With x = MFI0 near 0, exp(l²x) - exp((l+1)²x) ≈ -(2l+1)x and 1 - exp(x) ≈
                    ' -x, so the ratio tends to 2l+1; at FI0 = 0 the formula would be 0/0. Below
                    ' FIMIN that limit is used directly, so l = 4 gives GR = 9.
                    If FI0(Ip) < FIMIN Then

                        GR = 2 * l + 1

                    Else
                        ' Larger spreads give less than 2l+1. For FI0 = 0.2 and l = 4, MFI0 =
                        ' -0.01, e^-0.16 - e^-0.25 = 0.0733, 1 - e^-0.01 = 0.00995, so GR ≈ 7.37.
                        GR = (Math.Exp(l * l * MFI0) - Math.Exp(((l + 1) ^ 2) * MFI0)) / (1.0 - Math.Exp(MFI0))
                    End If

                    ' m indexes CS1 and the third dimension through L2 = m + 1, and m2 runs over
                    ' the MdL(l) rows of BB for this l.
                    For m = 0 To l
                        L2 = m + 1
                        For m2 = 1 To MdL(l)
                            GR1 = zero_d
                            GIR2 = zero_d

                            ' Only every fourth m3 is visited, and lm3 packs them densely. For l =
                            ' 8, m3 = 0, 4, 8 map to lm3 = 1, 2, 3 in BB, while CS2 and PL are
                            ' read at m3 + 1.
                            For m3 = 0 To l Step 4
                                t2 = m3 + 1
                                lm3 = m3 \ 4 + 1
                                ' The parity of m decides how the sum and the difference of the
                                ' two PL parts pair with CS2's real (column 1) and imaginary
                                ' (column 2) parts. Odd m swaps the pairing and negates the real
                                ' term.
                                If m Mod 2 = 0 Then
                                    'real of exp(phi2*m*i)
                                    t3 = CS2(t2, 1) * (PL(l, t2, L2, 1) + PL(l, t2, L2, 2))
                                    'imaginary of exp(phi2*m*i)
                                    t4 = CS2(t2, 2) * (PL(l, t2, L2, 1) - PL(l, t2, L2, 2))
                                Else
                                    t3 = -CS2(t2, 2) * (PL(l, t2, L2, 1) + PL(l, t2, L2, 2))
                                    ' Modif 16/08/10
                                    t4 = CS2(t2, 1) * (PL(l, t2, L2, 1) - PL(l, t2, L2, 2))

                                End If
                                ' Each BB-weighted term is the complex product of CS1(L2) with
                                ' (t3, t4): real = c1·t3 − c2·t4, imaginary = c2·t3 + c1·t4.
                                GR1 = GR1 + BB(l, m2, lm3) * (CS1(L2, 1) * t3 - CS1(L2, 2) * t4)
                                GIR2 = GIR2 + BB(l, m2, lm3) * (CS1(L2, 2) * t3 + CS1(L2, 1) * t4)
                            Next
                            ' add mod 18/10/10 (consequence on the size on the orientations weight)
                            t5 = GR1 * System.Math.Sqrt(Math.PI / 2)
                            GIR = GIR2 * System.Math.Sqrt(Math.PI / 2)    'calcul des Clmn
                            ' The imaginary part is subtracted, so Coef_CI accumulates the
                            ' conjugate; each point counts with GR times its POIDS.
                            Coef_C(l, m2, L2) = Coef_C(l, m2, L2) + GR * t5 * POIDS(Ip)
                            Coef_CI(l, m2, L2) = Coef_CI(l, m2, L2) - GR * GIR * POIDS(Ip)
                            ' The map file stores terms without POIDS, in l, then m, then m2
                            ' order.
                            If Code_FDP_ODF = 7 Then
                                Ni += 1
                                P(Ni) = GR * t5
                                Q(Ni) = GR * GIR
                            End If
                        Next
                    Next
                Next

                If Code_FDP_ODF = 7 Then
                    ' X and Y come from a row-major scan with NbpixX columns: with NbpixX = 100,
                    ' Ip = 250 gives X = 49 and Y = 2.
                    Ligne_txt = (Ip).ToString + "  " + (Int((Ip - 1) Mod lo_EBSD.NbpixX)).ToString + "  " + CInt(Int((Ip - 1) / lo_EBSD.NbpixX)).ToString + "  " + Phi1(Ip).ToString + "  " + Phi(Ip).ToString + "  " + Phi2(Ip).ToString + "  "
                    For n = 0 To Ni
                        Ligne_txt += P(n).ToString + "  " + Q(n).ToString + "  "
                    Next
                    Fich_Texture_Image.WriteLine(Ligne_txt)
                End If

            Next
            If Code_FDP_ODF = 7 Then
                Fich_Texture_Image.Close()
            End If

            If N_Step_G = I_Step_G Or N_Step_G = 0 Then fin_PGB()

            ' Symmetrisation runs only after all points are summed, and the index below is
            ' computed only if Texturex_Succes is still set afterwards.
            Call Symmetrise_CLMN()

            If Texturex_Succes Then

                ' TIndex starts at 1 and adds, for each l, the weighted sum of |C|² divided by 2l
                ' + 1. Column m = 1 counts once and every other column twice. C_bar_imag is
                ' cleared but not filled here.
                TIndex = 1.0
                For l = 0 To C_bar_reel.GetLength(0) - 1
                    C_bar_reel(l) = 0.0
                Next

                For l = 0 To C_bar_imag.GetLength(0) - 1
                    C_bar_imag(l) = 0.0
                Next

                ' The loop starts at l = 2 although accumulation started at lmin = 4, so l = 2 and
                ' 3 only add what Symmetrise_CLMN leaves there.
                For l = 2 To Lmaxp

                    T1 = 0.0
                    L2 = MdL(l)

                    For m = 1 To l + 1

                        If m = 1 Then
                            GR1 = 1.0
                        Else
                            GR1 = 2.0
                        End If


                        For m2 = 1 To L2
                            t6 = Coef_C(l, m2, m) * Coef_C(l, m2, m) + Coef_CI(l, m2, m) * Coef_CI(l, m2, m)
                            T1 += GR1 * (t6)
                            C_bar_reel(l) += GR1 * System.Math.Sqrt((t6))

                        Next

                    Next

                    TIndex += (T1 / (2 * l + 1))

                    ' C_bar_reel(l) becomes the weighted magnitude sum divided by MdL(l) × (2l +
                    ' 1); sums at or below 1E-60 are stored as 0 without dividing.
                    If C_bar_reel(l) > 1.0E-60 Then
                        C_bar_reel(l) = C_bar_reel(l) / (L2 * (2 * l + 1))
                    Else
                        C_bar_reel(l) = 0.0
                    End If
                Next

                ' At log level 2 or more, the index and, through Write_log_Coef, the coefficients
                ' go to IMP.
                If Ecriture_Log >= 2 Then
                    IMP.WriteLine(" ")
                    IMP.WriteLine("From " + Chr(34) + "Grain_Cubique_Octoedral" + Chr(34) + " routine :")
                    IMP.WriteLine(" ")
                    IMP.WriteLine("    - Texture Index : " + TIndex.ToString)
                    Call Write_log_Coef()
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Accumulates coefficients like the cubic routine but without BB. The middle index is a row m
    ''' from 1 to Int(l / MulZ) + 1, and each point's PL, CS1 and CS2 values are combined directly.
    ''' It sets TSym and Symm_Cristal, starts at lmin = 2, and does not test Texturex_Succes after
    ''' LecCri. Sample symmetry is imposed here from TSymE, with no Symmetrise_CLMN call.
    ''' </summary>
    Private Sub Grain_Hexa()
        TSym = "HEXA"
        Symm_Cristal = TSym
        Dim l As Integer
        Dim L2 As Integer
        Dim m As Integer
        Dim M2 As Integer
        Dim Nom_terme_indentique As Integer

        Dim Nombre_p As Integer
        Call LecCri(Nombre_p)
        Call Calcul_Qlmn()


        Dim FIMIN As Double = 0.0017

        lmin = 2

        Dim MFI0 As Double
        Dim Signe As Double
        Dim T1 As Double
        Dim T2 As Double
        Dim T3 As Double
        Dim T4 As Double
        Dim t5 As Double
        Dim t6 As Double
        Dim t7 As Double
        Dim t8 As Double
        Dim GR As Double
        Dim GR1 As Double
        Dim GR2 As Double
        Dim GIR1 As Double
        Dim GIR2 As Double
        ' ##################################
        ' # Initialisation de table de Clmn 
        ' #################################
        For i = 0 To Coef_C.GetLength(0) - 1
            For j = 0 To Coef_C.GetLength(1) - 1
                For k = 0 To Coef_C.GetLength(2) - 1
                    Coef_C(i, j, k) = 0.0
                Next
            Next
        Next

        For i = 0 To Coef_CI.GetLength(0) - 1
            For j = 0 To Coef_CI.GetLength(1) - 1
                For k = 0 To Coef_CI.GetLength(2) - 1
                    Coef_CI(i, j, k) = 0.0
                Next
            Next
        Next

        I_Step_G += 1
        debut_PGB("Texture calculation in progress", I_Step_G, N_Step_G)

        For Ip = 1 To Nombre_p

            If Ip Mod 200 = 0 Then active_PGB(Ip - 200, Nombre_p - 200, I_Step_G, N_Step_G)
            Call PreCalCos(Phi1(Ip), Phi(Ip), Phi2(Ip))

            Call PLMN1()
            'EXPONENTIAL BIDOUILLE
            MFI0 = -FI0(Ip) * FI0(Ip) / 4.0
            For l = lmin To Lmaxp
                ' Rows kept for this l. With MulZ = 6: l = 4 gives 1, l = 6 and 8 give 2, and l =
                ' 12 gives 3.
                Nom_terme_indentique = Int(l / MulZ) + 1

                If FI0(Ip) < FIMIN Then

                    GR = 2 * l + 1
                Else
                    GR = (Math.Exp(l * l * MFI0) - Math.Exp(((l + 1) ^ 2) * MFI0)) / (one_d - Math.Exp(MFI0))

                End If


                ' Signe is reset for each row so that it restarts at +1 at M2 = 0. GIR1 scales row
                ' 1 by un_sur_deux and every other row by un_sur_RAC2.
                For m = 1 To Nom_terme_indentique
                    ' facteur pour compenser "modif 16/08/10"
                    Signe = -1.0

                    'ici la facteur 2 est ajouté au cas m=0
                    '  independamment pour ne pas modifier l'ordre
                    '  d'apparition des coeficients Clmn
                    If m = 1 Then
                        GIR1 = un_sur_deux
                    Else
                        GIR1 = un_sur_RAC2
                    End If


                    ' Signe flips before use, so it is +1 for even M2 and -1 for odd M2.
                    For M2 = 0 To l
                        ' facteur pour compenser "modif 16/08/10"
                        Signe = -Signe
                        ' renverse le sens de rotation selon phi2 en changeant le signe de Signe

                        L2 = M2 + 1

                        If M2 = 0 Then ' cas particulier pour ne pas modifier


                            GR1 = one_d 'l'ordre des coeficients Clmn

                        Else
                            GR1 = two_d
                        End If

                        ' Even M2 puts the two PL parts into T1 and T3, and odd M2 puts them into
                        ' T2 and T4. The zeros let the same t5..t8 formulas serve both cases.
                        If (M2 \ 2) * 2 = M2 Then
                            '   Cas du coef m2 Pair
                            T1 = PL(l, m, L2, 1)
                            T2 = zero_d
                            T3 = PL(l, m, L2, 2)
                            T4 = zero_d
                        Else
                            '   Cas du coef m2 impair
                            T1 = zero_d
                            T2 = PL(l, m, L2, 1)
                            T3 = zero_d
                            T4 = PL(l, m, L2, 2)

                        End If

                        ' t5..t8 mix the two PL parts with Signe. T1 and T2 are then the complex
                        ' product with CS2(m), and that result is multiplied by CS1(L2) and scaled
                        ' by GIR1.
                        t5 = T1 + Signe * T3
                        t6 = T2 - Signe * T4

                        t7 = T2 + Signe * T4
                        t8 = T1 - Signe * T3
                        T1 = CS2(m, 1) * t5 - CS2(m, 2) * t6
                        T2 = CS2(m, 1) * t7 + CS2(m, 2) * t8

                        'real of nonmalised spherical harmonic device by sqrt(8)
                        GR2 = GIR1 * (CS1(L2, 1) * T1 - CS1(L2, 2) * T2)

                        'imaginary of nonmalised spherical harmonic divide by sqrt 8
                        GIR2 = GIR1 * (CS1(L2, 2) * T1 + CS1(L2, 1) * T2)    'calcul des Clmn

                        ' As in the cubic routine, Coef_CI takes the negated imaginary part,
                        ' weighted by GR and POIDS.
                        Coef_C(l, m, L2) = Coef_C(l, m, L2) + GR * GR2 * POIDS(Ip)
                        Coef_CI(l, m, L2) = Coef_CI(l, m, L2) - GR * GIR2 * POIDS(Ip)

                    Next
                Next
            Next
        Next
        If N_Step_G = I_Step_G Or N_Step_G = 0 Then fin_PGB()

        ' TSymE is matched in three spellings only. For ORTH, and only for even l (lmin in steps
        ' of 2), every Coef_CI entry is cleared, and Coef_C is cleared at even L2, that is, odd
        ' M2; odd l keeps its accumulated values.
        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
            For l = lmin To Lmaxp Step 2
                Nom_terme_indentique = Int(l / MulZ) + 1

                For L2 = 1 To l + 1
                    For m = 1 To Nom_terme_indentique
                        If (L2 \ 2) * 2 = L2 Then Coef_C(l, m, L2) = zero_d
                        Coef_CI(l, m, L2) = zero_d
                    Next
                Next
            Next
        End If

        ' AXIZ keeps only the L2 = 1 column (M2 = 0) for even l; every column from L2 = 2 up is
        ' cleared in both arrays.
        If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
            For l = lmin To Lmaxp Step 2
                Nom_terme_indentique = Int(l / MulZ) + 1
                For L2 = 2 To l + 1
                    For m = 1 To Nom_terme_indentique
                        Coef_C(l, m, L2) = zero_d
                        Coef_CI(l, m, L2) = zero_d
                    Next
                Next
            Next
        End If

        TIndex = 1.0
        For l = 0 To C_bar_reel.GetLength(0) - 1
            C_bar_reel(l) = 0.0
        Next

        For l = 2 To Lmaxp

            t5 = 0.0
            Nom_terme_indentique = Int(l / MulZ) + 1
            For L2 = 1 To l + 1
                ' Here the L2 = 1 column is weighted 2 and the others one_d, the reverse of the
                ' cubic routine's weighting.
                If L2 = 1 Then
                    GR1 = 2.0
                Else
                    GR1 = one_d
                End If
                For m = 1 To Nom_terme_indentique
                    t6 = Coef_C(l, m, L2) * Coef_C(l, m, L2) + Coef_CI(l, m, L2) * Coef_CI(l, m, L2)
                    t5 += GR1 * (t6)
                    C_bar_reel(l) += GR1 * System.Math.Sqrt(t6)
                Next
            Next
            TIndex += t5 / (2 * l + 1)
            ' The sum is divided by the row count times 2l + 1, with no small-value test, unlike
            ' the cubic routine.
            C_bar_reel(l) = C_bar_reel(l) / (Nom_terme_indentique * (2 * l + 1))
        Next

        If Ecriture_Log >= 2 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From " + Chr(34) + "Grain_Hexa" + Chr(34) + " routine :")
            IMP.WriteLine(" ")
            IMP.WriteLine("    - Texture Index : " + TIndex.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Repeats the Grain_Hexa computation step for step, with Poids_l as the spread weight and GR
    ''' and GIR holding the CS2 product. It leaves TSym and Symm_Cristal unchanged and also clears
    ''' C_bar_imag. Rows per l are Int(l / MulZ) + 1, sample symmetry comes from TSymE, and no
    ''' Symmetrise_CLMN call is made.
    ''' </summary>
    Private Sub Grain_Ortho()

        Dim l As Integer
        Dim L2 As Integer
        Dim m As Integer
        Dim m2 As Integer
        Dim Nom_terme_indentiques As Integer
        Dim Nombre_p As Integer
        Call LecCri(Nombre_p)
        Call Calcul_Qlmn()
        Dim MFI0 As Double
        Dim FIMIN As Double = 0.0017

        lmin = 2

        'signe phi2
        Dim Signe As Double
        Dim t1 As Double
        Dim T2 As Double
        Dim T3 As Double
        Dim t4 As Double
        Dim T5 As Double
        Dim T6 As Double
        Dim T7 As Double
        Dim T8 As Double
        Dim Poids_l As Double
        Dim GR As Double
        Dim GIR As Double
        Dim GR1 As Double
        Dim GR2 As Double
        Dim GIR1 As Double
        Dim GIR2 As Double

        ' ##################################
        ' # Initialisation de table de Clmn 
        ' #################################

        For i = 0 To Coef_C.GetLength(0) - 1
            For j = 0 To Coef_C.GetLength(1) - 1
                For k = 0 To Coef_C.GetLength(2) - 1
                    Coef_C(i, j, k) = 0.0
                Next
            Next
        Next
        For i = 0 To Coef_CI.GetLength(0) - 1
            For j = 0 To Coef_CI.GetLength(1) - 1
                For k = 0 To Coef_CI.GetLength(2) - 1
                    Coef_CI(i, j, k) = 0.0
                Next
            Next
        Next

        I_Step_G += 1
        debut_PGB("Texture calculation in progress", I_Step_G, N_Step_G)

        For ip = 1 To Nombre_p

            If ip Mod 200 = 0 Then active_PGB(ip - 200, Nombre_p - 200, I_Step_G, N_Step_G)
            Call PreCalCos(Phi1(ip), Phi(ip), Phi2(ip))
            Call PLMN1()
            'EXPONENTIAL BIDOUILLE
            MFI0 = -FI0(ip) * FI0(ip) / 4.0
            For l = lmin To Lmaxp
                ' The row count follows the same rule as Grain_Hexa; for example, MulZ = 2 and l =
                ' 5 gives Int(2.5) + 1 = 3.
                Nom_terme_indentiques = Int(l / MulZ) + 1
                If FI0(ip) < FIMIN Then
                    Poids_l = 2 * l + 1
                Else
                    Poids_l = (Math.Exp(l * l * MFI0) - Math.Exp(((l + 1) ^ 2) * MFI0)) / (1.0 - Math.Exp(MFI0))
                End If

                For m = 1 To Nom_terme_indentiques
                    ' facteur pour compenser "modif 16/08/10"
                    Signe = -1.0


                    If m = 1 Then
                        GIR1 = un_sur_deux
                    Else
                        GIR1 = un_sur_RAC2
                    End If


                    ' Signe is +1 at m2 = 0 and alternates with m2.
                    For m2 = 0 To l
                        ' facteur pour compenser "modif 16/08/10"
                        Signe = -Signe
                        ' renverse le sens de rotation selon phi2 en changeant le signe de Signe
                        L2 = m2 + 1

                        If m2 = 0 Then
                            GR1 = one_d
                        Else
                            GR1 = two_d
                        End If
                        ' For even m2 the PL parts fill the real slots and for odd m2 the
                        ' imaginary slots, as in Grain_Hexa.
                        If (m2 \ 2) * 2 = m2 Then
                            t1 = PL(l, m, L2, 1)
                            T2 = zero_d
                            T3 = PL(l, m, L2, 2)
                            t4 = zero_d

                        Else
                            t1 = zero_d
                            T2 = PL(l, m, L2, 1)
                            T3 = zero_d
                            t4 = PL(l, m, L2, 2)

                        End If
                        T5 = t1 + Signe * T3
                        T6 = T2 - Signe * t4
                        T7 = T2 + Signe * t4
                        T8 = t1 - Signe * T3
                        ' GR and GIR are the product with CS2(m); the next two lines multiply by
                        ' CS1(L2) and scale by GIR1.
                        GR = CS2(m, 1) * T5 - CS2(m, 2) * T6
                        GIR = CS2(m, 1) * T7 + CS2(m, 2) * T8
                        GR2 = GIR1 * (CS1(L2, 1) * GR - CS1(L2, 2) * GIR)
                        GIR2 = GIR1 * (CS1(L2, 2) * GR + CS1(L2, 1) * GIR)
                        'calcul des Clmn
                        Coef_C(l, m, L2) = Coef_C(l, m, L2) + Poids_l * GR2 * POIDS(ip)
                        Coef_CI(l, m, L2) = Coef_CI(l, m, L2) - Poids_l * GIR2 * POIDS(ip)
                    Next
                Next
            Next
        Next


        If N_Step_G = I_Step_G Or N_Step_G = 0 Then fin_PGB()

        ' For ORTH, and only for even l: Coef_CI is cleared everywhere, and Coef_C is cleared at
        ' even L2.
        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
            For l = lmin To Lmaxp Step 2
                Nom_terme_indentiques = Int(l / MulZ) + 1
                For L2 = 1 To l + 1
                    For m = 1 To Nom_terme_indentiques
                        If (L2 \ 2) * 2 = L2 Then Coef_C(l, m, L2) = zero_d
                        Coef_CI(l, m, L2) = zero_d
                    Next
                Next
            Next
        End If

        ' AXIZ keeps only column L2 = 1 for even l.
        If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
            For l = lmin To Lmaxp Step 2
                Nom_terme_indentiques = Int(l / MulZ) + 1
                For L2 = 2 To l + 1
                    For m = 1 To Nom_terme_indentiques
                        Coef_C(l, m, L2) = zero_d
                        Coef_CI(l, m, L2) = zero_d
                    Next
                Next
            Next
        End If

        TIndex = 1.0
        For l = 0 To C_bar_reel.GetLength(0) - 1
            C_bar_reel(l) = 0.0
        Next

        For l = 0 To C_bar_imag.GetLength(0) - 1
            C_bar_imag(l) = 0.0
        Next

        ' The index and C_bar_reel use the same weighting as Grain_Hexa: L2 = 1 counts 2 and the
        ' other columns 1.
        For l = 2 To Lmaxp
            T5 = 0.0
            Nom_terme_indentiques = Int(l / MulZ) + 1
            For L2 = 1 To l + 1
                GR1 = 1.0
                If L2 = 1 Then GR1 = 2.0
                For m = 1 To Nom_terme_indentiques
                    T6 = Coef_C(l, m, L2) * Coef_C(l, m, L2) + Coef_CI(l, m, L2) * Coef_CI(l, m, L2)
                    T5 += GR1 * T6
                    C_bar_reel(l) += GR1 * System.Math.Sqrt(T6)
                Next
            Next
            TIndex += T5 / (2 * l + 1)
            C_bar_reel(l) = C_bar_reel(l) / (Nom_terme_indentiques * (2 * l + 1))
        Next
        If Ecriture_Log >= 2 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From " + Chr(34) + "Grain_Ortho" + Chr(34) + " routine :")
            IMP.WriteLine(" ")
            IMP.WriteLine("    - Texture Index : " + TIndex.ToString)

        End If

    End Sub

End Class

' Applies a chosen sample symmetry to the coefficient arrays Coef_C and Coef_CI by writing zero_d
' into selected entries for every degree l from lmin to Lmaxp. The crystal symmetry code
' la_Phase.SYM first picks a preparation step: MdeL_Cub for "O", and CMDEL for the other listed
' codes. The sample symmetry string TSymE then picks which of five zeroing patterns runs over the
' same index ranges. The arrays are changed in place as class state, so this must run after they
' are filled and before anything reads them as symmetrised. An unlisted crystal code stops the
' routine with a message and sets Texturex_Succes to False.
Option Strict Off
Option Explicit On
Partial Friend Class Texturex_Fortran



    '---------------------------------------------------------------------------------------------------------
    '-------------------Symmetrize the CLMN array Orthorhombic / Monoclinic / Axial -------------------------
    '--------------------- Symmetry Type (TSymE) = ORTH, MON[X,Y,Z], AXIZ ----------------------------------
    '---------------------------------------------------------------------------------------------------------
    Private Sub Symmetrise_CLMN()

        ' l is the degree and n the third array index, walked from 1 (or 2) to l+1. m is the
        ' second index, bounded by m1. n1 holds the m bound used by the ORTH and AXIZ patterns
        ' outside the "O" case.
        Dim l1, m1, n1, m, n, n2, l As Integer

        ' Each Case prepares its bounds, then compares TSymE with a fixed list of spellings in
        ' independent If blocks. A spelling outside those lists, such as "oRTH", matches no block,
        ' so the arrays stay as they were and no error is raised.
        Select Case la_Phase.SYM
            Case "O"
                ' For the "O" code, every pattern bounds m by MdL(l), and MdL is passed to
                ' MdeL_Cub before any loop reads it.
                MdeL_Cub(MdL)
                ' ORTH pattern: Coef_CI is cleared everywhere in range, and Coef_C only at even n.
                ' So for l = 2, over n = 1..3 only Coef_C at n = 1 and n = 3 can stay non-zero.
                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
                    ' If lmin is greater than Lmaxp this loop runs zero times and nothing changes;
                    ' degrees below lmin are never touched by any pattern.
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                ' (n \ 2) * 2 = n uses integer division to detect even n: n = 4
                                ' gives 2*2 = 4, so it is even; n = 3 gives 1*2 = 2, so it is odd.
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                ' MONX pattern: all of Coef_CI in range is cleared and Coef_C is left untouched.
                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                ' MONY pattern: one array is cleared per parity. After the pass, Coef_C survives
                ' only at odd n and Coef_CI only at even n.
                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d Else Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                ' MONZ pattern: both arrays are cleared at even n and both are kept at odd n.
                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                ' In a single-line If, every colon-separated statement belongs to
                                ' the Then clause, so the Coef_CI assignment also runs only when n
                                ' is even.
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d : Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                ' AXIZ pattern: because n starts at 2, every entry except the n = 1 column is
                ' cleared, and only for m up to n1 rather than MdL(l).
                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
                    Dim L_Min1 As Integer = lmin
                    Dim L_Min2 As Integer = Lmaxp
                    For l = L_Min1 To L_Min2
                        ' The / operator does not truncate, but Int does. With MulZ = 2, l = 6 and
                        ' l = 7 both give n1 = 4. Storing Int's non-Integer result in n1 relies on
                        ' Option Strict being Off.
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 2 To l1
                            m1 = n1
                            For m = 1 To m1
                                Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
            ' These codes share one preparation call and then the same five patterns. ORTH and
            ' AXIZ bound m by n1, derived from MulZ, while MONX, MONY and MONZ bound it by MdL(l).
            Case "D6", "C6", "D3"
                CMDEL()
                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
                    For l = lmin To Lmaxp
                        ' n1 is recomputed per degree, so the m range of this ORTH pattern grows
                        ' in steps of MulZ as l rises; e.g. with MulZ = 3, l = 2 gives n1 = 1 and
                        ' l = 3 gives n1 = 2.
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = n1
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            ' Unlike the ORTH block above, the m bound here is MdL(l), read inside
                            ' the n loop although it depends only on l.
                            m1 = MdL(l)
                            For m = 1 To m1
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d Else Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                ' As in the "O" case, both statements sit in the Then clause, so
                                ' odd-n entries of both arrays are kept.
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d : Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
                    For l = lmin To Lmaxp
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 2 To l1
                            m1 = n1
                            For m = 1 To m1
                                Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
            ' These codes also set the axis ratios csa = c/a and bsa = b/a and the three angle
            ' grid counts before calling CMDEL. The fields are stored for the class and are not
            ' read again in this routine.
            Case "D4", "C4"
                ' A latt_a of zero would make this division yield an infinity or NaN instead of a
                ' usable ratio, since no check guards it here.
                csa = la_Phase.latt_c / (la_Phase.latt_a)
                bsa = la_Phase.Latt_b / (la_Phase.latt_a)
                ' Each count is the number of grid points from 0 to the limit inclusive at
                ' Angular_Step spacing. A limit of 90 with a step of 5 gives Int(18) + 1 = 19.
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1

                ' The patterns that follow use the same bounds and parity rules as the D6/C6/D3
                ' case.
                CMDEL()
                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
                    For l = lmin To Lmaxp
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = n1
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d Else Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d : Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                ' AXIZ again keeps only the n = 1 column, here with m limited to Int(l / MulZ) +
                ' 1.
                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
                    For l = lmin To Lmaxp
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 2 To l1
                            m1 = n1
                            For m = 1 To m1
                                Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
            ' D2 repeats the tetragonal preparation (ratios, grid counts, CMDEL) and the same five
            ' patterns unchanged.
            Case "D2"
                csa = la_Phase.latt_c / (la_Phase.latt_a)
                bsa = la_Phase.Latt_b / (la_Phase.latt_a)
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1

                CMDEL()
                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
                    For l = lmin To Lmaxp
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = n1
                            For m = 1 To m1
                                ' Even-n Coef_C entries are cleared and all Coef_CI entries in
                                ' range are cleared, leaving only odd-n Coef_C.
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d Else Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                ' Both arrays are cleared only at even n, because both assignments
                                ' belong to the single-line Then.
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d : Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
                    For l = lmin To Lmaxp
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 2 To l1
                            m1 = n1
                            For m = 1 To m1
                                Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
            ' C2 performs the same preparation as D4/C4 and D2 before applying the patterns.
            Case "C2"
                csa = la_Phase.latt_c / (la_Phase.latt_a)
                bsa = la_Phase.Latt_b / (la_Phase.latt_a)
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1

                CMDEL()
                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
                    For l = lmin To Lmaxp
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = n1
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d Else Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
                    For l = lmin To Lmaxp
                        l1 = l + 1
                        For n = 1 To l1
                            m1 = MdL(l)
                            For m = 1 To m1
                                If (n \ 2) * 2 = n Then Coef_C(l, m, n) = zero_d : Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then
                    ' The range is copied into locals before the loop. It covers exactly lmin to
                    ' Lmaxp, as in the other AXIZ blocks.
                    Dim L_Min1 As Integer = lmin
                    Dim L_Min2 As Integer = Lmaxp
                    For l = L_Min1 To L_Min2
                        n1 = Int(l / MulZ) + 1
                        l1 = l + 1
                        For n = 2 To l1
                            m1 = n1
                            For m = 1 To m1
                                Coef_C(l, m, n) = zero_d
                                Coef_CI(l, m, n) = zero_d
                            Next
                        Next
                    Next
                End If
            ' Any other crystal code is rejected: a message names the code, Texturex_Succes
            ' becomes False, and the routine returns before either array has been modified.
            Case Else
                MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                Texturex_Succes = False
                Exit Sub
        End Select
    End Sub

End Class

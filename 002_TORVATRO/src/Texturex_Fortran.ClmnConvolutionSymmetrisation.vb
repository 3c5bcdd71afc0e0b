Option Strict Off
Option Explicit On
Imports System.Math

Friend Partial Class Texturex_Fortran




    'Variables for the computation of complex spherical harmonics

    'Variables for the computation of complex spherical harmonics and Lemonds programs 2001



    ''' <summary>
    ''' Zeroes, in place, the entries of Coef_C (real parts) and Coef_CI (imaginary parts) that the
    ''' crystal symmetry la_Phase.SYM and the sample symmetry TSymE force to vanish. Nothing else is
    ''' written, so entries outside the loops keep their values, and calling it a second time leaves
    ''' the arrays as they are.
    ''' </summary>
    Private Sub Symmetrise_CLMN_Convolution()
        Dim l, m, mc, n As Integer
        ' Only "O", "D6", "C6", "D4", "C4", "D3", "D2" and "C2" reach a branch. Any other code,
        ' including "C3", goes to Case Else.
        Select Case la_Phase.SYM
            Case "O"
                ' MdL must be filled before the loops below, because MONX, MONY and MONZ take
                ' their row count from MdL(l).
                Call MdeL_Cub(MdL)
                ' The TSymE tests are separate Ifs, not ElseIf, but their spellings do not
                ' overlap, so at most one of them runs. If TSymE matches none of the listed
                ' spellings, no coefficient is changed and no message is shown.
                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then ' only the real CPP are calculated
                    ' l runs lmin, lmin + 2, ... up to Lmaxp, so l of the other parity is never
                    ' touched. If lmin exceeds Lmaxp, nothing is zeroed.
                    For l = lmin To Lmaxp Step 2
                        ' Because the third index reaches l + 1, both arrays must accept a third
                        ' index up to Lmaxp + 1; for example, Lmaxp = 22 needs 23.
                        For m = 1 To l + 1 'because m starts with zero in Fortran
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                End If
                                ' Imaginary parts are cleared for every row and column, whatever
                                ' the test above decides.
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next

                    Next
                End If

                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then ' only pure real C+ and C- ; C for m even are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd m are needed
                    ' Only imaginary values for even m are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1 'because m starts with zero in Fortran
                            For n = 1 To MdL(l)
                                ' MONX clears only the imaginary parts, for every m. The real
                                ' parts stay as they are.
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If


                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then 'only real C+ and C- ; C for m odd are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only imaginary values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                Else
                                    Coef_CI(l, n, m) = zero_d
                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then ' only pure real C+ and C- , C are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                    ' MONZ clears the real and imaginary parts together.
                                    Coef_CI(l, n, m) = zero_d
                                End If
                            Next
                        Next
                    Next
                End If

                ' Here and in every AXIZ branch, the row count comes from MulZ, not from MdL, so
                ' MulZ must be nonzero even for cubic symmetry.
                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then 'all C+(i-mo) except for mo=0 set to zero: kind of "real". But they are not forced to be zero.   C+ = C-* and C+(i-m)=C-(i) 
                    For l = lmin To Lmaxp Step 2
                        ' Example: l = 12 with MulZ = 6 gives mc = 3; l = 8 gives Int(1.33) + 1 =
                        ' 2. A zero MulZ makes l / MulZ infinite or undefined, and the conversion
                        ' to Integer overflows.
                        mc = Int(l / MulZ) + 1
                        ' Starting at m = 2 skips index 1, the Fortran m = 0 column, which is the
                        ' only column AXIZ does not clear.
                        For m = 2 To l + 1
                            ' Rows beyond mc, up to MdL(l), are not touched by AXIZ.
                            For n = 1 To mc
                                Coef_C(l, n, m) = zero_d
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next

                End If


            Case "D6", "C6" 'All C+ = C- sont nuls sauf une colonne mo
                ' ORTH and AXIZ below take their row count from mc, which needs a nonzero MulZ.
                ' MONX, MONY and MONZ take it from MdL(l). So both must be set for every l up to
                ' Lmaxp before these loops run.
                Call CMDEL()


                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then ' only the real C+ are calculated
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 1 To l + 1
                            For n = 1 To mc
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                End If
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then ' only pure real C+ and C- ; C for m even are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd m are needed
                    ' Only imaginary values for even m are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1 'because m starts with zero in Fortran
                            For n = 1 To MdL(l)
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If


                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then 'only real C+ and C- ; C for m odd are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only imaginary values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then


                                    Coef_C(l, n, m) = zero_d
                                Else
                                    Coef_CI(l, n, m) = zero_d 'imaginary

                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then ' only pure real C+ and C- , C are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                    Coef_CI(l, n, m) = zero_d
                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then 'all C+(i-mo) except for mo=0 set to zero: kind of "real". But they are not forced to be zero.   C+ = C-* and C+(i-m)=C-(i) 
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 2 To l + 1
                            For n = 1 To mc
                                Coef_C(l, n, m) = zero_d
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next


                End If

            Case "D4", "C4" 'All C+=C- nuls sauf la ligne Mo
                ' csa and bsa are the c/a and b/a axis ratios. They are only meaningful if latt_a
                ' is nonzero.
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                ' Grid sizes count both end points: Phi1_limite = 90 with Angular_Step = 5 gives
                ' Int(18) + 1 = 19. A step of 7 gives Int(12.86) + 1 = 13, so the last point falls
                ' short of the limit. Angular_Step must be positive; zero overflows the Integer
                ' conversion.
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1

                Call CMDEL()


                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then ' only the real C+ are calculated
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 1 To l + 1
                            For n = 1 To mc
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                End If
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then ' only pure real C+ and C- ; C for m even are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd m are needed
                    ' Only imaginary values for even m are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1 'because m starts with zero in Fortran
                            For n = 1 To MdL(l)
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If


                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then 'only real C+ and C- ; C for m odd are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only imaginary values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then


                                    Coef_C(l, n, m) = zero_d
                                Else
                                    Coef_CI(l, n, m) = zero_d 'imaginary

                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then ' only pure real C+ and C- , C are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                    Coef_CI(l, n, m) = zero_d
                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then 'all C+(i-mo) except for mo=0 set to zero: kind of "real". But they are not forced to be zero.   C+ = C-* and C+(i-m)=C-(i) 
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 2 To l + 1
                            For n = 1 To mc
                                Coef_C(l, n, m) = zero_d
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next

                End If

            Case "D3" 'All C+=C- nuls sauf la ligne Mo
                Call CMDEL()


                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then ' only the real C+ are calculated
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 1 To l + 1
                            For n = 1 To mc
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                End If
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then ' only pure real C+ and C- ; C for m even are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd m are needed
                    ' Only imaginary values for even m are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1 'because m starts with zero in Fortran
                            For n = 1 To MdL(l)
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If


                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then 'only real C+ and C- ; C for m odd are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only imaginary values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then


                                    Coef_C(l, n, m) = zero_d
                                Else
                                    Coef_CI(l, n, m) = zero_d 'imaginary

                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then ' only pure real C+ and C- , C are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                    Coef_CI(l, n, m) = zero_d
                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then 'all C+(i-mo) except for mo=0 set to zero: kind of "real". But they are not forced to be zero.   C+ = C-* and C+(i-m)=C-(i) 
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 2 To l + 1
                            For n = 1 To mc
                                Coef_C(l, n, m) = zero_d
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next

                End If

            Case "D2", "C2"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                ' Same grid sizes as in the D4/C4 branch; Angular_Step must be positive here too.
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1


                Call CMDEL()


                If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then ' only the real C+ are calculated
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 1 To l + 1
                            For n = 1 To mc
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                End If
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then ' only pure real C+ and C- ; C for m even are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd m are needed
                    ' Only imaginary values for even m are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1 'because m starts with zero in Fortran
                            For n = 1 To MdL(l)
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next
                End If


                If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then 'only real C+ and C- ; C for m odd are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only imaginary values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then


                                    Coef_C(l, n, m) = zero_d
                                Else
                                    Coef_CI(l, n, m) = zero_d 'imaginary

                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then ' only pure real C+ and C- , C are forced to be zero
                    'Only positive values are in the coefficients table for m=1 (because C+ = C-* and C+(i-m)=C-(i)). Thus, only real values for odd n are needed
                    ' Only real values for even n are needed
                    For l = lmin To Lmaxp Step 2
                        For m = 1 To l + 1
                            For n = 1 To MdL(l)
                                If (m \ 2) * 2 = m Then
                                    Coef_C(l, n, m) = zero_d
                                    Coef_CI(l, n, m) = zero_d
                                End If
                            Next
                        Next
                    Next
                End If

                If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "Axiz" Then 'all C+(i-mo) except for mo=0 set to zero: kind of "real". But they are not forced to be zero.   C+ = C-* and C+(i-m)=C-(i) 
                    For l = lmin To Lmaxp Step 2
                        mc = Int(l / MulZ) + 1
                        For m = 2 To l + 1
                            For n = 1 To mc
                                Coef_C(l, n, m) = zero_d
                                Coef_CI(l, n, m) = zero_d
                            Next
                        Next
                    Next

                End If

            Case Else

                ' After the message, the Sub returns with both arrays unchanged and raises no
                ' exception, so the caller has no signal that nothing was zeroed.
                MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
        End Select
    End Sub

End Class

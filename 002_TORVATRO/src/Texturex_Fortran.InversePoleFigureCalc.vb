' Computes inverse pole figures from texture coefficients. Calcul_IPF picks a route from the
' crystal symmetry of the phase's space group, and the supported routes all follow one order.
' capite_IPF turns each requested direction into the angles CFI and CBETA and sizes the grid
' arrays. Calcul_Qlmn fills X_Qlmn, a CKLMHI routine fills the grid kernel XK_IPF over declination
' rings and azimuth cells, and a CALCSP routine fills PLNK_IPF for each figure direction from CFI.
' A calfpinv routine then computes each figure and ECRITURE_IPF writes it, and the routines
' exchange data through shared class fields rather than arguments, so the call order inside each
' route matters.
Partial Class Texturex_Fortran

    ''' <summary>
    ''' Runs one inverse pole figure calculation for la_Phase as one step of the shared progress
    ''' counter I_Step_G; unsupported symmetries close the progress bar and return early with
    ''' Texturex_Succes set to False.
    ''' </summary>
    Private Sub Calcul_IPF()
        Dim Lire_Clmn As Boolean
        If From_CLM = 1 Then

        ElseIf From_CLM = 2 Then
            If Lire_Clmn Then
                Select Case la_Phase.SYM
                    Case "O"
                        '    ************************************************************************
                        '   Lecture des termes Q(,l,m,n) dans CLM_Zc ..
                        '    ************************************************************************
                        Call LecClmn_Cub()
                    Case "D6", "C6", "D3", "C3", "D4", "C4", "C3", "C3", "D2", "C2"
                        '    ************************************************************************
                        '   Lecture des termes Q(,l,m,n) dans CLM_Zc.
                        '    ************************************************************************
                        Call LecClmn()
                    Case Else
                        MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                End Select
            End If
        End If
        If Ecriture_Log = 1 Then
        End If
        '    ************************************************************************
        '   Debut des boucles sur les pfs et sur les fibre ..
        '    ************************************************************************
        I_Step_G = I_Step_G + 1
        Call debut_PGB("Inv. Pole Figures calculation in progress", I_Step_G, N_Step_G)
        ' The symmetry comes from les_spaces_groupes at index Spatial_Grp - 1, so the phase holds
        ' a one-based group number into this zero-based array; it is a different source from
        ' la_Phase.SYM used above.
        Select Case les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM
            Case "O"
                ' The cubic route sets Symm_Cristal to "CUBI", fills MdL through MdeL_Cub, and is
                ' the only route that calls CSYMP and the cubic kernel CKLMHI_IPF.
                Symm_Cristal = "CUBI"
                MdeL_Cub(MdL)
                ' capite_IPF must run before the kernel and harmonic routines: it sets CFI and the
                ' grid sizes Nb_Case and Nb_Couronne that they loop over, and it reallocates vfpp.
                Call capite_IPF()
                Call Calcul_Qlmn()
                Call CSYMP(Lmaxp)
                Call CKLMHI_IPF()
                Call CALCSP_IPF()
                ' Each figure is computed and written before the next one starts, and active_PGB
                ' receives the figure number so the bar moves within the current step.
                For nfdpi As Integer = 1 To Nbfdpinv
                    Call active_PGB(nfdpi, Nbfdpinv, I_Step_G, N_Step_G)
                    Call calfpinv_cub(nfdpi)
                    Call ECRITURE_IPF(nfdpi)
                Next nfdpi

            Case "T"
                ' Whichever button closes the dialog, the outcome is the same: the run is marked
                ' failed and the bar is closed before leaving, so the final progress check at the
                ' end is not reached.
                Dim un_message As New MessageBox("This crystal symmetry " & Chr(34) & "T" & Chr(34) & " is not yet implemented in the TORVATRO inverse pole figure calculation.", False, False, "echec")
                Dim dr_ipf As DialogResult = un_message.ShowDialog()
                If dr_ipf = System.Windows.Forms.DialogResult.Yes Then
                ElseIf dr_ipf = System.Windows.Forms.DialogResult.No Then
                Else
                End If
                Texturex_Succes = False
                Call fin_PGB()
                Exit Sub

            Case "D6"
                ' Only csa is set on this route, as c over a from the lattice parameters, before
                ' MDEL fills MdL.
                csa = la_Phase.latt_c / la_Phase.latt_a
                Call MDEL(MdL)
                Call capite_IPF()
                Call Calcul_Qlmn()
                Call CKLMHI_BS_IPF()
                Call CALCSP_BS_IPF()
                For nfdpi As Integer = 1 To Nbfdpinv
                    Call active_PGB(nfdpi, Nbfdpinv, I_Step_G, N_Step_G)
                    Call calfpinv_BS(nfdpi)
                    Call ECRITURE_IPF(nfdpi)
                Next nfdpi

            Case "C6"
                'AXIAL
                Dim un_message As New MessageBox("This crystal symmetry " & Chr(34) & "C6" & Chr(34) & " is not yet implemented in the TORVATRO inverse pole figure calculation.", False, False, "echec")
                Dim dr_ipf As DialogResult = un_message.ShowDialog()
                If dr_ipf = System.Windows.Forms.DialogResult.Yes Then
                ElseIf dr_ipf = System.Windows.Forms.DialogResult.No Then
                Else
                End If
                Texturex_Succes = False
                Call fin_PGB()
                Exit Sub

            ' D3 uses the Pair_Impair kernel and harmonic routines, which cover odd degrees l as
            ' well as even ones, and calfpinv_Pair_Impair_BS to match their indexing.
            Case "D3"
                csa = la_Phase.latt_c / la_Phase.latt_a

                Call MDEL(MdL)
                Call capite_IPF()
                Call Calcul_Qlmn()
                Call CKLMHI_BS_Pair_Impair_IPF()
                Call CALCSP_BS_pair_Impair_IPF()
                For nfdpi As Integer = 1 To Nbfdpinv
                    Call active_PGB(nfdpi, Nbfdpinv, I_Step_G, N_Step_G)
                    Call calfpinv_Pair_Impair_BS(nfdpi)
                    Call ECRITURE_IPF(nfdpi)
                Next nfdpi

            Case "C3"
                Dim un_message As New MessageBox("This crystal symmetry " & Chr(34) & "C3" & Chr(34) & " is not yet implemented in the TORVATRO inverse pole figure calculation.", False, False, "echec")
                Dim dr_ipf As DialogResult = un_message.ShowDialog()
                If dr_ipf = System.Windows.Forms.DialogResult.Yes Then
                ElseIf dr_ipf = System.Windows.Forms.DialogResult.No Then
                Else
                End If
                Texturex_Succes = False
                Call fin_PGB()
                Exit Sub

            Case "D4"
                ' For D4, csa comes from c over a, while bsa is fixed at 1.0 rather than taken
                ' from latt_b.
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = 1.0#
                Call MDEL(MdL)
                Call capite_IPF()
                Call Calcul_Qlmn()
                Call CKLMHI_BS_IPF()
                Call CALCSP_BS_IPF()
                For nfdpi As Integer = 1 To Nbfdpinv
                    Call active_PGB(nfdpi, Nbfdpinv, I_Step_G, N_Step_G)
                    Call calfpinv_BS(nfdpi)
                    Call ECRITURE_IPF(nfdpi)
                Next nfdpi

            Case "C4"
                Dim un_message As New MessageBox("This crystal symmetry " & Chr(34) & "C4" & Chr(34) & " is not yet implemented in the TORVATRO inverse pole figure calculation.", False, False, "echec")
                Dim dr_ipf As DialogResult = un_message.ShowDialog()
                If dr_ipf = System.Windows.Forms.DialogResult.Yes Then
                ElseIf dr_ipf = System.Windows.Forms.DialogResult.No Then
                Else
                End If
                Texturex_Succes = False
                Call fin_PGB()
                Exit Sub

            Case "D2"
                ' D2 is the only route here that takes both ratios from the lattice, b over a and
                ' c over a.
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                Call MDEL(MdL)
                Call capite_IPF()
                Call Calcul_Qlmn()
                Call CKLMHI_BS_IPF()
                Call CALCSP_BS_IPF()
                For nfdpi As Integer = 1 To Nbfdpinv
                    Call active_PGB(nfdpi, Nbfdpinv, I_Step_G, N_Step_G)
                    Call calfpinv_BS(nfdpi)
                    Call ECRITURE_IPF(nfdpi)
                Next nfdpi

            Case "C2"
                '   Simplification liee a la presence dun axe de symetrie t.
                Call MDEL(MdL)
                Call capite_IPF()
                Call Calcul_Qlmn()
                Call CKLMHI_BS_Cyclique_IPF()

                Call CALCSP_BS_IPF()
                For nfdpi As Integer = 1 To Nbfdpinv
                    Call active_PGB(nfdpi, Nbfdpinv, I_Step_G, N_Step_G)
                    Call calfpinv_BS_Cyclique(nfdpi)
                    Call ECRITURE_IPF(nfdpi)
                Next nfdpi

            Case "C1"
                Dim un_message As New MessageBox("This crystal symmetry " & Chr(34) & "C1" & Chr(34) & " is not yet implemented in the TORVATRO inverse pole figure calculation.", False, False, "echec")
                Dim dr_ipf As DialogResult = un_message.ShowDialog()
                If dr_ipf = System.Windows.Forms.DialogResult.Yes Then
                ElseIf dr_ipf = System.Windows.Forms.DialogResult.No Then
                Else
                End If
                Texturex_Succes = False
                Call fin_PGB()
                Exit Sub

            Case Else
                ' Any symmetry code outside the listed cases lands here and is named in the
                ' message.
                Dim un_message As New MessageBox("Inverse pole figure calculation : the symmetry is not recognized : " & les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM, False, False, "echec")
                Dim dr_ipf As DialogResult = un_message.ShowDialog()
                If dr_ipf = System.Windows.Forms.DialogResult.Yes Then
                ElseIf dr_ipf = System.Windows.Forms.DialogResult.No Then
                Else
                End If
                Texturex_Succes = False
                Call fin_PGB()
                Exit Sub

        End Select
        ' fin_PGB closes the bar only when this was the last planned step or when no step count
        ' was set; otherwise the bar stays open for later steps.
        If N_Step_G = I_Step_G Or N_Step_G = 0 Then Call fin_PGB()

    End Sub


    ''' <summary>
    ''' Converts each direction Xn_inv(1..3, ifp) into angles and checks the grid parameters;
    ''' problems raise message boxes but never stop the run.
    ''' </summary>
    Private Sub capite_IPF()

        '     ************************************************************************
        '   controle des figures .. 
        '    **********************************************************************
        Dim x1 As Double, x2 As Double, x3 As Double
        Dim d As Double
        For ifp As Integer = 1 To Nbfdpinv
            x1 = Xn_inv(1, ifp)
            x2 = Xn_inv(2, ifp)
            x3 = Xn_inv(3, ifp)

            d = Math.Sqrt(x1 * x1 + x2 * x2 + x3 * x3)

            ' Directions are scaled to unit length, but a near-zero vector only raises a warning
            ' and its raw components go on into the angle step.
            If d > 0.0000001 Then
                x1 = x1 / d
                x2 = x2 / d
                x3 = x3 / d
            Else
                MsgBox(" ** at least one inverse pole figure is not well defined (norme is close to zero) **")
            End If


            ' A direction whose x1²+x2² is below 1e-7 lies almost along axis 3 and gets both
            ' angles set to zero, which avoids dividing by a zero horizontal length in the azimuth
            ' formula.
            If x1 * x1 + x2 * x2 < 0.0000001 Then
                CFI(ifp) = 0.0
                CBETA(ifp) = 0.0


            Else
                ' CFI is the angle from axis 3 and CBETA the azimuth from axis 1, taken with Acos
                ' so it lies in 0..π. Example: Xn_inv = (1, 1, 0) normalises to (0.707, 0.707, 0),
                ' giving CFI = Acos(0) = π/2 and CBETA = Acos(0.707 / 1) = π/4.
                CFI(ifp) = Math.Acos(x3)
                CBETA(ifp) = Math.Acos(x1 / Math.Sqrt(x1 * x1 + x2 * x2))
            End If
        Next ifp
        '    ************************************************************************
        '   controle des nombres de figures, de cases en azimut et de decli ...
        '    ************************************************************************
        If NbFigure > ifig_max Or NbFigure < 0 Then
            ' NbFigure must lie between 0 and ifig_max, and a count outside that range only raises
            ' a warning.
            MsgBox(" ** ATTENTION, the number of pole figures is too large (or negative) **")
        End If
        ' Adding 0.5 before Int rounds to the nearest count: a 5 degree step gives 72 cells, and a
        ' 7 degree step gives Int(51.93) = 51.
        Nb_Case = Int(360.0 / Pas_Azimuth_deg + 0.5)
        ' A cell count outside 4..icase_max falls back to a 1 degree step, which gives 360 cells.
        If Nb_Case > icase_max Or Nb_Case < 4 Then
            MsgBox("** ATTENTION, the step in azimuth is too small or too large **" & vbCrLf & "Try to continue with default values.")
            Pas_Azimuth_deg = 1.0
            Nb_Case = Int(360.0 / Pas_Azimuth_deg + 0.5)
        End If
        ' Only 0.01 is added here, so the count is truncated while a quotient such as 17.9999 from
        ' rounding still reaches 18; a 5 degree step gives 18 rings and a 7 degree step gives 12.
        Nb_Couronne = Int(90.0 / Pas_Decli_deg + 0.01)
        If Nb_Couronne > icou_max Or Nb_Couronne < 4 Then
            MsgBox(" ** ATTENTION, the step in declination is too small or too large **" & vbCrLf & "Try to continue with default values.")
            Pas_Decli_deg = 1.0
            Nb_Couronne = Int(90.0 / Pas_Decli_deg + 0.01)
        End If
        ' IW_Case and IW_Cour must each be 0 or 1, and other values are only reported.
        If IW_Case > 1 Or IW_Case < 0 Or IW_Cour > 1 Or IW_Cour < 0 Then
            MsgBox("** ATTENTION, the values of the parameters controling the grid type are incorrect (should be 0 or 1) **")
        End If
        ' ReDim without Preserve drops earlier contents, so TCOS, TSIN and vfpp start at zero with
        ' the new sizes each time; vfpp keeps one declination row beyond Nb_Couronne for each
        ' figure.
        ReDim TCOS(Nb_Case, Lmaxm + 1), TSIN(Nb_Case, Lmaxm + 1)
        ReDim vfpp(Nb_Case, Nb_Couronne + 1, Nbfdpinv)
    End Sub
    ''' <summary>
    ''' Builds the cubic kernel: for every ring and cell, it fills XK_IPF for each even degree l
    ''' from 4 and each k up to MdL(l) with a cosine series in declination, weighted by cos(kordu ×
    ''' azimuth) and BB(l, k, ii).
    ''' </summary>
    Private Sub CKLMHI_IPF()
        Dim l As Integer
        Dim m As Integer
        Dim kl As Integer
        Dim mk As Integer
        Dim kordu As Integer
        Dim taycont As Double
        Dim tayquad As Double
        Dim rdecli(icou_max) As Double
        Dim pi_n(icase_max) As Double


        ' Ring icou sits at declination Decli_ini + (icou-1)·Pas_Decli_rad and cell icase at
        ' azimuth Azimuth_ini + (icase-1)·Pas_Azimuth_rad, both in radians; every kernel routine
        ' builds these same two tables.
        For icou As Integer = 1 To Nb_Couronne
            rdecli(icou) = (icou - 1) * Pas_Decli_rad + Decli_ini
        Next

        For icase As Integer = 1 To Nb_Case
            pi_n(icase) = (icase - 1) * Pas_Azimuth_rad + Azimuth_ini
        Next

        For icou As Integer = 1 To Nb_Couronne
            For icase As Integer = 1 To Nb_Case
                '        ****************************************************************
                '        Programme does not compute odd only odd terms would be 0 or 1, see (Bhattacharyya et al., 1994 )
                '        ****************************************************************
                For l = 4 To Lmaxp Step 2
                    ' kl maps the degree to the first index of XK_IPF (l = 4 gives 1, l = 6 gives
                    ' 2), and m counts the orders visited; for example, l = 8 gives m = 3 and
                    ' kordu = 0, 4, 8.
                    kl = l / 2 - 1
                    mk = MdL(l)
                    m = l / 4 + 1
                    tayquad = Math.Sqrt(4 * l + 2)
                    For k As Integer = 1 To mk
                        taycont = 0.0
                        For ii As Integer = 1 To m
                            kordu = 4 * (ii - 1)
                            ' The n = 0 product enters at half weight and each even n term at full
                            ' weight, all scaled by sqrt(4l + 2).
                            tayquad = X_Qlmn(l, kordu, 0) * X_Qlmn(l, 0, 0) * Math.Sqrt(4 * l + 2) / 2.0
                            For j As Integer = 2 To l Step 2
                                tayquad = tayquad + X_Qlmn(l, kordu, j) * X_Qlmn(l, 0, j) * Math.Sqrt(4 * l + 2) * Math.Cos(j * rdecli(icou))
                            Next j
                            ' Orders step by 4, so only multiples of 4 appear in the azimuth
                            ' factor.
                            taycont = Math.Cos(kordu * pi_n(icase)) * tayquad * BB(l, k, ii) + taycont
                        Next ii
                        XK_IPF(kl, k, icou, icase) = taycont
                    Next k
                Next l
            Next icase
        Next icou

    End Sub
    ''' <summary>
    ''' Kernel for the D6, D4 and D2 routes: it fills XK_IPF(l/2, k, ring, cell) for even l from 2
    ''' with order z = (k-1)·MulZ, then clears near-zero entries.
    ''' </summary>
    Private Sub CKLMHI_BS_IPF()
        Dim l As Integer
        Dim m As Integer
        Dim mk As Integer
        Dim k As Integer
        Dim coef As Double
        Dim tq As Double
        Dim taycont As Double
        Dim tayquad As Double
        Dim rdecli(icou_max) As Double
        Dim pi_n(icase_max) As Double
        Dim smkl As Double
        Dim csk As Double
        Dim base As Double
        Dim z As Integer

        ' csk is a quarter turn, and subtracting it inside the cosine turns the declination series
        ' into a sine series for odd orders; coef = 1/sqrt(π) is the base normalisation.
        csk = Math.PI / 2.0
        coef = 1.0 / Math.Sqrt(Math.PI)
        For icou As Integer = 1 To Nb_Couronne
            rdecli(icou) = (icou - 1) * Pas_Decli_rad + Decli_ini
        Next

        For icase As Integer = 1 To Nb_Case
            pi_n(icase) = (icase - 1) * Pas_Azimuth_rad + Azimuth_ini
        Next

        For icou As Integer = 1 To Nb_Couronne
            For icase As Integer = 1 To Nb_Case

                For l = 2 To Lmaxp Step 2
                    m = l / 2
                    mk = MdL(l)
                    tq = Math.Sqrt(4 * l + 2)

                    For k = 1 To mk
                        ' The order z sets the normalisation and sign: z = 0 uses coef/sqrt(2),
                        ' odd z uses -coef and the sine series, and base is -1 when z mod 4 is 2
                        ' or 3. With MulZ = 2, k = 1, 2, 3 give z = 0, 2, 4 and base +1, -1, +1.
                        z = (k - 1) * MulZ
                        smkl = coef
                        If z <= 0 Then smkl = coef / Math.Sqrt(2.0)
                        taycont = 0.0
                        base = 1.0
                        If (z \ 2) * 2 < z Then
                            smkl = -coef
                            taycont = csk
                            If ((z - 1) \ 4) * 4 < (z - 1) Then base = -1.0
                        Else
                            If (z \ 4) * 4 < z Then base = -1.0
                        End If

                        tayquad = X_Qlmn(l, z, 0) * X_Qlmn(l, 0, 0) * tq * base / 2.0

                        For ii As Integer = 2 To l Step 2
                            tayquad = tayquad + X_Qlmn(l, z, ii) * X_Qlmn(l, 0, ii) * tq * base * Math.Cos(ii * rdecli(icou) - taycont)
                        Next ii

                        ' The factor cos(z·azimuth) supplies the azimuth dependence of each entry.
                        XK_IPF(m, k, icou, icase) = tayquad * smkl * Math.Cos(z * pi_n(icase))
                    Next k
                Next l
            Next icase
        Next icou

        ' A second pass over the same index ranges sets values below 1e-20 in magnitude to exactly
        ' zero.
        Dim tole As Double = 1.0E-20
        For icou As Integer = 1 To Nb_Couronne
            For icase As Integer = 1 To Nb_Case
                For l = 2 To Lmaxp Step 2
                    m = l / 2
                    mk = MdL(l)
                    For k = 1 To mk
                        If Math.Abs(XK_IPF(m, k, icou, icase)) < tole Then
                            XK_IPF(m, k, icou, icase) = 0
                        End If
                    Next
                Next
            Next
        Next



    End Sub
    ''' <summary>
    ''' Kernel for the D3 route, computed like CKLMHI_BS_IPF but over every degree l from 2 to
    ''' Lmaxp, odd ones included; the first index of XK_IPF is l itself, and the declination sum
    ''' still uses even n only.
    ''' </summary>
    Private Sub CKLMHI_BS_Pair_Impair_IPF()
        Dim l As Integer
        Dim m As Integer
        Dim mk As Integer
        Dim k As Integer
        Dim coef As Double
        Dim tq As Double
        Dim taycont As Double
        Dim tayquad As Double
        Dim rdecli(icou_max) As Double
        Dim pi_n(icase_max) As Double
        Dim smkl As Double
        Dim csk As Double
        Dim base As Double
        Dim z As Integer

        csk = Math.PI / 2.0
        coef = 1.0 / Math.Sqrt(Math.PI)
        For icou As Integer = 1 To Nb_Couronne
            rdecli(icou) = (icou - 1) * Pas_Decli_rad + Decli_ini
        Next

        For icase As Integer = 1 To Nb_Case
            pi_n(icase) = (icase - 1) * Pas_Azimuth_rad + Azimuth_ini
        Next
        For icou As Integer = 1 To Nb_Couronne
            For icase As Integer = 1 To Nb_Case
                For l = 2 To Lmaxp Step 1
                    m = l
                    mk = MdL(l)
                    tq = Math.Sqrt(4 * l + 2)
                    For k = 1 To mk
                        z = (k - 1) * MulZ
                        smkl = coef
                        If z <= 0 Then smkl = coef / Math.Sqrt(2.0)
                        taycont = 0.0
                        base = 1.0
                        If (z \ 2) * 2 < z Then
                            smkl = -coef
                            taycont = csk
                            If ((z - 1) \ 4) * 4 < (z - 1) Then base = -1.0
                        Else
                            If (z \ 4) * 4 < z Then base = -1.0
                        End If
                        tayquad = X_Qlmn(l, z, 0) * X_Qlmn(l, 0, 0) * tq * base / 2.0
                        For ii As Integer = 2 To l Step 2
                            tayquad = tayquad + X_Qlmn(l, z, ii) * X_Qlmn(l, 0, ii) * tq * base * Math.Cos(ii * rdecli(icou) - taycont)
                        Next ii
                        XK_IPF(m, k, icou, icase) = tayquad * smkl * Math.Cos(z * pi_n(icase))
                    Next k
                Next l
            Next icase
        Next icou

        Dim tole As Double = 1.0E-20
        For icou As Integer = 1 To Nb_Couronne
            For icase As Integer = 1 To Nb_Case
                For l = 2 To Lmaxp Step 1
                    m = l
                    mk = MdL(l)
                    For k = 1 To mk
                        If Math.Abs(XK_IPF(m, k, icou, icase)) < tole Then
                            XK_IPF(m, k, icou, icase) = 0
                        End If
                    Next
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Kernel for the C2 route, built from Plgndr values at cos(declination) instead of X_Qlmn; for
    ''' each even degree 2l it stores the cosine part in XK_IPF(l, k, …) and the sine part in
    ''' XK_IPF_i(l, k, …) for orders (k-1)·MulZ.
    ''' </summary>
    Private Sub CKLMHI_BS_Cyclique_IPF()
        Dim l As Integer
        Dim m As Integer
        Dim mk As Integer
        Dim k As Integer
        Dim ec1 As Double
        Dim ec2 As Double
        Dim smkl As Double
        Dim cdeclin As Double
        Dim plgm_ldec As Double
        Dim coef As Double
        Dim rdecli(icou_max) As Double
        Dim pi_n(icase_max) As Double
        Dim lmestmum As Integer

        ' ec2 = 1/sqrt(2π) is the azimuth normalisation shared by the cosine and sine parts.
        ec2 = 1.0 / Math.Sqrt(2 * Math.PI)
        For icou As Integer = 1 To Nb_Couronne
            rdecli(icou) = (icou - 1) * Pas_Decli_rad + Decli_ini
        Next

        For icase As Integer = 1 To Nb_Case
            pi_n(icase) = (icase - 1) * Pas_Azimuth_rad + Azimuth_ini
        Next
        For icou As Integer = 1 To Nb_Couronne
            For icase As Integer = 1 To Nb_Case
                cdeclin = Math.Cos(rdecli(icou))
                ' l counts degree pairs, so the degree is m = 2l and the number of orders is m \
                ' MulZ + 1; for example, m = 4 with MulZ = 2 gives orders 0, 2, 4.
                For l = 1 To Lmaxp / 2
                    m = l * 2
                    mk = m \ MulZ + 1
                    For k = 1 To mk
                        ' VB evaluates a For limit once, when the loop starts, so reusing mk as
                        ' the order here does not change how many k are visited.
                        mk = (k - 1) * MulZ
                        Call Plgndr(m, mk, cdeclin, plgm_ldec)
                        coef = 1.0
                        ' coef becomes the product of square roots from m-mk+1 through m+mk, that
                        ' is sqrt((m+mk)!/(m-mk)!); for mk = 0 the loop is empty and coef stays 1,
                        ' and m = 2, mk = 2 gives sqrt(24).
                        For lmestmum = m - mk + 1 To m + mk
                            coef = coef * Math.Sqrt(lmestmum)
                        Next lmestmum
                        ' Dividing by coef and multiplying by sqrt((2m+1)/π)/2 normalises the
                        ' value that Plgndr leaves in plgm_ldec.
                        plgm_ldec = plgm_ldec / coef * Math.Sqrt((m * 2 + 1) / Math.PI) / 2.0
                        smkl = ec2
                        ' cos and sin of mk × azimuth split the same normalised value into the two
                        ' tables.
                        ec1 = plgm_ldec * smkl * Math.Cos(mk * pi_n(icase))
                        XK_IPF(l, k, icou, icase) = ec1
                        ec1 = plgm_ldec * smkl * Math.Sin(mk * pi_n(icase))
                        XK_IPF_i(l, k, icou, icase) = ec1
                    Next k
                Next l
            Next icase
        Next icou
        ' The cleanup pass indexes by l/2 for even l and limits k by MdL(l), and it flushes both
        ' the cosine and sine tables below 1e-20.
        Dim tole As Double = 1.0E-20
        For icou As Integer = 1 To Nb_Couronne
            For icase As Integer = 1 To Nb_Case
                For l = 2 To Lmaxp Step 2
                    m = l / 2
                    mk = MdL(l)
                    For k = 1 To mk
                        If Math.Abs(XK_IPF(m, k, icou, icase)) < tole Then
                            XK_IPF(m, k, icou, icase) = 0
                        End If
                        If Math.Abs(XK_IPF_i(m, k, icou, icase)) < tole Then
                            XK_IPF_i(m, k, icou, icase) = 0
                        End If
                    Next
                Next
            Next
        Next
        If Ecriture_Log >= 1 Then
            For nfdpi As Integer = 1 To NbFigure
                m = 2
                l = m / 2
                mk = ml(l)
                m = Lmaxp
                l = m / 2
                mk = ml(l)
            Next nfdpi
        End If
    End Sub
    ''' <summary>
    ''' Fills PLNK_IPF(l/2, mk+1, figure) for every even degree l from 2, every order mk from 0 to l
    ''' and every figure direction, as a Fourier series in that direction's polar angle CFI.
    ''' </summary>
    Private Sub CALCSP_IPF()
        Dim l As Integer
        Dim mk As Integer
        Dim n As Integer
        Dim m As Integer
        Dim lp1 As Integer
        Dim kp1 As Integer
        Dim sgn As Integer
        Dim surnor As Double
        Dim tern As Double
        Dim encor As Double
        Dim xss As Double
        Dim phi As Double
        Dim cxq(Lmaxm / 2 + 1) As Double

        '***************************************************************
        For l = 2 To Lmaxp Step 2
            m = l / 2
            surnor = Math.Sqrt(4 * l + 2)
            ' sgn flips with each order, starting positive at mk = 0, so even orders take the
            ' cosine sum and odd orders the sine sum; tern gives the signs +1, +1, -1, -1, +1 for
            ' mk = 0 to 4.
            sgn = -1
            For mk = 0 To l
                lp1 = mk + 1
                sgn = -sgn
                If sgn > 0 Then
                    tern = ((-1.0) ^ (mk / 2.0))
                Else
                    tern = ((-1.0) ^ ((mk - 1) / 2.0))
                End If
                ' The coefficients do not depend on the direction, so they are built once per
                ' order in cxq at slot n/2 + 1; the largest slot, Lmaxp/2 + 1, must fit the bound
                ' Lmaxm/2 + 1.
                For n = 0 To l Step 2
                    kp1 = n / 2 + 1
                    xss = 1.0
                    If n = 0 Then xss = 0.5
                    cxq(kp1) = tern * xss * surnor * X_Qlmn(l, mk, n) * X_Qlmn(l, 0, n)
                Next n
                For nfdpi As Integer = 1 To Nbfdpinv
                    phi = CFI(nfdpi)
                    xss = 0.0
                    ' Example: for l = 4 and mk = 3, sgn is negative and tern is -1, so the result
                    ' is cxq(2)·sin(2φ) + cxq(3)·sin(4φ); the sine sum starts at n = 2 because
                    ' sin(0) is zero.
                    If sgn > 0 Then
                        For n = 0 To l Step 2
                            kp1 = n / 2 + 1
                            encor = n * phi
                            tern = cxq(kp1) * Math.Cos(encor)
                            xss = xss + tern
                        Next n
                    Else
                        For n = 2 To l Step 2
                            kp1 = n / 2 + 1
                            encor = n * phi
                            tern = cxq(kp1) * Math.Sin(encor)
                            xss = xss + tern
                        Next n
                    End If
                    PLNK_IPF(m, lp1, nfdpi) = xss
                Next nfdpi
            Next mk
        Next l

    End Sub

    ''' <summary>
    ''' Builds the same PLNK_IPF table as CALCSP_IPF, with the same index layout and weights, for
    ''' the D6, D4, D2 and C2 routes; cff gives the n = 0 term its weight of 0.5.
    ''' </summary>
    Private Sub CALCSP_BS_IPF()
        Dim l As Integer
        Dim mk As Integer
        Dim n As Integer
        Dim m As Integer
        Dim lp1 As Integer
        Dim kp1 As Integer
        Dim sgn As Integer
        Dim surnor As Double
        Dim tern As Double
        Dim encor As Double
        Dim xss As Double
        Dim phi As Double
        Dim cxq(Lmaxm / 2 + 1) As Double
        Dim cff As Double

        '***************************************************************
        For l = 2 To Lmaxp Step 2
            m = l / 2
            surnor = Math.Sqrt(4 * l + 2)
            sgn = -1
            For mk = 0 To l
                lp1 = mk + 1
                sgn = -sgn
                If sgn > 0 Then
                    tern = ((-1) ^ (mk / 2.0))
                Else
                    tern = ((-1) ^ ((mk - 1) / 2.0))
                End If
                For n = 0 To l Step 2
                    kp1 = n / 2 + 1
                    If n = 0 Then
                        cff = 0.5
                    Else
                        cff = 1.0


                    End If
                    cxq(kp1) = tern * cff * surnor * X_Qlmn(l, mk, n) * X_Qlmn(l, 0, n)
                Next n
                For nfdpi As Integer = 1 To Nbfdpinv
                    phi = CFI(nfdpi)
                    xss = 0.0
                    If sgn > 0 Then
                        For n = 0 To l Step 2
                            kp1 = n / 2 + 1
                            encor = n * phi
                            tern = cxq(kp1) * Math.Cos(encor)
                            xss = xss + tern
                        Next n
                    Else
                        For n = 2 To l Step 2
                            kp1 = n / 2 + 1
                            encor = n * phi
                            tern = cxq(kp1) * Math.Sin(encor)
                            xss = xss + tern
                        Next n
                    End If
                    PLNK_IPF(m, lp1, nfdpi) = xss
                Next nfdpi
            Next mk
        Next l
    End Sub


    ''' <summary>
    ''' D3 version: l runs over every degree from 2 and n over every value 0..l, odd ones included;
    ''' results go to PLNK_IPF(l, mk+1, figure) and cxq uses slot n + 1, so Lmaxp must not exceed
    ''' Lmaxm.
    ''' </summary>
    Private Sub CALCSP_BS_pair_Impair_IPF()
        Dim l As Integer
        Dim mk As Integer
        Dim n As Integer
        Dim m As Integer
        Dim lp1 As Integer
        Dim kp1 As Integer
        Dim sgn As Integer
        Dim surnor As Double
        Dim tern As Double
        Dim encor As Double
        Dim xss As Double
        Dim phi As Double
        Dim cxq(Lmaxm + 1) As Double
        Dim cff As Double

        '***************************************************************
        For l = 2 To Lmaxp

            m = l
            surnor = Math.Sqrt(4 * l + 2)
            sgn = -1
            For mk = 0 To l
                lp1 = mk + 1
                sgn = -sgn
                If sgn > 0 Then
                    tern = ((-1) ^ (mk / 2.0))
                Else
                    tern = ((-1) ^ ((mk - 1) / 2.0))
                End If
                For n = 0 To l
                    kp1 = n + 1

                    If n = 0 Then
                        cff = 0.5
                    Else
                        cff = 1.0


                    End If

                    cxq(kp1) = tern * cff * surnor * X_Qlmn(l, mk, n) * X_Qlmn(l, 0, n)
                Next n
                For nfdpi As Integer = 1 To Nbfdpinv
                    phi = CFI(nfdpi)
                    xss = 0.0
                    If sgn > 0 Then
                        For n = 0 To l
                            kp1 = n + 1
                            encor = n * phi
                            tern = cxq(kp1) * Math.Cos(encor)
                            xss = xss + tern
                        Next n
                    Else
                        ' As in the even-only routines, the sine sum for odd orders starts at n =
                        ' 2.
                        For n = 2 To l
                            kp1 = n + 1
                            encor = n * phi
                            tern = cxq(kp1) * Math.Sin(encor)
                            xss = xss + tern
                        Next n
                    End If
                    PLNK_IPF(m, lp1, nfdpi) = xss
                Next nfdpi
            Next mk
        Next l
    End Sub

End Class

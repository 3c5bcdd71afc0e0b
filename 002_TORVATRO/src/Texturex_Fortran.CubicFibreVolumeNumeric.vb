' Computes, for each component row of Composante_Fract_Vol, a volume fraction (column 8, as a
' percentage) and a series value at or along the component (column 9), using the shared expansion
' coefficients Coef_C and Coef_CI. Cvolht08 handles components typed "c" or "C" with a closed form
' per series order. Cvol_fibre_Euler_num_Cub handles fibres typed "e" or "E": it sums the series
' over a one-degree grid of Euler angles around the fibre and also fills fgt_fibre with the
' profile along it. Both call the PreCalCos routines and then PLMN1 to refresh the shared CS1, CS2
' and PL tables before any series term is read. The fibre routine reads lmin, which in this file
' is only assigned in Cvolht08.
Partial Class Texturex_Fortran

#Region "Poles_figure"

    ''' <summary>
    ''' Loops over all components and skips any whose type is not "c" or "C". For each one it
    ''' derives the volume inside the angular tolerance of column 7 from the series coefficients.
    ''' Components of other types keep their columns 8 and 9 untouched.
    ''' </summary>
    Private Sub Cvolht08()
        Dim lmax As Integer
        Dim i As Integer
        Dim Iw As Integer
        Dim k As Integer
        Dim L As Integer
        Dim mh As Integer

        Dim sc As Double
        Dim c1r As Double
        Dim c2r As Double
        Dim c1i As Double
        Dim c2i As Double
        Dim fg0 As Double
        Dim fg1 As Double
        Dim c1rsc As Double
        Dim c1rcc As Double
        Dim c1isc As Double
        Dim c1icc As Double
        Dim p4 As Double
        Dim p1 As Double
        Dim p2 As Double
        Dim p As Double
        Dim Vtot As Double
        Dim Dvol As Double
        Dim s As Double
        Dim f2 As Double
        Dim dh8 As Double


        ' Series orders start at 2. The constant term comes instead from the 1 that f2 starts at
        ' and from the dh8 - Sin(dh8) part of Dvol. The fibre routine below also starts all its
        ' sums at lmin.
        lmin = 2

        For i = 1 To Nb_Fract_Vol

            ' ----- orientations idéales ----
            If Type_composante(i) = "c" Or Type_composante(i) = "C" Then

                ' Tolerance in radians. A tolerance of 0 makes every Sin(k*dh8) term and dh8 -
                ' Sin(dh8) zero, so Dvol comes out as 0.
                dh8 = Composante_Fract_Vol(i, 7) * rad
                '-----------------------------------------------------------------
                ' Precalcul des fonctions trigonométriques
                '-----------------------------------------------------------------

                PreCalCos(Composante_Fract_Vol(i, 1) * rad, Composante_Fract_Vol(i, 2) * rad, Composante_Fract_Vol(i, 3) * rad)

                '-----------------------------------------------------  
                '   Calcul des polynômes de Legendre généralisés
                '-----------------------------------------------------
                PLMN1()

                ' Vtot sums each order's weighted contribution to the volume. f2 starts at 1 and
                ' sums every term of every order, giving the series value at the component
                ' orientation itself, which is stored in column 9.
                Vtot = 0.0
                f2 = 1

                '-----------------------------------
                'Développement en série de fourier
                '-----------------------------------

                For k = lmin To Lmaxp
                    ' Number of Iw rows used at order k. For example, with k = 6 and MulZ = 4,
                    ' Int(1.5) + 1 gives 2, so Iw runs from 1 to 2. Because k begins at 2, lmax is
                    ' at least 1.
                    lmax = CInt(Int(k / MulZ) + 1)

                    s = 0
                    For Iw = 1 To lmax

                        ' sc is negated at the top of each L pass, so it is +1 for L = 0, -1 for L
                        ' = 1, and keeps alternating. It sets the sign with which the second PL
                        ' column is combined with the first.
                        sc = -1.0
                        If Iw = 1 Then
                            ' The first Iw row is weighted by un_sur_deux and every later row by
                            ' un_sur_RAC2.
                            fg0 = un_sur_deux
                        Else
                            fg0 = un_sur_RAC2
                        End If

                        ' ----- developpement / composantes exp(ip1) ----
                        For L = 0 To k
                            sc = -sc
                            mh = L + 1
                            If L = 0 Then
                                ' The L = 0 term counts once and each L > 0 term counts twice.
                                fg1 = one_d
                            Else
                                fg1 = two_d
                            End If
                            ' For even L the two PL columns enter as real parts, and for odd L as
                            ' imaginary parts. The other part is zero in both cases.
                            If L Mod 2 = 0 Then
                                c1r = PL(k, Iw, mh, 1)
                                c1i = zero_d
                                c2r = PL(k, Iw, mh, 2)
                                c2i = zero_d
                            Else
                                c1r = zero_d
                                c1i = PL(k, Iw, mh, 1)
                                c2r = zero_d
                                c2i = PL(k, Iw, mh, 2)
                            End If

                            ' Sums and differences of the two PL columns under the alternating
                            ' sign, in both real and imaginary parts, ready to be mixed with CS2
                            ' row Iw.
                            c1rsc = c1r + sc * c2r
                            c1icc = c1i - sc * c2i
                            c1isc = c1i + sc * c2i
                            c1rcc = c1r - sc * c2r

                            ' p4 and p mix these sums and differences with the two CS2 columns of
                            ' row Iw.
                            p4 = CS2(Iw, 1) * c1rsc - CS2(Iw, 2) * c1icc
                            p = CS2(Iw, 1) * c1isc + CS2(Iw, 2) * c1rcc
                            ' p1 and p2 are the real and imaginary parts of the complex product of
                            ' CS1 row mh with (p4, p), scaled by fg0 and fg1.
                            p1 = fg0 * fg1 * (CS1(mh, 1) * p4 - CS1(mh, 2) * p)
                            p2 = fg0 * fg1 * (CS1(mh, 2) * p4 + CS1(mh, 1) * p)

                            ' Real part of the product with the coefficient pair (Coef_C,
                            ' Coef_CI). It is added both to this order's sum s and to the running
                            ' total f2.
                            s = s + p1 * Coef_C(k, Iw, mh) - p2 * Coef_CI(k, Iw, mh)

                            f2 = f2 + p1 * Coef_C(k, Iw, mh) - p2 * Coef_CI(k, Iw, mh)
                        Next L

                    Next Iw

                    ' Weights order k by (Sin(k dh8)/k - Sin((k+1) dh8)/(k+1)) / (2k + 1). Since k
                    ' starts at lmin = 2, no division is by zero. For dh8 = 0 every weight is 0.
                    Vtot = Vtot + s * (Math.Sin(k * dh8) / k - Math.Sin((k + 1) * dh8) / (k + 1)) / (2 * k + 1)

                Next k

                ' Volume of the tolerance region: the constant part dh8 - Sin(dh8) plus the series
                ' part Vtot, scaled by xKc / π.
                Dvol = xKc / Math.PI * (dh8 - Math.Sin(dh8) + Vtot)

                ' Column 8 receives the volume as a percentage and column 9 the series value at
                ' the orientation, both narrowed to Single.
                Composante_Fract_Vol(i, 8) = CSng(Dvol * 100.0)
                Composante_Fract_Vol(i, 9) = CSng(f2)

                'composante idéale
            End If

        Next i

        'on a calculé les volumes des composantes idéales

    End Sub

#End Region

#Region "Volume par fibres"

    ''' <summary>
    ''' Handles fibre components typed "e" or "E". Exactly one of the three Euler-angle ranges in
    ''' columns 1-6 must be open (ends more than 0.001 degree apart) and the other two closed (ends
    ''' within 1e-7). The branch for the open angle then integrates the series over a box twice the
    ''' tolerance wide around the fibre and builds the profile along it. A component matching none
    ''' of the three patterns is still counted in ifib, but gets no column 8 or 9 and no
    ''' Nb_Points_Fibre entry.
    ''' </summary>
    Sub Cvol_fibre_Euler_num_Cub()

        ''espace des angles d'orientation
        ''espace des angles de désorientation
        ''espace des orientations

        Dim m_Ng(360, 90) As Integer
        Dim CSG1(3, 3) As Double
        Dim CSG2(3, 3) As Double
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim L As Integer
        Dim mh As Integer
        Dim p As Integer
        Dim iw As Integer
        Dim i1 As Integer
        Dim iw1 As Integer
        Dim kbb As Integer
        Dim Type_p As Integer
        Dim nsect As Integer
        Dim ifib As Integer
        Dim fg1 As Double
        Dim p1 As Double
        Dim p2 As Double
        Dim v2 As Double
        Dim v1 As Double
        Dim v As Double
        Dim vpsi As Double
        Dim vdel As Double
        Dim abb As Double
        Dim du As Double
        Dim be As Double
        Dim bi As Double

        Dim da As Double
        Dim V01 As Double

        Dim dtpas As Double
        Dim dpas As Double
        Dim npas0 As Integer
        Dim npas As Integer
        Dim nb_dpas As Integer
        Dim Phi1r As Double
        Dim Phir As Double
        Dim Phi2r As Double
        Dim Phi1rini As Double
        Dim Phi1rrst As Double
        Dim Phirini As Double
        Dim Phirrst As Double
        Dim Phi2rini As Double
        Dim Phi2rrst As Double
        Dim ip As Integer

        Dim Phi1EV As Double
        Dim Phi1EVmax As Double
        Dim PhiEV As Double
        Dim PhiEVmax As Double
        Dim Phi2EV As Double
        Dim Phi2EVmax As Double
        Dim Angl_tol As Double

        Dim dphilim As Double
        Dim dphi1lim As Double
        Dim nsectmax As Integer
        Dim Orientation As Double
        Dim Angle_devers_EQ_SC As Double
        Dim devers As Double
        Dim rrad As Double
        Dim Fgt As Double
        Dim ieth As Double
        Dim tmp As Double

        ' Grid step of 1 degree. dpas is the same step in radians, used as each cell's width in
        ' φ1, Φ and φ2.
        dtpas = 1.0

        dpas = dtpas * rad

        ' Counts the fibre components first, so that fgt_fibre and Nb_Points_Fibre can be sized
        ' before the main loop.
        Nb_Fibre_Euler = 0

        For i1 = 1 To Nb_Fract_Vol
            If (Type_composante(i1) = "e" Or Type_composante(i1) = "E") Then Nb_Fibre_Euler += 1
        Next i1

        If Nb_Fibre_Euler > 0 Then

            ' The second dimension is sized from the largest of the three limits at 1 degree
            ' steps, so the profile of a φ1, Φ or φ2 fibre fits. Only index 1 of the first
            ' dimension is written in this routine.
            ReDim fgt_fibre(4,
                            CInt(Int(Math.Max(Phi1_limite, Math.Max(Phi_limite, Phi2_limite)) / dtpas) + 1), Nb_Fibre_Euler)
            ReDim Nb_Points_Fibre(Nb_Fibre_Euler)
            Type_p = 6
            ' Scale applied to the summed volume, built from the three angle limits. Evaluated
            ' left to right it equals (1080 / Phi1_limite) * (180 / Phi_limite) * (360 /
            ' Phi2_limite). With all three limits at 90 that is 12 * 2 * 4 = 96.
            da = (360.0 * 3.0 / Phi1_limite * 180.0 / Phi_limite * 360.0 / Phi2_limite)
            ' Fixed divisor applied together with da to each volume total before it becomes a
            ' percentage.
            V01 = 78.95683520871486
            I_Step_G = 3
            ' The progress bar is opened once for all fibres. active_PGB then updates it per
            ' component and per step along each fibre, and fin_PGB closes it after the loop.
            debut_PGB("Volume fraction calculation in progress", I_Step_G, N_Step_G)

            ' ifib advances only for fibre components, so it indexes fgt_fibre and Nb_Points_Fibre
            ' in the order the fibres appear in the table.
            ifib = 0
            For i1 = 1 To Nb_Fract_Vol
                Call active_PGB(i1 - 1, Nb_Fract_Vol - 1, I_Step_G, N_Step_G)

                If (Type_composante(i1) = "e" Or Type_composante(i1) = "E") Then
                    ifib += 1

                    ' The tolerance in radians sets both the half-width of the grid around the
                    ' fibre and the largest accepted disorientation.
                    Angl_tol = Composante_Fract_Vol(i1, 7) * rad

                    ' Columns 1-6 hold the start and end of φ1, Φ and φ2 in degrees. The radian
                    ' copies below are taken before the Min calls inside each branch, so they keep
                    ' the unclipped values.
                    Phi1rini = Composante_Fract_Vol(i1, 1)
                    Phi1rrst = Composante_Fract_Vol(i1, 2)
                    Phirini = Composante_Fract_Vol(i1, 3)
                    Phirrst = Composante_Fract_Vol(i1, 4)
                    Phi2rini = Composante_Fract_Vol(i1, 5)
                    Phi2rrst = Composante_Fract_Vol(i1, 6)

                    Phi1EV = Phi1rini * rad
                    Phi1EVmax = Phi1rrst * rad
                    PhiEV = Phirini * rad
                    PhiEVmax = Phirrst * rad
                    Phi2EV = Phi2rini * rad
                    Phi2EVmax = Phi2rrst * rad

                    ' A component with all three ranges closed only triggers a warning. Execution
                    ' goes on and, since it matches no branch, the component gets no result.
                    If Math.Abs(Phi1rini - Phi1rrst) < 0.0000001 And Math.Abs(Phirini - Phirrst) < 0.0000001 And Math.Abs(Phi2rini - Phi2rrst) < 0.0000001 Then
                        MsgBox(" *** at least one fibre is not well defined (check Euler angles range) ***")
                    End If

                    '---------------------------------------------------------------
                    ' ici l'axe de fibre s'ecrit [phi,bet,ome]euler avec
                    ' les angles d'Euler bet et ome constants et le phi variable.
                    '---------------------------------------------------------------
                    If Math.Abs(Phi1rini - Phi1rrst) > 0.001 And Math.Abs(Phirini - Phirrst) < 0.0000001 And Math.Abs(Phi2rini - Phi2rrst) < 0.0000001 Then
                        ' The φ1 range is clipped to Phi1_limite before points are counted. For
                        ' example, 0 to 90 degrees gives Int(90 / 1) + 1 = 91 points along φ1.
                        Phi1rini = Math.Min(Phi1rini, Phi1_limite)
                        Phi1rrst = Math.Min(Phi1rrst, Phi1_limite)

                        npas0 = CInt(Int(Math.Abs(Phi1rrst - Phi1rini) / dtpas) + 1)
                        ' Number of points across the tolerance box in each of the other two
                        ' angles. For example, a 5 degree tolerance gives Int(10) + 1 = 11.
                        nb_dpas = CInt(Int(2 * Angl_tol / rad / dtpas) + 1)

                        ' Two limiting Φ curves that depend on φ2: dphi1lim is built from Cos(φ2)
                        ' and dphilim from Cos(π/2 - φ2). Here they are evaluated at the fibre's
                        ' fixed φ2, to find which side of each curve the fibre's Φ lies on.
                        dphi1lim = Math.Acos(Math.Cos(Phi2EVmax) / Math.Sqrt(1 + Math.Cos(Phi2EVmax) * Math.Cos(Phi2EVmax)))
                        dphilim = Math.Acos(Math.Cos(0.5 * Math.PI - Phi2EVmax) /
                                      Math.Sqrt(1 + Math.Cos(0.5 * Math.PI - Phi2EVmax) * Math.Cos(0.5 * Math.PI - Phi2EVmax)))

                        nsectmax = 0
                        ' nsectmax records the sector: 1 means below both curves, 3 above both,
                        ' and 2 between them. If Φ equals a limit exactly, no test holds and
                        ' nsectmax stays 0. Then no grid point is ever accepted and the volume is
                        ' 0.
                        If (PhiEVmax < dphi1lim And PhiEVmax < dphilim) Then
                            nsectmax = 1
                        ElseIf (PhiEVmax > dphi1lim And PhiEVmax > dphilim) Then
                            nsectmax = 3
                        ElseIf (PhiEVmax < dphi1lim And PhiEVmax > dphilim) Or (PhiEVmax > dphi1lim And PhiEVmax < dphilim) Then
                            nsectmax = 2
                        End If

                        Orientation = 0.0
                        Angle_devers_EQ_SC = 0.0
                        rrad = 0.0
                        ' Outer walk along the fibre in 1 degree steps of φ1, npas0 points in all.
                        For i = 1 To npas0
                            Call active_PGB(i - 1, npas0 - 1, I_Step_G, N_Step_G)

                            ' φ1 starts from Phi1EV, the radian copy of the unclipped start.
                            Phi1r = Phi1EV + (i - 1) * dpas

                            du = dpas

                            ' In this block PreCalCos_Phi1 is refreshed when φ1 changes,
                            ' PreCalCos_Phi and PLMN1 when Φ changes, and PreCalCos_Phi2 when φ2
                            ' changes. Each refresh happens just before the loop that varies the
                            ' next angle.
                            PreCalCos_Phi1(Phi1r)

                            For j = 1 To nb_dpas
                                ' Φ runs from tol below to tol above the fibre value. PhiEVmax
                                ' equals PhiEV here, because the Φ range is closed.
                                Phir = PhiEVmax - Angl_tol + (j - 1) * dpas
                                ' Sin(Φ) dΦ factor of the cell. du * abb * bi is the Euler-space
                                ' volume element of one grid cell.
                                abb = Math.Sin(Phir) * dpas

                                PreCalCos_Phi(Phir)

                                '-----------------------------------------------------  
                                '   Calcul des polynômes de Legendre généralisés
                                '-----------------------------------------------------
                                PLMN1()

                                For k = 1 To nb_dpas

                                    Phi2r = Phi2EVmax - Angl_tol + (k - 1) * dpas
                                    ' The cell widths du and bi are both one degree in radians.
                                    bi = dpas

                                    PreCalCos_Phi2(Phi2r)

                                    'Si on est hors de l'espace de désorientation

                                    Fgt = -1.0E+125

                                    ' Grid points with Φ or φ2 outside 0 to their limit keep the
                                    ' sentinel -1.0E+125, so the Fgt > 0 test below excludes them.
                                    If Phir < 0.0 Or Phir > Phi_limite * rad Or Phi2r < 0.0 Or Phi2r > Phi2_limite * rad Then
                                        Fgt = -1.0E+125
                                    Else
                                        'Si on est à l'intérieur de Domaine d'orientation

                                        dphi1lim = Math.Acos(Math.Cos(Phi2r) / Math.Sqrt(1 + Math.Cos(Phi2r) * Math.Cos(Phi2r)))
                                        ' The limits are recomputed at the current φ2, so each
                                        ' grid point is tested against its own pair of curves.
                                        dphilim = Math.Acos(Math.Cos(0.5 * Math.PI - Phi2r) / Math.Sqrt(1 + Math.Cos(0.5 * Math.PI - Phi2r) * Math.Cos(0.5 * Math.PI - Phi2r)))

                                        Select Case nsectmax

                                            Case 1
                                                ' A point in the same sector as the fibre gets Fgt =
                                                ' 1, and the series is then added to it. In another
                                                ' sector the code still reaches label 55 with Fgt at
                                                ' -1.0E+125. Adding the series leaves it negative,
                                                ' so the point is rejected.
                                                If Phir < dphi1lim And Phir < dphilim Then
                                                    Fgt = 1.0
                                                    GoTo 55
                                                End If
                                            Case 2
                                                If (Phir < dphi1lim And Phir > dphilim) Or (Phir > dphi1lim And Phir < dphilim) Then
                                                    Fgt = 1.0
                                                    GoTo 55
                                                End If
                                            Case 3
                                                If Phir > dphi1lim And Phir > dphilim Then
                                                    Fgt = 1.0
                                                    GoTo 55
                                                End If

                                        End Select


                                        '-----------------------------------
                                        'Développement en série de fourier
                                        '-----------------------------------

55:                                     tmp = 1.0
                                        ' Fgt becomes 1 plus a sum over: order L from lmin to
                                        ' Lmaxp, ip from 0 to L, p from 1 to MdL(L), and iw from 0
                                        ' to L in steps of 4. Every series block in this routine
                                        ' uses these same terms.
                                        For L = lmin To Lmaxp

                                            For ip = 0 To L

                                                mh = ip + 1

                                                ' Terms with ip > 0 are doubled relative to ip = 0.
                                                If ip = 0 Then
                                                    fg1 = one_d
                                                Else
                                                    fg1 = two_d
                                                End If

                                                For p = 1 To MdL(L)

                                                    v2 = zero_d
                                                    v1 = zero_d
                                                    For iw = 0 To L Step 4
                                                        iw1 = iw + 1
                                                        ' Maps iw = 0, 4, 8, ... to third indices 1, 2, 3,
                                                        ' ... of BB. For example, for L = 8, iw takes 0, 4
                                                        ' and 8, so kbb reaches 3.
                                                        kbb = CInt(iw / 4 + 1)

                                                        ' For even ip the PL sum and difference are scaled
                                                        ' by CS2 columns 1 and 2 respectively. For odd ip
                                                        ' the two CS2 columns swap and vpsi is negated.
                                                        If (ip Mod 2 = 0) Then
                                                            vpsi = CS2(iw1, 1) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2))
                                                            vdel = CS2(iw1, 2) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                                        Else
                                                            vpsi = -(CS2(iw1, 2) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2)))
                                                            vdel = CS2(iw1, 1) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                                        End If

                                                        ' v2 and v1 are the real and imaginary parts of CS1
                                                        ' row mh times (vpsi, vdel), weighted by BB(L, p,
                                                        ' kbb) and fg1, and summed over iw.
                                                        v2 = v2 + fg1 * BB(L, p, kbb) * (CS1(mh, 1) * vpsi - CS1(mh, 2) * vdel)
                                                        v1 = v1 + fg1 * BB(L, p, kbb) * (CS1(mh, 2) * vpsi + CS1(mh, 1) * vdel)

                                                    Next iw

                                                    ' Both parts are scaled by sq_pis2. The real part of
                                                    ' their product with (Coef_C, Coef_CI) is then added
                                                    ' to Fgt.
                                                    p2 = v2 * sq_pis2
                                                    p1 = v1 * sq_pis2
                                                    Fgt = Fgt + p2 * Coef_C(L, p, mh) - p1 * Coef_CI(L, p, mh)
                                                    tmp = tmp + p2 * Coef_C(L, p, mh) - p1 * Coef_CI(L, p, mh)

                                                Next p

                                            Next ip
                                        Next L


                                    End If

                                    ' Disorientation in degrees between the reference orientation
                                    ' (current φ1 with the fibre's Φ and φ2) and the grid point.
                                    ' It is computed for every point, including those already
                                    ' rejected.
                                    Angle_Desorientation_2(Type_p, Phi1r / rad, PhiEV / rad, Phi2EV / rad, Phi1r / rad, Phir / rad, Phi2r / rad, devers, nsect)

                                    ' Converted to radians so it can be compared with Angl_tol.
                                    ieth = devers * rad

                                    ' A cell counts only if its series value is positive and the
                                    ' point lies within the tolerance of the fibre.
                                    If Fgt > 0.0 And ieth < Angl_tol Then

                                        ' Cell weight is Fgt * dφ1 * Sin(Φ) dΦ * dφ2.
                                        be = Fgt * du * abb * bi
                                        Orientation += be
                                        Angle_devers_EQ_SC += Fgt
                                        rrad += du * abb * bi

                                    End If

                                Next k

                            Next j
                        Next i
                        ' The total is scaled by da / V01 and then stored as a percentage in
                        ' column 8.
                        Orientation = Orientation * da / V01
                        rrad = rrad * da / V01

                        Composante_Fract_Vol(i1, 8) = CSng(Orientation * 100.0)

                        ' Records how many entries of fgt_fibre(1, ·, ifib) the profile pass below
                        ' fills.
                        Nb_Points_Fibre(ifib) = npas0


                        '*******************************************************************************
                        '******* Calcul de la composante tho(phi1,be,ome)  euler f(phi1r) constant ****
                        '*******************************************************************************

                        i = MulZ
                        ' v sums the positive series values met along the fibre itself.
                        v = 0.0

                        ' Second pass: the series is evaluated only at the fibre's exact Φ and φ2,
                        ' at each φ1 step.
                        For i = 1 To npas0

                            Phi1r = Phi1EV + (i - 1) * dpas

                            du = dpas

                            PreCalCos_Phi1(Phi1r)

                            PreCalCos_Phi(PhiEV)


                            '-----------------------------------------------------  
                            '   Calcul des polynômes de Legendre généralisés
                            '-----------------------------------------------------
                            PLMN1()


                            PreCalCos_Phi2(Phi2EV)

                            ' Starts from 1, and the loop below adds the same series terms as the
                            ' volume pass.
                            Fgt = 1.0

                            '-----------------------------------
                            'Développement en série de fourier
                            '-----------------------------------

                            For L = lmin To Lmaxp

                                For ip = 0 To L

                                    mh = ip + 1

                                    If ip = 0 Then
                                        fg1 = one_d
                                    Else
                                        fg1 = two_d
                                    End If

                                    For p = 1 To MdL(L)

                                        v2 = zero_d
                                        v1 = zero_d
                                        For iw = 0 To L Step 4
                                            iw1 = iw + 1
                                            kbb = CInt(iw / 4 + 1)

                                            If (ip Mod 2 = 0) Then
                                                vpsi = CS2(iw1, 1) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2))
                                                vdel = CS2(iw1, 2) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                            Else
                                                vpsi = -(CS2(iw1, 2) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2)))
                                                vdel = CS2(iw1, 1) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                            End If

                                            v2 = v2 + fg1 * BB(L, p, kbb) * (CS1(mh, 1) * vpsi - CS1(mh, 2) * vdel)
                                            v1 = v1 + fg1 * BB(L, p, kbb) * (CS1(mh, 2) * vpsi + CS1(mh, 1) * vdel)

                                        Next iw

                                        p2 = v2 * sq_pis2
                                        p1 = v1 * sq_pis2
                                        Fgt = Fgt + p2 * Coef_C(L, p, mh) - p1 * Coef_CI(L, p, mh)

                                    Next p

                                Next ip
                            Next L

                            ' Negative values are stored as 0 in the profile, at index i of row 1.
                            fgt_fibre(1, i, ifib) = Math.Max(Fgt, 0.0)

                            If Fgt > 0.0 Then
                                v += Fgt
                            End If

                        Next i

                        ' Mean over all npas0 points, with non-positive points counting as 0. For
                        ' example, values 2, -0.5 and 1 give (2 + 1) / 3 = 1.
                        Composante_Fract_Vol(i1, 9) = CSng(v / npas0)

                    End If

                    '*****************************************************************************************
                    'Calcul de la composante tho(phi,phio,omeo) de  f(phi) constant
                    '*****************************************************************************************
                    If Math.Abs(Phi1rini - Phi1rrst) < 0.0000001 And Math.Abs(Phirini - Phirrst) > 0.001 And Math.Abs(Phi2rini - Phi2rrst) < 0.0000001 Then

                        ' The Φ range is clipped to Phi_limite, and npas counts its 1 degree
                        ' points. For example, 20 to 60 degrees gives 41.
                        Phirini = Math.Min(Phirini, Phi_limite)
                        Phirrst = Math.Min(Phirrst, Phi_limite)

                        npas = CInt(Int(Math.Abs(Phirrst - Phirini) / dtpas) + 1)
                        nb_dpas = CInt(Int(2 * Angl_tol / rad / dtpas) + 1)

                        dphi1lim = Math.Acos(Math.Cos(Phi2EVmax) / Math.Sqrt(1 + Math.Cos(Phi2EVmax) * Math.Cos(Phi2EVmax)))
                        dphilim = Math.Acos(Math.Cos(0.5 * Math.PI - Phi2EVmax) /
                                      Math.Sqrt(1 + Math.Cos(0.5 * Math.PI - Phi2EVmax) * Math.Cos(0.5 * Math.PI - Phi2EVmax)))

                        nsectmax = 0
                        ' The sector is found from the fibre's first Φ (PhiEV) against the limits
                        ' at its fixed φ2. That nsectmax then applies along the whole Φ walk.
                        If (PhiEV < dphi1lim And PhiEV < dphilim) Then
                            nsectmax = 1
                        ElseIf (PhiEV > dphi1lim And PhiEV > dphilim) Then
                            nsectmax = 3
                        ElseIf (PhiEV < dphi1lim And PhiEV > dphilim) Or (PhiEV > dphi1lim And PhiEV < dphilim) Then
                            nsectmax = 2
                        End If

                        Orientation = 0.0
                        Angle_devers_EQ_SC = 0.0
                        rrad = 0.0
                        For j = 1 To npas
                            Call active_PGB(j - 1, npas - 1, I_Step_G, N_Step_G)

                            ' Φ is the variable along this fibre, so PLMN1 is refreshed once per Φ
                            ' step, outside the φ1 and φ2 loops.
                            Phir = PhiEV + (j - 1) * dpas

                            abb = Math.Sin(Phir) * dpas

                            PreCalCos_Phi(Phir)

                            '-----------------------------------------------------  
                            '   Calcul des polynômes de Legendre généralisés
                            '-----------------------------------------------------
                            PLMN1()

                            For i = 1 To nb_dpas
                                ' φ1 and φ2 span the tolerance box around the fibre's fixed
                                ' values.
                                Phi1r = Phi1EVmax - Angl_tol + (i - 1) * dpas
                                du = dtpas * rad

                                PreCalCos_Phi1(Phi1r)

                                For k = 1 To nb_dpas
                                    Phi2r = Phi2EVmax - Angl_tol + (k - 1) * dpas
                                    bi = dtpas * rad

                                    PreCalCos_Phi2(Phi2r)

                                    'Si on est hors de l'espace de désorientation

                                    Fgt = -1.0E+125


                                    ' Here φ1 and φ2 are range-checked, while Φ steps within its
                                    ' clipped range. Points outside keep the sentinel.
                                    If Phi1r < 0.0 Or Phi1r / rad > Phi1_limite Or Phi2r < 0.0 Or Phi2r > Phi2_limite * rad Then
                                        Fgt = -1.0E+125
                                    Else
                                        'Si on est à l'intérieur de Domaine d'orientation

                                        dphi1lim = Math.Acos(Math.Cos(Phi2r) / Math.Sqrt(1 + Math.Cos(Phi2r) * Math.Cos(Phi2r)))
                                        dphilim = Math.Acos(Math.Cos(0.5 * Math.PI - Phi2r) /
                                              Math.Sqrt(1 + Math.Cos(0.5 * Math.PI - Phi2r) * Math.Cos(0.5 * Math.PI - Phi2r)))

                                        Select Case nsectmax

                                            Case 1
                                                If Phir < dphi1lim And Phir < dphilim Then
                                                    Fgt = 1.0
                                                    GoTo 6
                                                End If
                                            Case 2
                                                If (Phir < dphi1lim And Phir > dphilim) Or (Phir > dphi1lim And Phir < dphilim) Then
                                                    Fgt = 1.0
                                                    GoTo 6
                                                End If
                                            Case 3
                                                If Phir > dphi1lim And Phir > dphilim Then
                                                    Fgt = 1.0
                                                    GoTo 6
                                                End If

                                        End Select

                                        ' Points in another sector skip the series and go straight
                                        ' to the disorientation call, with the negative sentinel
                                        ' still in Fgt.
                                        If Fgt < 0.0 Then GoTo 8


                                        '-----------------------------------
                                        'Développement en série de fourier
                                        '-----------------------------------

6:                                      For L = lmin To Lmaxp

                                            For ip = 0 To L

                                                mh = ip + 1

                                                If ip = 0 Then
                                                    fg1 = one_d
                                                Else
                                                    fg1 = two_d
                                                End If

                                                For p = 1 To MdL(L)

                                                    v2 = zero_d
                                                    v1 = zero_d
                                                    For iw = 0 To L Step 4

                                                        iw1 = iw + 1
                                                        kbb = CInt(iw / 4 + 1)

                                                        If (ip Mod 2 = 0) Then
                                                            vpsi = CS2(iw1, 1) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2))
                                                            vdel = CS2(iw1, 2) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                                        Else
                                                            vpsi = -(CS2(iw1, 2) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2)))
                                                            vdel = CS2(iw1, 1) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                                        End If

                                                        v2 = v2 + fg1 * BB(L, p, kbb) * (CS1(mh, 1) * vpsi - CS1(mh, 2) * vdel)
                                                        v1 = v1 + fg1 * BB(L, p, kbb) * (CS1(mh, 2) * vpsi + CS1(mh, 1) * vdel)

                                                    Next iw

                                                    p2 = v2 * sq_pis2
                                                    p1 = v1 * sq_pis2

                                                    Fgt = Fgt + p2 * Coef_C(L, p, mh) - p1 * Coef_CI(L, p, mh)
                                                Next p
                                            Next ip
                                        Next L

                                    End If

8:                                  Angle_Desorientation_2(Type_p, Phi1EV / rad, Phir / rad, Phi2EV / rad,
                                                   Phi1r / rad, Phir / rad, Phi2r / rad, devers, nsect)
                                    ' devers comes from the call above, which compares the grid
                                    ' point with the fibre point at the current Φ and the fibre's
                                    ' fixed φ1 and φ2.
                                    ieth = devers * rad

                                    If (Fgt > 0.0 And ieth < Angl_tol) Then

                                        be = Fgt * du * abb * bi
                                        Orientation += be
                                        Angle_devers_EQ_SC += Fgt
                                        rrad += du * abb * bi
                                    End If

                                Next k

                            Next i
                        Next j
                        ' Same scaling and percentage as in the φ1 branch.
                        Orientation = Orientation * da / V01
                        rrad = rrad * da / V01

                        Composante_Fract_Vol(i1, 8) = CSng(Orientation * 100.0)
                        Nb_Points_Fibre(ifib) = npas
                        ' Both accumulators are reset, because the profile pass below reuses
                        ' Angle_devers_EQ_SC as its running sum of positive values.
                        Orientation = 0.0
                        Angle_devers_EQ_SC = 0.0

                        '******************************************************************************
                        '******************************************************************************
                        'Calcul de la composante de f(phio) constant -  Valeur moyenne 
                        '******************************************************************************
                        '*****************************************************************************************
                        For j = 1 To npas
                            ' Profile along Φ at the fibre's fixed φ1 and φ2, one point per
                            ' degree.
                            Phir = PhiEV + (j - 1) * dtpas * rad
                            abb = Math.Sin(Phir) * dtpas * rad

                            Orientation += abb

                            PreCalCos_Phi1(Phi1EV)

                            PreCalCos_Phi(Phir)

                            '-----------------------------------------------------  
                            '   Calcul des polynômes de Legendre généralisés
                            '-----------------------------------------------------
                            PLMN1()


                            PreCalCos_Phi2(Phi2EV)

                            Fgt = 1.0

                            '-----------------------------------
                            'Développement en série de fourier
                            '-----------------------------------

                            For L = lmin To Lmaxp

                                For ip = 0 To L

                                    mh = ip + 1

                                    If ip = 0 Then
                                        fg1 = one_d
                                    Else
                                        fg1 = two_d
                                    End If

                                    For p = 1 To MdL(L)

                                        v2 = zero_d
                                        v1 = zero_d
                                        For iw = 0 To L Step 4

                                            iw1 = iw + 1
                                            kbb = CInt(iw / 4 + 1)

                                            If (ip Mod 2 = 0) Then
                                                vpsi = CS2(iw1, 1) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2))
                                                vdel = CS2(iw1, 2) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                            Else
                                                vpsi = -(CS2(iw1, 2) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2)))
                                                vdel = CS2(iw1, 1) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                            End If

                                            v2 = v2 + fg1 * BB(L, p, kbb) * (CS1(mh, 1) * vpsi - CS1(mh, 2) * vdel)
                                            v1 = v1 + fg1 * BB(L, p, kbb) * (CS1(mh, 2) * vpsi + CS1(mh, 1) * vdel)

                                        Next iw

                                        p2 = v2 * sq_pis2
                                        p1 = v1 * sq_pis2

                                        Fgt = Fgt + p2 * Coef_C(L, p, mh) - p1 * Coef_CI(L, p, mh)

                                    Next p

                                Next ip
                            Next L

                            ' Stored at index j of the profile, clipped at 0.
                            fgt_fibre(1, j, ifib) = Math.Max(Fgt, 0.0)

                            If Fgt > 0.0 Then
                                Angle_devers_EQ_SC += Fgt
                            End If

                        Next j

                        ' Mean over npas points, with non-positive ones counting as 0.
                        Composante_Fract_Vol(i1, 9) = CSng(Angle_devers_EQ_SC / npas)

                    End If

                    If Math.Abs(Phi1rini - Phi1rrst) < 0.0000001 And Math.Abs(Phirini - Phirrst) < 0.0000001 And Math.Abs(Phi2rini - Phi2rrst) > 0.001 Then

                        ' The φ2 range is clipped to Phi2_limite before points are counted.
                        Phi2rini = Math.Min(Phi2rini, Phi2_limite)
                        Phi2rrst = Math.Min(Phi2rrst, Phi2_limite)

                        npas = CInt(Int(Math.Abs(Phi2rrst - Phi2rini) / dtpas) + 1)
                        ' Int(2 tol) + 1 steps are taken here, e.g. 21 for a 10 degree
                        ' tolerance. The φ1 and Φ grids therefore run from tol below the fibre
                        ' angle up to tol above it.
                        nb_dpas = CInt(Int(2 * Angl_tol / rad / dtpas) + 1)

                        ' The sector comes from the fibre's Φ against the limits at its first φ2.
                        ' Each grid point is still tested against the limits at its own φ2.
                        dphi1lim = Math.Acos(Math.Cos(Phi2EV) / Math.Sqrt(1 + Math.Cos(Phi2EV) * Math.Cos(Phi2EV)))
                        dphilim = Math.Acos(Math.Cos(0.5 * Math.PI - Phi2EV) /
                                      Math.Sqrt(1 + Math.Cos(0.5 * Math.PI - Phi2EV) * Math.Cos(0.5 * Math.PI - Phi2EV)))

                        nsectmax = 0
                        If (PhiEV < dphi1lim And PhiEV < dphilim) Then
                            nsectmax = 1
                        ElseIf (PhiEV > dphi1lim And PhiEV > dphilim) Then
                            nsectmax = 3
                        ElseIf (PhiEV < dphi1lim And PhiEV > dphilim) Or (PhiEV > dphi1lim And PhiEV < dphilim) Then
                            nsectmax = 2
                        End If

                        Orientation = 0.0
                        Angle_devers_EQ_SC = 0.0
                        rrad = 0.0
                        For k = 1 To npas
                            Call active_PGB(k - 1, npas - 1, I_Step_G, N_Step_G)

                            ' Outer walk along φ2 in 1 degree steps, npas points in all.
                            Phi2r = Phi2EV + (k - 1) * dpas

                            bi = dpas

                            PreCalCos_Phi2(Phi2r)

                            For i = 1 To nb_dpas
                                Phi1r = Phi1EVmax - Angl_tol + (i - 1) * dpas
                                du = dpas

                                PreCalCos_Phi1(Phi1r)

                                ' Φ is the innermost variable here, so PreCalCos_Phi and PLMN1 run
                                ' once for every grid point.
                                For j = 1 To nb_dpas
                                    Phir = PhiEVmax - Angl_tol + (j - 1) * dpas
                                    abb = Math.Sin(Phir) * dpas

                                    PreCalCos_Phi(Phir)

                                    '-----------------------------------------------------  
                                    '   Calcul des polynômes de Legendre généralisés
                                    '-----------------------------------------------------
                                    PLMN1()

                                    'Si on est hors de l'espace de désorientation

                                    Fgt = -1.0E+125

                                    ' φ1 and Φ are range-checked here, while φ2 stays within its
                                    ' clipped range.
                                    If Phi1r < 0.0 Or Phi1r / rad > Phi1_limite Or Phir < 0.0 Or Phir > Phi_limite * rad Then
                                        Fgt = -1.0E+125
                                    Else
                                        'Si on est à l'intérieur de Domaine d'orientation

                                        dphi1lim = Math.Acos(Math.Cos(Phi2r) / Math.Sqrt(1 + Math.Cos(Phi2r) * Math.Cos(Phi2r)))
                                        dphilim = Math.Acos(Math.Cos(0.5 * Math.PI - Phi2r) /
                                              Math.Sqrt(1 + Math.Cos(0.5 * Math.PI - Phi2r) * Math.Cos(0.5 * Math.PI - Phi2r)))

                                        Select Case nsectmax

                                            Case 1
                                                If Phir < dphi1lim And Phir < dphilim Then
                                                    Fgt = 1.0
                                                    GoTo 52
                                                End If
                                            Case 2
                                                If (Phir < dphi1lim And Phir > dphilim) Or (Phir > dphi1lim And Phir < dphilim) Then
                                                    Fgt = 1.0
                                                    GoTo 52
                                                End If
                                            Case 3
                                                If Phir > dphi1lim And Phir > dphilim Then
                                                    Fgt = 1.0
                                                    GoTo 52
                                                End If

                                        End Select

                                        ' Points in another sector skip the series and keep the
                                        ' negative sentinel.
                                        If Fgt < 0.0 Then GoTo 81

                                        '-----------------------------------
                                        'Développement en série de fourier
                                        '-----------------------------------

52:                                     For L = lmin To Lmaxp

                                            For ip = 0 To L

                                                mh = ip + 1

                                                If ip = 0 Then
                                                    fg1 = one_d
                                                Else
                                                    fg1 = two_d
                                                End If

                                                For p = 1 To MdL(L)

                                                    v2 = zero_d
                                                    v1 = zero_d

                                                    For iw = 0 To L Step 4
                                                        iw1 = iw + 1
                                                        kbb = CInt(iw / 4 + 1)

                                                        If (ip Mod 2 = 0) Then
                                                            vpsi = CS2(iw1, 1) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2))
                                                            vdel = CS2(iw1, 2) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                                        Else
                                                            vpsi = -(CS2(iw1, 2) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2)))
                                                            vdel = CS2(iw1, 1) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                                        End If

                                                        v2 = v2 + fg1 * BB(L, p, kbb) * (CS1(mh, 1) * vpsi - CS1(mh, 2) * vdel)
                                                        v1 = v1 + fg1 * BB(L, p, kbb) * (CS1(mh, 2) * vpsi + CS1(mh, 1) * vdel)

                                                    Next iw

                                                    p2 = v2 * sq_pis2
                                                    p1 = v1 * sq_pis2
                                                    Fgt = Fgt + p2 * Coef_C(L, p, mh) - p1 * Coef_CI(L, p, mh)

                                                Next p

                                            Next ip
                                        Next L
                                    End If

81:                                 Angle_Desorientation_2(Type_p, Phi1EV / rad, PhiEV / rad, Phi2r / rad,
                                                   Phi1r / rad, Phir / rad, Phi2r / rad, devers, nsect)

                                    ' devers comes from the call above, which compares the grid
                                    ' point with the fibre point at the current φ2 and the fibre's
                                    ' fixed φ1 and Φ.
                                    ieth = devers * rad

                                    If (Fgt > 0.0 And ieth < Angl_tol) Then

                                        be = Fgt * du * abb * bi
                                        Orientation += be
                                        Angle_devers_EQ_SC += Fgt
                                        rrad += du * abb * bi
                                    End If

                                Next j
                            Next i
                        Next k

                        ' Same scaling and percentage as in the other branches.
                        Orientation = Orientation * da / V01
                        rrad = rrad * da / V01

                        Composante_Fract_Vol(i1, 8) = CSng(Orientation * 100.0)

                        Nb_Points_Fibre(ifib) = npas
                        ' Reset before the profile pass, which reuses Angle_devers_EQ_SC as its
                        ' running sum.
                        Orientation = 0.0
                        Angle_devers_EQ_SC = 0.0


                        ' Profile along φ2 at the fibre's fixed φ1 and Φ, one point per degree.
                        For k = 1 To npas
                            Phi2r = Phi2EV + (k - 1) * dtpas * rad

                            du = dtpas * rad

                            PreCalCos_Phi1(Phi1EV)

                            PreCalCos_Phi(PhiEV)

                            '-----------------------------------------------------  
                            '   Calcul des polynômes de Legendre généralisés
                            '-----------------------------------------------------
                            PLMN1()

                            PreCalCos_Phi2(Phi2r)

                            Fgt = 1.0

                            '-----------------------------------
                            'Développement en série de fourier
                            '-----------------------------------

                            For L = lmin To Lmaxp

                                For ip = 0 To L

                                    mh = ip + 1

                                    If ip = 0 Then
                                        fg1 = one_d
                                    Else
                                        fg1 = two_d
                                    End If

                                    For p = 1 To MdL(L)

                                        v2 = zero_d
                                        v1 = zero_d

                                        For iw = 0 To L Step 4
                                            iw1 = iw + 1
                                            kbb = CInt(iw / 4 + 1)

                                            If (ip Mod 2 = 0) Then
                                                vpsi = CS2(iw1, 1) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2))
                                                vdel = CS2(iw1, 2) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                            Else
                                                vpsi = -(CS2(iw1, 2) * (PL(L, iw1, mh, 1) + PL(L, iw1, mh, 2)))
                                                vdel = CS2(iw1, 1) * (PL(L, iw1, mh, 1) - PL(L, iw1, mh, 2))
                                            End If

                                            v2 = v2 + fg1 * BB(L, p, kbb) * (CS1(mh, 1) * vpsi - CS1(mh, 2) * vdel)
                                            v1 = v1 + fg1 * BB(L, p, kbb) * (CS1(mh, 2) * vpsi + CS1(mh, 1) * vdel)

                                        Next iw

                                        p2 = v2 * sq_pis2
                                        p1 = v1 * sq_pis2
                                        Fgt = Fgt + p2 * Coef_C(L, p, mh) - p1 * Coef_CI(L, p, mh)

                                    Next p

                                Next ip
                            Next L

                            ' Stored at index k of the profile, clipped at 0.
                            fgt_fibre(1, k, ifib) = Math.Max(Fgt, 0.0)

                            If Fgt > 0.0 Then
                                Angle_devers_EQ_SC += Fgt
                            End If

                        Next k

                        ' Mean over npas points, with non-positive ones counting as 0.
                        Composante_Fract_Vol(i1, 9) = CSng(Angle_devers_EQ_SC / npas)

                    End If

                End If

            Next i1
            ' Closes the progress bar opened before the component loop.
            Call fin_PGB()

        End If

    End Sub
#End Region

End Class

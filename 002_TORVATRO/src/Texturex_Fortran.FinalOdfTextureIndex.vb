' Builds discretized texture results for the current phase from a list of Euler orientations,
' either by counting orientations in cells or by handing the coefficient work to other routines.
' finalodf_Box applies each symmetry matrix of phase i_phase to every orientation. Depending on
' Code_FDP_ODF, it counts the results in an Euler-space grid (fgt), in pole-figure cells per hkl
' (vfpp), or in inverse-pole-figure cells per sample direction (vfpp), then normalizes the counts
' to multiples of a random distribution. FinalOdf_Coef places the weighted orientations in fgt
' when Boxing is 1, gets coefficients from Indice_Texture_Spectre or Calcul_Clmn, and then calls
' the output routine chosen by Code_FDP_ODF. Indice_Texture_Spectre turns Coef_C and Coef_CI into
' the texture index TIndex and the per-degree means in C_bar_reel. The routines share class fields
' such as i_phase, la_Phase, sym, the Phi arrays, fgt, vfpp and Texturex_Succes, and report
' problems by message box and early exit.
Partial Class Texturex_Fortran

#Region "declarations des variables & constantes"

#End Region


    ''' <summary>
    ''' Each branch runs only for its Code_FDP_ODF value. The boxing branch sizes its own grids. The
    ''' other two branches first call CAPITE_FDP or capite_IPF, then read vfpp, the cell steps
    ''' Pas_Azimuth_rad and Pas_Decli_rad, and the counts Nb_Case and Nb_Couronne. A failed
    ''' normalization in either of these ends the whole Sub.
    ''' </summary>
    Private Sub finalodf_Box()
        Dim i, j, m1, m, m2, ii As Integer

        Dim g11, g12, g13, g21, g22, g23, g31, g32, g33, g44 As Double
        Dim p, q, r As Double
        Dim angle1, angle, angle2, facteur, f_alpha, f_beta, f_gamma, poidsPhase As Double

        Dim pt2, ax As Double, ay As Double, az As Double, aet As Double
        Dim AZMT As Double, DECT As Double
        Dim Xn As vecteur
        Dim ssg(3, 3) As Double
        Dim ss(3, 3) As Double
        Dim ss1(3) As Double
        Dim ss2(3) As Double
        Dim symtx(48, 3, 3) As Double

        Dim x(6) As Double
        Dim dgt As Double
        Dim vv, vx1, vx2, vx3, cdel, cdeg, pas_rad As Double
        Dim npi1, npi, npi2, m1i As Integer, mi As Integer, m2i As Integer
        ' -----------------------------------------------------------------------------------
        '                         BOXING CALCULATION  (if Code_FDP_ODF = 0 )
        '                             (sections and pole figures)
        ' -----------------------------------------------------------------------------------


        If Code_FDP_ODF = 0 Then
            ' Steps below one degree are raised to 1 before any grid is sized, so the full grid
            ' never exceeds 361 x 181 x 361 nodes.
            If Angular_Step < 1 Then
                Angular_Step = 1.0
                MsgBox("The Boxing Step Is too small, Min.value about 1 degree.")
            End If
            Phi1_limite = la_Phase.eul_max_phi1
            Phi_limite = la_Phase.eul_max_phi0
            Phi2_limite = la_Phase.eul_max_phi2

            ' Node counts include both ends of each range: a 90 degree limit on a 5 degree step
            ' gives Int(18) + 1 = 19 nodes, indices 0 to 18.
            nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
            nb_phi = Int(Phi_limite / Angular_Step) + 1
            nb_phi2 = Int(Phi2_limite / Angular_Step) + 1

            ' The full grid spans 0 to 360, 0 to 180 and 0 to 360 degrees so that angles over
            ' those full ranges can be binned; only the part up to the phase limits is copied out
            ' later.
            i1_max = Int(360 / Angular_Step) + 1
            ii_max = Int(180 / Angular_Step) + 1
            i2_max = Int(360 / Angular_Step) + 1

            ' fgt holds the raw counts over the full ranges, while fgt_Sortie and fg_dg have the
            ' reduced size given by the phase limits; ReDim also zeroes all three.
            ReDim fgt(i1_max - 1, ii_max - 1, i2_max - 1)
            ReDim fgt_Sortie(nb_phi1 - 1, nb_phi - 1, nb_phi2 - 1)
            ReDim fg_dg(nb_phi1 - 1, nb_phi - 1, nb_phi2 - 1)

            For i2 As Integer = 0 To i1_max - 1
                For i1 As Integer = 0 To ii_max - 1
                    For i = 0 To i2_max - 1
                    Next i
                Next i1
            Next i2

            ' Copies the symmetry matrices of phase i_phase into a local array indexed by
            ' operator, row and column; symtx has 49 operator slots, so sym's second dimension
            ' must not exceed that.
            For ii1 As Integer = 0 To sym.GetLength(1) - 1
                For j = 0 To sym.GetLength(2) - 1
                    For m = 0 To sym.GetLength(3) - 1
                        symtx(ii1, j, m) = sym(i_phase, ii1, j, m)
                    Next
                Next
            Next

            pas_rad = Angular_Step * rad
            m = 0

            ' Each orientation is counted once per symmetry operator, so the grid receives
            ' Nb_Phase_i times nbsym(i_phase) counts; the Phi arrays are read here from index 0 to
            ' Nb_Phase_i - 1.
            For i1 = 0 To Nb_Phase_i - 1
                m = m + 1
                j = m Mod 5000

                For ii = 0 To nbsym(i_phase) - 1

                    ' The matrix depends only on orientation i1, not on the operator ii.
                    ss = EULER_DP(Phi1_Phase(i1), Phi_Phase(i1), Phi2_Phase(i1))

                    For i = 0 To 2
                        ' ssg = symtx(ii) x ss: row i of the symmetry matrix times column c of ss,
                        ' giving the symmetry-equivalent orientation matrix.
                        ssg(i, 0) = symtx(ii, i, 0) * ss(0, 0) + symtx(ii, i, 1) * ss(1, 0) + symtx(ii, i, 2) * ss(2, 0)
                        ssg(i, 1) = symtx(ii, i, 0) * ss(0, 1) + symtx(ii, i, 1) * ss(1, 1) + symtx(ii, i, 2) * ss(2, 1)
                        ssg(i, 2) = symtx(ii, i, 0) * ss(0, 2) + symtx(ii, i, 1) * ss(1, 2) + symtx(ii, i, 2) * ss(2, 2)
                    Next

                    ' The equivalent matrix is read back as three angles in radians into ax, ay
                    ' and aet, which are then binned.
                    Call MatToEuler_rad(ssg, ax, ay, aet)
                    ' Adding 0.5 before Int rounds to the nearest node. 12 degrees on a 5
                    ' degree step gives Int(2.9) = 2.
                    m1 = Int(ax / pas_rad + 0.5)
                    j = Int(ay / pas_rad + 0.5)
                    m2 = Int(aet / pas_rad + 0.5)
                    fgt(m1, j, m2) = fgt(m1, j, m2) + 1

                Next
            Next

            ' Normalization of ODF to m.r.d. (multiples of random distribution)
            pt2 = 0

            ' pt2 becomes the sin(Phi)-weighted total of the full grid; row j is weighted at Phi =
            ' (j + 0.5) steps, so j = 0 on a 5 degree step uses |sin(2.5 degrees)|.
            For m1 = 0 To i1_max - 1
                For j = 0 To ii_max - 1
                    aet = (j + 1 - 0.5) * pas_rad
                    aet = Math.Abs(Math.Sin(aet))
                    For m2 = 0 To i2_max - 1
                        pt2 = pt2 + fgt(m1, j, m2) * aet
                    Next m2
                Next j
            Next m1
            ' Scaling by the step squared and dividing by 8 pi squared, the Euler-space volume,
            ' gives the divisor that turns counts into m.r.d.
            pt2 = pt2 * pas_rad * pas_rad / 8 / Math.PI / Math.PI

            ' Only nodes inside the phase limits are normalized and copied; nodes beyond nb_phi1,
            ' nb_phi or nb_phi2 keep their raw counts in fgt.
            For m1 = 0 To nb_phi1 - 1
                For j = 0 To nb_phi - 1
                    For m2 = 0 To nb_phi2 - 1
                        fgt(m1, j, m2) = fgt(m1, j, m2) / pt2
                        fgt_Sortie(m1, j, m2) = fgt(m1, j, m2)
                    Next m2
                Next j
            Next m1

            ' Calculation of V.R.D. (Volume Relative Distribution)
            p = 0
            TIndex = 0
            ' Volume weights follow the trapezoidal rule, with edge nodes on each axis getting
            ' half a step. Phi is taken at the node itself, so the first row has sin(0) = 0 and
            ' contributes nothing.
            For j = 0 To nb_phi - 1

                r = j * pas_rad
                ' q is the Phi factor sin(Phi) dPhi, halved on the first and last Phi rows.
                If j = 0 Or j = nb_phi - 1 Then
                    q = (Math.Sin(r) * pas_rad) / 2
                Else
                    q = (Math.Sin(r) * pas_rad)
                End If
                For m1 = 0 To nb_phi1 - 1
                    If m1 = 0 Or m1 = nb_phi1 - 1 Then
                        angle1 = pas_rad / 2
                    Else
                        angle1 = pas_rad
                    End If
                    For m2 = 0 To nb_phi2 - 1
                        If m2 = 0 Or m2 = nb_phi2 - 1 Then
                            angle2 = pas_rad / 2
                        Else
                            angle2 = pas_rad
                        End If
                        ' Cells with no density get zero volume and are left out of both p and
                        ' TIndex.
                        If fgt_Sortie(m1, j, m2) > 0 Then
                            fg_dg(m1, j, m2) = fgt_Sortie(m1, j, m2) * angle1 * q * angle2
                            ' p accumulates f dV over the limited region; TIndex, added just
                            ' below, accumulates f squared dV from the same weights.
                            p = p + fg_dg(m1, j, m2)
                            ' Calculation of Texture Index
                            TIndex = TIndex + fgt_Sortie(m1, j, m2) * fgt_Sortie(m1, j, m2) * angle1 * q * angle2
                        Else
                            fg_dg(m1, j, m2) = 0
                        End If

                    Next m2
                Next m1
            Next j

            ' Dividing by p makes fg_dg sum to 1 over the limited grid; if no cell was positive, p
            ' stays 0 and 0/0 in Double arithmetic leaves every entry NaN.
            For m1 = 0 To nb_phi1 - 1
                For j = 0 To nb_phi - 1
                    For m2 = 0 To nb_phi2 - 1
                        fg_dg(m1, j, m2) = fg_dg(m1, j, m2) / p
                    Next
                Next j
            Next m1

        End If

        ' -----------------------------------------------------------------------------------
        '                         ODF CALCULATION  (if Code_FDP_ODF = 1 )
        '                             (pole figures codes=0)
        '             Orientation Distribution obtained by Vector Method
        ' -----------------------------------------------------------------------------------
        Dim x1, x2, x3, psi, phi As Double

        If Code_FDP_ODF = 1 Then

            ' Called before the counting loops, which read IHKL, NbFigure and the cell steps.
            Call CAPITE_FDP()


            For ii1 As Integer = 0 To sym.GetLength(1) - 1
                For j = 0 To sym.GetLength(2) - 1
                    For m = 0 To sym.GetLength(3) - 1
                        symtx(ii1, j, m) = sym(i_phase, ii1, j, m)
                    Next
                Next
            Next

            x(1) = la_Phase.latt_a
            x(2) = la_Phase.Latt_b
            x(3) = la_Phase.latt_c
            x(4) = la_Phase.latt_al
            x(5) = la_Phase.latt_be
            x(6) = la_Phase.latt_ga

            '   Initialisation des variables du programme  ---------------

            For i = 0 To vfpp.GetLength(0) - 1

                ' Every cell of every figure is reset so counts from an earlier run do not carry
                ' into this one.
                For j = 0 To vfpp.GetLength(1) - 1

                    For m = 0 To vfpp.GetLength(2) - 1
                        vfpp(i, j, m) = 0.0
                    Next m

                Next j

            Next i

            m1i = 0
            npi = 0
            m2i = 0

            Dim NFIG As Integer = NbFigure
            Dim NPHA As Integer = Nb_Phase_i
            m = 0

            ' Each pole figure mi is counted and normalized in full before the next one starts.
            For mi = 0 To NbFigure - 1
                ss2(0) = IHKL(0, mi)
                ss2(1) = IHKL(1, mi)
                ss2(2) = IHKL(2, mi)
                ' Scales the hkl triple to unit length, so (1, 1, 0) becomes (0.707, 0.707, 0).
                pt2 = Math.Sqrt(ss2(0) * ss2(0) + ss2(1) * ss2(1) + ss2(2) * ss2(2))

                ss2(0) = ss2(0) / pt2
                ss2(1) = ss2(1) / pt2
                ss2(2) = ss2(2) / pt2

                ' hexa_conv picks the last argument to calculnormal: 0 for "X_in_A" and 1
                ' otherwise. The returned X, Y and Z replace ss2 as the direction to project.
                If la_Phase.hexa_conv = "X_in_A" Then
                    Xn = calculnormal(CSng(ss2(0)), CSng(ss2(1)), CSng(ss2(2)), la_Phase, 0)
                Else
                    Xn = calculnormal(CSng(ss2(0)), CSng(ss2(1)), CSng(ss2(2)), la_Phase, 1)
                End If

                ss2(0) = Xn.X
                ss2(1) = Xn.Y
                ss2(2) = Xn.Z

                ' ss depends only on orientation ipp, so it is built once outside the symmetry
                ' loop.
                For ipp As Integer = 0 To Nb_Phase_i - 1
                    m = m + 1
                    j = m Mod 5000
                    ss = EULER_DP(Phi1_Phase(ipp), Phi_Phase(ipp), Phi2_Phase(ipp))
                    For i1 = 0 To nbsym(i_phase) - 1

                        For i = 0 To 2
                            ssg(i, 0) = symtx(i1, i, 0) * ss(0, 0) + symtx(i1, i, 1) * ss(1, 0) + symtx(i1, i, 2) * ss(2, 0)
                            ssg(i, 1) = symtx(i1, i, 0) * ss(0, 1) + symtx(i1, i, 1) * ss(1, 1) + symtx(i1, i, 2) * ss(2, 1)
                            ssg(i, 2) = symtx(i1, i, 0) * ss(0, 2) + symtx(i1, i, 1) * ss(1, 2) + symtx(i1, i, 2) * ss(2, 2)
                        Next i
                        '   NORMAL CHANGE
                        ss1(1) = ssg(0, 0) * ss2(0) + ssg(1, 0) * ss2(1) + ssg(2, 0) * ss2(2)
                        ' ss1 = transpose(ssg) x ss2, a column of ssg dotted with the direction,
                        ' which is the reverse of the product used in the inverse-pole-figure
                        ' branch; ss1 is used at indices 1 to 3 here.
                        ss1(2) = ssg(0, 1) * ss2(0) + ssg(1, 1) * ss2(1) + ssg(2, 1) * ss2(2)
                        ss1(3) = ssg(0, 2) * ss2(0) + ssg(1, 2) * ss2(1) + ssg(2, 2) * ss2(2)

                        ' Renormalizing removes rounding drift before the angles are taken.
                        pt2 = Math.Sqrt(ss1(1) * ss1(1) + ss1(2) * ss1(2) + ss1(3) * ss1(3))

                        ss1(1) = ss1(1) / pt2
                        ss1(2) = ss1(2) / pt2
                        ss1(3) = ss1(3) / pt2

                        ' cdel is the azimuth in (-pi, pi], taken from the x and y components.
                        cdel = Math.Atan2(ss1(2), ss1(1))
                        ' Keeping z strictly inside (-1, 1) by epsilon keeps Acos away from its
                        ' endpoints.
                        ss1(3) = Math.Max(ss1(3), -1 + epsilon)
                        ss1(3) = Math.Min(ss1(3), 1 - epsilon)

                        ' Lower-hemisphere poles are folded onto the upper hemisphere through the
                        ' opposite direction: z = -0.5 gives cdeg = pi - 2 pi/3 = pi/3, and the
                        ' azimuth turns by pi.
                        If ss1(3) < 0 Then
                            cdeg = Math.PI - Math.Acos(ss1(3))
                            cdel = cdel + Math.PI
                        Else
                            cdeg = Math.Acos(ss1(3))
                        End If

                        ' cdel lies in (-pi, 2 pi] at this point, so one correction each way
                        ' brings it into [0, 2 pi).
                        If cdel < 0 Then cdel = cdel + 2 * Math.PI
                        If cdel >= 2 * Math.PI Then cdel = cdel - 2 * Math.PI
                        ' A pole on the equator is moved just above it, so it falls in the same
                        ' ring as poles slightly above the equator.
                        If cdeg >= Math.PI / 2 Then cdeg = Math.PI / 2 - epsilon

                        ' Cell indices are 1-based: with 5 degree cells, an azimuth of 12 degrees
                        ' gives 1 + Int(2.4) = 3.
                        m2 = 1 + Int(cdel / Pas_Azimuth_rad)
                        ii = 1 + Int(cdeg / Pas_Decli_rad)

                        vfpp(m2, ii, mi) = vfpp(m2, ii, mi) + 1


                    Next i1
                Next ipp

                ' pt2 becomes the solid-angle-weighted count of figure mi.
                pt2 = 0
                ' Calculation of M.R.D. (Multiples of Random Distribution)
                For ii = 0 To Nb_Couronne - 1
                    ' Ring ii is weighted by the sine of its centre, step times (ii - 0.5), to
                    ' match the 1-based rings: ring 1 covers 0 to one step and is weighted at half
                    ' a step. Ring 0 never receives counts above, so its negative weight adds
                    ' nothing.
                    cdeg = Pas_Decli_rad * (ii - 0.5)
                    cdeg = Math.Sin(cdeg)
                    For m2 = 0 To Nb_Case - 1
                        pt2 = pt2 + vfpp(m2, ii, mi) * cdeg
                    Next m2
                Next ii
                pt2 = pt2 * Pas_Azimuth_rad * Math.Sin(Pas_Decli_rad)

                ' A near-zero total stops the whole routine, not just this figure, and leaves this
                ' figure and all later ones unnormalized.
                If pt2 < epsilon Then
                    MsgBox("Not enough orientations to calculate a texture.")
                    Exit Sub
                End If

                ' Normalization of pole figures in M.R.D.

                For m2 = 0 To Nb_Case - 1
                    For ii = 0 To Nb_Couronne - 1
                        ' Scaling by 2 pi / pt2 makes the weighted sum equal the hemisphere solid
                        ' angle, 2 pi, so a uniform spread of poles reads about 1 m.r.d.
                        vfpp(m2, ii, mi) = vfpp(m2, ii, mi) * 2 * Math.PI / pt2
                    Next ii
                Next m2
            Next mi


            For iii As Integer = 0 To NbFigure - 1

            Next iii

        End If

        ' -----------------------------------------------------------------------------------
        '                         IPF CALCULATION  (if Code_FDP_ODF = 2 )
        '                             (=EBSD condition)
        '             Orientation Distribution obtained by Vector Method
        ' -----------------------------------------------------------------------------------
        Dim i7 As Integer
        Dim I3 As Integer, I4 As Integer
        Dim ax_inv, ay_inv, az_inv, aet_inv As Single

        If Code_FDP_ODF = 2 Then

            ' Plays the role CAPITE_FDP plays for pole figures; the loops below then read Nbfdpinv
            ' and Xn_inv.
            Call capite_IPF()


            For ii1 As Integer = 0 To sym.GetLength(1) - 1
                For j = 0 To sym.GetLength(2) - 1
                    For m = 0 To sym.GetLength(3) - 1
                        symtx(ii1, j, m) = sym(i_phase, ii1, j, m)
                    Next
                Next
            Next

            x(1) = la_Phase.latt_a
            x(2) = la_Phase.Latt_b
            x(3) = la_Phase.latt_c
            x(4) = la_Phase.latt_al
            x(5) = la_Phase.latt_be
            x(6) = la_Phase.latt_ga

            '   Initialisation of variables --------------------------------------

            For i = 0 To vfpp.GetLength(0) - 1
                For j = 0 To vfpp.GetLength(1) - 1
                    For m = 0 To vfpp.GetLength(2) - 1
                        vfpp(i, j, m) = 0.0
                    Next m
                Next j
            Next i

            m1i = 0
            npi = 0
            m2i = 0

            Dim LNPHA As Integer
            Dim NFIG As Integer
            Dim NPHAi As Integer

            LNPHA = Nbfdpinv
            NPHAi = Nb_Phase_i
            m = 0
            ' One inverse pole figure is built per sample direction I3, reusing vfpp with I3 as
            ' the figure index.
            For I3 = 0 To Nbfdpinv - 1
                ax_inv = Xn_inv(0, I3)
                ay_inv = Xn_inv(1, I3)
                az_inv = Xn_inv(2, I3)
                ' The direction is held in Single precision. A length of 1e-7 or less cannot be
                ' scaled to unit length, so it is refused with a message and ends the routine.
                aet_inv = Math.Sqrt(ax_inv * ax_inv + ay_inv * ay_inv + az_inv * az_inv)

                If aet_inv > 0.0000001 Then
                    ax_inv = ax_inv / aet_inv
                    ay_inv = ay_inv / aet_inv
                    az_inv = az_inv / aet_inv
                Else
                    MsgBox("at least one inverse pole figure Is Not well defined (norme Is close To zero).")
                    Exit Sub
                End If

                For i4 = 0 To Nb_Phase_i - 1
                    m = m + 1
                    j = m Mod 5000
                    ss = EULER_DP(Phi1_Phase(i4), Phi_Phase(i4), Phi2_Phase(i4))
                    For i7 = 0 To nbsym(i_phase) - 1

                        For i = 0 To 2
                            ssg(i, 0) = symtx(i7, i, 0) * ss(0, 0) + symtx(i7, i, 1) * ss(1, 0) + symtx(i7, i, 2) * ss(2, 0)
                            ssg(i, 1) = symtx(i7, i, 0) * ss(0, 1) + symtx(i7, i, 1) * ss(1, 1) + symtx(i7, i, 2) * ss(2, 1)
                            ssg(i, 2) = symtx(i7, i, 0) * ss(0, 2) + symtx(i7, i, 1) * ss(1, 2) + symtx(i7, i, 2) * ss(2, 2)
                        Next i

                        ' ss1 = ssg x v: a row of ssg dotted with the sample direction, the
                        ' reverse of the transposed product used for pole figures.
                        ss1(0) = ssg(0, 0) * ax_inv + ssg(0, 1) * ay_inv + ssg(0, 2) * az_inv
                        ss1(1) = ssg(1, 0) * ax_inv + ssg(1, 1) * ay_inv + ssg(1, 2) * az_inv
                        ss1(2) = ssg(2, 0) * ax_inv + ssg(2, 1) * ay_inv + ssg(2, 2) * az_inv

                        pt2 = Math.Sqrt(ss1(0) * ss1(0) + ss1(1) * ss1(1) + ss1(2) * ss1(2))

                        ss1(0) = ss1(0) / pt2
                        ss1(1) = ss1(1) / pt2
                        ss1(2) = ss1(2) / pt2

                        cdel = Math.Atan2(ss1(1), ss1(0))

                        ' Here x, y and z sit at indices 0 to 2, and slot 3 takes the clamped z,
                        ' leaving ss1(2) unchanged.
                        ss1(3) = Math.Max(ss1(2), -1 + epsilon)
                        ss1(3) = Math.Min(ss1(3), 1 - epsilon)

                        ' Folding, wrapping and binning follow the pole-figure branch, so both
                        ' kinds of figure share the same cell layout.
                        If ss1(3) < 0 Then
                            cdeg = Math.PI - Math.Acos(ss1(3))
                            cdel = cdel + Math.PI
                        Else
                            cdeg = Math.Acos(ss1(3))
                        End If
                        If cdel < 0 Then cdel = cdel + 2 * Math.PI
                        If cdel >= 2 * Math.PI Then cdel = cdel - 2 * Math.PI
                        If cdeg >= Math.PI / 2 Then cdeg = Math.PI / 2 - epsilon

                        m2 = 1 + Int(cdel / Pas_Azimuth_rad)
                        ii = 1 + Int(cdeg / Pas_Decli_rad)
                        vfpp(m2, ii, I3) = vfpp(m2, ii, I3) + 1
                    Next i7
                Next i4
                pt2 = 0

                ' Calculation of M.R.D. (Multiples of Random Distribution)
                For ii = 0 To Nb_Couronne - 1
                    cdeg = Pas_Decli_rad * (ii - 0.5)
                    cdeg = Math.Sin(cdeg)
                    For m2 = 0 To Nb_Case - 1
                        pt2 = pt2 + vfpp(m2, ii, I3) * cdeg
                    Next m2
                Next ii
                pt2 = pt2 * Pas_Azimuth_rad * Math.Sin(Pas_Decli_rad)

                ' As for pole figures, a near-zero total ends the routine and leaves this figure
                ' and later ones unnormalized.
                If pt2 < epsilon Then
                    MsgBox("Not enough orientations to calculate a texture.")
                    Exit Sub
                End If

                ' Normalization of pole figures in M.R.D.

                For m2 = 0 To Nb_Case - 1
                    For ii = 0 To Nb_Couronne - 1
                        vfpp(m2, ii, I3) = vfpp(m2, ii, I3) * 2 * Math.PI / pt2
                    Next
                Next
            Next  'en i3


            For NFIG = 0 To Nbfdpinv - 1

            Next

        End If

    End Sub

    ''' <summary>
    ''' Texturex_Succes is set True on entry and checked after each step only when Boxing is 1. A
    ''' Boxing value other than 0 or 1 does nothing beyond setting the flag.
    ''' </summary>
    Private Sub FinalOdf_Coef()
        'This routine works in radians

        Texturex_Succes = True
        If Boxing = 1 Then
            If Boxing_Step < 1.0 Then
                Boxing_Step = 1.0
                MsgBox("*** Boxing step too small, min. value is about 1 degree ***")
            End If
            i1_max = Int(360 / Boxing_Step) + 1
            ii_max = Int(180 / Boxing_Step) + 1
            i2_max = Int(360 / Boxing_Step) + 1
            ' ReDim bounds are inclusive, so this fgt has i1_max + 1 slots per axis, one more than
            ' in finalodf_Box. That fits the 1-based indices below: with 5 degree boxes, an angle
            ' just under 360 degrees rounds to node 72 and is stored at 73 = i1_max.
            ReDim fgt(i1_max, ii_max, i2_max)
            Dim m1 As Integer, m1i As Integer, mi As Integer, m2i As Integer
            Dim pas_rad As Single = Boxing_Step * rad

            ' The loop variable is the public field i_phase, whose value is restored after this
            ' loop. The Phi arrays are 1-based (slot 0 unused) and are read at indices 1 to Nb_Phase_i.
            Dim i_phase_sel As Integer = i_phase
            For i_phase = 1 To Nb_Phase_i

                'limitation des valeurs de phi1, Phi et phi2
                Do While Phi1_Phase(i_phase) < 0
                    ' Negative angles are raised by whole periods: pi for Phi, 2 pi for phi1 and
                    ' phi2.
                    Phi1_Phase(i_phase) = Phi1_Phase(i_phase) + 2 * Math.PI
                Loop
                Do While Phi_Phase(i_phase) < 0
                    Phi_Phase(i_phase) = Phi_Phase(i_phase) + Math.PI
                Loop
                Do While Phi2_Phase(i_phase) < 0
                    Phi2_Phase(i_phase) = Phi2_Phase(i_phase) + 2 * Math.PI
                Loop

                ' Mod then brings values at or above the period back into range; -0.5 rad for phi1
                ' became 5.783 rad above and is left as it is here.
                Phi1_Phase(i_phase) = Phi1_Phase(i_phase) Mod (2 * Math.PI)
                Phi_Phase(i_phase) = Phi_Phase(i_phase) Mod (Math.PI)
                Phi2_Phase(i_phase) = Phi2_Phase(i_phase) Mod (2 * Math.PI)

                ' 1-based nearest-node index: 5.783 rad on a 5 degree step is 66.27, adding 0.5
                ' gives 66.77, Int gives 66, and the value is stored at 67.
                m1i = 1 + CInt(Int(Phi1_Phase(i_phase) / pas_rad + 0.5))
                mi = 1 + CInt(Int(Phi_Phase(i_phase) / pas_rad + 0.5))
                m2i = 1 + CInt(Int(Phi2_Phase(i_phase) / pas_rad + 0.5))
                ' Each orientation adds its weight POIDS once, with no symmetry expansion, unlike
                ' finalodf_Box.
                fgt(m1i, mi, m2i) = fgt(m1i, mi, m2i) + POIDS(i_phase)

            Next i_phase
            i_phase = i_phase_sel
            'Cij coefficient calculation

            If Les_C_sont_lus = True Then
                ' Coefficients already read go straight to the texture index; otherwise
                ' Calcul_Clmn computes them. A failure exits directly after Indice_Texture_Spectre
                ' and jumps to Fin1 after Calcul_Clmn, which also ends the Sub.
                Call Indice_Texture_Spectre()
                If Not Texturex_Succes Then Exit Sub
            Else
                Call Calcul_Clmn()
                If Not Texturex_Succes Then GoTo Fin1
            End If

            ' Codes 0, 1, 2, 3, 4 and 6 each call one routine; any other code calls nothing.
            Select Case Code_FDP_ODF

                Case 0
                    Call Calcul_Sections()
                    If Not Texturex_Succes Then Exit Sub
                Case 1
                    Call Calcul_Pole_figure()
                    If Not Texturex_Succes Then Exit Sub
                Case 2
                    Call Calcul_IPF()
                    If Not Texturex_Succes Then Exit Sub
                Case 3
                    Call Calcul_Volume()
                    If Not Texturex_Succes Then Exit Sub
                Case 4
                    Call Discretisation()
                    If Not Texturex_Succes Then Exit Sub
                Case 6
                    Call Misorientation()
                    If Not Texturex_Succes Then GoTo Fin1
            End Select
        End If

        '  Boxing = 0
        If Boxing = 0 Then
            ' With boxing off, fgt is a 2 x 2 x 2 array of zeros and no orientation is placed in
            ' it.
            i1_max = 1
            ii_max = 1
            i2_max = 1
            ReDim fgt(i1_max, ii_max, i2_max)
            ' The calls in this branch run in sequence without checking Texturex_Succes.
            If Les_C_sont_lus = True Then
                Call Indice_Texture_Spectre()
            Else
                Call Calcul_Clmn()
            End If

            Select Case Code_FDP_ODF
                Case 0
                    Call Calcul_Sections()
                Case 1
                    Call Calcul_Pole_figure()
                Case 2
                    Call Calcul_IPF()
                Case 3
                    Call Calcul_Volume()
                Case 4
                    Call Discretisation()
                ' Codes 5, 6 and 7 do nothing here.
                Case 5
                Case 6
                Case 7
            End Select
        End If

Fin1:

    End Sub
    ''' <summary>
    ''' TIndex starts at 1, and each degree l from 2 to Lmaxp adds its summed squared coefficient
    ''' moduli divided by 2l + 1. Unlisted symmetries set Texturex_Succes False and return before
    ''' any sum.
    ''' </summary>
    Private Sub Indice_Texture_Spectre()

        Dim somme1, carre As Double
        Dim l, m, k As Integer

        Dim delta As Double

        TIndex = 1.0

        ' Both mean arrays are cleared on each call, but only C_bar_reel is filled below.
        For i As Integer = 0 To C_bar_reel.GetLength(0) - 1
            C_bar_reel(i) = 0.0
        Next
        For i As Integer = 0 To C_bar_imag.GetLength(0) - 1
            C_bar_imag(i) = 0.0
        Next
        ' la_Phase.SYM chooses which routine fills MdL.
        Select Case la_Phase.SYM
            Case "O"
                Call MdeL_Cub(MdL)
            Case "D6", "C6", "D3", "C3", "D4", "C4", "D2", "C2"
                Call MDEL(MdL)
            Case Else
                MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                Texturex_Succes = False
                Exit Sub
        End Select

        For l = 2 To Lmaxp
            somme1 = 0.0
            ' m = MdL(l) bounds the i index for degree l. When it is 0, nothing is summed and
            ' C_bar_reel(l) is set to 0 below, so the division by m is never reached.
            m = MdL(l)

            For k = 1 To l + 1
                ' The k = 1 term counts once and every higher k counts twice.
                If k = 1 Then
                    delta = 1.0
                Else
                    delta = 2.0
                End If

                For i As Integer = 1 To m
                    ' carre is the squared modulus of the complex coefficient, with Coef_C as its
                    ' real part and Coef_CI as its imaginary part.
                    carre = Coef_C(l, i, k) * Coef_C(l, i, k) + Coef_CI(l, i, k) * Coef_CI(l, i, k)
                    somme1 = somme1 + delta * carre
                    C_bar_reel(l) = C_bar_reel(l) + delta * Math.Sqrt(carre) ' a partager par (2*l+1)*nb_phase(i_phase)
                Next
            Next
            ' For l = 4 with m = 1, this adds (|C(4,1,1)|^2 + 2 times the sum of |C(4,1,k)|^2 for
            ' k = 2 to 5) / 9.
            TIndex = TIndex + somme1 / (2 * l + 1)

            ' Degrees whose weighted sum of moduli is at most 1e-60 get 0; otherwise the sum is
            ' averaged over m times (2l + 1).
            If C_bar_reel(l) > 1E-60 Then
                C_bar_reel(l) = C_bar_reel(l) / (m * (2 * l + 1))
            Else
                C_bar_reel(l) = 0
            End If
        Next
        ' The coefficients are logged only at log level 2 or above.
        If Ecriture_Log >= 2 Then
            Call Write_log_Coef()
        End If

    End Sub
End Class

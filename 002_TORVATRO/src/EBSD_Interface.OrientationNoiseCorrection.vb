' Cleans an orientation map by finding pixels whose orientation disagrees with most of their eight
' neighbours and replacing it with an average taken from neighbours that agree with one another.
' The correction method flattens the per-pixel angle, phase and band-contrast grids into
' one-dimensional arrays indexed as y times width plus x, and converts each pixel's three angles
' to a quaternion. It then walks the pixels in index order and measures misorientations under the
' crystal symmetry quaternions that lo_EBSD.LesQuatSyms supplies for the pixel's phase.
' Corrections are written into the flattened arrays during the walk, so a pixel visited later
' compares against neighbours that may already be corrected. At the end the three angle arrays are
' copied into phi1new_2, phi0new_2 and phi2new_2.
Partial Public Class EBSD_Interface
    Inherits Form

    ''' <summary>
    ''' Makes a single pass over the map. For each indexed pixel it counts neighbours whose
    ''' symmetry-reduced misorientation exceeds the tolerance. If more than the threshold disagree,
    ''' it tries each same-phase neighbour in turn as a reference and averages the symmetric
    ''' variants of all neighbours that lie within tolerance of it. The first reference that gathers
    ''' at least four such neighbours supplies the new orientation. npixX and npixY must match the
    ''' first and second dimensions of every input grid, and the phi*new_2 grids must be at least
    ''' that large; the input grids are only read, never written.
    ''' </summary>
    Private Sub correction(BC(,) As Single, phase(,) As Single, phi1(,) As Single, phi0(,) As Single, phi2(,) As Single, npixX As Integer, npixY As Integer) 'Correction : allows to clean EBSD maps, fill holes (noisy pixels) and assign Eulers angles to noisy pixels 


        ' Value is in radians, the unit that the doubled Math.Acos result below is compared in;
        ' 0.05235988 is pi/60.
        Dim tol_misorientation As Single = 0.05235988F                  ' 3° tolerance is used to say that two neighbouring pixels have same misorientation
        ' The test below uses strictly greater, so at least 5 of the 8 neighbours must disagree
        ' before a pixel is refined.
        Dim n_as_neighbor1 As Integer = 4                                         ' number of misoriented neighbours above which a pixel is considered noisy
        Dim nX As Integer = npixX
        Dim nY As Integer = npixY
        ' Total pixel count; every flattened array below has exactly this many entries, indices 0
        ' to nP-1.
        Dim nP As Integer = npixX * npixY
        ' A1, B1 and c1 hold flattened copies of phi1, phi0 and phi2. Corrections are written here
        ' and only copied to the output grids after the full pass.
        Dim A1(nP - 1) As Single
        Dim B1(nP - 1) As Single
        Dim c1(nP - 1) As Single
        ' Flattened phase numbers. Zero marks an unindexed pixel; indexed phases run from 1 to
        ' lo_EBSD.Nbphase.
        Dim ph1(nP - 1) As Single
        Dim BC1(nP - 1) As Single
        Dim liste_noisy_pixels(nP - 1) As Integer
        ' Per-pixel orientation quaternion, computed once up front so neighbour comparisons reuse
        ' it. It is overwritten when a pixel is corrected, so later pixels see the new value.
        Dim quat_1(nP - 1) As Weldetec
        Dim listeEnsg(nP - 1) As Integer
        ' n_noisy counts the zero-phase pixels recorded in liste_noisy_pixels during flattening.
        Dim n_noisy As Integer = 0
        Dim compteur As Integer = 0

        ' Flattening loop: X is the first grid index and Y the second.
        For i = 0 To nX - 1 Step 1
            For j = 0 To nY - 1 Step 1
                ' Row-major index with X varying fastest: for nX = 100, grid cell (3, 2) maps to
                ' 2*100 + 3 = 203. Neighbour arithmetic below relies on this layout, since +1
                ' steps in X and +nX steps in Y.
                compteur = j * nX + i
                A1(compteur) = phi1(i, j)
                B1(compteur) = phi0(i, j)
                c1(compteur) = phi2(i, j)
                ph1(compteur) = phase(i, j)
                BC1(compteur) = BC(i, j)
                ' The quaternion is built from the three angles of the same cell, passed in phi1,
                ' phi0, phi2 order.
                quat_1(compteur) = QUATERNION2_Correction_map_rot(A1(compteur), B1(compteur), c1(compteur))
                ' Phase 0 is taken as an unindexed pixel; its position is appended to
                ' liste_noisy_pixels in scan order.
                If (phase(i, j) = 0) Then
                    n_noisy = n_noisy + 1
                    liste_noisy_pixels(n_noisy - 1) = compteur
                End If
            Next

        Next
        ' Receives the three angles returned by MatToEul_tab for a corrected pixel.
        Dim eulers(2) As Single
        Dim Qtemp1(3) As Single
        Dim Q_ref(3) As Single
        Dim Q_ref_app(3) As Single
        Dim Q_ref_sym(3) As Single
        ' Q_central holds the orientation every neighbour is compared against. In detection it is
        ' the pixel itself; in refinement it is the current candidate reference neighbour.
        Dim Q_central(3) As Single
        Dim Q_central_sym(3) As Single
        ' q_min keeps the symmetric variant of the current neighbour that came closest to
        ' Q_central. Refinement sums these variants, not the raw neighbour quaternions.
        Dim q_min(3) As Single
        Dim Q_central_sym_plus(3) As Single
        Dim MatOutput(2, 2) As Single
        ' Symmetry operators for the current phase. With 49 slots, the symmetry DataTable for any
        ' phase must have at most 49 rows or the copy loops overrun the array.
        Dim tab(48) As Weldetec
        Dim lesquatsyms As DataTable
        Dim nsyms As Integer
        ' Number of checked neighbours whose smallest symmetric misorientation exceeds the
        ' tolerance, reset for each pixel.
        Dim nbneighborwrong As Integer
        ' p1 to p8 are the flattened indices of the eight neighbours, or -1 when a column edge
        ' rules a neighbour out.
        Dim p1 As Integer
        Dim p2 As Integer
        Dim p3 As Integer
        Dim p4 As Integer
        Dim p5 As Integer
        Dim p6 As Integer
        Dim p7 As Integer
        Dim p8 As Integer

        ' Progress reporting starts with this caption before the pixel pass; active_PGB is fed the
        ' pixel index and nP, and fin_PGB runs after the write-back.
        debut_PGB("Refining map in Progress", 0, 0)
        ' With one phase the symmetry table is loaded once, before the loop. With several phases
        ' it is reloaded per pixel inside the loop, so nsyms and tab always match the current
        ' pixel's phase.
        If (lo_EBSD.Nbphase = 1) Then
            lesquatsyms = lo_EBSD.LesQuatSyms(0)
            nsyms = lesquatsyms.Rows.Count
            ' Each DataTable row supplies one symmetry quaternion in columns 0 to 3, copied in
            ' order into q1 to q4.
            For m1 As Integer = 0 To nsyms - 1 Step 1
                tab(m1).q1 = lesquatsyms.Rows(m1)(0)
                tab(m1).q2 = lesquatsyms.Rows(m1)(1)
                tab(m1).q3 = lesquatsyms.Rows(m1)(2)
                tab(m1).q4 = lesquatsyms.Rows(m1)(3)

            Next
        End If
        ' ijk counts pixels that received a new orientation during the pass.
        Dim ijk As Integer = 0
        Dim mis_angle_min As Single

        ' Pixels are visited in increasing flattened index. A corrected pixel updates quat_1
        ' immediately, so its later neighbours (p1, p3, p5, p6) compare against the corrected
        ' value, while earlier ones have already been processed.
        For i = 0 To nP - 1 Step 1
            Q_central(0) = quat_1(i).q1
            Q_central(1) = quat_1(i).q2
            Q_central(2) = quat_1(i).q3
            Q_central(3) = quat_1(i).q4

            ' p1 is the next row and p2 the previous row. These two carry no column guard because
            ' a row step never wraps; leaving the map simply pushes them outside 0 to nP-1, which
            ' the range tests reject.
            p1 = i + nX
            p2 = i - nX
            ' Horizontal neighbours get -1 at the right or left column, otherwise i+1 on the last
            ' column would wrap onto the start of the next row. For nX = 100 and pixel 500 (X 0, Y
            ' 5): p3 = 501, p4 = -1.
            p3 = If(i Mod nX = nX - 1, -1, i + 1)
            p4 = If(i Mod nX = 0, -1, i - 1)

            ' Diagonals in the next row: p5 loses its left side on column 0, p6 its right side on
            ' the last column. For pixel 500 with nX = 100: p5 = -1, p6 = 601.
            p5 = If(i Mod nX = 0, -1, i + nX - 1)
            p6 = If(i Mod nX = nX - 1, -1, i + nX + 1)

            ' Diagonals in the previous row, with the same column guards. On the first row both
            ' become negative, e.g. X 5 with nX 100 gives p7 = -96 and p8 = -94, so the range test
            ' drops them.
            p7 = If(i Mod nX = 0, -1, i - nX - 1)
            p8 = If(i Mod nX = nX - 1, -1, i - nX + 1)

            active_PGB(i, nP, 0, 0)
            ' The body runs only for the phase equal to the pixel's own. Phase-0 pixels, and phase
            ' numbers above Nbphase, match no iteration and are left unchanged.
            For inc_ph1 = 1 To lo_EBSD.Nbphase Step 1 ' loop over the phases, numbered from 1
                If ph1(i) = inc_ph1 Then
                    Dim moyQuatx As Double = 0
                    Dim moyQuaty As Double = 0
                    Dim moyQuatz As Double = 0
                    Dim moyQuatw As Double = 0
                    ' Number of neighbours that agree with the current reference; refinement needs
                    ' at least 4.
                    Dim nbvoisins As Single = 0
                    nbneighborwrong = 0
                    Dim misangle As Single
                    ' Multi-phase maps reload the operators for this pixel's phase, since
                    ' LesQuatSyms is indexed by phase minus one.
                    If (lo_EBSD.Nbphase > 1) Then
                        lesquatsyms = lo_EBSD.LesQuatSyms(inc_ph1 - 1)
                        nsyms = lesquatsyms.Rows.Count
                        For m1 As Integer = 0 To nsyms - 1 Step 1
                            tab(m1).q1 = lesquatsyms.Rows(m1)(0)
                            tab(m1).q2 = lesquatsyms.Rows(m1)(1)
                            tab(m1).q3 = lesquatsyms.Rows(m1)(2)
                            tab(m1).q4 = lesquatsyms.Rows(m1)(3)

                        Next
                    End If
                    ' Sentinel above any reachable value, since twice Math.Acos is at most 2 pi.
                    ' It must be reset before each neighbour so one neighbour's minimum cannot
                    ' leak into the next.
                    mis_angle_min = 4000
                    ' Right neighbour test. And and AndAlso share precedence and group left to
                    ' right, so both range comparisons finish before AndAlso short-circuits.
                    ' ph1(p3) is read only for an in-range index. Neighbours of another phase or
                    ' of phase 0 are not counted at all.
                    If (p3 >= 0 And p3 <= nP - 1 AndAlso ph1(p3) = ph1(i) AndAlso ph1(p3) > 0) Then
                        Qtemp1(0) = quat_1(p3).q1
                        Qtemp1(1) = quat_1(p3).q2
                        Qtemp1(2) = quat_1(p3).q3
                        Qtemp1(3) = quat_1(p3).q4

                        ' Tries every symmetry operator so the neighbour is compared in its
                        ' symmetric variant closest to the central orientation.
                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            ' Quaternion product of the neighbour with the symmetry operator, with
                            ' q1 and Qtemp1(0) as the scalar parts; the four lines give the scalar
                            ' and three vector components.
                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            ' Misorientation angle is twice the arccosine of the quaternion dot
                            ' product. The 0.9999999 factor keeps the argument inside the Acos
                            ' domain despite rounding. Identical orientations therefore give about
                            ' 2*sqrt(2e-7), roughly 0.0009 rad, instead of 0, well under the
                            ' 0.0524 tolerance. A negative dot gives an angle above pi, so a
                            ' variant with a positive dot wins the minimum.
                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            ' Strict less-than keeps the first operator that reaches the minimum
                            ' when several tie.
                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        ' A neighbour counts as disagreeing when no symmetric variant comes within
                        ' the tolerance. If the table has no rows, the minimum stays 4000 and
                        ' every valid neighbour counts.
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Same test for the next-row neighbour p1; the blocks run in the order p3, p1,
                    ' p4, p2, p6, p5, p7, p8, and the order does not affect the count.
                    mis_angle_min = 4000
                    If (p1 >= 0 And p1 <= nP - 1 AndAlso ph1(p1) = ph1(i) AndAlso ph1(p1) > 0) Then
                        Qtemp1(0) = quat_1(p1).q1
                        Qtemp1(1) = quat_1(p1).q2
                        Qtemp1(2) = quat_1(p1).q3
                        Qtemp1(3) = quat_1(p1).q4

                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Same test for the left neighbour p4.
                    mis_angle_min = 4000
                    If (p4 >= 0 And p4 <= nP - 1 AndAlso ph1(p4) = ph1(i) AndAlso ph1(p4) > 0) Then
                        Qtemp1(0) = quat_1(p4).q1
                        Qtemp1(1) = quat_1(p4).q2
                        Qtemp1(2) = quat_1(p4).q3
                        Qtemp1(3) = quat_1(p4).q4

                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Same test for the previous-row neighbour p2.
                    mis_angle_min = 4000
                    If (p2 >= 0 And p2 <= nP - 1 AndAlso ph1(p2) = ph1(i) AndAlso ph1(p2) > 0) Then
                        Qtemp1(0) = quat_1(p2).q1
                        Qtemp1(1) = quat_1(p2).q2
                        Qtemp1(2) = quat_1(p2).q3
                        Qtemp1(3) = quat_1(p2).q4

                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Same test for the diagonal p6, next row and right.
                    mis_angle_min = 4000
                    If (p6 >= 0 And p6 <= nP - 1 AndAlso ph1(p6) = ph1(i) AndAlso ph1(p6) > 0) Then
                        Qtemp1(0) = quat_1(p6).q1
                        Qtemp1(1) = quat_1(p6).q2
                        Qtemp1(2) = quat_1(p6).q3
                        Qtemp1(3) = quat_1(p6).q4

                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Same test for the diagonal p5, next row and left.
                    mis_angle_min = 4000
                    If (p5 >= 0 And p5 <= nP - 1 AndAlso ph1(p5) = ph1(i) AndAlso ph1(p5) > 0) Then
                        Qtemp1(0) = quat_1(p5).q1
                        Qtemp1(1) = quat_1(p5).q2
                        Qtemp1(2) = quat_1(p5).q3
                        Qtemp1(3) = quat_1(p5).q4

                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Same test for the diagonal p7, previous row and left.
                    mis_angle_min = 4000
                    If (p7 >= 0 And p7 <= nP - 1 AndAlso ph1(p7) = ph1(i) AndAlso ph1(p7) > 0) Then
                        Qtemp1(0) = quat_1(p7).q1
                        Qtemp1(1) = quat_1(p7).q2
                        Qtemp1(2) = quat_1(p7).q3
                        Qtemp1(3) = quat_1(p7).q4

                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Same test for the diagonal p8, previous row and right.
                    mis_angle_min = 4000
                    If (p8 >= 0 And p8 <= nP - 1 AndAlso ph1(p8) = ph1(i) AndAlso ph1(p8) > 0) Then
                        Qtemp1(0) = quat_1(p8).q1
                        Qtemp1(1) = quat_1(p8).q2
                        Qtemp1(2) = quat_1(p8).q3
                        Qtemp1(3) = quat_1(p8).q4

                        For m1 As Integer = 0 To nsyms - 1 Step 1

                            Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                            Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                            Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                            Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                            misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                            If misangle < mis_angle_min Then
                                mis_angle_min = misangle
                                q_min(0) = Q_central_sym(0)
                                q_min(1) = Q_central_sym(1)
                                q_min(2) = Q_central_sym(2)
                                q_min(3) = Q_central_sym(3)
                            End If

                        Next
                        If mis_angle_min > tol_misorientation Then
                            nbneighborwrong = nbneighborwrong + 1
                        End If
                    End If
                    ' Only pixels where more than n_as_neighbor1 valid neighbours disagree are
                    ' refined. An edge pixel has at most five valid neighbours, so all five must
                    ' disagree, and a corner pixel with three can never reach the threshold.
                    If nbneighborwrong > n_as_neighbor1 Then

                        ' Each pass picks one neighbour as reference candidate, in the order p3,
                        ' p1, p4, p2, p6, p5, p7, p8. The pixel's own orientation takes no part
                        ' from here on.
                        For evaluate_nieghbor_pixel As Integer = 1 To 8 Step 1 'recalcul des angles d'euler d'un pixel
                            ' Sums and count are cleared so each candidate is judged only on its
                            ' own agreeing neighbours.
                            moyQuatx = 0
                            moyQuaty = 0
                            moyQuatz = 0
                            moyQuatw = 0
                            nbvoisins = 0
                            ' Q_central is zeroed before the candidate is loaded. If the candidate
                            ' is out of range or of another phase, it stays zero, every dot
                            ' product is 0 and every angle is 2*acos(0) = pi, above the tolerance.
                            ' No neighbour is accepted and that candidate falls short of four.
                            Q_central(0) = 0
                            Q_central(1) = 0
                            Q_central(2) = 0
                            Q_central(3) = 0
                            ' Candidate 1 is the right neighbour p3; the seven blocks below select
                            ' the other neighbours in the same way, one per pass.
                            If (evaluate_nieghbor_pixel = 1 And p3 >= 0 And p3 <= nP - 1 AndAlso ph1(p3) = ph1(i)) Then
                                Q_central(0) = quat_1(p3).q1
                                Q_central(1) = quat_1(p3).q2
                                Q_central(2) = quat_1(p3).q3
                                Q_central(3) = quat_1(p3).q4
                                If (ph1(p3) = 0) Then

                                    Continue For
                                End If
                            End If
                            If (evaluate_nieghbor_pixel = 2 And p1 >= 0 And p1 <= nP - 1 AndAlso ph1(p1) = ph1(i)) Then
                                Q_central(0) = quat_1(p1).q1
                                Q_central(1) = quat_1(p1).q2
                                Q_central(2) = quat_1(p1).q3
                                Q_central(3) = quat_1(p1).q4
                                If (ph1(p1) = 0) Then
                                    Continue For
                                End If
                            End If
                            If (evaluate_nieghbor_pixel = 3 And p4 >= 0 And p4 <= nP - 1 AndAlso ph1(p4) = ph1(i)) Then
                                Q_central(0) = quat_1(p4).q1
                                Q_central(1) = quat_1(p4).q2
                                Q_central(2) = quat_1(p4).q3
                                Q_central(3) = quat_1(p4).q4
                                If (ph1(p4) = 0) Then
                                    Continue For
                                End If
                            End If
                            If (evaluate_nieghbor_pixel = 4 And p2 >= 0 And p2 <= nP - 1 AndAlso ph1(p2) = ph1(i)) Then
                                Q_central(0) = quat_1(p2).q1
                                Q_central(1) = quat_1(p2).q2
                                Q_central(2) = quat_1(p2).q3
                                Q_central(3) = quat_1(p2).q4
                                If (ph1(p2) = 0) Then
                                    Continue For
                                End If
                            End If
                            If (evaluate_nieghbor_pixel = 5 And p6 >= 0 And p6 <= nP - 1 AndAlso ph1(p6) = ph1(i)) Then
                                Q_central(0) = quat_1(p6).q1
                                Q_central(1) = quat_1(p6).q2
                                Q_central(2) = quat_1(p6).q3
                                Q_central(3) = quat_1(p6).q4
                                If (ph1(p6) = 0) Then
                                    Continue For
                                End If
                            End If
                            If (evaluate_nieghbor_pixel = 6 And p5 >= 0 And p5 <= nP - 1 AndAlso ph1(p5) = ph1(i)) Then
                                Q_central(0) = quat_1(p5).q1
                                Q_central(1) = quat_1(p5).q2
                                Q_central(2) = quat_1(p5).q3
                                Q_central(3) = quat_1(p5).q4
                                If (ph1(p5) = 0) Then
                                    Continue For
                                End If
                            End If
                            If (evaluate_nieghbor_pixel = 7 And p7 >= 0 And p7 <= nP - 1 AndAlso ph1(p7) = ph1(i)) Then
                                Q_central(0) = quat_1(p7).q1
                                Q_central(1) = quat_1(p7).q2
                                Q_central(2) = quat_1(p7).q3
                                Q_central(3) = quat_1(p7).q4
                                If (ph1(p7) = 0) Then
                                    Continue For
                                End If
                            End If
                            If (evaluate_nieghbor_pixel = 8 And p8 >= 0 And p8 <= nP - 1 AndAlso ph1(p8) = ph1(i)) Then
                                Q_central(0) = quat_1(p8).q1
                                Q_central(1) = quat_1(p8).q2
                                Q_central(2) = quat_1(p8).q3
                                Q_central(3) = quat_1(p8).q4
                                If (ph1(p8) = 0) Then
                                    Continue For
                                End If
                            End If

                            ' Against the chosen candidate, every valid same-phase neighbour,
                            ' including the candidate itself, is tested; the candidate matches
                            ' itself at about 0.0009 rad, so it always counts.
                            nbvoisins = 0
                            ' Sentinel above the 2 pi maximum of the angle, reset before each
                            ' neighbour.
                            mis_angle_min = 400
                            ' Same symmetry search as in detection, but the reference is now the
                            ' candidate rather than the central pixel.
                            If (p3 >= 0 And p3 <= nP - 1 AndAlso ph1(p3) = ph1(i) AndAlso ph1(p3) > 0) Then
                                Qtemp1(0) = quat_1(p3).q1
                                Qtemp1(1) = quat_1(p3).q2
                                Qtemp1(2) = quat_1(p3).q3
                                Qtemp1(3) = quat_1(p3).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                ' Strict less-than, while detection used strict greater-than, so a
                                ' neighbour exactly at the tolerance is neither counted as wrong
                                ' above nor accepted here.
                                If mis_angle_min < tol_misorientation Then
                                    ' The accepted variant is the one closest to the candidate.
                                    ' All accepted terms therefore lie within 3 degrees of the
                                    ' same quaternion and add without cancelling, which makes the
                                    ' later normalised sum a valid mean.
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If
                            ' Same acceptance test for p1.
                            mis_angle_min = 400
                            If (p1 >= 0 And p1 <= nP - 1 AndAlso ph1(p1) = ph1(i) AndAlso ph1(p1) > 0) Then
                                Qtemp1(0) = quat_1(p1).q1
                                Qtemp1(1) = quat_1(p1).q2
                                Qtemp1(2) = quat_1(p1).q3
                                Qtemp1(3) = quat_1(p1).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                If mis_angle_min < tol_misorientation Then
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If
                            ' Same acceptance test for p4.
                            mis_angle_min = 400
                            If (p4 >= 0 And p4 <= nP - 1 AndAlso ph1(p4) = ph1(i) AndAlso ph1(p4) > 0) Then
                                Qtemp1(0) = quat_1(p4).q1
                                Qtemp1(1) = quat_1(p4).q2
                                Qtemp1(2) = quat_1(p4).q3
                                Qtemp1(3) = quat_1(p4).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                If mis_angle_min < tol_misorientation Then
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If
                            ' Same acceptance test for p2.
                            mis_angle_min = 400
                            If (p2 >= 0 And p2 <= nP - 1 AndAlso ph1(p2) = ph1(i) AndAlso ph1(p2) > 0) Then
                                Qtemp1(0) = quat_1(p2).q1
                                Qtemp1(1) = quat_1(p2).q2
                                Qtemp1(2) = quat_1(p2).q3
                                Qtemp1(3) = quat_1(p2).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                If mis_angle_min < tol_misorientation Then
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If
                            ' Same acceptance test for p6.
                            mis_angle_min = 400
                            If (p6 >= 0 And p6 <= nP - 1 AndAlso ph1(p6) = ph1(i) AndAlso ph1(p6) > 0) Then
                                Qtemp1(0) = quat_1(p6).q1
                                Qtemp1(1) = quat_1(p6).q2
                                Qtemp1(2) = quat_1(p6).q3
                                Qtemp1(3) = quat_1(p6).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                If mis_angle_min < tol_misorientation Then
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If

                            ' Same acceptance test for p5.
                            mis_angle_min = 400
                            If (p5 >= 0 And p5 <= nP - 1 AndAlso ph1(p5) = ph1(i) AndAlso ph1(p5) > 0) Then
                                Qtemp1(0) = quat_1(p5).q1
                                Qtemp1(1) = quat_1(p5).q2
                                Qtemp1(2) = quat_1(p5).q3
                                Qtemp1(3) = quat_1(p5).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                If mis_angle_min < tol_misorientation Then
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If
                            ' Same acceptance test for p7.
                            mis_angle_min = 400
                            If (p7 >= 0 And p7 <= nP - 1 AndAlso ph1(p7) = ph1(i) AndAlso ph1(p7) > 0) Then
                                Qtemp1(0) = quat_1(p7).q1
                                Qtemp1(1) = quat_1(p7).q2
                                Qtemp1(2) = quat_1(p7).q3
                                Qtemp1(3) = quat_1(p7).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                If mis_angle_min < tol_misorientation Then
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If
                            ' Same acceptance test for p8.
                            mis_angle_min = 400
                            If (p8 >= 0 And p8 <= nP - 1 AndAlso ph1(p8) = ph1(i) AndAlso ph1(p8) > 0) Then
                                Qtemp1(0) = quat_1(p8).q1
                                Qtemp1(1) = quat_1(p8).q2
                                Qtemp1(2) = quat_1(p8).q3
                                Qtemp1(3) = quat_1(p8).q4

                                For m1 As Integer = 0 To nsyms - 1 Step 1

                                    Q_central_sym(0) = Qtemp1(0) * tab(m1).q1 - tab(m1).q2 * Qtemp1(1) - Qtemp1(2) * tab(m1).q3 - Qtemp1(3) * tab(m1).q4
                                    Q_central_sym(1) = Qtemp1(0) * tab(m1).q2 + tab(m1).q1 * Qtemp1(1) + Qtemp1(2) * tab(m1).q4 - Qtemp1(3) * tab(m1).q3
                                    Q_central_sym(2) = Qtemp1(0) * tab(m1).q3 + tab(m1).q1 * Qtemp1(2) + Qtemp1(3) * tab(m1).q2 - Qtemp1(1) * tab(m1).q4
                                    Q_central_sym(3) = Qtemp1(0) * tab(m1).q4 + tab(m1).q1 * Qtemp1(3) + Qtemp1(1) * tab(m1).q3 - Qtemp1(2) * tab(m1).q2

                                    misangle = Math.Acos((Q_central(0) * Q_central_sym(0) + Q_central(1) * Q_central_sym(1) + Q_central(2) * Q_central_sym(2) + Q_central(3) * Q_central_sym(3)) * 0.9999999) * 2

                                    If misangle < mis_angle_min Then
                                        mis_angle_min = misangle
                                        q_min(0) = Q_central_sym(0)
                                        q_min(1) = Q_central_sym(1)
                                        q_min(2) = Q_central_sym(2)
                                        q_min(3) = Q_central_sym(3)
                                    End If

                                Next
                                If mis_angle_min < tol_misorientation Then
                                    moyQuatx = moyQuatx + q_min(0)
                                    moyQuaty = moyQuaty + q_min(1)
                                    moyQuatz = moyQuatz + q_min(2)
                                    moyQuatw = moyQuatw + q_min(3)
                                    nbvoisins = nbvoisins + 1
                                End If

                            End If
                            ' At least four of the eight neighbours, counting the candidate, must
                            ' agree with the candidate. Otherwise the next candidate is tried; if
                            ' none qualifies, the pixel keeps its original values.
                            If (nbvoisins >= 4) Then
                                ' Normalising the summed near-unit quaternions yields their mean
                                ' direction. Four identical unit quaternions sum to length 4, and
                                ' dividing by 4 returns the same quaternion. With at least four
                                ' aligned terms the length is near nbvoisins and cannot be zero.
                                Dim sqq As Single = Math.Sqrt(moyQuatx * moyQuatx + moyQuaty * moyQuaty + moyQuatz * moyQuatz + moyQuatw * moyQuatw)
                                Qtemp1(0) = moyQuatx / sqq
                                Qtemp1(1) = moyQuaty / sqq
                                Qtemp1(2) = moyQuatz / sqq
                                Qtemp1(3) = moyQuatw / sqq
                                ' q0 is the scalar part, matching the product formula above.
                                Dim q0 As Single = Qtemp1(0)
                                Dim q1q As Single = Qtemp1(1)
                                Dim q2 As Single = Qtemp1(2)
                                Dim q3 As Single = Qtemp1(3)


                                ' Standard rotation matrix of a unit quaternion with scalar part
                                ' q0, first index row and second column; the quaternion (1, 0, 0,
                                ' 0) gives the identity matrix.
                                MatOutput(0, 0) = q0 * q0 + q1q * q1q - q2 * q2 - q3 * q3
                                MatOutput(1, 0) = 2 * (q1q * q2 + q0 * q3)
                                MatOutput(2, 0) = 2 * (q3 * q1q - q0 * q2)

                                MatOutput(0, 1) = 2 * (q1q * q2 - q0 * q3)
                                MatOutput(1, 1) = q0 * q0 - q1q * q1q + q2 * q2 - q3 * q3
                                MatOutput(2, 1) = 2 * (q2 * q3 + q0 * q1q)

                                MatOutput(0, 2) = 2 * (q3 * q1q + q0 * q2)
                                MatOutput(1, 2) = 2 * (q2 * q3 - q0 * q1q)
                                MatOutput(2, 2) = q0 * q0 - q1q * q1q - q2 * q2 + q3 * q3
                                ' The three returned values replace the pixel's angles in the same
                                ' order in which phi1, phi0 and phi2 were flattened.
                                eulers = MatToEul_tab(MatOutput)
                                A1(i) = eulers(0)
                                B1(i) = eulers(1)
                                c1(i) = eulers(2)
                                ' Leaves the phase unchanged, since only pixels already of phase
                                ' inc_ph1 reach this point.
                                ph1(i) = inc_ph1
                                ' The stored quaternion is updated too, so pixels visited later
                                ' compare against the corrected orientation.
                                quat_1(i).q1 = Qtemp1(0)
                                quat_1(i).q2 = Qtemp1(1)
                                quat_1(i).q3 = Qtemp1(2)
                                quat_1(i).q4 = Qtemp1(3)
                                ijk += 1
                                ' Leaves both the candidate loop and the phase loop and moves
                                ' straight to the next pixel, so only the first qualifying
                                ' candidate is used.
                                GoTo exit_Refine

                            End If
                        Next
                    End If
                End If
            Next
' Jump target placed just before the outer Next, so the jump still advances i.
exit_Refine:
        Next
        ' Copies the corrected flattened angles back into two-dimensional output grids with the
        ' same y*nX + x mapping. Only the three angles are written out; the phase, band-contrast
        ' and quaternion arrays are not written anywhere.
        For m1 As Integer = 0 To nX - 1 Step 1
            For m2 As Integer = 0 To nY - 1 Step 1
                compteur = m2 * nX + m1
                phi1new_2(m1, m2) = A1(compteur)
                phi0new_2(m1, m2) = B1(compteur)
                phi2new_2(m1, m2) = c1(compteur)
            Next

        Next

        ' Closes the progress reporting opened before the pass.
        fin_PGB()
    End Sub
End Class

' Fills non-indexed EBSD pixels from their neighbourhood, paints Euler-angle maps into a bitmap
' and turns Euler angles into quaternions. NOISERED_oneloop_3 walks the pixel list pix_zero_sol.
' For each pixel it tries each of the eight neighbours as a reference orientation, folds every
' same-phase neighbour onto that reference with the phase's symmetry quaternions, and averages
' those within grtolangnoise. When enough neighbours agree, it writes the pixel's phase,
' quaternion and Euler angles in place, and records the pixel in pix_zero_corr_nmoins1 and the
' count in nb_point_corr. Btn_undo_Click reads those two to set the filled pixels back to phase 0,
' redraw the map and rebuild pix_zero_sol. faitcarteEuler turns per-pixel phase and angle arrays
' into a 32-bit ARGB image, and QUATERNION2 gives a unit quaternion with a non-negative last
' component from three Euler angles.
Imports System.Runtime.InteropServices

Partial Public Class EBSD_Corrections_noise
    Inherits System.Windows.Forms.Form

#Region "Function "

    '######################################################
#Region "Zero Solution "
    '##################################################
#Region "NOISERED_oneloop_3"
    '################################################################################
    ' 3  NOISERED_oneloop
    '################################################################################
    'Correction du bruit avec le voisinage
    Function NOISERED_oneloop_3() As Integer

        Dim idx As Integer
        Dim nbsym As Integer
        ' Flat indices of the eight neighbours; a value of -1 marks a neighbour across the left or
        ' right edge of the grid, so it fails every range check below.
        Dim lindx, rigx, upy, downy, upxrigx, upxlefx, downxrigx, downxlefx As Integer
        ' Four-component quaternion buffers with index 0 as the scalar part: qui holds a
        ' neighbour, qo one symmetry variant of it, qbest the reference neighbour and qbestbis the
        ' variant of the current neighbour closest to that reference.
        Dim AlphaL(3), qui(3), qo(3), qbest(3), qbestbis(3) As Single
        ' Number of neighbours whose closest variant lies within grtolangnoise of the reference;
        ' compared with noise_nbvoisin to decide whether the pixel is filled.
        Dim pareil As Integer
        ' Rotation matrix built from the averaged quaternion and handed to MatToEul_tab.
        Dim Qfxhyp(2, 2) As Single
        ' misoang is the angle for the current symmetry variant, maxmis the smallest angle found
        ' so far for the current neighbour.
        Dim misoang, maxmis, q1, q2, q3, q4, denums As Single

        ' c00, c01, c02 and c10 accumulate the four components of the aligned neighbour
        ' quaternions; normenew is the length of that sum, used to turn it into the mean
        ' orientation.
        Dim normenew As Single, c00, c01, c02, c10, c11, c12, c20, c21, c22 As Double
        Dim datatempsym As DataTable = New DataTable
        Dim Eulertemp(2) As Single
        Dim pix As Integer


        Dim dblArrsym() As Weldetec

        ' Working copy of the current phase's symmetry quaternions; bounds 0 to 48 hold at most 49
        ' operators, so a phase table with more rows throws IndexOutOfRangeException when copied
        ' here or into QuatSymcub.
        ReDim dblArrsym(48)
        debut_PGB("Correction In Progress")
        ' Reset so that the count and pix_zero_corr_nmoins1 describe only this pass, which is what
        ' Btn_undo_Click reverts.
        nb_point_corr = 0
        Dim QuatSymcub(,) As Weldetec

        ' With a single phase the operators are loaded once here and nbsym keeps that row count
        ' for the whole run; the per-phase copy inside the pixel loop is then skipped.
        If lo_EBSD.Nbphase = 1 Then
            datatempsym = lo_EBSD.LesQuatSyms(0)
            nbsym = datatempsym.Rows.Count
            ' Columns 0 to 3 of each row are read as q1 to q4, q1 being the scalar part used in
            ' the products below.
            For ooo = 0 To nbsym - 1
                dblArrsym(ooo).q1 = datatempsym.Rows(ooo).Item(0)
                dblArrsym(ooo).q2 = datatempsym.Rows(ooo).Item(1)
                dblArrsym(ooo).q3 = datatempsym.Rows(ooo).Item(2)
                dblArrsym(ooo).q4 = datatempsym.Rows(ooo).Item(3)
            Next
        End If

        ' Cache of every phase's operators, column p holding phase p + 1 in Phase_NR numbering, so
        ' the multi-phase branch refills dblArrsym from arrays rather than from DataTable cells
        ' for every pixel.
        ReDim QuatSymcub(48, lo_EBSD.Nbphase - 1)

        For p = 0 To lo_EBSD.Nbphase - 1
            datatempsym = lo_EBSD.LesQuatSyms(p)
            For ooo = 0 To lo_EBSD.LesQuatSyms(p).Rows.Count - 1
                QuatSymcub(ooo, p).q1 = datatempsym.Rows(ooo).Item(0)
                QuatSymcub(ooo, p).q2 = datatempsym.Rows(ooo).Item(1)
                QuatSymcub(ooo, p).q3 = datatempsym.Rows(ooo).Item(2)
                QuatSymcub(ooo, p).q4 = datatempsym.Rows(ooo).Item(3)
            Next
        Next

        ' Each listed pixel is visited once, in list order; because results are written straight
        ' into Phase_NR and quat_gbl, a pixel filled earlier in the pass already counts as a
        ' neighbour for pixels later in the list, so the order of pix_zero_sol affects the result.
        For i2 = 0 To nb_pix_zero - 1
            active_PGB(i2, nb_pix_zero)
            pix = pix_zero_sol(i2)

            ' With the exclusion box checked, pixels whose BC_NR is at or below the chosen
            ' threshold are left unfilled and skipped entirely.
            If CB_BCex.Checked Then
                If BC_NR(pix) <= NUD_BCex.Value Then GoTo suite
            End If

            ' A step of NbpixX moves to the adjacent line of pixels and a step of 1 along the
            ' line. Example with NbpixX = 100 and pix = 250: lindx = 150, rigx = 350, upy = 249,
            ' downy = 251, upxlefx = 149, upxrigx = 151, downxlefx = 349, downxrigx = 351.
            lindx = pix - lo_EBSD.NbpixX
            rigx = pix + lo_EBSD.NbpixX
            upy = pix - 1
            downy = pix + 1
            upxrigx = pix - lo_EBSD.NbpixX + 1
            upxlefx = pix - lo_EBSD.NbpixX - 1
            downxrigx = pix + lo_EBSD.NbpixX + 1
            downxlefx = pix + lo_EBSD.NbpixX - 1
            ' At position 0 within a line the three -1 neighbours would wrap to the end of the
            ' previous line (pix = 300 would reach 299), so they are disabled; the next line does
            ' the same for the +1 neighbours at the end of a line. The first and last lines need
            ' no flag because their outside neighbours fall outside 0 to nbpix - 1.
            If pix Mod lo_EBSD.NbpixX = 0 Then upy = -1 : upxlefx = -1 : downxlefx = -1
            If pix Mod lo_EBSD.NbpixX = lo_EBSD.NbpixX - 1 Then downy = -1 : upxrigx = -1 : downxrigx = -1
            ' j_fx picks which neighbour serves as the reference, in the fixed order upxlefx,
            ' lindx, upxrigx, upy, downy, downxlefx, rigx, downxrigx, and every phase is tried for
            ' each; the first reference and phase that gather enough agreeing neighbours decide
            ' the pixel.
            For j_fx = 1 To 8
                For iphase = 1 To lo_EBSD.Nbphase
                    ' For several phases, the cached operators of phase iphase are copied into
                    ' dblArrsym and nbsym is set to that table's row count before any neighbour is
                    ' tested.
                    If lo_EBSD.Nbphase > 1 Then
                        nbsym = lo_EBSD.LesQuatSyms(iphase - 1).Rows.Count
                        For ooo = 0 To nbsym - 1
                            dblArrsym(ooo).q1 = QuatSymcub(ooo, iphase - 1).q1
                            dblArrsym(ooo).q2 = QuatSymcub(ooo, iphase - 1).q2
                            dblArrsym(ooo).q3 = QuatSymcub(ooo, iphase - 1).q3
                            dblArrsym(ooo).q4 = QuatSymcub(ooo, iphase - 1).q4
                        Next
                    End If
                    ' Accumulators, agreement count and reference start from zero for every
                    ' reference and phase, so a failed attempt leaves nothing behind.
                    c00 = 0
                    c01 = 0
                    c02 = 0
                    c10 = 0
                    pareil = 0
                    qbest(0) = 0
                    qbest(1) = 0
                    qbest(2) = 0
                    qbest(3) = 0
                    ' The reference is skipped for this phase when it is off the grid or at phase
                    ' 0. When it is at this phase its quaternion becomes qbest. When it is at
                    ' another phase no GoTo is taken, so control reaches pass with qbest still
                    ' zero; every dot product is then 0, each angle is Acos(0) * 2 = π, and a
                    ' neighbour counts only if grtolangnoise exceeds π.
                    If j_fx = 1 Then
                        If upxlefx < 0 Or upxlefx > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(upxlefx) = 0 Then GoTo suite2
                        If Phase_NR(upxlefx) = iphase Then
                            qbest(0) = quat_gbl(upxlefx).q1
                            qbest(1) = quat_gbl(upxlefx).q2
                            qbest(2) = quat_gbl(upxlefx).q3
                            qbest(3) = quat_gbl(upxlefx).q4
                            GoTo pass
                        End If
                    End If
                    ' Blocks 2 to 8 repeat the same selection for lindx, upxrigx, upy, downy,
                    ' downxlefx, rigx and downxrigx in turn.
                    If j_fx = 2 Then
                        If lindx < 0 Or lindx > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(lindx) = 0 Then GoTo suite2
                        If Phase_NR(lindx) = iphase Then
                            qbest(0) = quat_gbl(lindx).q1
                            qbest(1) = quat_gbl(lindx).q2
                            qbest(2) = quat_gbl(lindx).q3
                            qbest(3) = quat_gbl(lindx).q4
                            GoTo pass
                        End If
                    End If
                    If j_fx = 3 Then
                        If upxrigx < 0 Or upxrigx > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(upxrigx) = 0 Then GoTo suite2
                        If Phase_NR(upxrigx) = iphase Then
                            qbest(0) = quat_gbl(upxrigx).q1
                            qbest(1) = quat_gbl(upxrigx).q2
                            qbest(2) = quat_gbl(upxrigx).q3
                            qbest(3) = quat_gbl(upxrigx).q4
                            GoTo pass
                        End If
                    End If
                    If j_fx = 4 Then
                        If upy < 0 Or upy > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(upy) = 0 Then GoTo suite2
                        If Phase_NR(upy) = iphase Then
                            qbest(0) = quat_gbl(upy).q1
                            qbest(1) = quat_gbl(upy).q2
                            qbest(2) = quat_gbl(upy).q3
                            qbest(3) = quat_gbl(upy).q4
                            GoTo pass
                        End If
                    End If
                    If j_fx = 5 Then
                        If downy < 0 Or downy > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(downy) = 0 Then GoTo suite2
                        If Phase_NR(downy) = iphase Then
                            qbest(0) = quat_gbl(downy).q1
                            qbest(1) = quat_gbl(downy).q2
                            qbest(2) = quat_gbl(downy).q3
                            qbest(3) = quat_gbl(downy).q4
                            GoTo pass
                        End If
                    End If
                    If j_fx = 6 Then
                        If downxlefx < 0 Or downxlefx > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(downxlefx) = 0 Then GoTo suite2
                        If Phase_NR(downxlefx) = iphase Then
                            qbest(0) = quat_gbl(downxlefx).q1
                            qbest(1) = quat_gbl(downxlefx).q2
                            qbest(2) = quat_gbl(downxlefx).q3
                            qbest(3) = quat_gbl(downxlefx).q4
                            GoTo pass
                        End If
                    End If
                    If j_fx = 7 Then
                        If rigx < 0 Or rigx > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(rigx) = 0 Then GoTo suite2
                        If Phase_NR(rigx) = iphase Then
                            qbest(0) = quat_gbl(rigx).q1
                            qbest(1) = quat_gbl(rigx).q2
                            qbest(2) = quat_gbl(rigx).q3
                            qbest(3) = quat_gbl(rigx).q4
                            GoTo pass
                        End If
                    End If
                    ' The last reference has no GoTo pass and reaches pass by falling through.
                    If j_fx = 8 Then
                        If downxrigx < 0 Or downxrigx > lo_EBSD.nbpix - 1 Then GoTo suite2
                        If Phase_NR(downxrigx) = 0 Then GoTo suite2
                        If Phase_NR(downxrigx) = iphase Then
                            qbest(0) = quat_gbl(downxrigx).q1
                            qbest(1) = quat_gbl(downxrigx).q2
                            qbest(2) = quat_gbl(downxrigx).q3
                            qbest(3) = quat_gbl(downxrigx).q4
                        End If
                    End If

' All eight neighbours, the reference included, are now tested against qbest in the same order.
' maxmis is reset to 400 before each neighbour, a value above any angle Acos(x) * 2 can return (at
' most 2π, about 6.28), so the first finite angle replaces it.
pass:               pareil = 0
                    maxmis = 400

                    ' First neighbour, upxlefx (149 in the example above); it takes part only when
                    ' it is on the grid and indexed in the phase being tried.
                    If upxlefx >= 0 And upxlefx <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(upxlefx) = iphase Then
                            If Phase_NR(upxlefx) > 0 Then
                                qui(0) = quat_gbl(upxlefx).q1
                                qui(1) = quat_gbl(upxlefx).q2
                                qui(2) = quat_gbl(upxlefx).q3
                                qui(3) = quat_gbl(upxlefx).q4
                                ' Each operator s is applied as the quaternion product qui × s
                                ' with index 0 as the scalar part, giving nbsym equivalent
                                ' descriptions of the same orientation.
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    ' For unit quaternions the dot product is the cosine of half
                                    ' the rotation between them, so Acos of it times 2 is the
                                    ' misorientation in radians. Scaling by 0.9999999 keeps a
                                    ' rounded dot product such as 1.0000001 inside the domain of
                                    ' Acos, which returns NaN outside it; identical quaternions
                                    ' therefore give about 0.00089 rad instead of 0. The sign is
                                    ' kept, so a variant on the opposite side gives an angle above
                                    ' π.
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation
                                    ' The strict test keeps the first operator when two give the
                                    ' same angle.
                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                ' Only the variant closest to qbest is added, so the summed
                                ' quaternions all lean towards the reference and equivalent
                                ' variants do not cancel in the component-wise sum; grtolangnoise
                                ' is compared directly with a radian angle.
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1

                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' Same closest-variant test for lindx, NbpixX before the pixel (150 in the
                    ' example).
                    If lindx >= 0 And lindx <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(lindx) = iphase Then
                            If Phase_NR(lindx) > 0 Then
                                qui(0) = quat_gbl(lindx).q1
                                qui(1) = quat_gbl(lindx).q2
                                qui(2) = quat_gbl(lindx).q3
                                qui(3) = quat_gbl(lindx).q4
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation

                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1
                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' Same test for upxrigx (151), disabled at the end of a line.
                    If upxrigx >= 0 And upxrigx <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(upxrigx) = iphase Then
                            If Phase_NR(upxrigx) > 0 Then
                                qui(0) = quat_gbl(upxrigx).q1
                                qui(1) = quat_gbl(upxrigx).q2
                                qui(2) = quat_gbl(upxrigx).q3
                                qui(3) = quat_gbl(upxrigx).q4
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation

                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1
                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' Same test for upy (249), disabled at the start of a line.
                    If upy >= 0 And upy <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(upy) = iphase Then
                            If Phase_NR(upy) > 0 Then
                                qui(0) = quat_gbl(upy).q1
                                qui(1) = quat_gbl(upy).q2
                                qui(2) = quat_gbl(upy).q3
                                qui(3) = quat_gbl(upy).q4
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation
                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1
                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' Same test for downy (251), disabled at the end of a line.
                    If downy >= 0 And downy <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(downy) = iphase Then
                            If Phase_NR(downy) > 0 Then
                                qui(0) = quat_gbl(downy).q1
                                qui(1) = quat_gbl(downy).q2
                                qui(2) = quat_gbl(downy).q3
                                qui(3) = quat_gbl(downy).q4
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation

                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1
                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' Same test for downxlefx (349), disabled at the start of a line.
                    If downxlefx >= 0 And downxlefx <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(downxlefx) = iphase Then
                            If Phase_NR(downxlefx) > 0 Then
                                qui(0) = quat_gbl(downxlefx).q1
                                qui(1) = quat_gbl(downxlefx).q2
                                qui(2) = quat_gbl(downxlefx).q3
                                qui(3) = quat_gbl(downxlefx).q4
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation

                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1
                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' Same test for rigx (350), NbpixX after the pixel; off the grid on the last
                    ' line.
                    If rigx >= 0 And rigx <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(rigx) = iphase Then
                            If Phase_NR(rigx) > 0 Then
                                qui(0) = quat_gbl(rigx).q1
                                qui(1) = quat_gbl(rigx).q2
                                qui(2) = quat_gbl(rigx).q3
                                qui(3) = quat_gbl(rigx).q4
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation

                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1
                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' Last neighbour, downxrigx (351), disabled at the end of a line; after it
                    ' pareil holds the number of agreeing neighbours, at most eight.
                    If downxrigx >= 0 And downxrigx <= lo_EBSD.nbpix - 1 Then
                        If Phase_NR(downxrigx) = iphase Then
                            If Phase_NR(downxrigx) > 0 Then
                                qui(0) = quat_gbl(downxrigx).q1
                                qui(1) = quat_gbl(downxrigx).q2
                                qui(2) = quat_gbl(downxrigx).q3
                                qui(3) = quat_gbl(downxrigx).q4
                                For ii = 0 To nbsym - 1
                                    qo(0) = qui(0) * dblArrsym(ii).q1 - dblArrsym(ii).q2 * qui(1) - qui(2) * dblArrsym(ii).q3 - qui(3) * dblArrsym(ii).q4
                                    qo(1) = qui(0) * dblArrsym(ii).q2 + dblArrsym(ii).q1 * qui(1) + qui(2) * dblArrsym(ii).q4 - qui(3) * dblArrsym(ii).q3
                                    qo(2) = qui(0) * dblArrsym(ii).q3 + dblArrsym(ii).q1 * qui(2) + qui(3) * dblArrsym(ii).q2 - qui(1) * dblArrsym(ii).q4
                                    qo(3) = qui(0) * dblArrsym(ii).q4 + dblArrsym(ii).q1 * qui(3) + qui(1) * dblArrsym(ii).q3 - qui(2) * dblArrsym(ii).q2
                                    misoang = Math.Acos((qbest(0) * qo(0) + qbest(1) * qo(1) + qbest(2) * qo(2) + qbest(3) * qo(3)) * 0.9999999) * 2 'ici on calcule la plus petite misorentation

                                    If misoang < maxmis Then 'on cheche parmi les differentes symetrie lelment de symétrie le plus proche du bon orientation
                                        maxmis = misoang
                                        qbestbis(0) = qo(0)
                                        qbestbis(1) = qo(1)
                                        qbestbis(2) = qo(2)
                                        qbestbis(3) = qo(3)
                                    End If
                                Next
                                If maxmis < grtolangnoise Then ' si clui mis est inferieur  ctol alors on ajoute le quaternion au deux composante du vecteur insiltu
                                    c00 = c00 + qbestbis(0)
                                    c01 = c01 + qbestbis(1)
                                    c02 = c02 + qbestbis(2)
                                    c10 = c10 + qbestbis(3)
                                    pareil = pareil + 1
                                End If
                            End If
                        End If
                    End If

                    maxmis = 400

                    ' noise_nbvoisin is the minimum number of agreeing neighbours, and the
                    ' reference can be one of them when its own closest variant passes the
                    ' tolerance. With fewer, the next phase and then the next reference are tried;
                    ' if none succeeds the pixel stays at phase 0.
                    If pareil >= noise_nbvoisin Then

                        ' Example: agreeing neighbours (1, 0, 0, 0) and (0.8, 0.6, 0, 0) sum to
                        ' (1.8, 0.6, 0, 0), length about 1.897, giving the mean (0.949, 0.316, 0,
                        ' 0).
                        normenew = Math.Sqrt(c00 * c00 + c01 * c01 + c02 * c02 + c10 * c10) 'Normalisation

                        ' A near-zero sum is divided by 1 instead, avoiding division by zero but
                        ' leaving a short, non-unit quaternion; with no contributions at all the
                        ' stored quaternion is all zeros.
                        If Math.Abs(normenew) < 0.000001 Then normenew = 1

                        qui(0) = c00 / normenew
                        qui(1) = c01 / normenew
                        qui(2) = c02 / normenew
                        qui(3) = c10 / normenew

                        q1 = qui(0)
                        q2 = qui(1)
                        q3 = qui(2)
                        q4 = qui(3)
                        ' Rotation matrix of the quaternion with q1 as scalar, stored as
                        ' Qfxhyp(row, column); the quaternion (1, 0, 0, 0) gives the identity
                        ' matrix.
                        Qfxhyp(0, 0) = q1 * q1 + q2 * q2 - q3 * q3 - q4 * q4
                        Qfxhyp(1, 0) = 2 * (q2 * q3 + q1 * q4)
                        Qfxhyp(2, 0) = 2 * (q4 * q2 - q1 * q3)

                        Qfxhyp(0, 1) = 2 * (q2 * q3 - q1 * q4)
                        Qfxhyp(1, 1) = q1 * q1 - q2 * q2 + q3 * q3 - q4 * q4
                        Qfxhyp(2, 1) = 2 * (q3 * q4 + q1 * q2)

                        Qfxhyp(0, 2) = 2 * (q4 * q2 + q1 * q3)
                        Qfxhyp(1, 2) = 2 * (q3 * q4 - q1 * q2)
                        Qfxhyp(2, 2) = q1 * q1 - q2 * q2 - q3 * q3 + q4 * q4


                        Eulertemp = MatToEul_tab(Qfxhyp)

                        ' Euler angles and quaternion are both written, so later pixels in this
                        ' pass read the quaternion and the map drawing reads the angles.
                        Phi1_NR(pix) = Eulertemp(0)
                        Phi0_NR(pix) = Eulertemp(1)
                        Phi2_NR(pix) = Eulertemp(2)

                        ' A nonzero phase makes this pixel a usable neighbour from now on and is
                        ' what Btn_undo_Click sets back to 0.
                        Phase_NR(pix) = iphase
                        quat_gbl(pix).q1 = qui(0)
                        quat_gbl(pix).q2 = qui(1)
                        quat_gbl(pix).q3 = qui(2)
                        quat_gbl(pix).q4 = qui(3)

                        nb_point_corr = nb_point_corr + 1

                        ' Entries 0 to nb_point_corr - 1 list the pixels filled in this pass, in
                        ' fill order.
                        pix_zero_corr_nmoins1(nb_point_corr - 1) = pix

                        ' Leaves both the reference and the phase loops, so a pixel is filled at
                        ' most once per pass.
                        GoTo fin
                    End If
' Reached when the reference is unusable for this phase or too few neighbours agreed; moves on to
' the next phase.
suite2:
                Next
            Next
fin:
' Both labels close the pixel loop: fin is reached after a fill, suite after a threshold
' exclusion.
suite:
        Next

        fin_PGB()

        ' Number of pixels filled; pix_zero_sol is not changed here, so filled pixels stay listed
        ' until the list is rebuilt.
        Return (nb_point_corr)

    End Function


    ''' <summary>
    ''' Reverts the latest pass by setting its filled pixels back to phase 0. Their quaternions and
    ''' Euler angles keep the filled values, but the neighbour search above skips every phase-0
    ''' pixel. nb_point_corr is not reset, so a second call resets the same pixels again.
    ''' </summary>
    Private Sub Btn_undo_Click(sender As Object, e As EventArgs)

        For i = 0 To nb_point_corr - 1
            Phase_NR(pix_zero_corr_nmoins1(i)) = 0
        Next


        ' Passes the current phase and angle arrays to fait_new_map1D and shows the image in
        ' PictureBox1 at its natural size.
        AutosizeImage_EBSDmap(fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1), PictureBox1, System.Windows.Forms.PictureBoxSizeMode.AutoSize)

        ' The list is grown to nbpix so any number of phase-0 pixels fits, filled with every
        ' phase-0 index in ascending order, then trimmed to the count found; with none found, the
        ' final ReDim to upper bound -1 leaves an empty array.
        ReDim Preserve pix_zero_sol(lo_EBSD.nbpix - 1)
        nb_pix_zero = 0
        For i = 0 To lo_EBSD.nbpix - 1
            If Phase_NR(i) = 0 Then
                nb_pix_zero += 1
                pix_zero_sol(nb_pix_zero - 1) = i
            End If
        Next
        ReDim Preserve pix_zero_sol(nb_pix_zero - 1)

    End Sub

#End Region


#End Region

#Region "faitcarteEuler en new rotation"
    ''' <summary>
    ''' Builds a tailleX × tailleY image whose colours encode the three Euler angles of each indexed
    ''' pixel; the arrays are read at y * tailleX + x, so they need at least tailleX * tailleY
    ''' values in line order.
    ''' </summary>
    Function faitcarteEuler(phase() As Single, phi1() As Single, phi0() As Single, phi2() As Single, tailleX As Integer, tailleY As Integer) As Image
        Dim arfoo(tailleX, tailleY) As Single
        '######################################################
        'placer les pixel en couleur 
        '##################################################
        Dim lebitmap As Bitmap


        Dim existe As Boolean
        Dim b_p As Integer
        Dim w_p As Integer
        Dim i As Integer
        Dim j As Integer

        Dim pixelposition As Integer
        Dim stopinvo As Boolean
        Dim coeff As Single
        Dim Rectz As Rectangle
        Dim lerectz As System.Drawing.Rectangle
        Dim tempbitmap As Drawing.Imaging.BitmapData


        Rectz = New Rectangle(0, 0, tailleX, tailleY)
        lerectz = New System.Drawing.Rectangle(0, 0, Rectz.Width, Rectz.Height)
        ' Format32bppArgb stores each pixel as four bytes in blue, green, red, alpha order, with
        ' lines of exactly 4 * tailleX bytes, so a running offset stepped by 4 reaches every pixel
        ' without using Stride.
        lebitmap = New Bitmap(Rectz.Width, Rectz.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        ' The bits are locked, copied into a managed byte array, edited there and copied back at
        ' the end; UnlockBits must come after the copy back for the changes to reach the bitmap.
        tempbitmap = lebitmap.LockBits(lerectz, System.Drawing.Imaging.ImageLockMode.ReadWrite, lebitmap.PixelFormat) 'on copie lebitmap mais le multi processing ne permet as d'appler un sous programme sur un element du programme principal donc on doit mettre lebitmap dans une variable
        Dim Ptrz As IntPtr = tempbitmap.Scan0
        Dim tableaubit(tempbitmap.Stride * lebitmap.Height - 1) As Byte
        Marshal.Copy(Ptrz, tableaubit, 0, tableaubit.Length)
        Dim vphi1 As Single
        Dim vphi0 As Single
        Dim vphi2 As Single
        Dim vphase As Single

        ' Starts at -4 because it is incremented before use, giving offset 0 for the first pixel.
        pixelposition = -4

        For y = 0 To tailleY - 1
            i = Int(y)
            For x = 0 To tailleX - 1
                j = Int(x)
                pixelposition = pixelposition + 4
                b_p = y * tailleX + x
                'Rouge
                vphi1 = 0
                vphi0 = 0
                vphi2 = 0
                Dim Maxiphi1 As Single
                Dim Maxiphi0 As Single
                Dim Maxiphi2 As Single

                Dim Miniphi1 As Single
                Dim Miniphi0 As Single
                Dim Miniphi2 As Single

                ' The first scaling uses these fixed ranges, but the three assignments after it
                ' overwrite vphi1, vphi0 and vphi2, so each angle ends up scaled by 255 / (2π).
                ' Example: an angle of π gives 127.5, which Math.Round (ties to even) makes 128.
                Maxiphi1 = 2 * Math.PI
                Maxiphi0 = Math.PI
                Maxiphi2 = 2 * Math.PI

                Miniphi1 = 0
                Miniphi0 = 0
                Miniphi2 = 0

                stopinvo = False


                If (Maxiphi1 - Miniphi1) > 0 Then
                    vphi1 = ((phi1(b_p) - Miniphi1) / (Maxiphi1 - Miniphi1)) * 255
                End If
                If (Maxiphi0 - Miniphi0) > 0 Then
                    vphi0 = ((phi0(b_p) - Miniphi0) / (Maxiphi0 - Miniphi0)) * 255
                End If

                If (Maxiphi2 - Miniphi2) > 0 Then
                    vphi2 = ((phi2(b_p) - Miniphi2) / (Maxiphi2 - Miniphi2)) * 255
                End If

                If (Maxiphi1 - Miniphi1) > 0 Then
                    vphi1 = (((phi1(b_p)) - 0) / ((2 * Math.PI))) * 255
                End If

                If (Maxiphi0 - Miniphi0) > 0 Then
                    vphi0 = (((phi0(b_p)) - 0) / ((2 * Math.PI))) * 255
                End If

                If (Maxiphi2 - Miniphi2) > 0 Then
                    vphi2 = (((phi2(b_p)) - 0) / ((2 * Math.PI))) * 255
                End If

                ' Indexed pixels take blue from φ2, green from Φ and red from φ1, fully opaque;
                ' the Byte conversion throws OverflowException for a rounded value outside 0 to
                ' 255, so angles must lie between 0 and about 2π.
                If phase(b_p) > 0 Then
                    tableaubit(pixelposition) = CType(Math.Round(vphi2), Byte)
                    tableaubit(pixelposition + 1) = CType(Math.Round(vphi0), Byte)
                    tableaubit(pixelposition + 2) = CType(Math.Round(vphi1), Byte)
                    tableaubit(pixelposition + 3) = 255
                Else
                    ' Non-indexed pixels become either a grey level from lo_EBSD.BC or the fixed
                    ' Couleur_non_indexed colour, depending on the radio button in EBSD_Interface.
                    If EBSD_Interface.RB_non_index_BC.Checked Then

                        ' Calculer les indices dans la matrice à partir de b_p
                        Dim index_i As Integer = Int(b_p / lo_EBSD.NbpixX)
                        ' Line and position come from NbpixX rather than tailleX, and BC is
                        ' indexed (position, line), so this assumes tailleX equals NbpixX. Example
                        ' with NbpixX = 100 and b_p = 250: index_i = 2, index_j = 50; the value is
                        ' clamped into 0 to 255.
                        Dim index_j As Integer = Int((b_p Mod lo_EBSD.NbpixX))

                        ' Récupérer la valeur de BC à partir de l'index précédent
                        Dim pixval As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(index_j, index_i)))

                        ' Attribuer la valeur récupérée à tableaubit
                        tableaubit(pixelposition) = CType(pixval, Byte)
                        tableaubit(pixelposition + 1) = CType(pixval, Byte)
                        tableaubit(pixelposition + 2) = CType(pixval, Byte)
                        tableaubit(pixelposition + 3) = 255

                    Else
                        tableaubit(pixelposition) = Couleur_non_indexed.B
                        tableaubit(pixelposition + 1) = Couleur_non_indexed.G

                        tableaubit(pixelposition + 2) = Couleur_non_indexed.R

                        tableaubit(pixelposition + 3) = Couleur_non_indexed.A
                    End If
                End If


            Next
        Next


        ' When FULLVERSION is False an overlay follows the colouring. Pixels with a zero mask
        ' value on every lemod-th column are lightened by newcoul. All other pixels inside 15 × 15
        ' squares repeating every 50 pixels get 255, 144 and 30 added to blue, green and red. Each
        ' addition is capped at 255, and alpha is left unchanged.
        If FULLVERSION = False Then
            ' Same offset scheme as the colouring loop, restarted at -4.
            pixelposition = -4
            For y = 0 To tailleY - 1
                For x = 0 To tailleX - 1
                    pixelposition = pixelposition + 4
                    If lemask_mapEBSD(x, y) = 0 And x Mod lemod = 0 Then
                        tableaubit(pixelposition) = CType(Math.Min(tableaubit(pixelposition) + newcoul, 255), Byte)
                        tableaubit(pixelposition + 1) = CType(Math.Min(tableaubit(pixelposition + 1) + newcoul, 255), Byte)
                        tableaubit(pixelposition + 2) = CType(Math.Min(tableaubit(pixelposition + 2) + newcoul, 255), Byte)
                    ElseIf y Mod 50 < 15 And x Mod 50 < 15 Then
                        tableaubit(pixelposition) = CType(Math.Min(tableaubit(pixelposition) + 255, 255), Byte)
                        tableaubit(pixelposition + 1) = CType(Math.Min(tableaubit(pixelposition + 1) + 144, 255), Byte)
                        tableaubit(pixelposition + 2) = CType(Math.Min(tableaubit(pixelposition + 2) + 30, 255), Byte)
                    End If
                Next
            Next
        End If

        ' Writes the edited bytes back over the locked bits before unlocking.
        Marshal.Copy(tableaubit, 0, Ptrz, tableaubit.Length) 'copie du tableau d'octets dans la mémoire du BitMap
        lebitmap.UnlockBits(tempbitmap)

        tempbitmap = Nothing
        tableaubit = Nothing
        Ptrz = IntPtr.Zero


        ' The same bitmap object is both kept in limage and returned, so a change made through
        ' either reference shows in the other.
        limage = lebitmap
        Return lebitmap


    End Function
#End Region




#Region "Function QUATERNION2"

    '##################################################
    'quaternion via norme kocks bunge
    Sub QUATERNION2(ByRef afi1 As Single, ByRef afi As Single, ByRef afi2 As Single, ByRef qq() As Single)

        Dim norpre As Single
        Dim fsom As Single
        Dim fdif As Single
        Dim fm2 As Single

        ' Fills qq(0) to qq(3) from the three angles, so qq needs at least four elements; the
        ' angle arguments are read but not changed despite ByRef. fm2 is first the divisor 2 and
        ' is then reused for afi / 2, so the order of the next three statements matters.
        fm2 = 2.0

        ' Half-sum and half-difference of the first and last angles. Example: afi1 = π/2, afi = 0,
        ' afi2 = 0 gives fsom = π/4 and fdif = -π/4, so qq is (0.7071, 0, 0, 0.7071); all three
        ' angles at 0 give (1, 0, 0, 0).
        fsom = (afi1 + afi2) / fm2
        fdif = (afi2 - afi1) / fm2
        fm2 = afi / fm2

        qq(0) = CDbl(Math.Cos(CDbl(fm2)) * Math.Cos(CDbl(fsom))) 'q0
        qq(1) = CDbl(Math.Sin(CDbl(fm2)) * Math.Cos(CDbl(fdif))) 'q3
        qq(2) = CDbl(-Math.Sin(CDbl(fm2)) * Math.Sin(CDbl(fdif))) 'q1
        qq(3) = CDbl(Math.Cos(CDbl(fm2)) * Math.Sin(CDbl(fsom))) 'q2
        ' The four components already have unit length in exact arithmetic, so the norm is never
        ' zero; dividing by it only removes rounding drift.
        norpre = CDbl(Math.Sqrt(qq(0) * qq(0) + qq(1) * qq(1) + qq(2) * qq(2) + qq(3) * qq(3)))
        qq(0) = qq(0) / norpre
        qq(1) = qq(1) / norpre
        qq(2) = qq(2) / norpre
        qq(3) = qq(3) / norpre

        ' q and -q describe the same rotation, so the sign is chosen to make qq(3) non-negative; a
        ' qq(3) of exactly 0 is left as is.
        If qq(3) < 0 Then
            qq(0) = qq(0) * -1
            qq(1) = qq(1) * -1
            qq(2) = qq(2) * -1
            qq(3) = qq(3) * -1
        End If

    End Sub

#End Region

#End Region

End Class

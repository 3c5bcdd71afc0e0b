' Computes and plots analytic flow lines and velocity gradients for an equal-channel angular
' extrusion die, using the form's numeric inputs. Every input change or button click ends in
' draw_ecae. It traces nine reference flow lines at fixed entry positions and one user-selected
' line, then scales and optionally rotates each point's velocity gradient and binds the results to
' three charts. The write and add buttons set the form-level flags flagwrite_ecae and
' flagwrite_ecae_add before calling draw_ecae. When its guards pass and the first flag is set,
' draw_ecae hands the selected line's gradient matrices to write_vel_file. It then clears both
' flags, so a plain value change never writes.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Flowlines
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the same flow-line model twice, first over nine reference entry positions with 500
    ''' points each, then over the selected entry position with a user-chosen point count; v0max
    ''' carries the largest equivalent rate across both passes.
    ''' </summary>
    Private Sub draw_ecae() 'draws the flow lines in the ECAE die

        Dim L, H, m, k, n, v0, grad As Single
        Dim ph, alp, gradh, lf As Single
        Dim Ldec() As Single
        Dim cc2(), ph2() As Single
        Dim axx(), bxx(), cxx(), dxx(), negx1() As Single
        Dim negx2(), negx3(), negy2(), negy3() As Single
        Dim exx(), exy(), eyx(), eyy() As Single
        Dim kk As Integer
        Dim lenx, leny As Single
        Dim alpha() As Single
        Dim len2() As Single
        Dim lenf As Single
        Dim v0max As Single
        Dim Vmoy As Single
        Dim Sref As Single
        Dim rotangle, RAx, RAy, RAz As Single

        Dim totincr As Integer

        Dim contr() As Single

        Dim xl As Single
        Dim listeme As List(Of Single(,))
        Dim listevol As List(Of Single)

        L = NUD_entry_w.Value
        H = NUD_exit_w.Value
        m = NUD_ecae_m.Value
        k = NUD_ecae_k.Value
        n = NUD_ecae_expo.Value
        v0 = NUD_v0.Value
        ' Point count for each of the nine reference lines; the selected line later replaces it
        ' with nud_nbinc_ecae.
        totincr = 500

        ' A zero in any of these would divide by zero in the flow-line formulas, so nothing is
        ' redrawn and the charts keep their previous curves; the write flags are still cleared.
        If L <> 0 AndAlso H <> 0 AndAlso m <> 0 AndAlso k <> 0 AndAlso n <> 0 AndAlso totincr > 1 Then

            ' If any of the three charts has no chart area yet, all plotting and writing is
            ' skipped.
            If Chart07.ChartAreas.Count <> 0 AndAlso Chart08.ChartAreas.Count <> 0 AndAlso Chart09.ChartAreas.Count <> 0 Then

                lbl_pp.Text = System.Math.Round(L, 1).ToString + " mm"
                lbl_cc.Text = System.Math.Round(H, 1).ToString + " mm"
                lbl_xo_ecae.Text = System.Math.Round(nud_entrypos_ecae.Value * L / 100, 1).ToString + " mm"

                ' These arrays are sized at 500 here and resized for the selected-flowline pass
                ' below.
                ReDim ph2(totincr - 1)
                ReDim cc2(totincr - 1)
                ReDim Ldec(totincr - 1)
                ReDim axx(totincr - 1)
                ReDim bxx(totincr - 1)
                ReDim cxx(totincr - 1)
                ReDim dxx(totincr - 1)
                ReDim negx1(totincr - 1)
                ReDim exx(totincr - 1)
                ReDim exy(totincr - 1)
                ReDim eyx(totincr - 1)
                ReDim eyy(totincr - 1)
                ReDim contr(8)
                ReDim alpha(totincr - 1)
                ' Starts far below any equivalent rate, so the first computed value replaces it.
                v0max = -100000000000.0

                grad = Math.PI * NUD_ecae_die_angle.Value / 180
                ' gradh is the cotangent of half the die angle: 90° gives 1, and 120° gives
                ' 1/tan(60°) ≈ 0.577, shrinking every gradient for wider dies.
                gradh = 1 / (Math.Tan(grad / 2))

                'main directions
                For kk2 = 1 To 9

                    ' contr sums this line's equivalent rates; Vmoy accumulates path length, not a
                    ' speed.
                    contr(kk2 - 1) = 0
                    Vmoy = 0
                    ' Entry positions run from 10% to 90% of L, e.g. L = 20 gives 2, 4, … 18 mm.
                    ph = L / 10 * (kk2)

                    lf = (L - ph) / (totincr)
                    ReDim cc2(totincr - 1)
                    ReDim ph2(totincr - 1)
                    ReDim len2(totincr - 1)

                    'new X (exit) values
                    Sref = Math.Sqrt(25)

                    cc2(0) = ph
                    ' With Sref = 5, each step is len2(kk) = lf·(1 − 0.8^(kk+1)): 0.2·lf, 0.36·lf,
                    ' 0.488·lf, … approaching lf.
                    len2(0) = lf / Sref

                    ' cc2(0) is ph and len2(0) is never added, so the x values sum fewer than
                    ' totincr steps, each below lf. Every x therefore stays below L (for 500
                    ' points the last is about ph + 0.99·(L − ph)), which keeps 1 − cc2/L positive
                    ' and L − cc2 nonzero.
                    For kk = 1 To totincr - 1
                        len2(kk) = len2(kk - 1) + (lf - len2(kk - 1)) / Sref
                        cc2(kk) = cc2(kk - 1) + len2(kk)
                    Next
                    ' Main loop
                    For kk = 0 To totincr - 1

                        'exit position of the particle depending of the entry position in the ECAP channel
                        alp = 1 / m * ((1 - ph / L) ^ n - (1 - cc2(kk) / L) ^ n)
                        ' alp is zero at the entry point, so the first y is 2H − H/k, which equals
                        ' H when k = 1. For positive m, k and n, alp grows as x nears L and the y
                        ' position falls.
                        ph2(kk) = -((alp) ^ (1 / n) + 1) * H / k + 2 * H

                        'Direction of the point
                        alpha(kk) = Math.Atan((H - ph2(kk)) / (L - cc2(kk))) * 180 / Math.PI

                        ' The first point's segment has zero length because cc2(0) equals ph. The
                        ' accumulated path therefore covers totincr − 1 real segments, although it
                        ' is later divided by totincr.
                        If kk - 1 >= 0 Then
                            lenx = cc2(kk) - cc2(kk - 1)
                            leny = ph2(kk) - ph2(kk - 1)
                        Else
                            lenx = cc2(kk) - ph
                            leny = 0
                        End If
                        'incremental distance from the previous position
                        lenf = Math.Sqrt(lenx * lenx + leny * leny)
                        'total distance traveled by this particle
                        Vmoy += lenf

                        'derivatives
                        Ldec(kk) = v0 * L * m * k / H * (1 - k * ph2(kk) / H) ^ (n - 1) * (1 - ph / L) ^ (1 - n)
                        axx(kk) = -v0 * (1 - cc2(kk) / L) ^ (n - 1) * (1 - ph / L) ^ (1 - n)
                        bxx(kk) = -v0 * m * k * (1 - n) / H * (1 - cc2(kk) / L) ^ (n - 1) * (1 - k * ph2(kk) / H) ^ (n - 1) * (1 - ph / L) ^ (1 - 2 * n)
                        ' Making the yy term the negative of the xx term keeps the in-plane
                        ' gradient trace-free.
                        negx1(kk) = -bxx(kk)

                        ' cxx and dxx are the two shear terms. With n = 1, every (n − 1) or (1 −
                        ' n) factor is zero, so all four gradient components vanish.
                        cxx(kk) = -v0 * L * m * k * k * (n - 1) / H / H * ((1 - k * ph2(kk) / H) ^ (n - 2) * (1 - ph / L) ^ (1 - n) - m * (1 - k * ph2(kk) / H) ^ (2 * n - 2) * (1 - ph / L) ^ (1 - 2 * n))
                        dxx(kk) = v0 * (n - 1) / L * ((1 - cc2(kk) / L) ^ (n - 2) * (1 - ph / L) ^ (1 - n) - (1 - cc2(kk) / L) ^ (2 * n - 2) * (1 - ph / L) ^ (1 - 2 * n))
                    Next

                    ReDim negx2(totincr - 1)
                    ReDim negy2(totincr - 1)
                    ReDim negx3(totincr - 1)
                    ReDim negy3(totincr - 1)

                    'Direction of the particle with die angle rotation in ECAP:
                    Dim cos_alp_ang As Single
                    Dim sin_alp_ang As Single
                    cos_alp_ang = Math.Cos(grad)
                    sin_alp_ang = Math.Sin(grad)

                    For kk = 0 To totincr - 1

                        ' Each gradient is scaled by the mean step length Vmoy/totincr and by
                        ' gradh; at 90° gradh is 1, so only the step factor applies.
                        bxx(kk) = bxx(kk) * Vmoy / totincr * gradh
                        negx1(kk) = negx1(kk) * Vmoy / totincr * gradh
                        cxx(kk) = cxx(kk) * Vmoy / totincr * gradh
                        dxx(kk) = dxx(kk) * Vmoy / totincr * gradh
                        ' For angles other than 90°, the tensor is rotated by grad as Rᵀ·L·R. At
                        ' exactly 90° the scaled values are used unrotated.
                        If NUD_ecae_die_angle.Value <> 90 Then
                            ' These four products form L·R, stored as [[negx2, negx3], [negy3,
                            ' negy2]]. The next four apply Rᵀ to them.
                            negx2(kk) = cos_alp_ang * bxx(kk) + sin_alp_ang * cxx(kk)
                            negx3(kk) = -sin_alp_ang * bxx(kk) + cos_alp_ang * cxx(kk)
                            negy3(kk) = cos_alp_ang * dxx(kk) + sin_alp_ang * negx1(kk)
                            negy2(kk) = -sin_alp_ang * dxx(kk) + cos_alp_ang * negx1(kk)

                            bxx(kk) = cos_alp_ang * negx2(kk) + sin_alp_ang * negy3(kk)
                            cxx(kk) = cos_alp_ang * negx3(kk) + sin_alp_ang * negy2(kk)
                            dxx(kk) = -sin_alp_ang * negx2(kk) + cos_alp_ang * negy3(kk)
                            negx1(kk) = -sin_alp_ang * negx3(kk) + cos_alp_ang * negy2(kk)
                        End If

                        'direction tensor
                        exx(kk) = bxx(kk)
                        eyy(kk) = negx1(kk)
                        ' exy and eyx are the same average of the two shear terms, giving the
                        ' symmetric (strain-rate) part.
                        exy(kk) = (cxx(kk) + dxx(kk)) / 2
                        eyx(kk) = (dxx(kk) + cxx(kk)) / 2

                        ' Equivalent rate √(2/3·Σe_ij²); for exx = 1, eyy = −1 and no shear it
                        ' gives √(4/3) ≈ 1.155.
                        contr(kk2 - 1) += Math.Sqrt(2 / 3 * (exx(kk) * exx(kk) + eyy(kk) * eyy(kk) + exy(kk) * exy(kk) + eyx(kk) * eyx(kk)))

                        ' saves the highest value
                        xl = Math.Sqrt(2 / 3 * (exx(kk) * exx(kk) + eyy(kk) * eyy(kk) + exy(kk) * exy(kk) + eyx(kk) * eyx(kk)))

                        If v0max < xl Then
                            v0max = xl
                        End If
                    Next kk

                    ' Series 0 to 8 hold the nine reference lines in entry order, with transparent
                    ' markers so only the line shows.
                    Chart07.Series(kk2 - 1).Points.DataBindXY(cc2, ph2)
                    Chart07.Series(kk2 - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    Chart07.Series(kk2 - 1).MarkerColor = Color.Transparent

                Next kk2

                ' Colours run from dark red for the line entering at 10% of L to dark blue for
                ' 90%.
                Chart07.Series(0).Color = Color.FromArgb(255, 159, 0, 0)
                Chart07.Series(1).Color = Color.FromArgb(255, 255, 0, 0)
                Chart07.Series(2).Color = Color.FromArgb(255, 255, 128, 0)
                Chart07.Series(3).Color = Color.FromArgb(255, 255, 239, 0)
                Chart07.Series(4).Color = Color.FromArgb(255, 159, 255, 96)
                Chart07.Series(5).Color = Color.FromArgb(255, 32, 255, 223)
                Chart07.Series(6).Color = Color.FromArgb(255, 0, 175, 255)
                Chart07.Series(7).Color = Color.FromArgb(255, 0, 64, 255)
                Chart07.Series(8).Color = Color.FromArgb(255, 0, 0, 191)

                ' Chart08 colours match the exx, exy and eyy series, and Chart09 colours match
                ' bxx, negx1, cxx and dxx, bound below.
                Chart08.Series(0).Color = Color.FromArgb(255, 255, 0, 0)
                Chart08.Series(1).Color = Color.FromArgb(255, 159, 255, 96)
                Chart08.Series(2).Color = Color.FromArgb(255, 0, 64, 255)

                Chart09.Series(0).Color = Color.FromArgb(255, 255, 0, 0)
                Chart09.Series(1).Color = Color.FromArgb(255, 255, 128, 0)
                Chart09.Series(2).Color = Color.FromArgb(255, 159, 255, 96)
                Chart09.Series(3).Color = Color.FromArgb(255, 0, 64, 255)

                'selected flowline
                listeme = New List(Of Single(,))
                ' listeme receives one 3×3 gradient matrix per selected-line point, and listevol a
                ' weight of 1 for each, so both lists have totincr entries.
                listevol = New List(Of Single)

                ' The guard above only tested the fixed 500, so this count must be at least 1;
                ' the arrays are resized to it below.
                totincr = nud_nbinc_ecae.Value
                ' Entry position as a percentage of L, e.g. 50% of 20 mm is 10 mm, matching
                ' lbl_xo_ecae.
                ph = L * nud_entrypos_ecae.Value / 100
                lf = (L - ph) / (totincr)

                ' Resized to the new count; negx2 to negy3 are instead re-created inside the
                ' gradient loop.
                ReDim cc2(totincr - 1)
                ReDim ph2(totincr - 1)
                ReDim len2(totincr - 1)
                ReDim Ldec(totincr - 1)
                ReDim axx(totincr - 1)
                ReDim bxx(totincr - 1)
                ReDim cxx(totincr - 1)
                ReDim dxx(totincr - 1)
                ReDim negx1(totincr - 1)
                ReDim exx(totincr - 1)
                ReDim exy(totincr - 1)
                ReDim eyx(totincr - 1)
                ReDim eyy(totincr - 1)
                ReDim alpha(totincr - 1)

                'new X (exit) values
                Sref = Math.Sqrt(25)
                Dim lfsmall() As Single
                ReDim lfsmall(totincr - 1)

                cc2(0) = ph
                len2(0) = lf / Sref

                For kk = 1 To totincr - 1
                    len2(kk) = len2(kk - 1) + (lf - len2(kk - 1)) / Sref
                    cc2(kk) = cc2(kk - 1) + len2(kk)
                Next
                ' Main loop
                Dim lenxsmall As Single

                ' lenxsmall sums equivalent rates over the selected line; Vmoy restarts as its
                ' path length.
                lenxsmall = 0
                Vmoy = 0
                For kk = 0 To totincr - 1

                    'exit position of the particle depending of the entry position in the ECAP channel
                    alp = 1 / m * ((1 - ph / L) ^ n - (1 - cc2(kk) / L) ^ n)
                    ph2(kk) = -((alp) ^ (1 / n) + 1) * H / k + 2 * H

                    'Direction of the point
                    alpha(kk) = Math.Atan((H - ph2(kk)) / (L - cc2(kk))) * 180 / Math.PI

                    If kk - 1 >= 0 Then
                        lenx = cc2(kk) - cc2(kk - 1)
                        leny = ph2(kk) - ph2(kk - 1)
                    Else
                        lenx = cc2(kk) - ph
                        leny = 0
                    End If
                    'incremental distance from the previous position
                    lfsmall(kk) = Math.Sqrt(lenx * lenx + leny * leny)
                    'total distance traveled by this particle
                    Vmoy += lfsmall(kk)

                    'derivatives
                    Ldec(kk) = v0 * L * m * k / H * (1 - k * ph2(kk) / H) ^ (n - 1) * (1 - ph / L) ^ (1 - n)
                    axx(kk) = -v0 * (1 - cc2(kk) / L) ^ (n - 1) * (1 - ph / L) ^ (1 - n)
                    bxx(kk) = -v0 * m * k * (1 - n) / H * (1 - cc2(kk) / L) ^ (n - 1) * (1 - k * ph2(kk) / H) ^ (n - 1) * (1 - ph / L) ^ (1 - 2 * n)
                    negx1(kk) = -bxx(kk)

                    cxx(kk) = -v0 * L * m * k * k * (n - 1) / H / H * ((1 - k * ph2(kk) / H) ^ (n - 2) * (1 - ph / L) ^ (1 - n) - m * (1 - k * ph2(kk) / H) ^ (2 * n - 2) * (1 - ph / L) ^ (1 - 2 * n))
                    dxx(kk) = v0 * (n - 1) / L * ((1 - cc2(kk) / L) ^ (n - 2) * (1 - ph / L) ^ (1 - n) - (1 - cc2(kk) / L) ^ (2 * n - 2) * (1 - ph / L) ^ (1 - 2 * n))
                Next
                ' gathering the velocity gradient from the flowline general equation

                For kk = 0 To totincr - 1
                    ' Same mean-step and gradh scaling as the reference pass.
                    bxx(kk) = bxx(kk) * Vmoy / totincr * gradh
                    negx1(kk) = negx1(kk) * Vmoy / totincr * gradh
                    cxx(kk) = cxx(kk) * Vmoy / totincr * gradh
                    dxx(kk) = dxx(kk) * Vmoy / totincr * gradh

                    ' Recreated every iteration, so only slot kk is meaningful while the rotation
                    ' runs.
                    ReDim negx2(totincr - 1)
                    ReDim negy2(totincr - 1)
                    ReDim negx3(totincr - 1)
                    ReDim negy3(totincr - 1)
                    'direction matrix correction to rotate velocity:
                    Dim ang_xz_rad As Single = Math.Cos((grad - Math.PI / 2) / 2)
                    Dim ang_xz_sin As Single = Math.Sin((grad - Math.PI / 2) / 2)
                    'rotated velocity gradients
                    If NUD_ecae_die_angle.Value <> 90 Then
                        negx2(kk) = ang_xz_rad * bxx(kk) + ang_xz_sin * cxx(kk)
                        negx3(kk) = -ang_xz_sin * bxx(kk) + ang_xz_rad * cxx(kk)
                        negy3(kk) = ang_xz_rad * dxx(kk) + ang_xz_sin * negx1(kk)
                        negy2(kk) = -ang_xz_sin * dxx(kk) + ang_xz_rad * negx1(kk)

                        bxx(kk) = ang_xz_rad * negx2(kk) + ang_xz_sin * negy3(kk)
                        cxx(kk) = ang_xz_rad * negx3(kk) + ang_xz_sin * negy2(kk)
                        dxx(kk) = -ang_xz_sin * negx2(kk) + ang_xz_rad * negy3(kk)
                        negx1(kk) = -ang_xz_sin * negx3(kk) + ang_xz_rad * negy2(kk)
                    End If

                    'building the velocity gradient matrix for this point:
                    Dim dir(2, 2) As Single
                    ' A new array per point keeps each listeme entry independent. The in-plane
                    ' gradient fills the upper-left 2×2 block, row first (dir(0,1) is the xy
                    ' shear), and the third row and column stay zero.
                    dir(0, 0) = bxx(kk)
                    dir(0, 1) = cxx(kk)
                    dir(0, 2) = 0.0#
                    dir(1, 0) = dxx(kk)
                    dir(1, 1) = negx1(kk)
                    dir(1, 2) = 0.0#
                    dir(2, 0) = 0.0#
                    dir(2, 1) = 0.0#
                    dir(2, 2) = 0.0#
                    listeme.Add(dir)

                    'building the volume for this point
                    listevol.Add(1)

                    'matrix values for gradient plot
                    exx(kk) = bxx(kk)
                    eyy(kk) = negx1(kk)
                    exy(kk) = (cxx(kk) + dxx(kk)) / 2
                    eyx(kk) = (dxx(kk) + cxx(kk)) / 2

                    ' Adds this point's equivalent rate to the selected line's total; the same
                    ' value is recomputed as xl for the maximum.
                    lenxsmall += Math.Sqrt(2 / 3 * (exx(kk) * exx(kk) + eyy(kk) * eyy(kk) + exy(kk) * exy(kk) + eyx(kk) * eyx(kk)))

                    ' saves the highest value
                    xl = Math.Sqrt(2 / 3 * (exx(kk) * exx(kk) + eyy(kk) * eyy(kk) + exy(kk) * exy(kk) + eyx(kk) * eyx(kk)))

                    If v0max < xl Then
                        v0max = xl
                    End If
                Next kk

                ' Series 9 is the selected line, drawn over the nine reference lines.
                Chart07.Series(9).Points.DataBindXY(cc2, ph2)

                ' Largest equivalent rate over all ten lines in scientific form, e.g. 0.012345
                ' shows as 1.2345e-2.
                Label68.Text = v0max.ToString("0.0000e0")

                ' Total of the selected line's equivalent rates divided by the input speed v0,
                ' rounded to four decimals.
                Label34.Text = System.Math.Round((lenxsmall) / v0, 4).ToString

                ' plot the curves (x and equivalent 2D values)
                Chart08.Series(0).Points.DataBindXY(alpha, exx)
                ' alpha is the angle, in degrees, of each point seen from the inner die corner (L,
                ' H), i.e. atan((H − y)/(L − x)). With k = 1 the first point lies at y = H, giving
                ' 0°, hence the 0–90 axis.
                Chart08.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Chart08.Series(0).MarkerColor = Color.Transparent
                Chart08.Series(1).Points.DataBindXY(alpha, exy)
                Chart08.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Chart08.Series(1).MarkerColor = Color.Transparent
                Chart08.Series(2).Points.DataBindXY(alpha, eyy)
                Chart08.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Chart08.Series(2).MarkerColor = Color.Transparent

                ' Chart09 plots the four gradient components after scaling and any rotation.
                Chart09.Series(0).Points.DataBindXY(alpha, bxx)
                Chart09.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Chart09.Series(0).MarkerColor = Color.Transparent
                Chart09.Series(1).Points.DataBindXY(alpha, negx1)
                Chart09.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Chart09.Series(1).MarkerColor = Color.Transparent
                Chart09.Series(2).Points.DataBindXY(alpha, cxx)
                Chart09.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Chart09.Series(2).MarkerColor = Color.Transparent
                Chart09.Series(3).Points.DataBindXY(alpha, dxx)
                Chart09.Series(3).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Chart09.Series(3).MarkerColor = Color.Transparent

                'drawing the die
                Dim xj(2), yj(2) As Single
                ' Outer walls as one polyline (0, H+3) → (0, 0) → (L+3, 0), extending 3 mm past
                ' each channel.
                xj(0) = 0
                xj(1) = 0
                xj(2) = L + 3
                yj(0) = H + 3
                yj(1) = 0
                yj(2) = 0
                Chart07.Series(10).Points.DataBindXY(xj, yj)
                Chart07.Series(10).ChartType = SeriesChartType.FastLine
                Chart07.Series(10).Color = Color.Orange
                Chart07.Series(10).BorderWidth = 3

                Dim xp(2), yp(2) As Single
                ' Inner corner as (L, H+3) → (L, H) → (L+3, H), the point alpha is measured from.
                xp(0) = L
                xp(1) = L
                xp(2) = L + 3
                yp(0) = H + 3
                yp(1) = H
                yp(2) = H
                Chart07.Series(11).Points.DataBindXY(xp, yp)
                Chart07.Series(11).ChartType = SeriesChartType.FastLine
                Chart07.Series(11).Color = Color.Orange
                Chart07.Series(11).BorderWidth = 3

                ' Axes pad one unit past the die drawing; e.g. L = 20 gives an X range of −1 to 24
                ' with a 4.8 interval.
                Chart07.ChartAreas(0).AxisX.Minimum = -1
                Chart07.ChartAreas(0).AxisX.Maximum = xj(2) + 1
                Chart07.ChartAreas(0).AxisX.Interval = System.Math.Round((xj(2) + 1) / 5, 1)
                Chart07.ChartAreas(0).AxisY.Minimum = -1
                Chart07.ChartAreas(0).AxisY.Maximum = yj(0) + 1
                Chart07.ChartAreas(0).AxisY.Interval = System.Math.Round((yj(0) + 1) / 5, 1)
                Chart07.ChartAreas(0).AxisX.Title = "x (mm)"
                Chart07.Titles(0).Text = "Flow lines"

                Chart08.ChartAreas(0).AxisX.Minimum = 0
                Chart08.ChartAreas(0).AxisX.Maximum = 90
                Chart08.ChartAreas(0).AxisX.Interval = 15
                Chart08.ChartAreas(0).AxisX.Title = "alpha (°)"
                Chart08.Titles(0).Text = "Eij (1/s) selected flowline"

                Chart09.ChartAreas(0).AxisX.Minimum = 0
                Chart09.ChartAreas(0).AxisX.Maximum = 90
                Chart09.ChartAreas(0).AxisX.Interval = 15
                Chart09.ChartAreas(0).AxisX.Title = "alpha (°)"
                Chart09.Titles(0).Text = "Lij (1/s) selected flowline"

                ' Rotation angle and axis components are only read here and passed through to
                ' write_vel_file.
                rotangle = NUD_Rot_Angle_ecae.Value
                RAx = NUD_Rot_Axe_X_ecae.Value
                RAy = NUD_Rot_Axe_Y_ecae.Value
                RAz = NUD_Rot_Axe_Z_ecae.Value
                ' Only the write and add buttons set this flag. The add flag is passed along, and
                ' both are cleared after the call.
                If flagwrite_ecae = True Then
                    write_vel_file(listeme, listevol, flagwrite_ecae_add, rotangle, RAx, RAy, RAz, "ECAE", CB_opposite_ecae.Checked)
                End If

            End If
        End If
        flagwrite_ecae = False
        flagwrite_ecae_add = False

    End Sub

    ''' <summary>
    ''' Any change to geometry, flow constants, speed or die angle recomputes and redraws
    ''' everything.
    ''' </summary>
    Private Sub NUD_entry_w_ValueChanged(sender As Object, e As EventArgs) Handles NUD_v0.ValueChanged, NUD_exit_w.ValueChanged, NUD_entry_w.ValueChanged, NUD_ecae_k.ValueChanged, NUD_ecae_expo.ValueChanged, NUD_ecae_m.ValueChanged, NUD_ecae_die_angle.ValueChanged
        draw_ecae()
    End Sub

    ''' <summary>
    ''' Changing the selected line's point count redraws all lines, since draw_ecae has no partial
    ''' path.
    ''' </summary>
    Private Sub nud_nbinc_ecae_ValueChanged(sender As Object, e As EventArgs) Handles nud_nbinc_ecae.ValueChanged
        draw_ecae()
    End Sub

    Private Sub nud_entrypos_ecae_ValueChanged(sender As Object, e As EventArgs) Handles nud_entrypos_ecae.ValueChanged
        draw_ecae()
    End Sub

    Private Sub btn_write_ecae_Click(sender As Object, e As EventArgs) Handles btn_write_ecae.Click
        ' The flag must be set before drawing, because draw_ecae clears it at its end.
        flagwrite_ecae = True
        draw_ecae()
    End Sub

    Private Sub btn_add_vel_ecae_Click(sender As Object, e As EventArgs) Handles btn_add_vel_ecae.Click
        ' Sets both flags, so write_vel_file receives true for its add argument on this call only.
        flagwrite_ecae = True
        flagwrite_ecae_add = True
        draw_ecae()
    End Sub
End Class

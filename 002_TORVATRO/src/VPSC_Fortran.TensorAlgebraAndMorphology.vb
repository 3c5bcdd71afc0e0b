Partial Public Class VPSC_Fortran

    ''' <summary>
    ''' Fills alpha and beta. alpha(:,:,k) is the k-th basis tensor that turns 5 components into a
    ''' symmetric traceless 3x3 tensor, and beta reads the components back. Must run before vectra
    ''' and everything that calls it.
    ''' </summary>
    Private Sub vecten()
        'vecteurs et matrices de passage du cas general au a.10 de la cinema micro macro de Kroner
        Dim i, j, k As Integer
        'initialisation des tenseurs a 0
        For i = 1 To 3
            For j = 1 To 3
                For k = 1 To 5
                    alpha(i, j, k) = 0.0

                Next
            Next
        Next

        For k = 1 To 5
            For i = 1 To 3
                For j = 1 To 3
                    beta(k, i, j) = 0.0
                Next
            Next
        Next

        ' Only nonzero entries are set here, so the zeroing above is needed.
        alpha(1, 1, 2) = -(sqrh) / sqr3
        alpha(1, 1, 1) = -(sqrh)
        alpha(2, 2, 2) = alpha(1, 1, 2)
        alpha(2, 2, 1) = (sqrh)
        alpha(3, 3, 2) = 1.0 / sqrh / sqr3
        alpha(2, 3, 3) = (sqrh)
        alpha(3, 2, 3) = (sqrh)
        alpha(1, 3, 4) = (sqrh)
        alpha(3, 1, 4) = (sqrh)
        alpha(1, 2, 5) = (sqrh)
        alpha(2, 1, 5) = (sqrh)

        ' beta undoes alpha only for traceless tensors, because component 2 is read from the 33
        ' entry alone.
        beta(2, 3, 3) = (sqrh) * sqr3
        beta(1, 1, 1) = -(sqrh)
        beta(1, 2, 2) = (sqrh)
        beta(3, 2, 3) = (sqrh)
        beta(3, 3, 2) = (sqrh)
        beta(4, 1, 3) = (sqrh)
        beta(4, 3, 1) = (sqrh)
        beta(5, 1, 2) = (sqrh)
        beta(5, 2, 1) = (sqrh)

    End Sub

    ''' <summary>
    ''' For each grain, takes dbar into the crystal frame with the transpose of the vectra matrix,
    ''' picks the column of sigca doing the most work, and rotates that stress back into stry(:, l).
    ''' Ties keep the first vertex because the test is strict.
    ''' </summary>
    Private Sub maxwrk(ByRef dbar() As Double, ByRef stry(,) As Double, ByRef ntwsys As Integer, ByRef nvtx As Integer)

        Dim i, j, l, nvertex As Integer
        Dim dpr, wrk, sgn As Double
        Dim d(5), strys(5) As Double
        Dim tg(3, 3) As Double
        Dim t(5, 5) As Double
        'for each grain the vertex stress with the largest work rate
        For l = 1 To ngrain
            For i = 1 To 3
                For j = 1 To 3
                    tg(i, j) = ag(i, j, l)
                Next j
            Next i
            Call vectra(t, tg)
            For i = 1 To 5
                d(i) = 0.0
                For j = 1 To 5
                    d(i) = d(i) + t(j, i) * dbar(j)
                Next j
            Next i
            dpr = 0.0
            ' Without twin systems a vertex counts with either sign: the largest |work| wins and
            ' the stress is flipped so the work is positive. Work -3 against +2 picks the first
            ' vertex with sgn = -1.
            If ntwsys = 0 Then
                For nvertex = 1 To nvtx
                    wrk = 0.0
                    For j = 1 To 5
                        wrk = wrk + d(j) * sigca(j, nvertex)
                    Next j
                    If (System.Math.Abs(wrk) > dpr) Then
                        sgn = wrk / System.Math.Abs(wrk)
                        dpr = System.Math.Abs(wrk)
                        For j = 1 To 5
                            strys(j) = sigca(j, nvertex) * sgn
                        Next j
                    End If
                Next nvertex
            Else
                ' With twin systems only positive work counts, so a vertex is never mirrored.
                For nvertex = 1 To nvtx
                    wrk = 0.0
                    For j = 1 To 5
                        wrk = wrk + d(j) * sigca(j, nvertex)
                    Next j
                    If (wrk > dpr) Then
                        dpr = wrk
                        For j = 1 To 5
                            strys(j) = sigca(j, nvertex)
                        Next j
                    End If
                Next nvertex
            End If
            For i = 1 To 5
                stry(i, l) = 0.0
                For j = 1 To 5
                    stry(i, l) = stry(i, l) + t(i, j) * strys(j)
                Next j
            Next i

        Next l

    End Sub

    ''' <summary>
    ''' a is stored column by column, with entry (row, col) at a(n*(col-1)+row), the layout newrap
    ''' builds in ab.
    ''' </summary>
    Private Sub simq(ByRef tol As Double, ByRef a() As Double, ByRef b() As Double, ByRef n As Integer, ByRef ks As Integer)
        ' *********************************************************************
        '
        '       solution of linear equations ax = b by gauss-jordan elimination
        '       the arguments are:tol,a(),b(),n,ks. a(n,n) is an input
        '       matrix containing the n by n coefficient matrix. a is
        '       destroyed in the computation and the solution x(n) appears in
        '       b(n) on return. ks is a status indicator output which is set
        '       to 0 when a solution has been obtained. it is set to 1 if
        '       either there is an input error or a pivot element is smaller
        '       in absolute value than the tol and solution is abandoned. in
        '       this case the rows and columns of a and the elements of b
        '       remain confirmed at the point where the abandonment of the
        '       solution took place. tol is an input constant which is used
        '       as an absolute magnitude test for pivot element
        '
        ' *********************************************************************
        Dim i, j, j1, j2, k, k1, k2, l, l1, l2, l3, l4, ix, jx, ixj As Integer
        Dim biga, save As Double

        ks = 0
        l2 = -n
        l3 = 0
        ' toepassing van de gauss-jordan elimination procedure.
        For i = 1 To n
            k1 = i + 1
            ' l2 is the index of diagonal entry (i, i): for n = 5 and i = 2 it is 7. l1 + j then
            ' addresses (j, i).
            l2 = l2 + n + 1
            biga = 0.0
            l1 = l2 - i
            For j = i To n 'search for maximum coefficient in column
                j1 = l1 + j
                If (System.Math.Abs(biga) - System.Math.Abs(a(j1)) < 0.0) Then
                    biga = a(j1)
                    l3 = j
                End If
            Next
            ' tol is absolute. With tol = 0, as newrap passes it, only an all-zero pivot column
            ' abandons the solve.
            If (System.Math.Abs(biga) - tol <= 0.0) Then
                ks = 1
                Exit Sub 'return
            End If
            ' -----interchange rows
            j1 = i + n * (i - 2)
            ' Rows are swapped only from column i on, since earlier columns are not read again.
            l1 = l3 - i
            For j = i To n
                j1 = j1 + n
                j2 = j1 + l1 ' l3=index of the larger pivot element
                save = a(j1)
                a(j1) = a(j2)
                a(j2) = save
                ' divide equation by pivot element
                a(j1) = a(j1) / biga
            Next j
            save = b(l3)
            b(l3) = b(i)
            b(i) = save / biga
            ' ------elimination step. zero all non-diagonal coefficients
            If (i - n = 0) Then
                Exit For 'return
            End If
            l4 = n * (i - 1)
            ' Only columns right of the pivot are updated. Back substitution reads just the upper
            ' triangle with its unit diagonal.
            For ix = k1 To n
                ixj = l4 + ix
                l1 = i - ix
                For jx = k1 To n
                    k = n * (jx - 1) + ix
                    k2 = k + l1
                    a(k) = a(k) - (a(ixj) * a(k2))
                Next jx
                b(ix) = b(ix) - (b(i) * a(ixj))
            Next ix
        Next i

        'back substitution
        l1 = n - 1
        ' Works from row n-1 upward, because b(n) is already final.
        l2 = n * n
        For i = 1 To l1
            l = l2 - i
            l3 = n - i
            j1 = n
            For j = 1 To i
                b(l3) = b(l3) - (a(l) * b(j1))
                l = l - n
                j1 = j1 - 1
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Rotates orientation a of grain i_grain by the spin left over in step tdot: tomtot plus
    ''' tommis minus the skew part of t.
    ''' </summary>
    Private Sub orient(ByRef a(,) As Double, ByRef t(,) As Double, ByRef tdot As Double, ByRef i_grain As Integer)
        Dim i, j, k As Integer
        Dim teta, st As Double
        Dim w(3, 3), w2(3, 3), wb(3), om(3) As Double
        Dim tr(3, 3), omib(3, 3), tr_dot(3, 3) As Double

        For i = 1 To 3
            For j = 1 To 3
                w(i, j) = (tomtot(i, j) + tommis(i, j) - (t(i, j) - t(j, i)) / 2.0) * tdot
            Next j
        Next i

        ' wb is the axial vector of the skew tensor w.
        wb(1) = w(3, 2)
        wb(2) = w(1, 3)
        wb(3) = w(2, 1)
        ' rotation angle and rotation vector
        teta = System.Math.Sqrt((wb(1) * wb(1)) + (wb(2) * wb(2)) + (wb(3) * wb(3)))
        st = System.Math.Tan(teta / 2.0)
        ' At or below 1e-6 the divisor becomes 1, so om = tan(teta/2)*wb, which is near zero,
        ' instead of a division by zero.
        If Not (teta > 0.000001) Then
            teta = 1.0
        End If
        For i = 1 To 3
            om(i) = st * wb(i) / teta
        Next i
        ' Stores the rotation vector per grain; its length is tan(angle/2).
        Omega_1(i_grain) = om(1)
        Omega_2(i_grain) = om(2)
        Omega_3(i_grain) = om(3)
        ' exact transition matrix
        teta = om(1) * om(1) + om(2) * om(2) + om(3) * om(3)
        ' ecriture of tenseur rotation matriciel
        omib(3, 2) = om(1)
        omib(1, 3) = om(2)
        omib(2, 1) = om(3)
        omib(2, 3) = -om(1)
        omib(3, 1) = -om(2)
        omib(1, 2) = -om(3)
        For i = 1 To 3
            omib(i, i) = 0.0
        Next i
        For i = 1 To 3
            For j = 1 To 3
                w2(i, j) = 0.0
                For k = 1 To 3
                    w2(i, j) = w2(i, j) + omib(i, k) * omib(k, j)
                Next k
            Next j
        Next i
        ' computation transition matrix
        For i = 1 To 3
            For j = 1 To 3
                ' teta now holds |om|^2, so tr = I + 2(omib + omib^2)/(1 + |om|^2) is an exact
                ' rotation. (i \ j) * (j \ i) is 1 only on the diagonal: 2 \ 1 = 2 but 1 \ 2 = 0.
                tr(i, j) = (i \ j) * (j \ i) + 2.0 * (omib(i, j) + w2(i, j)) / (1.0 + teta)
            Next j
        Next i
        ' product of transition repere matrix with former orientation matrix
        For i = 1 To 3
            ' Left product: the new orientation is tr·a, written back into a.
            For j = 1 To 3
                tr_dot(i, j) = 0.0
                For k = 1 To 3
                    tr_dot(i, j) = tr_dot(i, j) + tr(i, k) * a(k, j)
                Next k
            Next j
        Next i
        For i = 1 To 3
            For j = 1 To 3
                a(i, j) = tr_dot(i, j)
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' q maps 5 components x to the components of d·X·d transposed, X being the tensor alpha builds
    ''' from x. maxwrk uses its transpose to go the other way.
    ''' </summary>
    Private Sub vectra(ByRef q(,) As Double, ByRef d(,) As Double)
        ' !***VECTRA builds the 5x5 matrix q of the rotation d in the 5d basis given by alpha and beta
        Dim i, j, l, m, n, v As Integer
        For j = 1 To 5
            For i = 1 To 5
                q(i, j) = 0.0
            Next i
        Next j
        For j = 1 To 5
            For i = 1 To 5
                For m = 1 To 3
                    For l = 1 To 3
                        For v = 1 To 3
                            For n = 1 To 3
                                q(i, j) = q(i, j) + beta(i, l, m) * d(l, n) * d(m, v) * alpha(n, v, j)
                            Next n
                        Next v
                    Next l
                Next m
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' (d1, d2, d3) must be a unit vector. The sine terms have the opposite sign to the active
    ''' rotation matrix, so G is the rotation by -om.
    ''' </summary>
    Private Sub rotw(ByRef G(,) As Double, ByRef d1 As Double, ByRef d2 As Double, ByRef d3 As Double, ByRef om As Double)
        ' !***rotw calculates rotation tensor about d1,d2,d3
        ' !----with om=rotation angle
        Dim cm, sm As Double
        cm = System.Math.Cos(om)
        sm = System.Math.Sin(om)
        G(1, 1) = (1.0 - d1 * d1) * cm + d1 * d1
        G(1, 2) = d1 * d2 * (1.0 - cm) + d3 * sm
        G(1, 3) = d1 * d3 * (1.0 - cm) - d2 * sm
        G(2, 1) = d1 * d2 * (1.0 - cm) - d3 * sm
        G(2, 2) = (1.0 - d2 * d2) * cm + d2 * d2
        G(2, 3) = d2 * d3 * (1.0 - cm) + d1 * sm
        G(3, 1) = d1 * d3 * (1.0 - cm) + d2 * sm
        G(3, 2) = d2 * d3 * (1.0 - cm) - d1 * sm
        G(3, 3) = (1.0 - d3 * d3) * cm + d3 * d3
    End Sub

    ''' <summary>
    ''' Advances the dislocation densities, accumulated shear acres and hardening tres of grain igr
    ''' over step tdot in substeps. When istep = 1 the state is first reset from the input values.
    ''' </summary>
    Private Sub hardestrin(ByRef igr As Integer, ByRef nsyst As Integer)

        '     !*** hardestrin calculates hardening and strain for a given grain
        If (rotot(igr) > 10.0 ^ 16) Then
            Console.WriteLine(" maximum dislocation density exceeded")
            Console.WriteLine(acres(igr).ToString + " " + rotot(igr).ToString)
            Stop
        End If
        Dim rod, dtemp, rt, kg, t0resg, t0resr, nlr, dnlr, drodp, drowsp, drowgp, r2row, r1row, res0g As Double
        Dim tmin As Double = 10.0 ^ 16
        Dim t As Double = 0.0                 '     ! initial time set to 0
        Dim i As Integer
        Dim ivar As Integer = 0

        If (istep = 1.0) Then  '     ! initial time adjustments
            acres(igr) = 0.0                 ' reset acres to zero
            row(igr) = row0                      ' from .in data
            rows(igr) = row0            '     ! initial row0 everywhere
            rowg(igr) = 0.0                      '     ! reset to zero
            roc(igr) = roc0         '     ! row0 of conventional 'forest' dislocation rel. to substr
            fw(igr) = f1
            rotot(igr) = fw(igr) * row(igr) + (1.0 - fw(igr)) * roc(igr)
        End If
        Do
            ' start of increment (time domain), computation of increment of plastic strain
            rt = tdot * rotot(igr) / tmin        '     ! time increment
            t = t + rt                                         ' update of running time
            ' The last substep is trimmed so the rt values sum exactly to tdot, and ivar ends the
            ' loop after it.
            If (t > tdot) Then              '         ! final increment
                rt = tdot - (t - rt)                  '     ! reduce rt so that sum(rt)= tdot
                ivar = 1                                           ' to indicate end of accumulation of strains
            End If
            ' Adjust t0res, state variable that varies with dislocation density
            t0res(igr) = alfa * G * b * (fw(igr) * System.Math.Sqrt(row(igr)) + (1.0 - fw(igr)) * System.Math.Sqrt(roc(igr))) / 1000000.0
            ' current shear rate
            dtemp = 0.0
            For i = 1 To nsyst
                ' dtemp is the (hm+1)/hm norm of the slip rates: with hm = 1 and rates 3 and 4 it
                ' is 5.
                dtemp = dtemp + System.Math.Abs(gamdot(i, igr)) ^ ((hm + 1.0) / hm)
            Next
            dtemp = dtemp ^ (hm / (hm + 1.0))
            dnlr = dtemp
            nlr = dtemp
            acres(igr) = acres(igr) + dtemp * rt              '     ! increment of accumulated shear strain
            avres = avres + dtemp * rt * wgt(igr)             '     ! increment of average strain

            ' fw must stay strictly between 0 and 1, because the rates below divide by fw and by
            ' (1-fw)^(1/3). res0g needs rotot > 0.
            rotot(igr) = fw(igr) * row(igr) + (1.0 - fw(igr)) * roc(igr)
            '     ! update of total dislocation density
            res0g = holt / System.Math.Sqrt(rotot(igr))
            ' expression for roc evolution: p.197 (105)
            drodp = 1.0 / System.Math.Sqrt(3.0) * (alfs / b) * System.Math.Sqrt(row(igr)) * nlr - 6.0 * bets * dnlr / (b * res0g) / ((1.0 - fw(igr)) ^ (1.0 / 3.0)) _
                - k0 * (dnlr / res0) ^ (-1.0 / hn) * dnlr * roc(igr)
            ' Both rates are checked before any density is advanced.
            If (drodp < 0.0) Then
                Console.WriteLine(" dro is negative")
                Stop
            End If
            '     ! expression for rows evolution: p.197 (107)
            drowsp = (1.0 - kszi) * (6.0 * bets * dnlr * ((1.0 - fw(igr)) ^ (2.0 / 3.0)) / (b * fw(igr) * res0g) + System.Math.Sqrt(3.0) _
                * bets * dnlr * (1.0 - fw(igr)) * System.Math.Sqrt(rows(igr) + rowg(igr)) / (b * fw(igr))) _
                - k0 * (nlr / res0) ^ (-1.0 / hn) * nlr * rows(igr)
            If (drowsp < 0.0) Then
                Console.WriteLine(" drows is negative")
                Stop
            End If
            '     ! expression for rowg evolution: p. 198(116)
            drowgp = kszi * 6.0 * bets * dnlr * ((1.0 - fw(igr)) ^ (2.0 / 3.0)) / (b * res0g * fw(igr)) + kszi * System.Math.Sqrt(3.0) _
                * bets * dnlr * (1.0 - fw(igr)) * System.Math.Sqrt(rows(igr) + rowg(igr)) / (b * fw(igr))
            r1row = 6.0 * bets * dnlr * ((1.0 - fw(igr)) ^ (2.0 / 3.0)) / (b * fw(igr) * res0g)
            r2row = System.Math.Sqrt(3.0) * bets * dnlr * (1.0 - fw(igr)) * System.Math.Sqrt(row(igr)) / (b * fw(igr))
            kg = k0
            r1row = (nlr / res0) ^ (-1.0 / hn)
            rod = row(igr)
            '     ! accumulation of dislocation densities
            roc(igr) = roc(igr) + drodp * rt   '     ! conventional 'forest' dislocation density
            rows(igr) = rows(igr) + drowsp * rt         '     ! statistically stored dislocation density
            rowg(igr) = rowg(igr) + drowgp * rt         '     ! geometrically necessary dislocation density
            teta(igr) = b * System.Math.Sqrt(rowg(igr))  '     ! mean misorientation angle at dislocation walls p 198(118)
            row(igr) = rows(igr) + rowg(igr)              '     ! total dislocation density in the walls p.200 after (128)
            If (roc(igr) < 0.0) Then
                Console.Write(" 'ro' is negative ")
                Stop
            End If
            t0resr = alfa * G * b * System.Math.Sqrt(row(igr)) / 1000000.0   '     ! p.196 after (102)
            t0resg = alfa * G * b * System.Math.Sqrt(roc(igr)) / 1000000.0   '     ' p.196 after (102)
            t0res(igr) = fw(igr) * t0resr + (1.0 - fw(igr)) * t0resg
            ' section for adjustment of value res-hardening
            dtemp = 0.0
            For i = 1 To nsyst
                dtemp = dtemp + System.Math.Abs(gamdot(i, igr)) ^ ((hm + 1.0) / hm)
            Next
            dtemp = dtemp ^ (hm / (hm + 1.0))
            tres(igr) = t0res(igr) * (dtemp / res0) ^ (1.0 / hm)   '     ! current hardening

            '     ! end of strain and hardening
            If (kvol = 1.0) Then           '                ! fractional volume, exponential
                ' fw changes after the densities, so the new fraction applies from the next
                ' substep. kvol values other than 1, 2 and 3 leave fw fixed.
                fw(igr) = f_inf + (f1 - f_inf) * System.Math.Exp(-ressum(igr) / res_bar)    '     ! f1 and f_inf read from .in file
            End If
            '  2 - linear interpolation between f1 and f2
            If (kvol = 2.0) Then
                fw(igr) = f1 + (f2 - f1) * ressum(igr) / (res2 - res1)
            End If
            '  3 - linear, then exponential function
            If (kvol = 3.0) Then
                ' res_bar makes the exponential branch start with the slope of the linear one at
                ' res2. With res1 = 0, res2 = 1, f1 = 0.2, f2 = 0.3 and f_inf = 0.5, res_bar = 2
                ' and both slopes are 0.1.
                res_bar = (res2 - res1) * (f_inf - f2) / (f2 - f1)
                If (ressum(igr) <= res2) Then
                    fw(igr) = f1 + (f2 - f1) * ressum(igr) / (res2 - res1)
                End If
                If (ressum(igr) > res2) Then
                    fw(igr) = f_inf + (f2 - f_inf) * Math.Exp(-(ressum(igr) - res2) / res_bar)
                End If
            End If
            ' The exit comes before the avrate update, so the last substep adds nothing to avrate.
            If ivar <> 0 Then Exit Do
            ' weighted sum of the shear rates over the grains
            avrate = avrate + dtemp * wgt(igr)
        Loop

    End Sub

    Private Sub inversion(ByRef a(,) As Double, ByRef n As Integer, ByRef f() As Double)


        ' indx holds pivots 1 to 5, so n must not exceed 5.
        Dim indx(5) As Integer
        Dim d As Double

        '       *LUDCMP*************************
        Call LUDCMP(a, n, indx, d)
        '       *LUBKSB*************************
        Call LUBKSB(a, n, indx, f)


    End Sub

    ''' <summary>
    ''' Builds the spin tom = ppp·B·ppp transposed. d is taken into the frame of ppp, and its
    ''' components 5, 4 and 3, scaled by p, q and r, fill the skew tensor B. p, q and r are the
    ''' fields last set by interp, so they must belong to the grain of ppp; morpho keeps per-grain
    ''' copies in pqr.
    ''' </summary>
    Private Sub misten(ByRef d() As Double, ByRef tom(,) As Double, ByRef ppp(,) As Double)

        Dim b(3, 3), tyy(5, 5), ptp(3, 3), sbid(5) As Double
        ' d transformed with the transpose of ppp
        Dim i, j, l, m As Integer

        For i = 1 To 3
            For j = 1 To 3
                ptp(i, j) = ppp(j, i)
            Next j
        Next i
        Call vectra(tyy, ptp)
        For i = 1 To 5
            sbid(i) = 0.0
            For j = 1 To 5
                sbid(i) = sbid(i) + tyy(i, j) * d(j)
            Next j
        Next i

        For i = 1 To 3
            For j = 1 To 3
                b(i, j) = 0.0
            Next j
        Next i
        b(1, 2) = p * sbid(5)
        b(1, 3) = q * sbid(4)
        b(2, 3) = r * sbid(3)
        b(2, 1) = -b(1, 2)
        b(3, 1) = -b(1, 3)
        b(3, 2) = -b(2, 3)
        For i = 1 To 3
            For j = 1 To 3
                tom(i, j) = 0.0
                For l = 1 To 3
                    For m = 1 To 3
                        tom(i, j) = tom(i, j) + ppp(i, l) * ppp(j, m) * b(l, m)
                    Next m
                Next l
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' The grid step is 0.1 with index 21 at zero, so indices 1 to 41 span -2 to 2. Int rounds
    ''' down, which keeps rx and ry in [0, 1): xl = 0.35 gives i1 = 24 and rx = 0.5, and xl = -0.35
    ''' gives i1 = 17 and rx = 0.5.
    ''' </summary>
    Private Sub interp(ByRef xl As Double, ByRef yl As Double, ByRef v() As Double, ByRef iopt As Integer)
        ' -- bilinear interpolation at (xl, yl) in the 41 x 41 tables f and pqr_inter
        ' -- iopt = 1 reads the tables first
        ' -- v = interpolated values, p q r = interpolated pqr values

        Dim i, j, i1, i2, j1, j2, k As Integer
        Dim xgr, ygr, dxgr, dygr, x, y, rx, ry, HH, FAC1, FAC2, FAC3, FAC4, vsc, vbase As Double
        Dim taylorquad(3) As Double

        If iopt = 1 Then
            'read stored tables

            For i = 1 To 41
                For j = 1 To 41

                    ' With iopt = 1 this reads 41 x 41 lines from each reader, with i as the outer
                    ' loop. The grid position comes from the loop, not from the x and y columns.
                    ' Comma splits fields, so numbers cannot use a decimal comma.
                    words = VPSC_19.ReadLine.Split(New Char() {";", vbTab, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
                    x = CDbl(words(0))
                    y = CDbl(words(1))
                    f(1, i, j) = CDbl(words(2))
                    f(2, i, j) = CDbl(words(3))
                    f(3, i, j) = CDbl(words(4))
                    f(4, i, j) = CDbl(words(5))
                    f(5, i, j) = CDbl(words(6))
                    f(6, i, j) = CDbl(words(7))

                    words = VPSC_20.ReadLine.Split(New Char() {";", vbTab, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
                    x = CDbl(words(0))
                    y = CDbl(words(1))
                    pqr_inter(1, i, j) = CDbl(words(2))
                    pqr_inter(2, i, j) = CDbl(words(3))
                    pqr_inter(3, i, j) = CDbl(words(4))

                Next j
            Next i

        End If

        xgr = 0.1
        ygr = 0.1

        i1 = Int(xl / xgr) + 21
        i2 = Math.Min(i1 + 1, 42)
        j1 = Int(yl / ygr) + 21
        j2 = Math.Min(j1 + 1, 42)

        dxgr = (i1 - 21) * xgr
        dygr = (j1 - 21) * ygr

        rx = (xl - dxgr) / xgr
        ry = (yl - dygr) / ygr

        ' Beyond ±2 the index is pinned to the edge and the weight set to 0, so only the i1 (or
        ' j1) line contributes.
        If xl > 2.0 Then
            i1 = 42 - 1
            rx = 0.0
        End If
        If xl < -2.0 Then
            i1 = 1
            i2 = 1
            rx = 0.0
        End If
        If yl > 2.0 Then
            j1 = 42 - 1
            ry = 0.0
        End If
        If yl < -2.0 Then
            j1 = 1
            j2 = 1
            ry = 0.0
        End If

        ' The four weights always sum to 1.
        HH = 1.0 - rx - ry + rx * ry
        FAC1 = rx - rx * ry
        FAC2 = rx * ry
        FAC3 = ry - rx * ry

        For k = 1 To 6
            v(k) = HH * f(k, i1, j1) + FAC1 * f(k, i2, j1) + FAC2 * f(k, i2, j2) + FAC3 * f(k, i1, j2)
        Next k

        For k = 1 To 3
            taylorquad(k) = HH * pqr_inter(k, i1, j1) + FAC1 * pqr_inter(k, i2, j1) + FAC2 * pqr_inter(k, i2, j2)
            taylorquad(k) = taylorquad(k) + FAC3 * pqr_inter(k, i1, j2)
        Next k
        'linear extrapolation for xl beyond 2
        If xl > 2.0 Then
            ' Only xl above 2 is extrapolated. Each value moves toward 100 times itself (0.01 for
            ' components 3 and 4) per unit of xl, so xl = 2.5 and v = 1 give 50.5. p, q and r are
            ' not extrapolated.
            For i = 1 To 6
                FAC4 = 100.0
                If i = 3 Or i = 4 Then FAC4 = 0.01
                vsc = FAC4 * v(i)
                vbase = v(i)
                v(i) = vbase + (vsc - vbase) * (xl - 2.0)
            Next i
        End If

        p = taylorquad(1)
        q = taylorquad(2)
        r = taylorquad(3)

    End Sub

    Private Sub newrap(ByRef x() As Double, ByRef maxfn As Integer)
        Dim sb(5), fb(5), ab(25) As Double
        Dim maxit, m, lin, ifn, i, k As Integer
        Dim rtol, alpha, eps1, fl As Double
        ' ************************************************************************
        '
        '     this program solves a system of n nonlinear equations in n unknowns using newtons
        '     method. the method converges if there is a solution nearby
        '     and if the matrix of partial derivatives is not singular
        '     there.
        '     x = vector of initial approximations and final values of x.
        '     maxfn = maximum number of function evaluations
        ' ************************************************************************
        maxit = 5
        rtol = 0.005
        alpha = 0.9
        For i = 1 To 5 : sb(i) = 0.0 : Next
        ' sb holds the last accepted x and starts at zero.
        For ifn = 1 To maxfn
            m = 5
            Call fcn(x, fb, lin)
            '     convergence test
            If (lin = 0) Then
                For i = 1 To 5
                    x(i) = sb(i) + alpha * (x(i) - sb(i))
                Next i
                GoTo 310
            End If
            If (lin = 1) Then
                For i = 1 To 5
                    sb(i) = x(i)
                Next i
            End If
            '     computation of jacobian matrix and new value of vector x
            fl = 0.0
            ' fb(i)*par(i) is the unscaled residual dav - dbar, so the test is their absolute sum
            ' below 0.005.
            For i = 1 To 5
                fl = fl + Math.Abs(fb(i) * par(i))
            Next i
            If (fl < rtol) Then Exit For

            eps1 = 0.0
            For i = 1 To 5
                ' part is flattened column by column, as simq expects.
                ab(((i - 1) * 5) + (1)) = part(1, i)
                ab(((i - 1) * 5) + (2)) = part(2, i)
                ab(((i - 1) * 5) + (3)) = part(3, i)
                ab(((i - 1) * 5) + (4)) = part(4, i)
                ab(((i - 1) * 5) + (5)) = part(5, i)
            Next i
            ' simq overwrites fb with the step and ab with its reduced form. part receives the
            ' reduced matrix even when the solve fails.
            Call simq(eps1, ab, fb, m, k)
            For i = 1 To 5
                part(1, i) = ab(((i - 1) * 5) + (1))
                part(2, i) = ab(((i - 1) * 5) + (2))
                part(3, i) = ab(((i - 1) * 5) + (3))
                part(4, i) = ab(((i - 1) * 5) + (4))
                part(5, i) = ab(((i - 1) * 5) + (5))
            Next i

            If (k = 1) Then
                Console.WriteLine("singular part")
                Exit Sub 'k equals 1: the jacobian matrix is singular
            End If
            fl = 0.0
            For i = 1 To 5
                fl = fl + Math.Abs(fb(i))
                ' sb equals x here because lin was 1.
                x(i) = sb(i) + fb(i)
            Next i
310:
        Next ifn
        k = 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Residuals are divided by par, so no entry of par may be zero.
    ''' </summary>
    Private Sub fcn(ByRef sbar() As Double, ByRef f() As Double, ByRef iok As Integer)
        Dim del, d2, sel As Double
        Dim i, j As Integer
        '     !----visc: viscoplastic response for the trial stress sbar
        Call visc(sbar, dbar, s0av, dav, sav, isc, 0)
        '     !----calculates residues and
        '     !    prepares jacobian matrix for use in newton_raphson
        iok = 1
        del = 0.0
        d2 = 0.0
        sel = 0.0
        For i = 1 To 5
            f(i) = (dav(i) - dbar(i)) / par(i)
            del = del + f(i) * f(i)
            d2 = d2 + dav(i) * dav(i)
            sel = sel + dbar(i) * dbar(i)
        Next
        ' Rejects the trial stress when |dav|^2 exceeds 3|dbar|^2, i.e. |dav| above about
        ' 1.73|dbar|. part is then left unscaled.
        If (d2 / sel > 3.0) Then
            iok = 0
            GoTo 99
        End If
        For i = 1 To 5
            For j = 1 To 5
                ' Negated so that solving part·x = f gives the step newrap adds to sb.
                part(i, j) = -part(i, j) / par(i)
            Next
        Next
        del = System.Math.Sqrt(del / 5.0)
99:
    End Sub

    ''' <summary>
    ''' For each grain, dfm = F·F transposed from f(:,:,igr). Its eigenpairs give the semi-axes and
    ''' axes, interp gives the shape moduli, and tmod(:,:,igr) holds them rotated into the sample
    ''' frame.
    ''' </summary>
    Private Sub morpho(ByRef f(,,) As Double, ByRef tmod(,,) As Double, ByRef pse(,,) As Double, ByRef ngrains As Integer)
        '     !***account for grain shapes: shape tensor of each grain, its eigenvectors
        '     !----and the logarithms of its semi-axes
        Dim dfm(3, 3), ain(9), tmod_tilde(5, 5), ttr(5, 5), sw(3), T_value(3, 3), wi(3), wr(9), c(6) As Double
        Dim s1, s2, s3, sbar1, sb10, sb11 As Double
        Dim iopt, nm, nd, matz, ierr As Integer
        Dim igr, i, j, k, l, m As Integer

        ' iopt = 2 skips reading, so interp must already have been called once with iopt = 1.
        iopt = 2         ' tables of interp are already stored

        For igr = 1 To ngrains
            For i = 1 To 3
                For j = 1 To 3
                    dfm(i, j) = 0.0
                    For k = 1 To 3
                        dfm(i, j) = dfm(i, j) + (f(i, k, igr) * f(j, k, igr))
                    Next k
                Next j
            Next i

            nm = 12
            nd = 3
            matz = 3         ' matz is set equal to zero if only eigenvalues are desired,
            ' otherwise to any non-zero integer for both eigenvalues and eigenvectors.
            ' wi contains the eigenvalues in ascending order on output.
            ' T_value contains the eigenvectors in its columns on output.
            ' wr is a temporary storage array.
            ' ierr is set to zero for normal return from eigrs.

            For j = 1 To 3
                ain(((j - 1) * 3) + 1) = dfm(1, j)
                ain(((j - 1) * 3) + 2) = dfm(2, j)
                ain(((j - 1) * 3) + 3) = dfm(3, j)
            Next j

            Call eigrs(ain, nd, nm, wi, T_value, matz, wr, ierr)

            For j = 1 To 3
                dfm(1, j) = ain(((j - 1) * 3) + 1)
                dfm(2, j) = ain(((j - 1) * 3) + 2)
                dfm(3, j) = ain(((j - 1) * 3) + 3)
            Next j

            'semi-axes from the eigenvalues, largest first
            For i = 1 To 3
                wi(i) = Math.Abs(wi(i))  '             ! guards against small negative values
                wi(i) = Math.Sqrt(wi(i))
            Next i
            ' Swapping the first and third eigenpairs puts the largest semi-axis first.
            sw(1) = wi(3)
            wi(3) = wi(1)
            wi(1) = sw(1)
            For i = 1 To 3
                sw(i) = T_value(i, 3)
                T_value(i, 3) = T_value(i, 1)
                T_value(i, 1) = sw(i)
            Next i
            ' The third axis is rebuilt as the cross product of the first two. The swap alone
            ' would flip handedness, and vectra needs a rotation.
            s1 = T_value(2, 1) * T_value(3, 2) - T_value(3, 1) * T_value(2, 2)
            s2 = T_value(3, 1) * T_value(1, 2) - T_value(1, 1) * T_value(3, 2)
            s3 = T_value(1, 1) * T_value(2, 2) - T_value(2, 1) * T_value(1, 2)
            T_value(1, 3) = s1
            T_value(2, 3) = s2
            T_value(3, 3) = s3
            For i = 1 To 3
                For j = 1 To 3
                    pse(i, j, igr) = T_value(i, j)
                Next j
            Next i

            s1 = Math.Log(wi(1))
            s2 = Math.Log(wi(2))
            s3 = Math.Log(wi(3))

            'logarithmic strains with their mean removed
            sbar1 = s1 + s2 + s3
            ' The mean log is removed so the three sum to zero and s3 is implied. Semi-axes e, 1,
            ' 1 give s1 = 2/3 and s2 = -1/3.
            s1 = s1 - sbar1 / 3
            s2 = s2 - sbar1 / 3
            sb10 = s1
            sb11 = s2
            '       *interp************************** *
            Call interp(sb10, sb11, c, iopt)
            For i = 1 To 5
                For j = 1 To 5
                    tmod_tilde(i, j) = 0.0
                Next j
            Next i
            For i = 1 To 5
                tmod_tilde(i, i) = c(i)
            Next i
            ' c(6) couples components 1 and 2 only.
            tmod_tilde(1, 2) = c(6)
            tmod_tilde(2, 1) = c(6)

            ' Copied here because the next interp call overwrites p, q and r.
            pqr(1, igr) = p
            pqr(2, igr) = q
            pqr(3, igr) = r

            Call vectra(ttr, T_value)

            ' tmod = ttr·tmod_tilde·ttr transposed takes the moduli from the axes of pse into the
            ' sample frame.
            For i = 1 To 5
                For j = 1 To 5
                    s1 = 0.0
                    For l = 1 To 5
                        For m = 1 To 5
                            s1 = s1 + ttr(i, l) * ttr(j, m) * tmod_tilde(l, m)
                        Next m
                    Next l
                    tmod(i, j, igr) = s1
                Next j
            Next i

        Next igr
    End Sub

End Class

' Finds the corner points of the region of 5-component stresses allowed by per-system limits, and
' computes a neighbor-weighted correction for each grain. scys and count_scys choose five columns
' of schca and a sign pattern, and solve the 5x5 system through simq. A solution is kept if it
' stays within 1% of every tau_local limit, and the distinct ones are collected in sigca. voisin
' reads 14 angle pairs from VPSC_26, turns each into a rotation through euler and vectra, and
' stores a rotated copy of one fixed 5x5 matrix in gp_cls(·,·,1..14). cluster combines gp_cls with
' each grain's deviations from sbar and dbar over 14 wrapped neighbor indices to fill clust, so
' voisin must have run before cluster.
Imports System.Drawing.Drawing2D.Matrix
Imports System.Management.Instrumentation
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing.imaging
Imports System.Speech


Partial Public Class VPSC_Fortran

    ''' <summary>
    ''' Each strictly increasing choice of five systems is tried with each of 16 sign patterns. A
    ''' solution is kept only if it is admissible for all systems and neither it nor its negative is
    ''' already stored. nvtx returns the count, and the vertices are printed.
    ''' </summary>
    Private Sub scys(ByRef schca(,) As Double, ByRef nsyst As Integer, ByRef tau_local(,) As Double, ByRef sigca(,) As Double, ByRef nvtx As Integer)
        'this subroutine calculates 5*5 invertible systems from combinations of 5 systems in sch.

        Dim co(5, 500) As Integer                   'storage of possible cofactors of 5 by 5 orientation matrices for slip-plane combinations
        Dim nmatrix As Integer, n1 As Integer, n2 As Integer, n3 As Integer, n4 As Integer, ep As Double, ssp(5, 5) As Double, ssy(5) As Double
        Dim wssy(5) As Double, indx(25) As Double, n5 As Integer, jl As Integer, nosolu As Integer, sum As Double, i As Integer, j As Integer, jjj As Integer
        Dim vol As Double, nvtx1 As Integer, jjv As Integer, svol As Double
        Dim m4 As Integer, m6 As Integer, n6 As Integer
        ' The sign table co gets 16 columns: column 1 is all +1, columns 2-6 have one -1 each, and
        ' columns 7-16 have -1 at each of the 10 pairs (n1,n2). A pattern with three or more -1
        ' entries is the full negation of one of these, so its solution is just a negative that
        ' the duplicate test below would reject.
        nmatrix = 1       'initialise iset's
        Dim ig As Integer
        For ig = 1 To 5
            co(ig, 1) = 1           'define the first gp to be an identity matrix
        Next ig
        nmatrix = nmatrix + 1     'determines which matrix you are on.
        For jjj = 1 To 5
            For ig = 1 To 5
                co(ig, nmatrix) = 1
            Next ig
            co(jjj, nmatrix) = -1
            nmatrix = nmatrix + 1
        Next jjj
        For n1 = 1 To 4
            For n2 = n1 + 1 To 5
                For ig = 1 To 5
                    co(ig, nmatrix) = 1
                Next ig
                co(n1, nmatrix) = -1
                co(n2, nmatrix) = -1
                nmatrix = nmatrix + 1
            Next n2
        Next n1
        ' The loops leave nmatrix one past the last filled column; this brings it back to 16.
        nmatrix = nmatrix - 1
        nvtx = 0          'initialise vertices set
        ' These upper bounds make m1<m2<m3<m5<n5 visit every 5-subset of 1..nsyst exactly once;
        ' for example nsyst = 12 gives 792 subsets times 16 patterns. With nsyst below 5, n1 is at
        ' most 0, no loop runs and nvtx stays 0.
        n1 = nsyst - 4      'initialise the selection of the cofactor sets
        n2 = n1 + 1
        n3 = n2 + 1
        n4 = n3 + 1
        For m1 = 1 To n1
            For m2 = m1 + 1 To n2
                k0 = m2 + 1
                For m3 = k0 To n3
                    m4 = m3 + 1
                    For m5 = m4 To n4
                        m6 = m5 + 1
                        For n5 = m6 To nsyst
                            ' Row r of ssp is the r-th chosen system's 5-component schca column
                            ' times the sign co(r,jl), and its right-hand side is that system's
                            ' tau_local(·,1).
                            For jl = 1 To nmatrix
                                For ig = 1 To 5
                                    ssp(1, ig) = co(1, jl) * schca(ig, m1)    'picks out each possible linearly independent set
                                    ssp(2, ig) = co(2, jl) * schca(ig, m2)
                                    ssp(3, ig) = co(3, jl) * schca(ig, m3)
                                    ssp(4, ig) = co(4, jl) * schca(ig, m5)
                                    ssp(5, ig) = co(5, jl) * schca(ig, n5)
                                Next ig
                                ssy(1) = tau_local(m1, 1)
                                ssy(2) = tau_local(m2, 1)
                                ssy(3) = tau_local(m3, 1)
                                ssy(4) = tau_local(m5, 1)
                                ssy(5) = tau_local(n5, 1)
                                n6 = 5
                                ep = 0.000000001
                                ' indx packs ssp column by column, so entry (r,c) lands at
                                ' (c-1)*5+r; for example ssp(2,3) goes to indx(12).
                                For ig = 1 To 5
                                    indx(((ig - 1) * 5) + 1) = ssp(1, ig)
                                    indx(((ig - 1) * 5) + 2) = ssp(2, ig)
                                    indx(((ig - 1) * 5) + 3) = ssp(3, ig)
                                    indx(((ig - 1) * 5) + 4) = ssp(4, ig)
                                    indx(((ig - 1) * 5) + 5) = ssp(5, ig)
                                Next ig
                                ' The code after this call reads ssy as the solution and nosolu =
                                ' 1 as a singular system; ep is the tolerance and n6 the order.
                                simq(ep, indx, ssy, n6, nosolu)       'solves simultaneous equations that has cofactor matrix.
                                For ig = 1 To 5
                                    ssp(1, ig) = indx(((ig - 1) * 5) + 1)
                                    ssp(2, ig) = indx(((ig - 1) * 5) + 2)
                                    ssp(3, ig) = indx(((ig - 1) * 5) + 3)
                                    ssp(4, ig) = indx(((ig - 1) * 5) + 4)
                                    ssp(5, ig) = indx(((ig - 1) * 5) + 5)
                                Next ig
                                ' Exit For leaves only the jl loop, so the remaining sign patterns
                                ' for this subset are skipped. Flipping row signs changes only the
                                ' sign of the determinant, so those patterns would be singular
                                ' too.
                                If nosolu = 1 Then Exit For 'exit if singular matrix

                                jjv = 1
                                For ig = 1 To 5
                                    wssy(ig) = ssy(ig)
                                Next ig
                                ' The candidate is admissible only if, for every system i,
                                ' |schca(:,i)·wssy| ≤ 1.01·tau_local(i,1). The 1% slack lets the
                                ' five defining systems, which sit exactly on their limits, pass
                                ' despite rounding; for example a limit of 1.0 admits |sum| up to
                                ' 1.01.
                                For i = 1 To nsyst
                                    sum = 0
                                    For ig = 1 To 5
                                        sum = sum + schca(ig, i) * wssy(ig)
                                    Next ig
                                    If (Math.Abs(sum) > (1.01 * tau_local(i, 1))) Then jjv = 0    'checking vertex condition
                                Next i
                                If (jjv <> 0) Then
                                    ' vol is the L1 distance to a stored vertex and svol is the L1
                                    ' norm of their sum. A match within 1e-5 of either the vertex
                                    ' or its negative counts as already found, and GoTo 14 moves
                                    ' on to the next sign pattern.
                                    If (nvtx >= 1) Then
                                        For i = 1 To nvtx
                                            vol = 0
                                            svol = 0
                                            For ig = 1 To 5
                                                svol = svol + Math.Abs(wssy(ig) + sigca(ig, i))
                                                vol = vol + Math.Abs(wssy(ig) - sigca(ig, i))
                                            Next ig
                                            If vol < 0.00001 Or svol <= 0.00001 Then
                                                GoTo 14
                                            End If
                                        Next i
                                    End If
                                    ' Columns 1..nvtx of sigca hold the distinct vertices in the
                                    ' order they were found.
                                    nvtx = nvtx + 1 'regarding as new one.
                                    For ig = 1 To 5
                                        sigca(ig, nvtx) = wssy(ig)
                                    Next ig
                                End If
14:                         Next jl
                        Next n5
                    Next m5
                Next m3
            Next m2
        Next m1

        ' The count and vertices go to the console with four decimals and to VPSC_25 at default
        ' full precision.
        Console.WriteLine("nvtx= " & nvtx.ToString)
        VPSC_25.WriteLine("nvtx= " & nvtx.ToString)
        For i = 1 To nvtx
            Console.WriteLine(sigca(1, i).ToString("#0.0000") & " " & sigca(2, i).ToString("#0.0000") & " " & sigca(3, i).ToString("#0.0000") & " " & sigca(4, i).ToString("#0.0000") & " " & sigca(5, i).ToString("#0.0000"))
            VPSC_25.WriteLine(sigca(1, i).ToString & " " & sigca(2, i).ToString & " " & sigca(3, i).ToString & " " & sigca(4, i).ToString & " " & sigca(5, i).ToString)
        Next i
    End Sub

    ''' <summary>
    ''' Repeats the enumeration and filtering of scys step for step, filling sigca and nvtx, but
    ''' writes nothing to the console or VPSC_25.
    ''' </summary>
    Private Sub count_scys(ByRef schca(,) As Double, ByRef nsyst As Integer, ByRef tau_local(,) As Double, ByRef sigca(,) As Double, ByRef nvtx As Integer)
        'this subroutine calculates 5*5 invertible systems from combinations of 5 systems in sch.

        Dim co(5, 500) As Integer                   'storage of possible cofactors of 5 by 5 orientation matrices for slip-plane combinations
        Dim nmatrix As Integer, n1 As Integer, n2 As Integer, n3 As Integer, n4 As Integer, ep As Double, ssp(5, 5) As Double, ssy(5) As Double
        Dim wssy(5) As Double, indx(25) As Double, n5 As Integer, jl As Integer, nosolu As Integer, sum As Double, i As Integer, j As Integer, jjj As Integer
        Dim vol As Double, nvtx1 As Integer, jjv As Integer, svol As Double
        Dim m4 As Integer, m6 As Integer, n6 As Integer
        nmatrix = 1       'initialise iset's
        Dim ig As Integer
        For ig = 1 To 5
            co(ig, 1) = 1           'define the first gp to be an identity matrix
        Next ig
        nmatrix = nmatrix + 1     'determines which matrix you are on.
        For jjj = 1 To 5
            For ig = 1 To 5
                co(ig, nmatrix) = 1
            Next ig
            co(jjj, nmatrix) = -1
            nmatrix = nmatrix + 1
        Next jjj
        For n1 = 1 To 4
            For n2 = n1 + 1 To 5
                For ig = 1 To 5
                    co(ig, nmatrix) = 1
                Next ig
                co(n1, nmatrix) = -1
                co(n2, nmatrix) = -1
                nmatrix = nmatrix + 1
            Next n2
        Next n1
        nmatrix = nmatrix - 1
        ' nvtx is reset, so vertices left in sigca by an earlier call are overwritten starting
        ' from column 1.
        nvtx = 0          'initialise vertices set
        n1 = nsyst - 4      'initialise the selection of the cofactor sets
        n2 = n1 + 1
        n3 = n2 + 1
        n4 = n3 + 1
        For m1 = 1 To n1
            For m2 = m1 + 1 To n2
                k0 = m2 + 1
                For m3 = k0 To n3
                    m4 = m3 + 1
                    For m5 = m4 To n4
                        m6 = m5 + 1
                        For n5 = m6 To nsyst
                            For jl = 1 To nmatrix
                                For ig = 1 To 5
                                    ssp(1, ig) = co(1, jl) * schca(ig, m1)    'picks out each possible linearly independent set
                                    ssp(2, ig) = co(2, jl) * schca(ig, m2)
                                    ssp(3, ig) = co(3, jl) * schca(ig, m3)
                                    ssp(4, ig) = co(4, jl) * schca(ig, m5)
                                    ssp(5, ig) = co(5, jl) * schca(ig, n5)
                                Next ig
                                ssy(1) = tau_local(m1, 1)
                                ssy(2) = tau_local(m2, 1)
                                ssy(3) = tau_local(m3, 1)
                                ssy(4) = tau_local(m5, 1)
                                ssy(5) = tau_local(n5, 1)
                                n6 = 5
                                ep = 0.000000001
                                For ig = 1 To 5
                                    indx(((ig - 1) * 5) + 1) = ssp(1, ig)
                                    indx(((ig - 1) * 5) + 2) = ssp(2, ig)
                                    indx(((ig - 1) * 5) + 3) = ssp(3, ig)
                                    indx(((ig - 1) * 5) + 4) = ssp(4, ig)
                                    indx(((ig - 1) * 5) + 5) = ssp(5, ig)
                                Next ig
                                simq(ep, indx, ssy, n6, nosolu)       'solves simultaneous equations that has cofactor matrix.
                                For ig = 1 To 5
                                    ssp(1, ig) = indx(((ig - 1) * 5) + 1)
                                    ssp(2, ig) = indx(((ig - 1) * 5) + 2)
                                    ssp(3, ig) = indx(((ig - 1) * 5) + 3)
                                    ssp(4, ig) = indx(((ig - 1) * 5) + 4)
                                    ssp(5, ig) = indx(((ig - 1) * 5) + 5)
                                Next ig
                                If nosolu = 1 Then Exit For 'exit if singular matrix

                                jjv = 1
                                For ig = 1 To 5
                                    wssy(ig) = ssy(ig)
                                Next ig
                                For i = 1 To nsyst
                                    sum = 0
                                    For ig = 1 To 5
                                        sum = sum + schca(ig, i) * wssy(ig)
                                    Next ig
                                    If (Math.Abs(sum) > (1.01 * tau_local(i, 1))) Then jjv = 0    'checking vertex condition
                                Next i
                                If (jjv <> 0) Then
                                    If (nvtx >= 1) Then
                                        For i = 1 To nvtx
                                            vol = 0
                                            svol = 0
                                            For ig = 1 To 5
                                                svol = svol + Math.Abs(wssy(ig) + sigca(ig, i))
                                                vol = vol + Math.Abs(wssy(ig) - sigca(ig, i))
                                            Next ig
                                            If vol < 0.00001 Or svol <= 0.00001 Then
                                                GoTo 14
                                            End If
                                        Next i
                                    End If
                                    nvtx = nvtx + 1 'regarding as new one.
                                    For ig = 1 To 5
                                        sigca(ig, nvtx) = wssy(ig)
                                    Next ig
                                End If
14:                         Next jl
                        Next n5
                    Next m5
                Next m3
            Next m2
        Next m1

    End Sub

    ''' <summary>
    ''' Builds one fixed 5x5 matrix schca8 from the 6x6 schca7 and the two basis matrices. Then, for
    ''' each of 14 angle pairs read from VPSC_26, it sandwiches schca8 between the matrix from
    ''' vectra to fill gp_cls(·,·,1..14). Each call consumes 14 lines of VPSC_26.
    ''' </summary>
    Private Sub voisin()
        Dim schca7(6, 6) As Double
        Dim schca8(5, 5) As Double
        Dim schca9(5, 5) As Double
        Dim scg10(5, 5, 14) As Double
        Dim schca11(5, 6) As Double
        Dim schca12(6, 5) As Double
        Dim phi(14) As Double
        Dim theta(14) As Double
        Dim orien(3, 3) As Double
        Dim o As Integer, p As Integer, ior As Integer, io As Integer, jo As Integer, ko As Integer, lo As Integer, om As Integer, sc As Double, psi As Double

        ' schca11, schca12 and schca7 are zeroed first because only their listed entries are set
        ' afterward. schca11 and schca12 are the left and right factors in the product that gives
        ' schca8.
        For o = 1 To 5
            For p = 1 To 6
                schca11(o, p) = 0
            Next p
        Next o

        schca11(1, 1) = -1 / sqr2                'schca11 = M 1st a-basis
        schca11(1, 2) = -schca11(1, 1)
        schca11(2, 3) = sqr3 / sqr2
        schca11(3, 4) = 1 / sqr2
        schca11(4, 5) = 1 / sqr2
        schca11(5, 6) = 1 / sqr2

        For o = 1 To 6                     'schca12 is P 1st a-basis
            For p = 1 To 5
                schca12(o, p) = 0
            Next p
        Next o
        schca12(1, 1) = -1 / sqr2
        schca12(1, 2) = -1 / sqr2 / sqr3
        schca12(2, 1) = +1 / sqr2
        schca12(2, 2) = +schca12(1, 2)
        schca12(3, 2) = sqr2 / sqr3
        schca12(4, 3) = sqr2
        schca12(5, 4) = sqr2
        schca12(6, 5) = sqr2

        For o = 1 To 6               ' array schca7 = the inverse hardening matrix 6x6 S basis!!
            For p = 1 To 6
                schca7(o, p) = 0
            Next p
        Next o
        schca7(1, 2) = 1.0 / 30
        schca7(1, 3) = 1.0 / 30
        schca7(2, 1) = 1.0 / 30
        schca7(3, 1) = 1.0 / 30
        schca7(1, 1) = -1.0 / 15
        schca7(2, 3) = -7.0 / 240
        schca7(3, 2) = -7.0 / 240
        schca7(2, 2) = -1.0 / 240
        schca7(3, 3) = -1.0 / 240
        schca7(4, 4) = 6.0 / 240
        schca7(5, 5) = 12.0 / 240
        schca7(6, 6) = 12.0 / 240 'schca7 is the inverse hardining matrix in s base

        'construct schca8 = h inverse in a base

        For io = 1 To 5
            ' schca8(io,jo) is the sum over ko and lo of
            ' schca11(io,ko)·schca7(ko,lo)·schca12(lo,jo), i.e. the product schca11·schca7·schca12
            ' reduced from 6x6 to 5x5.
            For jo = 1 To 5
                schca8(io, jo) = 0
                For ko = 1 To 6
                    For lo = 1 To 6
                        sc = (schca11(io, ko)) * schca7(ko, lo) * schca12(lo, jo)
                        schca8(io, jo) = schca8(io, jo) + sc
                    Next lo
                Next ko
            Next jo
        Next io



        For ior = 1 To 14                'take random rotation from VSTAP
            ' Each line is split on semicolons, tabs, spaces, colons, slashes and commas, with
            ' empty pieces dropped. The first two tokens become phi and theta in degrees through
            ' implicit conversion to Double, so each line needs at least two numeric tokens; for
            ' example "30 45" gives phi = π/6 and theta = π/4.
            words = VPSC_26.ReadLine.Split(New [Char]() {";", Chr(9), " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
            phi(ior) = words(0)         'one pair angles selected per grain
            theta(ior) = words(1)
            phi(ior) = Math.PI * phi(ior) / 180
            theta(ior) = theta(ior) * Math.PI / 180
            psi = 0   'set rotation g(phi,theta,psi=0.)
            ' theta is passed ahead of phi in euler's argument list, with psi fixed at zero.
            euler(2, theta(ior), phi(ior), psi, orien) 'g is rotation for which h transformed to x, sample to crystal
            vectra(schca9, orien)       'vectra forms h transpose, crystal to sample

            For p = 1 To 5
                For o = 1 To 5
                    scg10(p, o, ior) = 0
                    For lo = 1 To 5
                        For om = 1 To 5
                            ' scg10(p,o,ior) is the sum over lo and om of
                            ' schca9(lo,p)·schca8(lo,om)·schca9(om,o), which is
                            ' transpose(schca9)·schca8·schca9 for this angle pair. The result is
                            ' copied into gp_cls, which cluster reads.
                            sc = schca9(lo, p) * schca8(lo, om) * schca9(om, o)
                            scg10(p, o, ior) = scg10(p, o, ior) + sc
                        Next om
                    Next lo
                    gp_cls(p, o, ior) = scg10(p, o, ior)
                Next o
            Next p
        Next ior
    End Sub


    Private Sub cluster(ByRef sbar() As Double, ByRef dbar() As Double, ByRef amu As Double, ByRef ngrains As Integer)
        'From the neighbors of grain "i" in certain direction " m",
        'and in certain group of grains " j ", the group has ngrains grains.
        Dim dsgm(5, NGMAX) As Double
        Dim dmk(5, 5) As Double
        Dim p2 As Double
        Dim i As Integer, m As Integer, j As Integer
        Dim kn As Integer
        Console.WriteLine("in cluster")
        Console.Write(sbar(1).ToString & " " & sbar(2).ToString & " " & sbar(3).ToString & " " & sbar(4).ToString & " " & sbar(5).ToString)
        Console.Write(dbar(1).ToString & " " & dbar(2).ToString & " " & dbar(3).ToString & " " & dbar(4).ToString & " " & dbar(5).ToString)
        Console.Write(amu.ToString)
        ' dsgm(·,i) is grain i's deviation of sg from sbar minus amu times its deviation of dg
        ' from dbar. ngrains must not exceed NGMAX, the second bound of dsgm.
        For i = 1 To ngrains
            For j = 1 To 5
                dsgm(j, i) = sg(j, i) - sbar(j) - amu * (dg(j, i) - dbar(j))
            Next j
        Next i
        For m = 1 To ngrains   ' in cluster (subroutine) in fsc.f===================
            For j = 1 To 5
                For k = 1 To 5
                    ' j \ k * (k \ j) uses integer division and is 1 only when j = k, so dmk is
                    ' tmod minus the identity. For example j=4, k=2 gives 2*0 = 0, while j=k=3
                    ' gives 1*1 = 1.
                    dmk(j, k) = tmod(j, k, m) - (j \ k * (k \ j))
                Next k
            Next j
            For j = 1 To 5
                clust(j, m) = 0
                For k = 1 To 5
                    p2 = 0
                    For i = 1 To 14
                        kn = m + i
                        ' kn becomes ((m + i) mod ngrains) + 1, which always lies in 1..ngrains.
                        ' For example ngrains = 100, m = 95, i = 10 gives 105 - 100 + 1 = 6, and m
                        ' = 1, i = 1 gives 3.
                        kn = kn - (kn \ ngrains) * ngrains + 1
                        For l = 1 To 5
                            ' For column k, p2 sums the k-th component of gp_cls(·,·,i)·dsgm(·,kn)
                            ' over all 14 slots before dmk(j,k) weights it into clust(j,m).
                            p2 = p2 + gp_cls(k, l, i) * dsgm(l, kn)
                        Next l
                    Next i
                    clust(j, m) = clust(j, m) + dmk(j, k) * p2
                Next k
            Next j
        Next m
    End Sub


End Class

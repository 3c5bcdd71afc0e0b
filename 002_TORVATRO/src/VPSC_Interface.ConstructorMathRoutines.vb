' Numeric routines and a few state fields for the VPSC_Interface form, written Fortran-style with
' loops starting at 1, so index 0 of the arrays is left unused. minv inverts a small matrix stored
' column by column in a flat array, and scys calls it to solve 5x5 systems built from five slip
' systems' Schmid vectors and critical shear stresses, keeping stresses that stay within every
' system's limit as yield-surface vertices. pcys steers a unit strain-rate direction around the
' deviatoric plane, either by stepping an angle or by adjusting it until the stress angle reaches
' 210 degrees, and keeps its last direction in Static storage between calls. euler converts
' between a 3x3 rotation matrix and three Euler angles, vecten fills tensor bases that match the
' five-component vectors pcys reads and writes, and snlnr runs a damped iterative update of a
' 5-vector with an L1 stopping test.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Data.OleDb
Imports NationalInstruments.DAQmx

Imports lumenera.LuCamInterop
Imports lumenera.LuXiInterop

Imports System.Windows.Forms.DataVisualization.Charting

Imports PureHDF
Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports Lumenera.ControlCollections.PropCollection
Imports Lumenera.ControlCollections.VideoPropCollection
Imports Lumenera.Platform.Japan

Imports Accord
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Math.Decompositions
Imports Accord.Math.Geometry
Imports Accord.Imaging.Moments
Imports Accord.Video.DirectShow
Imports Accord.Controls

Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Management


Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Public flag_Energy As Boolean = False
    ''' <summary>
    ''' Public, so other parts of the form can read or set them; both start False.
    ''' </summary>
    Public flag_lankford As Boolean = False
    Public flag_yield_surface As Boolean = False

    Dim newpoint As New System.Drawing.Point
    Dim newsize As New Size
    Dim nbcomp As Integer = 0
    Dim textfam As String = ""
    Dim flaginputtexture As Boolean = False

    ''' <summary>
    ''' Declares an array with one slot, index 0, which holds Nothing until a DataTable is assigned.
    ''' </summary>
    Dim LesMatSymsvpsc(0) As DataTable
    Dim flagvelgrad As Boolean = False

    ''' <summary>
    ''' InitializeComponent creates the designer's controls; it must run before any code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only declares and fills local arrays and strings; ier is not read and no field changes, so a
    ''' call leaves no visible effect.
    ''' </summary>
    Private Sub uertst(ByVal ier As Integer)
        Dim ktr(1) As Integer
        Dim id1(6) As Integer
        Dim level(6) As Integer
        Dim lev(6) As Integer
        Dim id() As String = {"u", "e", "r", "t", "s", "t"}
        Dim idl() As String = {"", "", "", "", "", ""}
    End Sub

    ''' <summary>
    ''' levold is passed ByVal, so assigning level to it changes only the local copy, never the
    ''' caller's variable.
    ''' </summary>
    Private Sub uerset(ByVal level As Integer, ByVal levold As Integer)
        levold = level
        uertst(levold)
    End Sub

    ''' <summary>
    ''' Full-pivot Gauss-Jordan inversion in place; element (row r, column c) sits at aa(n*(c-1)+r),
    ''' with aa(0) unused. On return da holds the product of the pivots of the scaled matrix, i.e.
    ''' det(aa)/pvt^n. Example: aa(1..4) = {4,0,0,2} gives pvt 4, b = {1,0,0,0.5}, pivots 1 then
    ''' 0.5, so aa becomes {0.25,0,0,0.5} and da = 0.5 = 8/16.
    ''' </summary>
    Private Sub minv(ByVal aa() As Single, ByVal n As Integer, ByRef da As Single, ByVal l() As Integer, ByVal m() As Integer)
        ' **********************************************************************
        '   to invert a matrix
        '   parameters:  aa = matrix to invert (input); replaced giving
        '          the inverted matrix
        '          n = number of rows and columns of the matrix aa
        '          l and m = working arrays of dimension at least n
        ' **********************************************************************

        Dim pvt, t As Double
        ' Work array with indices up to 100, so n*n may not exceed 100 (n at most 10); a larger n
        ' throws IndexOutOfRangeException.
        Dim b(100) As Double
        Dim d As Double = 1
        ' Starts at -n so that the first "kk + n" gives n*(k-1), the offset of column k.
        Dim kk As Integer = -n
        Dim k, j, i, mk, jk, kj, ij, ki, ik, ii, ji, jp, jq, jr As Integer
        Dim pivot As Single

        ' initialisation of the work array b
        For i = 1 To n * n
            b(i) = aa(i)
            ' determination of pvt, to normalize the matrix
            If Abs(b(i)) > pvt Then pvt = Abs(b(i))
        Next

        ' Scaling by the largest magnitude keeps every entry within [-1, 1]; the final copy
        ' divides by pvt again, because inverse(aa/pvt) = pvt*inverse(aa).
        For i = 1 To n * n
            b(i) = b(i) / pvt
        Next

        ' on boucle sur les colonnes
        For k = 1 To n
            kk = kk + n
            ' on initialise la ligne pivot
            l(k) = k
            m(k) = k
            ' mk is the index of the diagonal element (k,k).
            mk = kk + k
            pivot = b(mk)

            ' le pivot est la valeur maximale | b (i,j) | pour i et j >=k
            For j = k To n
                jk = n * (j - 1)
                For i = k To n
                    ij = jk + i
                    ' The comparison is strict, so on equal magnitudes the first candidate found,
                    ' scanning down columns, stays the pivot.
                    If (Abs(pivot) - Abs(b(ij))) < 0 Then
                        ' le pivot est ici , a la ligne i, et colonne j
                        pivot = b(ij)
                        l(k) = i
                        m(k) = j
                    End If
                Next
            Next

            ' permutation des lignes
            j = l(k)
            ' Row k and row j are exchanged with one of them negated; that leaves the determinant
            ' unchanged, so the plain product of pivots in d needs no sign tracking.
            If (j - k) > 0 Then
                ki = k - n
                For i = 1 To n
                    ki = ki + n
                    t = -b(ki)
                    ij = ki - k + j
                    b(ki) = b(ij)
                    b(ij) = t
                Next
            End If

            ' permutation des colonnes
            i = m(k)
            If (i - k) > 0 Then
                jp = n * (i - 1)
                For j = 1 To n
                    kj = kk + j
                    ij = jp + j
                    t = -b(kj)
                    b(kj) = b(ij)
                    b(ij) = t
                Next
            End If

            ' pivot nul : b n'est pas inversible, on sort
            If (pivot = 0) Then
                d = 0
                da = d
                Exit Sub
            End If

            ' division de la colonne par moins pivot
            For i = 1 To n
                If (i - k <> 0) Then
                    ik = kk + i
                    b(ik) = b(ik) / (-pivot)
                End If
            Next

            ' compute result matrix
            For i = 1 To n
                ' For i and j both different from k, kj addresses (k,j) and ik addresses (i,k),
                ' giving b(i,j) += b(i,k)*b(k,j).
                ik = kk + i
                t = b(ik)
                ii = i - n
                For j = 1 To n
                    ii = ii + n
                    If (i - k) <> 0 Then
                        If (j - k) <> 0 Then
                            kj = ii - i + k
                            b(ii) = t * b(kj) + b(ii)
                        End If
                    End If
                Next
            Next

            ' division de la ligne k par le pivot
            ' (sauf pour la valeur k=b(k,k)
            kj = k - n
            For j = 1 To n
                kj = kj + n
                If (j - k) <> 0 Then
                    b(kj) = b(kj) / pivot
                End If
            Next

            ' produit des pivots
            d = d * pivot

            ' remplacement de b(k,k)
            b(mk) = 1 / pivot
        Next

        ' ordonner les lignes restantes en changeant les colonnes
        k = n
        ' Undoes the pivot swaps in reverse order from k = n-1 down to 1; k = n needs none because
        ' l(n) = m(n) = n. A row swap of the input becomes a column swap of the inverse and vice
        ' versa, with the earlier negations reversed.
        Do
            k = k - 1
            If k <= 0 Then Exit Do
            i = l(k)
            If (i - k) > 0 Then
                jq = n * (k - 1)
                jr = n * (i - 1)
                For j = 1 To n
                    jk = jq + j
                    t = b(jk)
                    ki = jr + j
                    b(jk) = -b(ki)
                    b(ki) = t
                Next
            End If
            j = m(k)
            If (j - k) > 0 Then
                ki = k - n
                For i = 1 To n
                    ki = ki + n
                    t = b(ki)
                    ji = ki - k + j
                    b(ki) = -b(ji)
                    b(ji) = t
                Next
            End If
        Loop

        ' recopie de b sur aa
        For i = 1 To n * n
            aa(i) = b(i) / pvt
        Next

        da = d

    End Sub


    ''' <summary>
    ''' Static variables (sigmam, thetam, d) are shared by every call, so the iopt = 2 branch works
    ''' from the direction d produced by the previous call. The other arrays are allocated afresh on
    ''' each call, tcsit, g1 and g2 alone about 1.3 MB each.
    ''' </summary>
    Friend Shared Sub pcys(ByRef istep As Integer, ByRef nsteps As Integer, ByRef ipcys As Integer, ByRef dbar() As Double, ByRef sav() As Double, ByRef iopt As Integer, ByRef lank As Integer, ByRef nor As Integer)
        Static sigmam, thetam As Single
        Dim NX As Integer = 9999
        Static d(3, 3) As Double
        Dim c(3, 3) As Double
        Dim dd(3, 3) As Double
        Dim tcsit(NX, 3, 3) As Double
        Dim td(3, 3) As Double
        Dim tcsitf(5, NX) As Double
        Dim g2(3, 3, NX) As Double
        Dim g1(3, 3, NX) As Double
        Dim g1int(3, 3) As Double
        Dim pi As Double = 4.0 * Atan(1.0)
        Dim sq2 As Double = Sqrt(2.0)
        Dim sq3 As Double = Sqrt(3.0)
        Dim sq6 As Double = Sqrt(6.0)
        Dim theta, sigma, csitpr As Double
        Dim corrsitgf As Single
        Dim r22, r33, t22, t33, rr As Double
        Dim signe As Integer
        Dim pct As Single
        Dim sigmax, x1, y1, nrm, d11, d22, d33 As Double
        Dim sig1, sig2 As Double
        Dim i, j, k, l As Integer

        If (iopt <> 2) Then
            ' The condition holds for any ipcys other than 2. Example: nsteps = 36 and istep = 4
            ' give 210 + 3*360/36 = 240 degrees; "/" is floating division here.
            If (ipcys = 1) OrElse (ipcys <> 2) Then
                theta = 210.0 + (istep - 1) * 360 / nsteps
                theta = theta * pi / 180.0
            Else
                theta = 190.0 * pi / 180.0
                ' Prints the step in degrees, then replaces csitpr with the per-step rotation in
                ' radians, pi/2 spread over nsteps-1 steps, used to build dd as a rotation about
                ' axis 3.
                csitpr = (istep - 1) * 90 / (nsteps - 1)
                Console.WriteLine(csitpr)
                csitpr = pi / 2.0 / (nsteps - 1)
                dd(1, 1) = Cos(csitpr)
                dd(2, 2) = dd(1, 1)
                dd(3, 3) = 1.0
                dd(1, 2) = Sin(csitpr)
                dd(2, 1) = -dd(1, 2)
            End If
        Else
            ' Rebuilds a symmetric, traceless 3x3 tensor from the 5-vector sav; the diagonal terms
            ' sum to zero because sqrt(2)/sqrt(3) = 2/sqrt(6). This is the inverse of the dbar
            ' mapping at label 20.
            c(1, 1) = -sav(1) / sq2 - sav(2) / sq6
            c(2, 2) = sav(1) / sq2 - sav(2) / sq6
            c(3, 3) = sav(2) * sq2 / sq3
            c(1, 2) = sav(5) / sq2
            c(2, 1) = sav(5) / sq2
            c(2, 3) = sav(3) / sq2
            c(3, 2) = sav(3) / sq2
            c(1, 3) = sav(4) / sq2
            c(3, 1) = sav(4) / sq2

            ' corrsitgf is the double contraction c:d of the stress with the current strain-rate
            ' direction.
            corrsitgf = 0
            For i = 1 To 3
                For j = 1 To 3
                    corrsitgf = corrsitgf + c(i, j) * d(i, j)
                Next
            Next

            ' r and t are coordinates in the deviatoric plane of the scaled strain rate and of the
            ' stress; Atan2 turns them into angles in degrees, shifted into [0, 360).
            r22 = corrsitgf * (-d(1, 1) + d(2, 2)) * Sqrt(3.0) / 2.0
            r33 = corrsitgf * d(3, 3) * 1.5
            t22 = (-c(1, 1) + c(2, 2)) * Sqrt(3.0) / 2.0
            t33 = c(3, 3) * 1.5

            sig1 = c(1, 1)
            sig2 = c(2, 2)

            theta = Atan2(r33, r22) * 180.0 / pi
            sigma = Atan2(t33, t22) * 180.0 / pi
            If (theta < 0.0) Then
                theta = theta + 360.0
            End If
            If (sigma < 0.0) Then
                sigma = sigma + 360.0
            End If

            ' With ipcys = 1 the values are only printed, and lank = 999 tells the caller the step
            ' is done.
            If (ipcys = 1) Then
                Console.WriteLine("{0} {1} {2} {3} {4} {5} {6}", r22, r33, t22, t33, theta, sigma, corrsitgf)
                lank = 999
                Exit Sub
            End If
            lank = lank + 1
            rr = d(2, 2) / d(3, 3)
            Console.WriteLine("{0} {1} {2} {3} {4} {5} {6}", r22, r33, t22, t33, theta, sigma, rr)

            ' The search ends when the stress angle is within 1 degree of 210 or after 60
            ' iterations.
            If (Abs(sigma - 210.0) < 1.0) OrElse (lank >= 60) Then
                GoTo 30
            End If

            signe = 1
            If (sigma > 210.0) Then
                signe = -1
            End If

            theta = theta * pi / 180.0
            sigma = sigma * pi / 180.0
            pct = 210.0 * pi / 180.0
            ' From the second iteration on, a sign change of (sigma - 210) against the previous
            ' sigma means 210 lies between the two directions, so label 18 interpolates instead of
            ' stepping.
            If (lank <> 1) Then
                If (CSng((sigma - pct) / (sigmam - pct)) < 0.0) Then
                    GoTo 18
                End If
            End If

17:
            ' Keeps the current pair as the previous one and moves theta 1 degree toward the
            ' target; theta is held above pi.
            thetam = theta                      ' save old
            sigmam = sigma
            theta = theta + signe * pi / 180.0  ' 1 degree
            If (theta < pi) Then
                theta = pi + 0.001
            End If
            GoTo 20

18:
            If (Abs(sigma - sigmam) < 0.001) Then
                GoTo 30
            End If
            ' Linear interpolation of the theta change needed to bring sigma to 210. Example:
            ' thetam 200, theta 201, sigmam 205, sigma 212 degrees give (210-205)/(212-205)*1 =
            ' 0.714, so theta becomes 200.714 degrees. Steps over 1 degree fall back to the fixed
            ' step at 17.
            sigmax = (pct - sigmam) / (sigma - sigmam) * (theta - thetam)
            If (Abs(sigmax) > pi / 180.0) Then ' vary by no more than 1 deg
                GoTo 17
            End If

            sigmax = sigmax + thetam
            thetam = theta
            sigmam = sigma
            theta = sigmax
            If (theta < pi) Then
                theta = pi + 0.005
            End If
        End If

20:
        ' Maps the angle to a traceless unit direction, scaled so that sqrt(2/3*d:d) = 1. Example:
        ' 210 degrees gives d = (1, -0.5, -0.5), uniaxial along axis 1; 270 degrees gives (0.5,
        ' 0.5, -1).
        x1 = Cos(theta)
        y1 = Sin(theta)

        d11 = -x1 / Sqrt(3.0) - y1 / 3.0
        d22 = x1 / Sqrt(3.0) - y1 / 3.0
        d33 = -(d11 + d22)
        nrm = Sqrt(2.0 / 3.0 * (d11 ^ 2 + d22 ^ 2 + d33 ^ 2))
        d(1, 1) = d11 / nrm
        d(2, 2) = d22 / nrm
        d(3, 3) = d33 / nrm

        ' Packs d into the same 5-vector form that sav uses: for 210 degrees, dbar(1) = -1.0607
        ' and dbar(2) = -0.612, with zero shear components.
        dbar(1) = (d(2, 2) - d(1, 1)) / sq2
        dbar(2) = d(3, 3) * sq3 / sq2
        dbar(3) = 0.0
        dbar(4) = 0.0
        dbar(5) = 0.0
        Exit Sub

30:
        ' Rotates g1int by dd as dd*g1int*transpose(dd), and applies dd from the left to each 3x3
        ' slice of g2, then writes the results into g1 and g2 for indices 1 to nor, which must not
        ' exceed NX.
        For j = 1 To 3
            For i = 1 To 3
                td(i, j) = 0.0
                For k = 1 To nor
                    tcsit(k, i, j) = 0.0
                Next
            Next
        Next
        For k = 1 To 3
            For l = 1 To 3
                For i = 1 To 3
                    For j = 1 To 3
                        td(i, j) = td(i, j) + dd(i, k) * g1int(k, l) * dd(j, l)
                    Next
                Next
            Next
        Next
        For l = 1 To 3
            For j = 1 To 3
                For i = 1 To 3
                    For k = 1 To 3
                        tcsit(k, i, j) = tcsit(k, i, j) + dd(i, l) * g2(l, j, k)
                    Next
                Next
            Next
        Next
        For j = 1 To 3
            For i = 1 To 3
                g1int(i, j) = td(i, j)
                For k = 1 To nor
                    g1(i, j, k) = g1int(i, j)
                    g2(i, j, k) = tcsit(k, i, j)
                Next
            Next
        Next

        lank = 60                                ' leave a flag that this index failed

    End Sub

    ''' <summary>
    ''' Finds stress vertices from every combination of five distinct slip systems
    ''' i1&lt;i2&lt;i3&lt;i4&lt;i5. schca(:,s) is the 5-component Schmid vector of system s and
    ''' tau(s,1) its critical stress. Accepted stresses are appended as columns of sigca, with nvtx
    ''' as their count.
    ''' </summary>
    Private Sub scys(ByRef schca(,) As Single, ByRef nsyst As Integer, ByRef tau(,) As Single, ByRef sigca(,) As Single, ByRef nvtx As Integer)
        Dim ik3 As Integer
        Dim ik4 As Integer
        Dim ik5 As Integer
        Dim iptold As Integer

        Dim sig(5) As Double
        Dim ssa(5, 500) As Double
        Dim ssi(5, 5) As Double
        Dim tau2(5) As Double

        Dim ij As Integer = 1
        Dim ik2 As Integer
        Dim id1 As Integer
        Dim id2 As Integer
        Dim id3 As Integer
        Dim id4 As Integer
        Dim idv As Integer

        Dim ij1 As Integer
        Dim ij2 As Integer
        Dim ij3 As Integer
        Dim i1, i2, i3, i4, i5 As Integer
        Dim iv, ii1, ie9, isy, isp, ixz As Integer
        Dim su, ep, eps As Double
        Dim ie8 As Integer
        Dim ssv(25) As Single
        Dim det As Single
        Dim ll(5) As Integer
        Dim mm(5) As Integer

        ' Builds 16 sign patterns as columns of ssa: column 1 all +1, columns 2-6 with one -1
        ' (column 3 = (1,-1,1,1,1)), columns 7-16 with two -1 (column 7 = (-1,-1,1,1,1)). The
        ' counter ends at 17 and is then stepped back to 16.
        For ij1 = 1 To 5
            ssa(ij1, 1) = 1.0
        Next

        ij = ij + 1

        For ij1 = 1 To 5
            For ij2 = 1 To 5
                ssa(ij2, ij) = 1.0
            Next

            ssa(ij1, ij) = -1.0
            ij = ij + 1
        Next

        For ij2 = 1 To 4
            ik2 = ij2 + 1
            For ij3 = ik2 To 5
                For ij1 = 1 To 5
                    ssa(ij1, ij) = 1.0
                Next

                ssa(ij2, ij) = -1.0
                ssa(ij3, ij) = -1.0
                ij = ij + 1
            Next
        Next

        ij = ij - 1

        nvtx = 0

        ' The bounds keep the five indices strictly increasing; with nsyst below 5, id1 is at most
        ' 0 and no combination is tried.
        id1 = nsyst - 4
        id2 = id1 + 1
        id3 = id2 + 1
        id4 = id3 + 1

        For i1 = 1 To id1
            ik2 = i1 + 1
            For i2 = ik2 To id2
                ik3 = i2 + 1
                For i3 = ik3 To id3
                    ik4 = i3 + 1
                    For i4 = ik4 To id4
                        ik5 = i4 + 1
                        For i5 = ik5 To nsyst

                            ' Each row of ssi is a signed Schmid vector, so solving ssi*sig = tau2
                            ' gives the stress at which all five chosen systems reach their
                            ' critical stress with those signs.
                            For iv = 1 To ij
                                For ii1 = 1 To 5
                                    ssi(1, ii1) = ssa(1, iv) * schca(ii1, i1)
                                    ssi(2, ii1) = ssa(2, iv) * schca(ii1, i2)
                                    ssi(3, ii1) = ssa(3, iv) * schca(ii1, i3)
                                    ssi(4, ii1) = ssa(4, iv) * schca(ii1, i4)
                                    ssi(5, ii1) = ssa(5, iv) * schca(ii1, i5)
                                Next
                                tau2(1) = tau(i1, 1)
                                tau2(2) = tau(i2, 1)
                                tau2(3) = tau(i3, 1)
                                tau2(4) = tau(i4, 1)
                                tau2(5) = tau(i5, 1)

                                If (iptold = 1) Then
                                    GoTo 1022
                                End If

                                ' ssv is filled column by column to match minv's layout, so after
                                ' inversion ssv(5*(ie8-1)+ie9) is inverse element (ie9,ie8) and
                                ' the loop below forms inverse*tau2.
                                idv = 1
                                For ie9 = 1 To 5
                                    For ie8 = 1 To 5
                                        ssv(5 * (ie8 - 1) + ie9) = ssi(ie9, ie8)
                                    Next
                                Next
                                Call minv(ssv, 5, det, ll, mm)
                                ' A singular system, or a stress that breaks a limit below, jumps
                                ' to 1023, which moves on to the next i5 and so skips the
                                ' remaining sign patterns of this combination.
                                If (det = 0) Then
                                    GoTo 1023
                                End If
                                For ie9 = 1 To 5
                                    sig(ie9) = 0.0
                                    For ie8 = 1 To 5
                                        sig(ie9) = sig(ie9) + ssv(5 * (ie8 - 1) + ie9) * tau2(ie8)
                                    Next
                                Next

                                For isy = 1 To nsyst
                                    su = 0.0
                                    For isp = 1 To 5
                                        su = su + schca(isp, isy) * sig(isp)
                                    Next
                                    ' A 1% tolerance: with tau = 10, a resolved shear up to 10.1
                                    ' is still accepted.
                                    If (Abs(su) > 1.01 * tau(isy, 1)) Then
                                        idv = 0
                                    End If
                                Next

                                If (idv = 0) Then
                                    GoTo 1023
                                End If

                                ' no need to test stress in this case -- no duplicates
                                If (nvtx <= 1) Then
                                    GoTo 1024
                                End If
                            Next

                            ' else make sure this stress is not duplicate, when nvtx > 1
                            For ixz = 1 To nvtx
                                ep = 0.0
                                eps = 0.0
                                For ie9 = 1 To 5
                                    eps = eps + Abs(sig(ie9) + sigca(ie9, ixz))
                                    ep = ep + Abs(sig(ie9) - sigca(ie9, ixz))
                                Next

                                If (ep < 0.00001 Or eps <= 0.00001) Then
                                    GoTo 1023
                                End If
                            Next

1024:
                            nvtx = nvtx + 1

                            For ie9 = 1 To 5
                                sigca(ie9, nvtx) = sig(ie9)
                            Next

1023:
                        Next
                    Next
                Next
            Next
1022:
        Next

        Console.WriteLine("nvtx={0}", nvtx)

    End Sub

    ''' <summary>
    ''' Each pass computes normalized values g from the projections pp*x, forms a residual np, and
    ''' moves x from the last accepted point X2 by pscd times that residual. It stops when the L1
    ''' size of the step over the first m components drops below eps, or after kmax passes.
    ''' </summary>
    Private Sub snlnr(ByRef m As Integer, ByRef x() As Single, ByRef ier As Integer, ByRef kmax As Integer, ByRef eps As Single, ByRef iter As Integer, ByRef e As Single)
        Dim j As Integer
        Dim k As Double
        Dim lflag As Integer
        Dim NX As Integer = 9999
        Dim tol(5) As Double
        Dim prdd(5, 5) As Double
        Dim fx(5, 5) As Double
        Dim deltax(5) As Double
        Dim X2(5) As Double
        Dim g(NX) As Object
        Dim np(5) As Object
        Dim gtau(63) As Object
        Dim sn(5) As Double
        Dim eij(5) As Double
        Dim pp(5, NX) As Double
        Dim stressrot(NX, 2) As Double
        Dim rr(5, 5) As Double
        Dim sig(5) As Double
        ' Damping factor: when any |g| reaches sncr, x is pulled back to X2 + 0.2*(x - X2); with
        ' X2 = 1 and x = 3 the new x is 1.4.
        Dim dafact As Double = 0.2
        ier = 0 ' control flag
        Dim prdt As Double = k - 1.0 ' exponent in yield law
        Dim sncr As Double = 20
        Dim w As Integer
        Dim test As Integer
        Dim sign As Integer
        Dim pscd As Double
        Dim i, j1, js, j3 As Integer

        For w = 1 To kmax
            test = 1
            For i = 1 To j
                g(i) = pp(1, i) * x(1) + pp(2, i) * x(2) + pp(3, i) * x(3) + pp(4, i) * x(4) + pp(5, i) * x(5)
                sign = 1
                If (g(i) < 0) Then
                    sign = 2
                End If
                ' Column 1 of stressrot scales non-negative g values and column 2 negative ones,
                ' so each direction has its own normalizer; values below 0.001 are then set to 0.
                g(i) = g(i) / stressrot(i, sign)
                If (Abs(g(i)) < 0.001) Then
                    g(i) = 0
                End If
                If (Abs(g(i)) < sncr) Then
                    Continue For
                End If
                test = 0
                GoTo 10
            Next

            For j1 = 1 To j
                gtau(j1) = Abs(g(j1)) ^ prdt
            Next

            For js = 1 To 5
                np(js) = 0
            Next

            For j1 = 1 To j
                For js = 1 To 5
                    np(js) = np(js) + pp(js, j1) * g(j1) * gtau(j1)
                Next
            Next

            For js = 1 To 5
                np(js) = np(js) - sn(js)
            Next

            For j3 = 1 To 5
                For i = 1 To 5
                    prdd(i, j3) = 0.0
                Next
            Next
            ' prdd collects the sum of pp(:,j1) x pp(:,j1) weighted by gtau/stressrot of each
            ' term, and is then scaled by -k.
            For j1 = 1 To j
                sign = 1
                If (g(j1) < 0) Then
                    sign = 2
                End If
                aa = gtau(j1) / stressrot(j1, sign)
                For i = 1 To 5
                    prdd(i, 1) = prdd(i, 1) + pp(i, j1) * pp(1, j1) * aa
                    prdd(i, 2) = prdd(i, 2) + pp(i, j1) * pp(2, j1) * aa
                    prdd(i, 3) = prdd(i, 3) + pp(i, j1) * pp(3, j1) * aa
                    prdd(i, 4) = prdd(i, 4) + pp(i, j1) * pp(4, j1) * aa
                    prdd(i, 5) = prdd(i, 5) + pp(i, j1) * pp(5, j1) * aa
                Next
            Next

            For j3 = 1 To 5
                For i = 1 To 5
                    prdd(i, j3) = -k * prdd(i, j3)
                    fx(i, j3) = prdd(i, j3)
                Next
            Next

            If (lflag = 1) Then
                For i = 1 To 5
                    deltax(i) = np(i)
                Next
                For i = 1 To 5
                    np(i) = rr(i, 1) * deltax(1) + rr(i, 2) * deltax(2) + rr(i, 3) * deltax(3) + rr(i, 4) * deltax(4) + rr(i, 5) * deltax(5)
                    np(i) = np(i) - x(i) + eij(i) - sig(i)
                Next
                For j3 = 1 To 5
                    For i = 1 To 5
                        prdd(i, j3) = rr(i, 1) * fx(1, j3) + rr(i, 2) * fx(2, j3) + rr(i, 3) * fx(3, j3) + rr(i, 4) * fx(4, j3) + rr(i, 5) * fx(5, j3)
                        ' For i and j3 in 1..5, (i \ j3)*(j3 \ i) is 1 only when i = j3 (2\2 * 2\2
                        ' = 1, 2\4 * 4\2 = 0), so this adds the identity matrix.
                        prdd(i, j3) = prdd(i, j3) + (i \ j3) * (j3 \ i)
                    Next
                Next
            End If

            For i = 1 To 5
                deltax(i) = np(i)
            Next

10:
            If (test = 0) Then
                For i = 1 To 5
                    x(i) = X2(i) + dafact * (x(i) - X2(i))
                Next
                Exit For
            End If

            If (test = 1) Then
                For i = 1 To 5
                    X2(i) = x(i)
                Next
            End If

            ' The step scale is 1, reduced to 0.2 when ier is 1.
            pscd = 1.0
            If (ier = 1) Then
                pscd = pscd / 5.0
            End If

            e = 0.0
            For i = 1 To m
                e = e + Abs(deltax(i))
                x(i) = X2(i) + pscd * deltax(i)
            Next

            If (e < eps) Then
                Exit For
            End If

            iter = w
        Next
        ier = 0
        ' After a loop that runs to completion, w equals kmax+1; after Exit For it is the pass
        ' that stopped.
        iter = w
    End Sub

    ''' <summary>
    ''' iopt = 1 turns rotation matrix a into angles fi1, fi, fi2 in degrees; any other iopt builds
    ''' a from the angles. The second branch passes the angles straight to Sin and Cos, which read
    ''' radians.
    ''' </summary>
    Private Sub euler(ByRef iopt As Integer, ByRef fi1 As Single, ByRef fi As Single, ByRef fi2 As Single, ByRef a(,) As Single)
        Dim pi As Double = 4.0 * Atan(1.0)
        Dim co As Double
        Dim s2 As Double
        Dim f As Double
        Dim g As Double

        If (iopt = 1) Then

            ' Snaps a(3,3) to exactly +1 or -1 when rounding puts it within 1e-4, keeping Acos in
            ' its domain; this also changes the caller's matrix.
            If (Abs(a(3, 3)) > 0.9999 And Abs(a(3, 3)) <= 1.0001) Then a(3, 3) = a(3, 3) / Abs(a(3, 3))

            co = Acos(a(3, 3))
            s2 = Sin(co)
            ' When sin(fi) is near zero, fi1 and fi2 cannot be separated: fi2 is set to 0 and fi1
            ' takes the whole angle from a(1,2) and a(1,1), since then a(1,2) = -sin(fi1+fi2).
            If (Abs(a(3, 3)) >= 0.9999) Then
                f = 0.0
                g = Atan2(-a(1, 2), a(1, 1))
            Else
                ' Reads back the matrix that the other branch builds: a(3,1)/a(3,2) give fi2 and
                ' a(1,3)/-a(2,3) give fi1. Example: fi1 = fi2 = 0 and fi = pi/2 give a(2,3) = -1
                ' and a(3,2) = 1, which map back to 0, 90 and 0 degrees.
                f = Atan2(a(3, 1) / s2, a(3, 2) / s2)
                g = Atan2(a(1, 3) / s2, -a(2, 3) / s2)
            End If

            fi1 = g * 180.0 / pi
            fi = co * 180.0 / pi
            fi2 = f * 180.0 / pi
        Else

            Dim sino As Object
            Dim coso As Object
            Dim sing As Object
            Dim cosg As Object
            Dim sinf As Object
            Dim cosf As Object
            sino = Sin(fi)
            coso = Cos(fi)
            sing = Sin(fi1)
            cosg = Cos(fi1)
            sinf = Sin(fi2)
            cosf = Cos(fi2)

            a(1, 1) = cosg * cosf - sing * sinf * coso
            a(2, 1) = sing * cosf + cosg * sinf * coso
            a(3, 1) = sinf * sino
            a(1, 2) = -cosg * sinf - sing * cosf * coso
            a(2, 2) = -sing * sinf + cosg * cosf * coso
            a(3, 2) = cosf * sino
            a(1, 3) = sing * sino
            a(2, 3) = -cosg * sino
            a(3, 3) = coso
        End If

    End Sub

    ''' <summary>
    ''' Here sq2 holds sqrt(1/2). teve(:,:,k) are the five traceless basis tensors matching the
    ''' sav-to-c mapping in pcys: k=1 is diag(-1,1,0)/sqrt(2), k=2 is diag(-1,-1,2)/sqrt(6), k=3..5
    ''' are the 23, 13 and 12 shears. tej extracts the same components, with component 2 read from
    ''' the 33 entry times sqrt(3/2), as dbar(2) is in pcys.
    ''' </summary>
    Private Sub vecten()
        Dim teve(3, 3, 5) As Double
        Dim tej(5, 3, 3) As Double
        Dim sq3 As Double = Sqrt(3.0)
        Dim sq2 As Double = Sqrt(1.0 / 2.0)
        Dim m, n, k As Integer
        Dim i, j, l As Integer

        ' set all components to zero
        For m = 1 To 3
            For n = 1 To 3
                For k = 1 To 5
                    teve(m, n, k) = 0.0
                Next
            Next
        Next
        For i = 1 To 5
            For j = 1 To 3
                For l = 1 To 3
                    tej(i, j, l) = 0.0
                Next
            Next
        Next

        teve(1, 1, 2) = -sq2 / sq3
        teve(1, 1, 1) = -sq2
        teve(2, 2, 2) = teve(1, 1, 2)
        teve(2, 2, 1) = sq2
        teve(3, 3, 2) = 1.0 / sq2 / sq3
        teve(2, 3, 3) = sq2
        teve(3, 2, 3) = sq2
        teve(1, 3, 4) = sq2
        teve(3, 1, 4) = sq2
        teve(1, 2, 5) = sq2
        teve(2, 1, 5) = sq2

        tej(2, 3, 3) = sq2 * sq3
        tej(1, 1, 1) = -sq2
        tej(1, 2, 2) = sq2
        tej(3, 2, 3) = sq2
        tej(3, 3, 2) = sq2
        tej(4, 1, 3) = sq2
        tej(4, 3, 1) = sq2
        tej(5, 1, 2) = sq2
        tej(5, 2, 1) = sq2
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally, so it runs even if disposing the designer components
        ' throws; components are released only when disposing is True.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

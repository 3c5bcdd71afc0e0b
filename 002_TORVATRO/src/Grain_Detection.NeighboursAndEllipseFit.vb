Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports System.Xml.Linq
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Security.Cryptography



Partial Public Class Grain_Detection

    '****************************************************************************************************************************************************

    Public Sub firstneigh()
        nombredevoisin = EBSD_Interface.ComboBoxnbnbg.SelectedItem
        ReDim NbNbg(nbgrain)

        Dim idone, rgt, lft, nbj, dej As Integer
        Dim rnbng() As Integer
        ' The file numbers are closed first, because opening a number that is still open raises an
        ' error.
        FileClose(44)
        FileClose(66)
        FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        ReDim grain_neighbors(nbgrain - 1)
        ReDim boundlength(nbgrain)


        For currentGrain = 1 To nbgrain
            Dim nbpix As Integer
            ' Each record in PixInGrain2.Bin holds the grain label, the pixel count, and then that
            ' many pixel indices.
            FileGet(44, idone)
            FileGet(44, nbpix)
            Dim ipp(nbpix - 1) As Integer
            FileGet(44, ipp)
            Dim count As Integer = -1
            For ipix = 0 To nbpix - 1
                ' Pixel indices are row-major. Example: NbpixX = 100 and index 250 give column lft
                ' = 50 and row dej = 2.
                lft = ipp(ipix) Mod lo_EBSD.NbpixX
                dej = Int(ipp(ipix) / lo_EBSD.NbpixX)
                If dej - 1 >= 0 Then
                    ' Label 0 is never recorded as a neighbour, and neither is the grain's own
                    ' label.
                    If igrain(lft, dej - 1) <> idone And igrain(lft, dej - 1) <> 0 Then
                        count = count + 1
                        ReDim Preserve rnbng(count)
                        rnbng(count) = igrain(lft, dej - 1)
                        ' Only the four edge-sharing directions add to boundlength and
                        ' tabvoisinlong. Diagonal contacts count as neighbours but add no boundary
                        ' length.
                        boundlength(currentGrain) = boundlength(currentGrain) + 1
                        ReDim Preserve tabvoisinlong(boundlength(currentGrain))
                        ' tabvoisinlong is indexed from 1 and restarts for each grain, so only
                        ' entries 1..boundlength(currentGrain) belong to the current grain.
                        tabvoisinlong(boundlength(currentGrain)) = rnbng(count)
                    End If
                End If
                If lft - 1 >= 0 Then
                    If igrain(lft - 1, dej) <> idone And igrain(lft - 1, dej) <> 0 Then
                        count = count + 1
                        ReDim Preserve rnbng(count)
                        rnbng(count) = igrain(lft - 1, dej)
                        boundlength(currentGrain) = boundlength(currentGrain) + 1
                        ReDim Preserve tabvoisinlong(boundlength(currentGrain))
                        tabvoisinlong(boundlength(currentGrain)) = rnbng(count)

                    End If
                End If
                If lft + 1 <= lo_EBSD.NbpixX - 1 Then
                    If igrain(lft + 1, dej) <> idone And igrain(lft + 1, dej) <> 0 Then
                        count = count + 1
                        ReDim Preserve rnbng(count)
                        rnbng(count) = igrain(lft + 1, dej)
                        boundlength(currentGrain) = boundlength(currentGrain) + 1
                        ReDim Preserve tabvoisinlong(boundlength(currentGrain))
                        tabvoisinlong(boundlength(currentGrain)) = rnbng(count)
                    End If
                End If
                If dej + 1 <= lo_EBSD.NbpixY - 1 Then
                    If igrain(lft, dej + 1) <> idone And igrain(lft, dej + 1) <> 0 Then
                        count = count + 1
                        ReDim Preserve rnbng(count)
                        rnbng(count) = igrain(lft, dej + 1)
                        boundlength(currentGrain) = boundlength(currentGrain) + 1
                        ReDim Preserve tabvoisinlong(boundlength(currentGrain))
                        tabvoisinlong(boundlength(currentGrain)) = rnbng(count)
                    End If
                End If

                'diagonales
                If nombredevoisin = 8 Then
                    If (lft - 1 >= 0 And dej - 1 >= 0) Then
                        If igrain(lft - 1, dej - 1) <> idone And igrain(lft - 1, dej - 1) <> 0 Then
                            count = count + 1
                            ReDim Preserve rnbng(count)
                            rnbng(count) = igrain(lft - 1, dej - 1)
                        End If
                    End If
                    If (lft - 1 >= 0 And dej + 1 <= lo_EBSD.NbpixY - 1) Then
                        If igrain(lft - 1, dej + 1) <> idone And igrain(lft - 1, dej + 1) <> 0 Then
                            count = count + 1
                            ReDim Preserve rnbng(count)
                            rnbng(count) = igrain(lft - 1, dej + 1)
                        End If
                    End If
                    If (lft + 1 <= lo_EBSD.NbpixX - 1 And dej - 1 >= 0) Then
                        If igrain(lft + 1, dej - 1) <> idone And igrain(lft + 1, dej - 1) <> 0 Then
                            count = count + 1
                            ReDim Preserve rnbng(count)
                            rnbng(count) = igrain(lft + 1, dej - 1)
                        End If
                    End If
                    If (lft + 1 <= lo_EBSD.NbpixX - 1 And dej + 1 <= lo_EBSD.NbpixY - 1) Then
                        If igrain(lft + 1, dej + 1) <> idone And igrain(lft + 1, dej + 1) <> 0 Then
                            count = count + 1
                            ReDim Preserve rnbng(count)
                            rnbng(count) = igrain(lft + 1, dej + 1)
                        End If
                    End If
                End If


            Next
            ' The placeholder 0 in nbngr never matches, because label 0 was excluded. The first
            ' real neighbour then overwrites it when nn becomes 0.
            Dim nbngr(0) As Integer
            Dim nn As Integer = -1
            Dim neighg As Integer
            For iNeighg = 0 To count
                Dim iNewNeigh As Boolean
                neighg = rnbng(iNeighg)
                For inv1 = 0 To nbngr.Length - 1
                    If neighg = nbngr(inv1) Then
                        iNewNeigh = False
                        Exit For
                    Else
                        iNewNeigh = True
                    End If
                Next
                If iNewNeigh = True Then
                    nn = nn + 1
                    ReDim Preserve nbngr(nn)
                    nbngr(nn) = neighg
                End If

            Next


            NbNbg(currentGrain) = nn + 1

            '***********************************************************
            FilePut(66, idone)
            ' Each record is the grain label and the neighbour count, followed by the neighbour
            ' labels only when the count is nonzero. A reader must skip the array when the count
            ' is 0.
            FilePut(66, nn + 1)
            If (nn + 1) <> 0 Then
                FilePut(66, nbngr)
                ' grain_neighbors is indexed from 0 by currentGrain - 1, while NbNbg and
                ' boundlength are indexed from 1 by grain.
                ReDim grain_neighbors(currentGrain - 1)(NbNbg(currentGrain) - 1)
                For i = 0 To NbNbg(currentGrain) - 1
                    grain_neighbors(currentGrain - 1)(i) = nbngr(i)
                Next
            End If
            Dim bl(NbNbg(currentGrain)) As Single
            For ib = 1 To NbNbg(currentGrain)
                bl(ib) = 0
            Next
            If boundlength(currentGrain) > 0 Then
                For ii = 1 To boundlength(currentGrain)
                    For jj = 1 To NbNbg(currentGrain)
                        ' bl(jj) counts the pixel edges shared with neighbour nbngr(jj - 1).
                        ' Example: three edges touching grain 7 give that neighbour a length of 3.
                        If tabvoisinlong(ii) = nbngr(jj - 1) Then
                            bl(jj) = bl(jj) + 1
                        End If
                    Next
                Next
            End If

            Dim gmat1(2, 2) As Single
            Dim gmat2(2, 2) As Single
            Dim desox, desoy As Single
            Dim itot As Integer
            gmat1 = EULER(GrEul(currentGrain).fi1, GrEul(currentGrain).fi, GrEul(currentGrain).fi2)
            For v = 1 To NbNbg(currentGrain)
                ' Neighbour labels index GrPhase and GrEul directly, so they must lie in
                ' 1..nbgrain. Only neighbours in the same phase are compared, using that phase's
                ' symmetry set at index phase - 1.
                If GrPhase(currentGrain) = GrPhase(nbngr(v - 1)) Then
                    gmat2 = EULER(GrEul(nbngr(v - 1)).fi1, GrEul(nbngr(v - 1)).fi, GrEul(nbngr(v - 1)).fi2)
                    DesoFromMat(gmat1, gmat2, lo_EBSD.LesMatSyms(GrPhase(currentGrain) - 1))

                End If
            Next
            AvNbNbg = AvNbNbg + NbNbg(currentGrain)
        Next currentGrain
        ' nbgrain must be nonzero here.
        AvNbNbg = AvNbNbg / nbgrain
        FileClose(44)
        FileClose(66)

        For i = 1 To nbgrain
            nbpairs = nbpairs + NbNbg(i)
        Next i
        ' Each adjacency appears in the lists of both grains, so halving the total gives the
        ' number of distinct pairs.
        nbpairs = nbpairs / 2
    End Sub

    Private Sub boundary(ByVal ig As Integer)

    End Sub

    '************************************************************************
    Public Sub fitell(XX As System.Array, YY As System.Array, XCENTR As Single, YCENTR As Single, NPOIN As Integer, INDIC As Integer, INDIA As Integer,
     INDIE As Integer, ByRef RMAJ As Single, ByRef RMIN As Single, ByRef RAVE As Single, ByRef ELL As Single, ByRef ANG As Single,
      ByRef SIGM As Single, ByRef IERR As Integer, ByRef i As Integer)
        '! XX and YY are the arrays of the coordinates of the NPOIN points disposed
        '!    around the perimeter of the ellipse.
        '! XCENTR,YCENTR are the given coordinates of the center of the ellipse.
        '! If INDIA = 1, the angle ANG is given and the radii are computed from it.
        '! If INDIE = 1 (and INDIA <> 1), the eccentricity ELL is given and the
        '! ...radii and the angle are computed from it.
        '! RMAJ and RMIN are the major and minor radii of the best ellipse
        '! found.
        '! RAVE is the geometric mean of RMAJ and RMIN.
        '! ELL is the eccentricity, defined as 1 - (RMIN / RMAJ).
        '! ANG is the angle of rotation of the major axis from the X
        '! axis, in degrees.
        '!     IERR contains an error flag whose value on return indicates
        '! ...such difficulties as bad canonic coefficients (IERR = - 1),
        '! ...bad denominator for RMIN (IERR = - 2), LEAST could not compute
        '! ...a canonic form (IERR = - 5), no real solution for the radii (IERR = - 6),
        '! ...or a zero or negative denominator (IERR = - 7).

        Dim ARRMAT(NPOIN, 4) As Single, DESC(NPOIN, 6) As Single
        Dim ABC(3) As Single, FACTOR(5) As Single
        Dim a As Single, b As Single, c As Single, ARRDIV As Single
        Dim ROOTDIV As Single, RT As Single, RTMIN As Single, RTMAJ As Single
        Dim GEODIV As Single, SDEV As Single, RADCON As Single, ARG As Single
        Dim TPHI As Single, XC As Single, YC As Single, TEMP As Single
        Dim ipoint As Integer, ip As Single

        IERR = 0

        For ipoint = 1 To NPOIN
            ' The dependent column is the constant 1, so the fit solves a*dx² + b*dy² + c*dx*dy =
            ' 1 about the given centre. Only indices 1..NPOIN are read, so element 0 of XX and YY
            ' is ignored.
            ARRMAT(ipoint, 1) = (XX(ipoint) - XCENTR) * (XX(ipoint) - XCENTR)
            ARRMAT(ipoint, 2) = (YY(ipoint) - YCENTR) * (YY(ipoint) - YCENTR)
            ARRMAT(ipoint, 3) = (XX(ipoint) - XCENTR) * (YY(ipoint) - YCENTR)
            ARRMAT(ipoint, 4) = 1.0
        Next ipoint

        '!  ARRMAT is the prepared descriptor array used by least.
        least(ARRMAT, 1.0E5, 4, NPOIN, ABC, SDEV, IERR)
        SIGM = SDEV

        If (IERR >= 0) Then
            a = ABC(1)
            b = ABC(2)
            c = ABC(3)
            RADCON = 180.0 / 3.141592653589793
            If (INDIA <> 1) Then
                If (INDIE <> 1) Then
                    '! Original second canonic form.
                    ARRDIV = c * c + (a - b) * (a - b)
                    If (ARRDIV < 0.0) OrElse Not IsNumeric(ARRDIV) Then
                        GoTo 20101
                    End If
                    ' a + b and the square root are the sum and difference of the two eigenvalues
                    ' of the quadratic form. GEODIV is 1/largest eigenvalue and gives the smaller
                    ' radius. Example: a = 1/4, b = 1/9, c = 0 gives GEODIV = 4 and radius 2, then
                    ' ARRDIV = 1/9 and radius 3, swapped to RMAJ = 3 and RMIN = 2, so ELL = 0.333
                    ' and RAVE = 2.449.
                    GEODIV = 2.0 / (a + b + Math.Sqrt(ARRDIV))
                    If (GEODIV < 0.0) Then
                        GoTo 20101
                    End If

                    RMAJ = Math.Sqrt(GEODIV)
                    RTMAJ = RMAJ
                    ' Subtracting the largest eigenvalue from the trace a + b leaves the smaller
                    ' eigenvalue.
                    ARRDIV = a + b - 1 / (RMAJ * RMAJ)
                    If ARRDIV < 0.0 Then
                        GoTo 20102
                    End If
                    RMIN = 1.0 / Math.Sqrt(ARRDIV)
                    RTMIN = RMIN
                    ip = 0
                    If RMAJ < RMIN Then
                        ip = 1
                        TEMP = RMAJ
                        RMAJ = RMIN
                        RMIN = TEMP
                    End If
                    '! Now compute the eccentricity and average radius.
                    ELL = 1 - RMIN / RMAJ
                    RAVE = Math.Sqrt(RMIN * RMAJ)
                    '! Now for the ANG of rotation from the X axis.
                    '! provide for degeneracy.
                    ' With no cross term and a <= b the denominator is 0: the limit is Atan(infinity) = 90 degrees.
                    If c = 0 AndAlso a <= b Then ARRDIV = Single.PositiveInfinity Else ARRDIV = -c / (a - b + 1 / (RTMAJ * RTMAJ) - 1 / (RTMIN * RTMIN))
                    TPHI = ARRDIV
                    ANG = Math.Atan(TPHI) * RADCON
                    If ip <> 0 Then
                        If ANG >= 0 Then
                            ANG = ANG - 90
                        Else
                            ANG = ANG + 90
                        End If
                    End If
                    ANG = ANG + 90
                    Exit Sub
                End If
            Else
                '! Coefficient alternative formulation, centre not calculated.
                TPHI = -(ANG - 90) / RADCON
                ' ROOTDIV is sin(2*TPHI). It is zero when the given angle is a multiple of 90
                ' degrees, so it is replaced by a small value to avoid dividing by zero.
                ROOTDIV = 2.0 * Math.Sin(TPHI) * Math.Cos(TPHI)
                If ROOTDIV = 0.0 Then
                    ROOTDIV = 0.000001
                End If
                RT = a + b
                ARRDIV = c / ROOTDIV + RT
                If ARRDIV <= 0.0 Then
                    GoTo 20107
                End If
                RTMAJ = Math.Sqrt((2 / ARRDIV))
                RMAJ = RTMAJ
                ARRDIV = RT - c / ROOTDIV
                If ARRDIV <= 0.0 Then
                    GoTo 20107
                End If
                RTMIN = Math.Sqrt((2 / ARRDIV))
                RMIN = RTMIN
                If RMAJ < RMIN Then
                    TEMP = RMAJ
                    RMAJ = RMIN
                    RMIN = TEMP
                End If
                ELL = 1 - RMIN / RMAJ
                RAVE = Math.Sqrt(RMIN * RMAJ)
                Exit Sub
            End If
            '! Coefficient alternate formulation, centre already known.
            '! See Hart article "Conic sections on a Bounder" Isis 362, Dec. 1944.
            ARG = 1 - ELL
            ARRDIV = a + b
            If ARRDIV <= 0.0 Then
                GoTo 20109
            End If
            RMIN = Math.Sqrt((1 + ARG * ARG) / ARRDIV)
            RMAJ = RMIN / ARG
            RAVE = Math.Sqrt(RMAJ * RMIN)
            ARRDIV = a - b + (ARG * ARG - 1) / (RMIN * RMIN)
            If ARRDIV = 0.0 Then
                GoTo 20110
            End If
            TPHI = -c / ARRDIV
            ANG = Math.Atan(TPHI) * RADCON
            ANG = ANG + 90
        Else
            '! *** least could not compute a canonic form.
            IERR = -5
        End If
        Exit Sub

20101:  '! Bad canonical coefficients.
        IERR = -1
        Exit Sub
20102:  '! Bad arrdiv for semiminor RMIN.
        IERR = -2
        Exit Sub
20107:
        '!rtmin squared is less than zero (no real solution)
        IERR = -6
        Exit Sub
20109:
        '! Bad arrdiv for RMIN (a + b not positive).
        IERR = -7
        Exit Sub
20110:
        '! Special case; zero denominator for the axis angle TPHI.
        IERR = -7
    End Sub

    Private Sub least(TABOBS As System.Array, NDIM As Single, NARAY As Integer, NTOTAL As Integer, ByRef FACTOR As System.Array, ByRef SIGMA As Single, ByRef IERR As Integer)
        '!-----------------------------------------------------------------------
        '!! Least-squares line fitting...direct matrix method.
        '! Given a set of observations in the form of an array,
        '! ...this routine, LEAST, finds the constants in a linear factorization
        '! ...that provide a best least-squares fit to those observations.
        '! It handles a matrix with columns numbering in the range of 2..NARAY.
        '! TABOBS is the array of observations, containing NARAY columns
        '! ...(variables) and NTOTAL rows (values of each observed variable).
        '! FACTOR is the array of factors returned, the co-efficients of the
        '! actual 'best fit' expression sought for.
        '! NARAY is the number of variables to be considered in getting the
        '! ...best fit.  It is also one larger than the size of the solution
        '! ...expected in FACTOR and the multiplier constants it contains.
        '! NTOTAL is the number of row instances provided in TABOBS.
        '! SIGMA is a return variable indicating the square root of the average
        '! ...squared error over all coefficients in FACTOR--it is a measure of the
        '! ...overall uncertainty in the prescription FACTOR.

        '! ARRAY represents the augmented normal matrix of coefficients.
        Dim ARRAY(10, 11) As Single
        '! XX is an array of equations, the solution for which are the
        '! ...coefficients in FACTOR.
        Dim XX(10) As Single
        Dim KMAX As Integer, IORDER As Integer
        Dim XKJ As Single, TOT As Single, DIFF As Single, KJ As Single

        For j = 1 To 10
            XX(j) = 0
            For l = 1 To 11
                Array(j, l) = 0
            Next
        Next

        SIGMA = 0.0

        '! In computing KMAX, subtract 1 from NARAY since the array
        '! ...contains a column of 1 values, the constant terms, as column NARAY.

        KMAX = NARAY - 1
        ' ARRAY is 10 x 11, so KMAX can be at most 10. FACTOR must also hold indices 1..KMAX; the
        ' caller's ABC holds 1..3.
        For K = 1 To KMAX
            For J = 1 To NARAY
                TOT = 0.0
                For I = 1 To NTOTAL
                    DIFF = TABOBS(I, K)
                    KJ = TABOBS(I, J)
                    TOT = TOT + DIFF * KJ
                Next

                ' Column NARAY is stored as column KMAX + 1, so the normal matrix comes out
                ' already augmented with its right-hand side, as LNSYS expects.
                ARRAY(K, J) = TOT
            Next
        Next

        '! Solve the normal equations.
        LNSYS(ARRAY, XX, KMAX, IERR)
        For IORDER = 1 To KMAX
            FACTOR(IORDER) = XX(IORDER)
        Next
        '! Compute the standard deviation, SIGMA.
        For I = 1 To NTOTAL
            XKJ = TABOBS(I, NARAY)
            For K = 1 To KMAX
                XKJ = XKJ - FACTOR(K) * TABOBS(I, K)
            Next
            If XKJ < 0.0 Then
                XKJ = -XKJ
            End If
            SIGMA = SIGMA + XKJ
        Next
        ' For normally distributed residuals the mean absolute deviation is sigma*sqrt(2/pi), so
        ' multiplying by sqrt(pi/2) turns it into a standard-deviation estimate.
        SIGMA = SIGMA / NTOTAL * Math.Sqrt(3.141592653589793 / 2.0)
        Exit Sub
    End Sub


    Private Sub LNSYS(Array As Array, XX As Array, NORDER As Integer, ByRef IERR As Integer)
        Dim NPIVOT As Integer
        Dim PV As Single
        Dim ABSV As Single
        Dim ipiv As Integer
        Dim JJ As Integer
        IERR = 0

        For j = 1 To NORDER - 1
            PV = 0.0
            For i = j To NORDER
                ABSV = Math.Abs(Array(i, j))
                If PV < ABSV Then
                    PV = ABSV
                    NPIVOT = i
                End If
            Next
            ' Only columns j onward are swapped, because earlier columns in rows j and below are
            ' already zero.
            For k = j To NORDER + 1
                PV = Array(j, k)
                Array(j, k) = Array(NPIVOT, k)
                Array(NPIVOT, k) = PV
            Next
            ' A pivot this small is treated as a singular system. The solution is then returned as
            ' all zeros with IERR = -1, which fitell reports as -5.
            If Math.Abs(Array(j, j)) < (0.0000000001) Then
                GoTo 30101
            End If
            For JJ = j + 1 To NORDER
                PV = Array(JJ, j) / Array(j, j)
                ' The entry is stored as an exact zero so that back-substitution can run over
                ' whole rows and get no contribution from below the diagonal.
                Array(JJ, j) = 0
                For K = j + 1 To NORDER + 1
                    Array(JJ, K) = Array(JJ, K) - PV * Array(j, K)
                Next
            Next
        Next
        If Math.Abs(Array(NORDER, NORDER)) < (0.0000000001) Then
            GoTo 30101
        End If
        XX(NORDER) = (Array(NORDER, NORDER + 1)) / (Array(NORDER, NORDER))
        For K = NORDER To 2 Step -1
            ipiv = K - 1
            PV = Array(ipiv, NORDER + 1)
            ' The loop starts at column 1, not ipiv + 1, because it has IERR = 0 here. Terms left
            ' of the diagonal were set to zero during elimination, and XX(ipiv) and earlier
            ' entries are still 0 from the caller's initialisation, so they add nothing.
            For L = IERR + 1 To NORDER
                PV = PV - Array(ipiv, L) * XX(L)
            Next
            XX(ipiv) = PV / Array(ipiv, ipiv)
        Next
        Exit Sub
30101:
        For i = 1 To NORDER
            XX(i) = 0.0
        Next
        IERR = -1
    End Sub

End Class

' Labels grains on an orientation map whose opposite edges count as neighbours, so a grain can
' wrap across the sides. It first fills the wrap-around link slots of lo_EBSD.ttheta with
' disorientations, relying on the interior links already being there. It then scans pixels row by
' row, growing each grain from an unlabelled, nonzero-phase seed through a pixel list across links
' within GrTolAng. Each finished grain gets area, centroid, box, mean orientation, phase, an
' ellipse fit if it avoids the map edge, and a record in PixInGrain.Bin. The shared per-grain
' arrays grow by doubling and are trimmed before exclude and faitlamoyenne3 run.
Option Strict Off
Option Explicit On

Imports NationalInstruments
Imports System.Environment
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports DxLibrary
Imports System.Security.Cryptography
Imports Accord.Math
Imports System.Windows.Media.Media3D
Imports PureHDF
Imports Accord.Statistics
Imports Accord
Imports System.Numerics
Imports Accord.MachineLearning
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.InteropServices

Partial Public Class Grain_Detection


    Private Sub graindetection2_periodic(GrTolAng As Single, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal N_step As Integer = 0)

        Dim type1 As Integer
        Dim GrandAxe, PetitAxe, EllParam, Ellipticity, EllAngle, EllResid As Single
        Dim EllError, NumberofSyms As Integer
        Dim pixrat As Single
        Dim NumEll As Integer

        ' Number 44 is closed first in case an earlier run left it open, since opening a number
        ' already in use raises an error. In Binary mode each FilePut below writes at the current
        ' position, so grain records follow one another.
        FileClose(44)
        FileOpen(44, mypath & "\PixInGrain.Bin", OpenMode.Binary)

        pixrat = (EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX / lo_EBSD.stepX)
        Dim pos, ic, firstpix As Integer
        'pos is the rank of the last pixel added in the pixel list.
        NumEll = 0
        ' A fresh igrain is all zeros, and zero is what the scan and the four walks read as a
        ' pixel not yet in any grain; labels start at 1.
        ReDim igrain(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim gauche, droite, haut, bas As Boolean
        Dim jpix As Integer
        Dim sumq1, sumq2, sumq3, sumq4, XGsum, YGsum As Single
        Dim qGG As Weldetec
        Dim MatGG(2, 2) As Single
        Dim Xarray(lo_EBSD.nbpix - 1), Yarray(lo_EBSD.nbpix - 1) As Single ' arrays to store the coordinates of the boundary pixels of a grain
        Dim Nborder As Integer
        Dim NumEllf As Integer = 0
        AvEllipticity = 0
        AvEllAngle = 0
        surface = Nothing
        XGsum = 0
        YGsum = 0
        GrEul = Nothing
        Dim XX, YY As Single
        Dim PixList(lo_EBSD.nbpix - 1) As Integer
        ' With PGB set, the progress bar is opened here and advanced once per row in the main
        ' scan.
        If PGB Then debut_PGB("Detecting Grains", i_step, N_step)
        ' Grain numbers run from 1, so slot 0 of every per-grain array stays unused. The bound
        ' NumberofGrainsMax is itself a valid index, and the arrays double only once NumEll passes
        ' it.
        Dim NumberofGrainsMax As Integer = 30000
        ReDim surface(NumberofGrainsMax), GrEul(NumberofGrainsMax)
        ReDim XG(NumberofGrainsMax), YG(NumberofGrainsMax), GrPha(NumberofGrainsMax), XminGrain(NumberofGrainsMax), YminGrain(NumberofGrainsMax), XmaxGrain(NumberofGrainsMax)
        ReDim YmaxGrain(NumberofGrainsMax), GrPhase(NumberofGrainsMax), GrGrandAxe(NumberofGrainsMax), GrpetitAxe(NumberofGrainsMax)
        ReDim GrElliptic(NumberofGrainsMax), GrEllAngle(NumberofGrainsMax), GrEllError(NumberofGrainsMax)
        ReDim NbPixInGrain(NumberofGrainsMax), AvBS(NumberofGrainsMax), AvBC(NumberofGrainsMax), AvMAD(NumberofGrainsMax), AvA12(NumberofGrainsMax)
        ReDim AvA13(NumberofGrainsMax), AvA21(NumberofGrainsMax), AvA23(NumberofGrainsMax), AvA33(NumberofGrainsMax), AvANorm(NumberofGrainsMax), AvATot(NumberofGrainsMax)
        ReDim AvDCL13(NumberofGrainsMax), AvDCL23(NumberofGrainsMax), AvDCL33(NumberofGrainsMax), AvA11c(NumberofGrainsMax), AvA12c(NumberofGrainsMax), AvA13c(NumberofGrainsMax)
        ReDim AvA21c(NumberofGrainsMax), AvA22c(NumberofGrainsMax), AvA23c(NumberofGrainsMax), AvA31c(NumberofGrainsMax), AvA32c(NumberofGrainsMax), AvA33c(NumberofGrainsMax)
        Dim metus As quadruplet
        Dim Matphase2(8), Matphase1(8) As Single
        Dim kk As Integer
        ' Room for 49 symmetry operators. Each row of a LesMatSyms table supplies items 0 to 8,
        ' copied in order into the arrays named 11, 12, 13, 21 up to 33, so a table with more than
        ' 49 rows would not fit.
        Dim MatSym11(48), MatSym12(48), MatSym13(48), MatSym21(48), MatSym22(48), MatSym23(48), MatSym31(48), MatSym32(48), MatSym33(48) As Double
        Dim MatSyms11(,), MatSyms12(,), MatSyms13(,), MatSyms21(,), MatSyms22(,), MatSyms23(,), MatSyms31(,), MatSyms32(,), MatSyms33(,) As Double
        Dim kphaj As Single 'Phase number
        Dim isym As Integer
        ' With a single phase the operators are loaded once here and never reloaded, and
        ' NumberofSyms keeps this count for every disorientation below.
        If lo_EBSD.Nbphase = 1 Then
            NumberofSyms = lo_EBSD.LesMatSyms(0).Rows.Count
            For isym = 0 To NumberofSyms - 1
                MatSym11(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(0)
                MatSym12(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(1)
                MatSym13(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(2)
                MatSym21(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(3)
                MatSym22(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(4)
                MatSym23(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(5)
                MatSym31(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(6)
                MatSym32(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(7)
                MatSym33(isym) = lo_EBSD.LesMatSyms(0).Rows(isym).Item(8)
            Next
        End If
        ' The two-dimensional tables are allocated for any phase count but filled only when there
        ' are several phases. Their second index is the phase number minus one, so phase 1 reads
        ' column 0.
        ReDim MatSyms11(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms12(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms13(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms21(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms22(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms23(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms31(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms32(48, lo_EBSD.Nbphase - 1)
        ReDim MatSyms33(48, lo_EBSD.Nbphase - 1)
        Dim iphase As Integer
        If lo_EBSD.Nbphase > 1 Then
            For iphase = 0 To lo_EBSD.Nbphase - 1
                NumberofSyms = lo_EBSD.LesMatSyms(iphase).Rows.Count
                For isym = 0 To NumberofSyms - 1
                    MatSyms11(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(0)
                    MatSyms12(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(1)
                    MatSyms13(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(2)
                    MatSyms21(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(3)
                    MatSyms22(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(4)
                    MatSyms23(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(5)
                    MatSyms31(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(6)
                    MatSyms32(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(7)
                    MatSyms33(isym, iphase) = lo_EBSD.LesMatSyms(iphase).Rows(isym).Item(8)
                Next
            Next
        End If
        Dim lastrow As Integer
        Dim kkk As Boolean
        ' Wrap-around vertical links: for each column, the pixel in the last row is compared with
        ' the pixel in row 0. The result goes in slot 1 of the last-row pixel, the same slot the
        ' walks read for the link to the pixel below.
        For ic = 0 To lo_EBSD.NbpixX - 1
            lastrow = lo_EBSD.NbpixY - 1
            ' kphaj holds the phase of the last-row pixel; kphaj - 1 picks that phase's symmetry
            ' table.
            kphaj = lo_EBSD.Phase(ic, lastrow)

            If (lo_EBSD.Nbphase > 1) Then
                If (kphaj > 0) Then
                    'If there is more than one phase one needs to define the matrices of symmetries for
                    'the present phase
                    NumberofSyms = lo_EBSD.LesMatSyms(CInt(kphaj - 1)).Rows.Count
                    For isym = 0 To NumberofSyms - 1
                        MatSym11(isym) = MatSyms11(isym, CInt(kphaj - 1))
                        MatSym12(isym) = MatSyms12(isym, CInt(kphaj - 1))
                        MatSym13(isym) = MatSyms13(isym, CInt(kphaj - 1))
                        MatSym21(isym) = MatSyms21(isym, CInt(kphaj - 1))
                        MatSym22(isym) = MatSyms22(isym, CInt(kphaj - 1))
                        MatSym23(isym) = MatSyms23(isym, CInt(kphaj - 1))
                        MatSym31(isym) = MatSyms31(isym, CInt(kphaj - 1))
                        MatSym32(isym) = MatSyms32(isym, CInt(kphaj - 1))
                        MatSym33(isym) = MatSyms33(isym, CInt(kphaj - 1))
                    Next
                End If
            End If
            ' Flat row-major index: with NbpixX = 100 and NbpixY = 50, pixel (7, 49) gives 49 *
            ' 100 + 7 = 4907, and ttheta(4907, 1) then holds its link to pixel (7, 0).
            kk = lastrow * lo_EBSD.NbpixX + ic
            Matphase2 = EULER1D(lo_EBSD.Phi1(ic, lastrow), lo_EBSD.Phi0(ic, lastrow), lo_EBSD.Phi2(ic, lastrow))
            ' A disorientation is computed only when both ends share the same nonzero phase. Phase
            ' 0 or a change of phase gets the 999 marker instead, which blocks every walk across
            ' the wrap whenever GrTolAng is below 999.
            If (kphaj = lo_EBSD.Phase(ic, 0)) And (kphaj > 0) Then
                Matphase1 = EULER1D(lo_EBSD.Phi1(ic, 0), lo_EBSD.Phi0(ic, 0), lo_EBSD.Phi2(ic, 0))
                kkk = False
                ' The operators in use were loaded just above for the last-row pixel's phase,
                ' which equals the row-0 pixel's phase in this branch. With one phase, the
                ' operators loaded at the start serve.
                metus = DesoFromMatandAXes2(Matphase2, Matphase1, MatSym11, MatSym12, MatSym13, MatSym21, MatSym22, MatSym23, MatSym31, MatSym32, MatSym33, NumberofSyms, kkk)
                lo_EBSD.ttheta(kk, 1) = metus.deso
                lo_EBSD.AxeDeso1(kk, 1) = metus.x
                lo_EBSD.AxeDeso2(kk, 1) = metus.y
                lo_EBSD.AxeDeso3(kk, 1) = metus.z
            Else
                lo_EBSD.ttheta(kk, 1) = (999)
                lo_EBSD.AxeDeso1(kk, 1) = (0)
                lo_EBSD.AxeDeso2(kk, 1) = (0)
                lo_EBSD.AxeDeso3(kk, 1) = (0)
            End If
        Next ic

        Dim i, j As Integer
        ' Wrap-around horizontal links, built the same way: the last-column pixel of each row is
        ' compared with the column-0 pixel of that row. Slot 0 of the last-column pixel holds the
        ' result, the slot read for the link to the right.
        For j = 0 To lo_EBSD.NbpixY - 1
            ic = lo_EBSD.NbpixX - 1
            kphaj = lo_EBSD.Phase(ic, j)
            If (lo_EBSD.Nbphase > 1) Then
                If (kphaj > 0) Then
                    'If there is more than one phase one needs to define the matrices of symmetries for
                    'the present phase
                    NumberofSyms = lo_EBSD.LesMatSyms(CInt(kphaj - 1)).Rows.Count
                    For isym = 0 To NumberofSyms - 1
                        MatSym11(isym) = MatSyms11(isym, CInt(kphaj - 1))
                        MatSym12(isym) = MatSyms12(isym, CInt(kphaj - 1))
                        MatSym13(isym) = MatSyms13(isym, CInt(kphaj - 1))
                        MatSym21(isym) = MatSyms21(isym, CInt(kphaj - 1))
                        MatSym22(isym) = MatSyms22(isym, CInt(kphaj - 1))
                        MatSym23(isym) = MatSyms23(isym, CInt(kphaj - 1))
                        MatSym31(isym) = MatSyms31(isym, CInt(kphaj - 1))
                        MatSym32(isym) = MatSyms32(isym, CInt(kphaj - 1))
                        MatSym33(isym) = MatSyms33(isym, CInt(kphaj - 1))
                    Next
                End If
            End If
            ' ic is fixed at the last column, so with NbpixX = 100, row 3 gives kk = 3 * 100 + 99
            ' = 399, whose slot 0 then links pixel (99, 3) to pixel (0, 3).
            kk = j * lo_EBSD.NbpixX + ic
            Matphase2 = EULER1D(lo_EBSD.Phi1(ic, j), lo_EBSD.Phi0(ic, j), lo_EBSD.Phi2(ic, j))
            If (kphaj = lo_EBSD.Phase(0, j)) And (kphaj > 0) Then
                Matphase1 = EULER1D(lo_EBSD.Phi1(0, j), lo_EBSD.Phi0(0, j), lo_EBSD.Phi2(0, j))
                kkk = False
                metus = DesoFromMatandAXes2(Matphase2, Matphase1, MatSym11, MatSym12, MatSym13, MatSym21, MatSym22, MatSym23, MatSym31, MatSym32, MatSym33, NumberofSyms, kkk)
                lo_EBSD.ttheta(kk, 0) = metus.deso
                lo_EBSD.AxeDeso1(kk, 0) = metus.x
                lo_EBSD.AxeDeso2(kk, 0) = metus.y
                lo_EBSD.AxeDeso3(kk, 0) = metus.z
            Else
                lo_EBSD.ttheta(kk, 0) = (999)
                lo_EBSD.AxeDeso1(kk, 0) = (0)
                lo_EBSD.AxeDeso2(kk, 0) = (0)
                lo_EBSD.AxeDeso3(kk, 0) = (0)
            End If

        Next j

        Dim Lap, iter1, iter2, jx, jy, jx2, jy2, jprev, istep, ipos, pixb, grainnum As Integer
        Dim normq As Single
        Dim bordure As Boolean
        ' Seeds are taken in row-major order, so each grain is numbered by its first pixel in that
        ' order. Pixels already labelled by an earlier grain's growth are skipped.
        For j = 0 To lo_EBSD.NbpixY - 1
            If (PGB = True) Then active_PGB(j, lo_EBSD.NbpixY, i_step, N_step)
            For i = 0 To lo_EBSD.NbpixX - 1
                If (igrain(i, j) = 0) AndAlso (lo_EBSD.Phase(i, j) <> 0) Then 'the grain has not been explored before
                    ' and that it is not the 0 phase so one explores this grain
                    ic = j * lo_EBSD.NbpixX + i

                    ' type1 is only ever set to 0 in this routine, so every seed here receives the
                    ' next grain number.
                    If (type1 <> 1) Then
                        NumEll = NumEll + 1
                    End If

                    igrain(i, j) = NumEll
                    ' When NumEll passes the current bound, the capacity doubles, for example from
                    ' 30000 to 60000 when the 30001st grain starts, and ReDim Preserve keeps the
                    ' values already stored.
                    If (NumEll > NumberofGrainsMax) Then
                        NumberofGrainsMax = NumberofGrainsMax + NumberofGrainsMax
                        ReDim Preserve surface(NumberofGrainsMax), GrEul(NumberofGrainsMax)
                        ReDim Preserve XG(NumberofGrainsMax), YG(NumberofGrainsMax), GrPha(NumberofGrainsMax), XminGrain(NumberofGrainsMax), YminGrain(NumberofGrainsMax), XmaxGrain(NumberofGrainsMax)
                        ReDim Preserve YmaxGrain(NumberofGrainsMax), GrPhase(NumberofGrainsMax), GrGrandAxe(NumberofGrainsMax), GrpetitAxe(NumberofGrainsMax)
                        ReDim Preserve GrElliptic(NumberofGrainsMax), GrEllAngle(NumberofGrainsMax), GrEllError(NumberofGrainsMax)
                        ReDim Preserve NbPixInGrain(NumberofGrainsMax), AvBS(NumberofGrainsMax), AvBC(NumberofGrainsMax), AvMAD(NumberofGrainsMax), AvA12(NumberofGrainsMax)
                        ReDim Preserve AvA13(NumberofGrainsMax), AvA21(NumberofGrainsMax), AvA23(NumberofGrainsMax), AvA33(NumberofGrainsMax), AvANorm(NumberofGrainsMax), AvATot(NumberofGrainsMax)
                        ReDim Preserve AvDCL13(NumberofGrainsMax), AvDCL23(NumberofGrainsMax), AvDCL33(NumberofGrainsMax)
                    End If
                    sumq1 = 0
                    sumq2 = 0
                    sumq3 = 0
                    sumq4 = 0
                    XGsum = 0
                    YGsum = 0
                    ' The seed pixel is counted at once: its area starts the surface, and its
                    ' position, weighted by surfpix, starts the centroid sums that the walks add
                    ' to.
                    surface(NumEll) = lo_EBSD.surfpix
                    XGsum = i * lo_EBSD.stepX * lo_EBSD.surfpix
                    YGsum = j * lo_EBSD.stepY * lo_EBSD.surfpix
                    ' The box starts at the seed pixel, and each recorded pixel widens it.
                    XminGrain(NumEll) = i
                    XmaxGrain(NumEll) = i
                    YminGrain(NumEll) = j
                    YmaxGrain(NumEll) = j
                    firstpix = 1
                    pos = 0
                    type1 = 0
                    ' A fresh list reads 0 in every slot not yet filled, which is how the loop
                    ' below notices that the grain has no more pixels to visit.
                    ReDim PixList(lo_EBSD.nbpix - 1)
                    Lap = 0
                    ' The two nested loops only bound the work at NbpixX * NbpixY passes, one list
                    ' slot per pass, which is enough for a grain covering the whole map. The real
                    ' exit is the GoTo once the grain is finished.
                    For iter1 = 0 To lo_EBSD.NbpixX - 1
                        For iter2 = 0 To lo_EBSD.NbpixY - 1
                            If firstpix <> 1 Then
                                Lap = Lap + 1
                                If PixList IsNot Nothing Then
                                    ic = PixList(Lap)
                                Else
                                    ReDim PixList(lo_EBSD.nbpix - 1)
                                    ic = 0
                                End If
                            Else
                                ' On this first pass the seed is read through ic and kept in
                                ' slot 0; slot 1 stays empty until a pixel is added.
                                PixList(0) = j * lo_EBSD.NbpixX + i
                            End If
                            gauche = False
                            droite = False
                            haut = False
                            bas = False
                            ' Each flag marks a neighbour link at or above GrTolAng, which stops
                            ' that direction's walk before its first step. Edge pixels leave the
                            ' matching flag False, so on column 0, the last column, row 0 and the
                            ' last row the walk is still tried and decides on the wrap-around link
                            ' filled in above.
                            If Int(ic Mod lo_EBSD.NbpixX) <> 0 AndAlso lo_EBSD.ttheta(ic - 1, 0) >= GrTolAng Then
                                gauche = True
                            End If
                            If Int((ic + 1) Mod lo_EBSD.NbpixX) <> 0 AndAlso lo_EBSD.ttheta(ic, 0) >= GrTolAng Then
                                droite = True
                            End If
                            If ic >= lo_EBSD.NbpixX AndAlso lo_EBSD.ttheta(ic - lo_EBSD.NbpixX, 1) >= GrTolAng Then
                                haut = True
                            End If
                            If ic < lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) AndAlso lo_EBSD.ttheta(ic, 1) >= GrTolAng Then
                                bas = True
                            End If
                            ' Column and row of the pixel being expanded; Int floors the quotient,
                            ' so with NbpixX = 100, ic = 257 gives jx = 57 and jy = 2.
                            jx = Int(ic Mod lo_EBSD.NbpixX)
                            jy = Int(ic / lo_EBSD.NbpixX)
                            ' The grain is finished when the next list slot was never filled, so
                            ' it reads ic = 0, or when Lap equals nbpix - nbpixnonindex - 1, where
                            ' the list has no unfilled slot left to reach. The first pass is
                            ' excluded because it always reads the seed.
                            If (ic = 0 And Not (firstpix = 1)) Or (Lap = lo_EBSD.nbpix - nbpixnonindex - 1 And Not (firstpix = 1)) Then
                                ' Centroid as an area-weighted mean of scaled positions: pixels at
                                ' columns 2 and 3 with stepX = 0.5 give (1.0 + 1.5) * surfpix / (2
                                ' * surfpix) = 1.25.
                                XG(NumEll) = XGsum / surface(NumEll)
                                YG(NumEll) = YGsum / surface(NumEll)
                                ' Slot 0 (the seed) and slots 1..pos of PixList hold the grain's pixels;
                                ' their quaternions are summed, then normalised below into the mean.
                                For ipos = 0 To pos
                                    jx = PixList(ipos) Mod lo_EBSD.NbpixX
                                    jy = PixList(ipos) \ lo_EBSD.NbpixX
                                    qGG = EulToQuat(lo_EBSD.Phi1(jx, jy), lo_EBSD.Phi0(jx, jy), lo_EBSD.Phi2(jx, jy))
                                    sumq1 += qGG.q1 : sumq2 += qGG.q2 : sumq3 += qGG.q3 : sumq4 += qGG.q4
                                Next
                                ' Dividing the summed components by their Euclidean length gives a
                                ' unit four-component value. If every pixel has the same value q,
                                ' the sum is n * q, its length is n, and the mean is q again.
                                normq = System.Math.Sqrt(sumq1 * sumq1 + sumq2 * sumq2 + sumq3 * sumq3 + sumq4 * sumq4)
                                qGG.q1 = sumq1 / normq
                                qGG.q2 = sumq2 / normq
                                qGG.q3 = sumq3 / normq
                                qGG.q4 = sumq4 / normq
                                MatGG = QuatToMat(qGG)
                                GrEul(NumEll) = MatToEul(MatGG)
                                XGsum = 0
                                YGsum = 0
                                ' The grain's phase is taken from its seed, PixList(0).
                                jx = Int(PixList(0) Mod lo_EBSD.NbpixX)
                                jy = Int(PixList(0) / lo_EBSD.NbpixX)
                                If lo_EBSD.Phase(jx, jy) = 0 Then
                                    type1 = 0
                                End If
                                GrPhase(NumEll) = CInt(lo_EBSD.Phase(jx, jy))
                                Xarray = Nothing
                                Yarray = Nothing
                                ReDim Xarray(lo_EBSD.nbpix - 1)
                                ReDim Yarray(lo_EBSD.nbpix - 1)
                                Nborder = 0
                                ' Each record in PixInGrain.Bin is the grain number, a pixel count
                                ' and that many flat pixel indices. On the usual exit Lap is pos +
                                ' 1, the first empty slot, so it equals the pixel count. A seed
                                ' plus three added pixels has pos = 3, ends at Lap = 4 and writes
                                ' the 4 indices in slots 0 to 3.
                                If Lap >= 0 Then
                                    NbPixInGrain(NumEll) = Lap
                                    FilePut(44, NumEll)
                                    ' When the grain took every indexed pixel, Lap points at the
                                    ' last filled slot instead. The written count is then Lap + 1
                                    ' and slots 0 to Lap are written, while NbPixInGrain keeps
                                    ' Lap.
                                    If Lap = lo_EBSD.nbpix - nbpixnonindex - 1 Then
                                        FilePut(44, NbPixInGrain(NumEll) + 1)
                                        For ipos = 0 To NbPixInGrain(NumEll)
                                            FilePut(44, PixList(ipos))
                                        Next
                                    Else
                                        FilePut(44, NbPixInGrain(NumEll))
                                        For ipos = 0 To NbPixInGrain(NumEll) - 1
                                            FilePut(44, PixList(ipos))
                                        Next
                                    End If
                                End If
                                'a grain that reaches the border of the map gets no ellipse
                                bordure = False
                                ' Pixels in slots 0 to Lap - 1 are checked. The first one on
                                ' column 0, the last column, row 0 or the last row sets bordure
                                ' and stops the scan, so grains that touch or wrap across an edge
                                ' get no ellipse. Because edge pixels leave the loop first, the
                                ' reads at jx ± 1 and jy ± 1 below stay inside igrain.
                                For ipos = 0 To Lap - 1
                                    pixb = PixList(ipos)
                                    If Int(pixb Mod lo_EBSD.NbpixX) = 0 OrElse Int((pixb + 1) Mod lo_EBSD.NbpixX) = 0 OrElse pixb < lo_EBSD.NbpixX OrElse pixb >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                        bordure = True
                                        Exit For
                                    End If
                                    jx = Int(pixb Mod lo_EBSD.NbpixX)
                                    jy = Int(pixb / lo_EBSD.NbpixX)
                                    grainnum = igrain(i, j)
                                    ' A pixel is a boundary point when any of its eight neighbours
                                    ' carries another label. The ElseIf chain records it at most
                                    ' once, at its scaled position, and Nborder is raised before
                                    ' storing, so points occupy slots 1 to Nborder.
                                    If igrain(jx - 1, jy - 1) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    ElseIf igrain(jx, jy - 1) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    ElseIf igrain(jx + 1, jy - 1) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    ElseIf igrain(jx - 1, jy) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    ElseIf igrain(jx + 1, jy) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    ElseIf igrain(jx - 1, jy + 1) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    ElseIf igrain(jx, jy + 1) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    ElseIf igrain(jx + 1, jy + 1) <> grainnum Then
                                        Nborder = Nborder + 1
                                        Xarray(Nborder) = jx * lo_EBSD.stepX
                                        Yarray(Nborder) = jy * lo_EBSD.stepY
                                        jpix = jy * lo_EBSD.NbpixX + jx
                                    End If
                                Next
                                If Not bordure Then
                                    ' The fit runs only with more than four boundary points.
                                    ' Otherwise the axes are zeroed and EllError is set to 120,
                                    ' the value used below for a grain without a usable ellipse.
                                    If Nborder > 4 Then
                                        fitell(Xarray, Yarray, XG(NumEll), YG(NumEll), Nborder, 1, 0, 0, GrandAxe, PetitAxe, EllParam, Ellipticity, EllAngle, EllResid, EllError, NumEll)
                                    Else
                                        GrandAxe = 0
                                        PetitAxe = 0
                                        EllParam = 0
                                        EllAngle = 0
                                        EllError = 120
                                    End If
                                    ' The stored angle is turned by 90 degrees and stays within 0
                                    ' to 180 for inputs in that range: 30 becomes 120, and 150
                                    ' becomes 60.
                                    If EllAngle < 90 Then
                                        GrEllAngle(NumEll) = EllAngle + 90
                                    End If
                                    If EllAngle >= 90 Then
                                        GrEllAngle(NumEll) = EllAngle - 90
                                    End If
                                    ' A NaN ellipticity is detected through its text form and
                                    ' resets every ellipse value to the no-ellipse state.
                                    If Ellipticity.ToString() = "NaN" Then
                                        GrandAxe = 0
                                        PetitAxe = 0
                                        EllParam = 0
                                        EllAngle = 0
                                        Ellipticity = 0
                                        EllError = 120
                                    End If
                                    GrGrandAxe(NumEll) = GrandAxe
                                    GrpetitAxe(NumEll) = PetitAxe
                                    GrElliptic(NumEll) = Ellipticity
                                    GrEllError(NumEll) = EllError
                                    ' There are three outcomes. Zero axes give the no-ellipse
                                    ' values. A non-negative EllError with finite axes, parameter
                                    ' and angle counts the grain toward the averages. Anything
                                    ' else also falls back to the no-ellipse values with error
                                    ' 120.
                                    If GrGrandAxe(NumEll) = 0 And GrpetitAxe(NumEll) = 0 Then
                                        GrGrandAxe(NumEll) = 0
                                        GrpetitAxe(NumEll) = 0
                                        GrElliptic(NumEll) = 0
                                        GrEllError(NumEll) = 120
                                        GrEllAngle(NumEll) = 0
                                    ElseIf EllError >= 0 And Not Single.IsInfinity(GrandAxe) And Not Single.IsInfinity(PetitAxe) And Not Single.IsInfinity(EllParam) And Not Single.IsInfinity(EllAngle) Then
                                        NumEllf = NumEllf + 1
                                        AvEllipticity = AvEllipticity + Ellipticity
                                        AvEllAngle = AvEllAngle + GrEllAngle(NumEll)
                                    Else
                                        GrGrandAxe(NumEll) = 0
                                        GrpetitAxe(NumEll) = 0
                                        GrElliptic(NumEll) = 0
                                        GrEllError(NumEll) = 120
                                        GrEllAngle(NumEll) = 0
                                    End If
                                End If
                                ' The list is dropped and the GoTo leaves both bounding loops at
                                ' once, returning to the pixel scan; the next seed rebuilds
                                ' PixList.
                                PixList = Nothing
                                GoTo loop1
                            End If
                            ' Leftward run with wrap-around, stopping at any labelled pixel or at
                            ' a link above GrTolAng; ttheta(jpix, 0) is the link between jx2 and
                            ' the pixel to its right, the one just added. With NbpixX = 10 and jx
                            ' = 3, istep 9, 8, 7 give jx2 = 2, 1, 0, then istep 6 down to 0 give
                            ' 9, 8 and on to 3, the labelled start, which ends the run.
                            If Not gauche Then
                                For istep = lo_EBSD.NbpixX - 1 To 0 Step -1
                                    If istep >= lo_EBSD.NbpixX - jx Then
                                        jx2 = istep - (lo_EBSD.NbpixX - 1) + jx - 1
                                    Else
                                        jx2 = istep + jx
                                    End If
                                    If igrain(jx2, jy) <> 0 Then Exit For
                                    jpix = jy * lo_EBSD.NbpixX + jx2
                                    If Not (lo_EBSD.ttheta(jpix, 0) <= GrTolAng) Then Exit For
                                    ' New members copy the expanding pixel's label, take the next
                                    ' list slot and widen the area, centroid sums and bounding
                                    ' box. Each added pixel is expanded later in its own pass.
                                    igrain(jx2, jy) = igrain(jx, jy)
                                    pos = pos + 1
                                    surface(NumEll) = surface(NumEll) + lo_EBSD.surfpix
                                    XX = jx2
                                    YY = jy
                                    XGsum = XGsum + jx2 * lo_EBSD.stepX * lo_EBSD.surfpix
                                    YGsum = YGsum + jy * lo_EBSD.stepY * lo_EBSD.surfpix
                                    PixList(pos) = jpix
                                    If XX < XminGrain(NumEll) Then XminGrain(NumEll) = XX
                                    If YY < YminGrain(NumEll) Then YminGrain(NumEll) = YY
                                    If XX > XmaxGrain(NumEll) Then XmaxGrain(NumEll) = XX
                                    If YY > YmaxGrain(NumEll) Then YmaxGrain(NumEll) = YY
                                Next
                            End If
                            ' Rightward run, the mirror of the left one: with NbpixX = 10 and jx =
                            ' 3, istep 0 to 5 give jx2 = 4 to 9, istep 6 wraps to 0, and istep 9
                            ' gives 3, the start pixel.
                            If Not droite Then
                                For istep = 0 To lo_EBSD.NbpixX - 1
                                    If istep < lo_EBSD.NbpixX - jx - 1 Then
                                        jx2 = istep + jx + 1
                                    Else
                                        jx2 = istep - (lo_EBSD.NbpixX - jx) + 1
                                    End If
                                    If igrain(jx2, jy) <> 0 Then Exit For
                                    jpix = jy * lo_EBSD.NbpixX + jx2
                                    ' The link to the pixel on the left is stored in that pixel's
                                    ' slot, hence jpix - 1; for column 0 it is the last column of
                                    ' the same row.
                                    If Not (lo_EBSD.ttheta(If(jx2 = 0, jpix + lo_EBSD.NbpixX, jpix) - 1, 0) <= GrTolAng) Then Exit For
                                    igrain(jx2, jy) = igrain(jx, jy)
                                    pos = pos + 1
                                    surface(NumEll) = surface(NumEll) + lo_EBSD.surfpix
                                    XX = jx2
                                    YY = jy
                                    XGsum = XGsum + jx2 * lo_EBSD.stepX * lo_EBSD.surfpix
                                    YGsum = YGsum + jy * lo_EBSD.stepY * lo_EBSD.surfpix
                                    PixList(pos) = jpix
                                    If XX < XminGrain(NumEll) Then XminGrain(NumEll) = XX
                                    If YY < YminGrain(NumEll) Then YminGrain(NumEll) = YY
                                    If XX > XmaxGrain(NumEll) Then XmaxGrain(NumEll) = XX
                                    If YY > YmaxGrain(NumEll) Then YmaxGrain(NumEll) = YY
                                Next
                            End If
                            ' Upward run with the same wrap arithmetic on rows. ttheta(jpix, 1) is
                            ' the link between jy2 and the row below it; when the walk wraps from
                            ' row 0 to the last row, that slot is the wrap link filled at the
                            ' start.
                            If Not haut Then
                                For istep = lo_EBSD.NbpixY - 1 To 0 Step -1
                                    If istep >= lo_EBSD.NbpixY - jy Then
                                        jy2 = istep - (lo_EBSD.NbpixY - 1) + jy - 1
                                    Else
                                        jy2 = istep + jy
                                    End If
                                    If igrain(jx, jy2) <> 0 Then Exit For
                                    jpix = jy2 * lo_EBSD.NbpixX + jx
                                    If Not (lo_EBSD.ttheta(jpix, 1) <= GrTolAng) Then Exit For
                                    igrain(jx, jy2) = igrain(jx, jy)
                                    pos = pos + 1
                                    surface(NumEll) = surface(NumEll) + lo_EBSD.surfpix
                                    XX = jx
                                    YY = jy2
                                    XGsum = XGsum + jx * lo_EBSD.stepX * lo_EBSD.surfpix
                                    YGsum = YGsum + jy2 * lo_EBSD.stepY * lo_EBSD.surfpix
                                    PixList(pos) = jpix
                                    If XX < XminGrain(NumEll) Then XminGrain(NumEll) = XX
                                    If YY < YminGrain(NumEll) Then YminGrain(NumEll) = YY
                                    If XX > XmaxGrain(NumEll) Then XmaxGrain(NumEll) = XX
                                    If YY > YmaxGrain(NumEll) Then YmaxGrain(NumEll) = YY
                                Next
                            End If
                            If Not bas Then
                                For istep = 0 To lo_EBSD.NbpixY - 1
                                    If istep < lo_EBSD.NbpixY - jy - 1 Then
                                        jy2 = istep + jy + 1
                                    Else
                                        jy2 = istep - (lo_EBSD.NbpixY - jy) + 1
                                    End If
                                    If igrain(jx, jy2) <> 0 Then Exit For
                                    jpix = jy2 * lo_EBSD.NbpixX + jx
                                    ' The link to the pixel being added sits in slot 1 of the
                                    ' pixel above it. For row 0 the index goes negative, and
                                    ' adding nbpix (taken as NbpixX * NbpixY) moves it to the last
                                    ' row. With NbpixX = 10 and NbpixY = 5, pixel (4, 0) gives
                                    ' jpix = 4, jprev = -6, then 44, the last-row pixel in the
                                    ' same column.
                                    jprev = jpix - lo_EBSD.NbpixX
                                    If jprev < 0 Then
                                        jprev = jprev + lo_EBSD.nbpix
                                    End If
                                    If Not (lo_EBSD.ttheta(jprev, 1) <= GrTolAng) Then Exit For
                                    igrain(jx, jy2) = igrain(jx, jy)
                                    pos = pos + 1
                                    surface(NumEll) = surface(NumEll) + lo_EBSD.surfpix
                                    XX = jx
                                    YY = jy2
                                    XGsum = XGsum + jx * lo_EBSD.stepX * lo_EBSD.surfpix
                                    YGsum = YGsum + jy2 * lo_EBSD.stepY * lo_EBSD.surfpix
                                    PixList(pos) = jpix
                                    If XX < XminGrain(NumEll) Then XminGrain(NumEll) = XX
                                    If YY < YminGrain(NumEll) Then YminGrain(NumEll) = YY
                                    If XX > XmaxGrain(NumEll) Then XmaxGrain(NumEll) = XX
                                    If YY > YmaxGrain(NumEll) Then YmaxGrain(NumEll) = YY
                                Next
                            End If
                            ' After the first pass, later passes read their pixel from the list at
                            ' slot Lap.
                            firstpix = 0
                        Next iter2
                    Next iter1
                End If
' Reached after each finished grain and for every pixel that starts none, so nbgrain always equals
' the latest grain number.
loop1:
                nbgrain = NumEll
            Next i
        Next j

        PixList = Nothing
        ' The sums cover only grains whose fit was accepted; with none, both averages stay 0.
        If NumEllf > 0 Then
            AvEllipticity = AvEllipticity / NumEllf
            AvEllAngle = AvEllAngle / NumEllf
        End If

        ' NbNbg is sized for grain numbers 0 to nbgrain and starts zeroed.
        ReDim NbNbg(nbgrain)
        FileClose(44)
        ' The per-grain arrays are cut from their doubled capacity down to index NumEll, keeping
        ' the stored values.
        ReDim Preserve surface(NumEll)
        ReDim Preserve GrEul(NumEll)
        ReDim Preserve XG(NumEll), YG(NumEll), GrPha(NumEll), XminGrain(NumEll), YminGrain(NumEll), XmaxGrain(NumEll), YmaxGrain(NumEll)
        ReDim Preserve GrPhase(NumEll), GrGrandAxe(NumEll), GrpetitAxe(NumEll), GrElliptic(NumEll), GrEllAngle(NumEll), GrEllError(NumEll)
        ReDim Preserve NbPixInGrain(NumEll)
        ReDim Preserve AvBS(NumEll), AvBC(NumEll), AvMAD(NumEll), AvA12(NumEll), AvA13(NumEll), AvA21(NumEll), AvA23(NumEll), AvA33(NumEll)
        ReDim Preserve AvANorm(NumEll), AvATot(NumEll), AvDCL13(NumEll), AvDCL23(NumEll), AvDCL33(NumEll)



        ' And binds tighter than Or, so the bar is closed when PGB is set and this is the last
        ' step, or whenever N_step is 0, whatever PGB is.
        If ((PGB = True) And (N_step = i_step) Or (N_step = 0)) Then fin_PGB()
        exclude()
        ' The global step counter advances before faitlamoyenne3 receives it along with N_Step_G
        ' and PGB.
        I_Step_G = I_Step_G + 1

        faitlamoyenne3(PGB, I_Step_G, N_Step_G)
    End Sub

End Class

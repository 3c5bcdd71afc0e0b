' Splits an EBSD map into grains by flood fill and records statistics for each grain.
' graindetection3 scans pixels row by row. Each unlabelled pixel with a nonzero phase seeds a new
' grain number j. The grain grows by straight runs left, right, up and down from every pixel in
' its list iiig, and a run continues while the misorientation in lo_EBSD.ttheta stays within
' GrTolAng. A finished grain gets its area, centroid, bounding box, phase, Euler angles and an
' ellipse fitted to its boundary pixels, and its pixel list is appended to PixInGrain.Bin.
' Per-grain arrays grow on demand and are trimmed to j at the end. The label map is then copied to
' igrain before exclude and faitlamoyenne3 run.
Option Strict Off
Option Explicit On

Partial Public Class Grain_Detection

    ''' <summary>
    ''' GrTolAng is the misorientation threshold compared against lo_EBSD.ttheta. Column (p, 0)
    ''' holds the value between flat pixel p and p+1, and column (p, 1) holds the value between p
    ''' and p+nxEBSD1, as the four growth runs below read them.
    ''' </summary>
    Private Sub graindetection3(ByVal GrTolAng As Single)
        Dim phasetemp, i, j As Integer
        Dim xEllip, yEllip, angEllip, aa1, AngE, d1 As Single
        Dim err As Integer
        Dim size1 As Integer
        Dim xg1, yg1 As Single
        Dim noord, zuid, west, oost As Boolean
        Dim npix, nxEBSD1, nyEBSD1 As Integer
        Dim xstepEBSD1, ystepEBSD1 As Single

        Dim stepmapX As Single

        nxEBSD1 = lo_EBSD.NbpixX
        nyEBSD1 = lo_EBSD.NbpixY
        npix = lo_EBSD.nbpix
        ' The steps are scaled by surfpix so the centroid sums carry the same per-pixel area
        ' factor as surface(j). Dividing one by the other later leaves the plain mean position.
        xstepEBSD1 = lo_EBSD.stepX * lo_EBSD.surfpix
        ystepEBSD1 = lo_EBSD.stepY * lo_EBSD.surfpix


        ' Unit 44 is closed first so the open below does not fail when an earlier run left it
        ' open.
        FileClose(44)
        FileOpen(44, mypath & "\PixInGrain.Bin", OpenMode.Binary)

        stepmapX = (EBSD_Interface.PictureBox1.Width / nxEBSD1) / lo_EBSD.stepX

        Dim ig, k As Integer

        j = 0

        ' igrain is only filled at the end, from the flat label array iig.
        ReDim igrain(nxEBSD1 - 1, nyEBSD1 - 1)

        Dim opppix As Integer
        Dim norm As Single
        Dim qav1, qav2, qav3, qav4 As Single

        Dim qV As Weldetec
        Dim Matrg(0 To 2, 0 To 2) As Single
        ' Boundary point coordinates for the ellipse fit. They are reallocated for each finished
        ' grain.
        Dim vx1(0 To npix - 1) As Single
        Dim vy1(0 To npix - 1) As Single
        Dim countEll As Integer = 0


        AvEllipticity = 0
        AvEllAngle = 0
        Erase surface

        xg1 = 0.0
        yg1 = 0.0
        Erase GrEul

        Dim bix, biy As Single

        ' iiig is the pixel list of the grain being grown. Slot 0 holds the seed, and each grown
        ' pixel is appended at slot ig.
        Dim iiig(0 To npix - 1) As Integer

        Dim vec As Integer
        Dim vecp As Integer
        Dim ix1, iy1 As Integer
        debut_PGB("Detecting Grains", 0, 0)

        ' Starting capacity of every per-grain array. It doubles whenever the grain count j passes
        ' it.
        Dim dimmatrix As Integer = 300000

        ReDim surface(dimmatrix)
        ReDim GrEul(dimmatrix)
        ReDim XG(dimmatrix)
        ReDim YG(dimmatrix)
        ReDim GrPha(dimmatrix)
        ReDim XminGrain(dimmatrix)
        ReDim YminGrain(dimmatrix)
        ReDim XmaxGrain(dimmatrix)
        ReDim YmaxGrain(dimmatrix)
        ReDim GrPhase(dimmatrix)
        ReDim GrGrandAxe(dimmatrix)
        ReDim GrpetitAxe(dimmatrix)
        ReDim GrElliptic(dimmatrix)
        ReDim GrEllAngle(dimmatrix)
        ReDim GrEllError(dimmatrix)
        ReDim NbPixInGrain(dimmatrix)

        ReDim AvBS(dimmatrix)

        ReDim AvBC(dimmatrix)
        ReDim AvMAD(dimmatrix)
        ReDim AvA12(dimmatrix), AvA13(dimmatrix), AvA21(dimmatrix), AvA23(dimmatrix), AvA33(dimmatrix)
        ReDim AvANorm(dimmatrix), AvATot(dimmatrix)
        ReDim AvDCL13(dimmatrix), AvDCL23(dimmatrix), AvDCL33(dimmatrix)
        ReDim AvA11c(dimmatrix), AvA12c(dimmatrix), AvA13c(dimmatrix), AvA21c(dimmatrix), AvA22c(dimmatrix), AvA23c(dimmatrix), AvA31c(dimmatrix), AvA32c(dimmatrix), AvA33c(dimmatrix)


        ' Grain label for each flat pixel index iy*nxEBSD1+ix. A value of 0 means not yet
        ' assigned, and pixels with phase 0 keep 0.
        Dim iig(0 To nxEBSD1 * nyEBSD1 - 1) As Integer


        For iy As Integer = 0 To nyEBSD1 - 1
            active_PGB(iy, nyEBSD1, 0, 0)
            For ix As Integer = 0 To nxEBSD1 - 1
                ' Example: with nxEBSD1 = 100, pixel (5, 2) has flat index 205.
                i = iy * nxEBSD1 + ix
                If iig(i) = 0 AndAlso lo_EBSD.Phase(ix, iy) <> 0 Then
                    If phasetemp <> 1 Then j = j + 1
                    iig(i) = j

                    ' j has just passed the capacity, so the arrays grow from 300000 to 600000
                    ' slots and the existing values are kept.
                    If j > dimmatrix Then
                        dimmatrix += dimmatrix
                        ReDim Preserve surface(dimmatrix)
                        ReDim Preserve GrEul(dimmatrix)
                        ReDim Preserve XG(dimmatrix)
                        ReDim Preserve YG(dimmatrix)
                        ReDim Preserve GrPha(dimmatrix)
                        ReDim Preserve XminGrain(dimmatrix)
                        ReDim Preserve YminGrain(dimmatrix)
                        ReDim Preserve XmaxGrain(dimmatrix)
                        ReDim Preserve YmaxGrain(dimmatrix)
                        ReDim Preserve GrPhase(dimmatrix)
                        ReDim Preserve GrGrandAxe(dimmatrix)
                        ReDim Preserve GrpetitAxe(dimmatrix)
                        ReDim Preserve GrElliptic(dimmatrix)
                        ReDim Preserve GrEllAngle(dimmatrix)
                        ReDim Preserve GrEllError(dimmatrix)
                        ReDim Preserve NbPixInGrain(dimmatrix)

                        ReDim Preserve AvBS(dimmatrix)

                        ReDim Preserve AvBC(dimmatrix)
                        ReDim Preserve AvMAD(dimmatrix)
                        ReDim Preserve AvA12(dimmatrix), AvA13(dimmatrix), AvA21(dimmatrix), AvA23(dimmatrix), AvA33(dimmatrix)
                        ReDim Preserve AvANorm(dimmatrix), AvATot(dimmatrix)
                        ReDim Preserve AvDCL13(dimmatrix), AvDCL23(dimmatrix), AvDCL33(dimmatrix)

                    End If


                    qav1 = 0.0
                    qav2 = 0.0
                    qav3 = 0.0
                    qav4 = 0.0
                    xg1 = 0.0
                    yg1 = 0.0
                    ' The seed alone gives one pixel of area and one centroid term.
                    surface(j) = lo_EBSD.surfpix
                    xg1 = ix * xstepEBSD1
                    yg1 = iy * ystepEBSD1

                    ' These start at the seed pixel, and each grown pixel widens them.
                    XminGrain(j) = ix
                    XmaxGrain(j) = ix
                    YminGrain(j) = iy
                    YmaxGrain(j) = iy

                    ' size1 = 1 marks the first pass, which grows from the seed itself. From then
                    ' on, pixels are read from the list.
                    size1 = 1

                    ' ig is the last filled slot of iiig. It is pre-incremented on each append, so
                    ' the first grown pixel lands in slot 1.
                    ig = 0
                    phasetemp = 0

                    ' The fresh zeroed list matters. Unfilled slots read 0, and reading 0 is how
                    ' the end of the list is detected below.
                    ReDim iiig(0 To npix - 1)

                    k = 0

                    ' These loops only set how many steps may run. Each pixel that shares the
                    ' seed's phase allows one more pixel to be taken from the list, and im and jm
                    ' are not otherwise used.
                    For im As Integer = 0 To nxEBSD1 - 1
                        For jm As Integer = 0 To nyEBSD1 - 1
                            If lo_EBSD.Phase(ix, iy) = lo_EBSD.Phase(im, jm) Then
                                If size1 <> 1 Then
                                    k = k + 1
                                    If Not iiig Is Nothing Then
                                        ' The next listed pixel to grow from. Past the last
                                        ' appended entry this reads 0.
                                        i = iiig(k)

                                    Else
                                        ReDim iiig(0 To npix - 1)
                                        i = 0

                                    End If

                                Else
                                    ' On the first pass i still holds the seed index from the row
                                    ' scan, and k stays 0. The seed is kept in slot 0, and growth
                                    ' from it writes its first pixel into slot 1.
                                    iiig(0) = iy * nxEBSD1 + ix

                                End If

                                noord = False
                                zuid = False
                                west = False
                                oost = False

                                ' noord blocks the leftward run: i is in column 0, or the left
                                ' neighbour differs by at least GrTolAng. Example: with nxEBSD1 =
                                ' 100, i = 300 is column 0 of row 3.
                                If Int(i Mod nxEBSD1) = 0 Then
                                    noord = True
                                ElseIf lo_EBSD.ttheta(i - 1, 0) >= GrTolAng Then
                                    noord = True
                                End If

                                ' zuid blocks the rightward run when i is in the last column or
                                ' the right pair exceeds the tolerance.
                                If Int((i + 1) Mod nxEBSD1) = 0 Then
                                    zuid = True
                                ElseIf lo_EBSD.ttheta(i, 0) >= GrTolAng Then
                                    zuid = True
                                End If


                                ' west blocks the upward run when i is in row 0 or the pair with
                                ' the row above exceeds the tolerance.
                                If i < nxEBSD1 Then
                                    west = True
                                ElseIf lo_EBSD.ttheta(i - nxEBSD1, 1) >= GrTolAng Then
                                    west = True
                                End If

                                ' oost blocks the downward run when i is in the last row or the
                                ' pair with the row below exceeds the tolerance.
                                If i >= nxEBSD1 * (nyEBSD1 - 1) Then
                                    oost = True
                                ElseIf lo_EBSD.ttheta(i, 1) >= GrTolAng Then
                                    oost = True
                                End If


                                ix1 = Int(i Mod nxEBSD1)
                                ' Int floors the division. Example: i = 305 with nxEBSD1 = 100
                                ' gives row 3.
                                iy1 = Int(i / nxEBSD1)

                                ' The grain is complete in either of two cases. Reading 0 means
                                ' the list is exhausted, since pixel 0 always belongs to the first
                                ' grain and is never appended again. Otherwise k has reached npix
                                ' - nbpixnonindex - 1.
                                If (i = 0 And size1 <> 1) Or (k = npix - nbpixnonindex - 1 And size1 <> 1) Then
                                    ' Example: pixels at x = 2 and 3 with stepX 0.5 and surfpix
                                    ' 0.25 give xg1 = 0.625 and surface 0.5, so XG = 1.25, the
                                    ' mean of 1.0 and 1.5.
                                    XG(j) = xg1 / surface(j)
                                    YG(j) = yg1 / surface(j)

                                    norm = Math.Sqrt(qav1 * qav1 + qav2 * qav2 + qav3 * qav3 + qav4 * qav4)
                                    qV.q1 = qav1 / norm
                                    qV.q2 = qav2 / norm
                                    qV.q3 = qav3 / norm
                                    qV.q4 = qav4 / norm
                                    Matrg = QuatToMat(qV)
                                    ' Euler angles are taken from the normalised qav quaternion
                                    ' through a rotation matrix.
                                    GrEul(j) = MatToEul(Matrg)

                                    xg1 = 0
                                    yg1 = 0

                                    ix1 = Int(iiig(0) Mod nxEBSD1)
                                    iy1 = Int(iiig(0) / nxEBSD1)

                                    If lo_EBSD.Phase(ix1, iy1) = 0 Then phasetemp = 0
                                    ' The grain's phase is that of its seed pixel, slot 0.
                                    GrPhase(j) = CInt(lo_EBSD.Phase(ix1, iy1))



                                    vx1 = Nothing
                                    vy1 = Nothing

                                    ReDim vx1(0 To npix - 1)
                                    ReDim vy1(0 To npix - 1)

                                    Dim iigb As Integer = 0


                                    ' The record is the grain number, a count, then that many flat
                                    ' pixel indices. Normally k is the slot of the terminating 0,
                                    ' so slots 0 to k-1 are written. When the list filled the cap,
                                    ' slot k is real and k+1 entries go out.
                                    If k >= 0 Then      ' to eliminate the problem of small grains with not pixels inside...
                                        NbPixInGrain(j) = k
                                        FilePut(44, j)
                                        If k = npix - nbpixnonindex - 1 Then
                                            FilePut(44, NbPixInGrain(j) + 1)
                                            For ll As Integer = 0 To NbPixInGrain(j)
                                                FilePut(44, iiig(ll))
                                            Next ll
                                        Else
                                            FilePut(44, NbPixInGrain(j))
                                            For ll As Integer = 0 To NbPixInGrain(j) - 1
                                                FilePut(44, iiig(ll))
                                            Next ll
                                        End If
                                    End If

                                    ' Collects boundary pixels. A listed pixel counts once if any
                                    ' of its 8 neighbours carries a different label. The ElseIf
                                    ' chain stops at the first mismatch.
                                    For ipix As Integer = 0 To k - 1
                                        vec = iiig(ipix)

                                        ' Pixels on the map's outer frame have no full
                                        ' 8-neighbourhood. These tests send control to label0 and
                                        ' so leave this loop.
                                        If Int(vec Mod nxEBSD1) = 0 Then GoTo label0
                                        If Int((vec + 1) Mod nxEBSD1) = 0 Then GoTo label0
                                        If vec < nxEBSD1 Then GoTo label0
                                        If vec >= nxEBSD1 * (nyEBSD1 - 1) Then GoTo label0

                                        ix1 = Int(vec Mod nxEBSD1)
                                        iy1 = Int(vec / nxEBSD1)

                                        vecp = iig(vec)

                                        If iig(vec - nxEBSD1 - 1) <> vecp Then
                                            ' iigb is pre-incremented, so the points occupy slots
                                            ' 1 to iigb. iigb is the count passed to fitell.
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)
                                        ElseIf iig(vec - nxEBSD1) <> vecp Then
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)

                                        ElseIf iig(vec - nxEBSD1 + 1) <> vecp Then
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)

                                        ElseIf iig(vec - 1) <> vecp Then
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)

                                        ElseIf iig(vec + 1) <> vecp Then
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)

                                        ElseIf iig(vec + nxEBSD1 - 1) <> vecp Then
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)

                                        ElseIf iig(vec + nxEBSD1) <> vecp Then
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)

                                        ElseIf iig(vec + nxEBSD1 + 1) <> vecp Then
                                            iigb = iigb + 1
                                            vx1(iigb) = ix1 * lo_EBSD.stepX
                                            vy1(iigb) = iy1 * lo_EBSD.stepY
                                            opppix = (iy1 * nxEBSD1 + ix1)

                                        End If

                                    Next ipix

                                    ' More than 4 boundary points are needed to fit. Otherwise the
                                    ' grain gets zero axes and error code 120.
                                    If iigb > 4 Then
                                        fitell(vx1, vy1, XG(j), YG(j), iigb, 1, 0, 0, xEllip, yEllip, angEllip, aa1, AngE, d1, err, j)
                                    Else
                                        xEllip = 0
                                        yEllip = 0
                                        angEllip = 0
                                        AngE = 0
                                        aa1 = 0
                                        err = 120
                                    End If

                                    ' The fitted angle is turned by 90 degrees. Example: AngE 30
                                    ' gives 120, and AngE 100 gives 10.
                                    If AngE < 90 Then GrEllAngle(j) = AngE + 90
                                    If AngE >= 90 Then GrEllAngle(j) = AngE - 90
                                    ' A NaN ellipticity from the fit is reset to the same zero
                                    ' values and code 120 as a fit that was skipped.
                                    If aa1.ToString = "NaN" Then
                                        xEllip = 0.0 : yEllip = 0.0 : angEllip = 0.0 : AngE = 0 : aa1 = 0 : err = 120
                                    End If
                                    GrGrandAxe(j) = xEllip
                                    GrpetitAxe(j) = yEllip
                                    GrElliptic(j) = aa1
                                    GrEllError(j) = err

                                    ' Only fits with err = 0 and finite results enter the map-wide
                                    ' averages.
                                    If err = 0 And Not Single.IsInfinity(xEllip) _
                                    And Not Single.IsInfinity(yEllip) And Not Single.IsInfinity(angEllip) _
                                    And Not Single.IsInfinity(AngE) Then
                                        countEll = countEll + 1
                                        AvEllipticity = AvEllipticity + aa1
                                        AvEllAngle = AvEllAngle + GrEllAngle(j)
                                    End If

label0:
                                    ' Releasing the list here means the next seed starts from the
                                    ' freshly zeroed list made above.
                                    iiig = Nothing
                                    ' Leaves both im and jm loops at once, so growth of this grain
                                    ' stops and the row scan moves to the next pixel.
                                    GoTo label1
                                End If

                                ' Runs left from the current pixel. Each unlabelled pixel whose
                                ' pair with its right neighbour is within tolerance joins the
                                ' grain and is appended to the list. The run ends at the first
                                ' labelled pixel or the first pair over the tolerance.
                                If Not noord Then
                                    For vec = ix1 - 1 To 0 Step -1
                                        opppix = iy1 * nxEBSD1 + vec
                                        If iig(opppix) = 0 Then
                                            If lo_EBSD.ttheta(opppix, 0) <= GrTolAng Then
                                                iig(opppix) = iig(i)
                                                ig = ig + 1
                                                iiig(ig) = opppix
                                                surface(j) += lo_EBSD.surfpix

                                                bix = vec
                                                biy = iy1
                                                xg1 = xg1 + vec * xstepEBSD1
                                                yg1 = yg1 + iy1 * ystepEBSD1

                                                ' The bounding box is kept in pixel indices, while
                                                ' the centroid sums are in scaled distance.
                                                If bix < XminGrain(j) Then XminGrain(j) = bix
                                                If biy < YminGrain(j) Then YminGrain(j) = biy
                                                If bix > XmaxGrain(j) Then XmaxGrain(j) = bix
                                                If biy > YmaxGrain(j) Then YmaxGrain(j) = biy

                                            Else
                                                Exit For
                                            End If
                                        Else
                                            Exit For
                                        End If
                                    Next vec
                                End If

                                ' Runs right. The pair for a candidate is with its left neighbour,
                                ' hence opppix - 1.
                                If Not zuid Then
                                    For vec = ix1 + 1 To nxEBSD1 - 1
                                        opppix = iy1 * nxEBSD1 + vec
                                        If iig(opppix) = 0 Then
                                            If lo_EBSD.ttheta(opppix - 1, 0) <= GrTolAng Then
                                                iig(opppix) = iig(i)
                                                ig = ig + 1
                                                iiig(ig) = opppix
                                                surface(j) += lo_EBSD.surfpix

                                                bix = vec
                                                biy = iy1
                                                xg1 = xg1 + vec * xstepEBSD1
                                                yg1 = yg1 + iy1 * ystepEBSD1

                                                If bix < XminGrain(j) Then XminGrain(j) = bix
                                                If biy < YminGrain(j) Then YminGrain(j) = biy
                                                If bix > XmaxGrain(j) Then XmaxGrain(j) = bix
                                                If biy > YmaxGrain(j) Then YmaxGrain(j) = biy
                                            Else
                                                Exit For
                                            End If
                                        Else
                                            Exit For
                                        End If
                                    Next vec
                                End If

                                ' Runs up. The pair for a candidate is with the pixel below it,
                                ' which is stored under the candidate's own index.
                                If Not west Then
                                    For vec = iy1 - 1 To 0 Step -1
                                        opppix = vec * nxEBSD1 + ix1
                                        If iig(opppix) = 0 Then
                                            If lo_EBSD.ttheta(opppix, 1) <= GrTolAng Then
                                                iig(opppix) = iig(i)
                                                ig = ig + 1
                                                iiig(ig) = opppix
                                                surface(j) += lo_EBSD.surfpix

                                                bix = ix1
                                                biy = vec
                                                xg1 = xg1 + ix1 * xstepEBSD1
                                                yg1 = yg1 + vec * ystepEBSD1

                                                If bix < XminGrain(j) Then XminGrain(j) = bix
                                                If biy < YminGrain(j) Then YminGrain(j) = biy
                                                If bix > XmaxGrain(j) Then XmaxGrain(j) = bix
                                                If biy > YmaxGrain(j) Then YmaxGrain(j) = biy
                                            Else
                                                Exit For
                                            End If
                                        Else
                                            Exit For
                                        End If
                                    Next vec
                                End If

                                ' Runs down. The pair for a candidate is with the pixel above,
                                ' stored under opppix - nxEBSD1.
                                If Not oost Then
                                    For vec = iy1 + 1 To nyEBSD1 - 1
                                        opppix = vec * nxEBSD1 + ix1
                                        If iig(opppix) = 0 Then
                                            If lo_EBSD.ttheta(opppix - nxEBSD1, 1) <= GrTolAng Then
                                                iig(opppix) = iig(i)
                                                ig = ig + 1
                                                iiig(ig) = opppix
                                                surface(j) += lo_EBSD.surfpix

                                                bix = ix1
                                                biy = vec
                                                xg1 = xg1 + ix1 * xstepEBSD1
                                                yg1 = yg1 + vec * ystepEBSD1

                                                If bix < XminGrain(j) Then XminGrain(j) = bix
                                                If biy < YminGrain(j) Then YminGrain(j) = biy
                                                If bix > XmaxGrain(j) Then XmaxGrain(j) = bix
                                                If biy > YmaxGrain(j) Then YmaxGrain(j) = biy
                                            Else
                                                Exit For
                                            End If
                                        Else
                                            Exit For
                                        End If
                                    Next vec
                                End If

                                ' After the first pass, every later step takes its pixel from
                                ' iiig(k).
                                size1 = 0
                            End If
                        Next jm
                    Next im

                End If
label1:
                ' nbgrain tracks j after every pixel, so it holds the final count when the scan
                ' ends.
                nbgrain = j
            Next ix

        Next iy


        For ix As Integer = 0 To nxEBSD1 - 1
            For iy As Integer = 0 To nyEBSD1 - 1
                opppix = iy * nxEBSD1 + ix
                ' Copies the flat labels into the 2-D map. Pixels never reached keep label 0.
                igrain(ix, iy) = iig(opppix)
            Next iy
        Next ix
        iiig = Nothing


        ' If no fit was counted, the averages stay 0.
        If countEll > 0 Then
            AvEllipticity = AvEllipticity / countEll
            AvEllAngle = AvEllAngle / countEll
        End If


        ' NbNbg is sized for grains 0 to nbgrain. The fill is left to later code.
        ReDim NbNbg(0 To nbgrain)
        FileClose(44)
        ' Trims the arrays to the grain count. Grain numbers start at 1, so slot 0 carries no
        ' grain.
        ReDim Preserve surface(0 To j)
        ReDim Preserve GrEul(0 To j)
        ReDim Preserve XG(0 To j)
        ReDim Preserve YG(0 To j)
        ReDim Preserve GrPha(0 To j)
        ReDim Preserve XminGrain(0 To j)
        ReDim Preserve YminGrain(0 To j)
        ReDim Preserve XmaxGrain(0 To j)
        ReDim Preserve YmaxGrain(0 To j)
        ReDim Preserve GrPhase(0 To j)
        ReDim Preserve GrGrandAxe(0 To j)
        ReDim Preserve GrpetitAxe(0 To j)
        ReDim Preserve GrElliptic(0 To j)
        ReDim Preserve GrEllAngle(0 To j)
        ReDim Preserve GrEllError(0 To j)
        ReDim Preserve NbPixInGrain(0 To j)

        ReDim Preserve AvBS(0 To j)

        ReDim Preserve AvBC(0 To j)
        ReDim Preserve AvMAD(0 To j)
        ReDim Preserve AvA12(0 To j), AvA13(0 To j), AvA21(0 To j), AvA23(0 To j), AvA33(0 To j)
        ReDim Preserve AvANorm(0 To j), AvATot(0 To j)
        ReDim Preserve AvDCL13(0 To j), AvDCL23(0 To j), AvDCL33(0 To j)

        fin_PGB()
        ' exclude and faitlamoyenne3 run only after the per-grain arrays have their final length
        ' of j+1.
        exclude()

        faitlamoyenne3(True, 0, 0)

    End Sub

End Class

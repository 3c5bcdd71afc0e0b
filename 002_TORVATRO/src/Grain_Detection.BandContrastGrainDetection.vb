' Splits the EBSD map into grains by band contrast. A row-major scan seeds a new grain at each
' unlabelled pixel whose phase is nonzero, then grows it by horizontal and vertical runs in which
' neighbouring band-contrast values differ by no more than the tolerance. The grain's pixel
' indexes are queued in jj, and that queue drives the growth, while running sums build its
' surface, centroid and mean orientation quaternion. When the queue runs out, the pixel list is
' written to PixInGrain.Bin, the boundary pixels are fitted with an ellipse, and the per-grain
' arrays are filled. The label map igrain is shared by every step and keeps pixels from being
' absorbed twice.
Partial Public Class Grain_Detection
    ''' <summary>
    ''' GrTolAng is compared with absolute band-contrast differences between adjacent pixels, not
    ''' with orientations. Results go to igrain, nbgrain and the per-grain arrays, which are indexed
    ''' from 1, so element 0 of each stays unused.
    ''' </summary>
    Private Sub graindetectionBC(GrTolAng As Single)
        Dim semia As Single, semib As Single, xce As Single, ecc As Single, ang As Single, yce As Single
        Dim ierr As Integer
        Dim grainnumber As Integer, rgrain As Single, kexit As Integer, ib As Single, jfill As Single,
            pixstart As Integer, jj() As Integer
        Dim stepbx As Single
        Dim qmoy0 As Single
        Dim qmoy1 As Single
        Dim qmoy2 As Single
        Dim qmoy3 As Single

        Dim idx As Integer
        Dim npt As Integer
        Dim j As Integer
        Dim ii As Integer, ij As Integer
        Dim icheckgrain As Integer

        'ouverture du fichier pixels dans les grains (choix des pixels pour la moyenne)
        Call FileOpen(44, mypath & "\PixInGrain.Bin", OpenMode.Binary)

        stepbx = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX / lo_EBSD.stepX

        Dim ig As Integer

        Dim startc As Integer

        grainnumber = 0
        ' Recreating igrain resets every label to 0, and 0 means the pixel has not been assigned
        ' yet; real grain labels start at 1.
        ReDim igrain(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim pixgrainej As Boolean, pixgraindroite As Boolean, pixgraindessus As Boolean, pixgrainddessous As Boolean
        Dim XG00 As Single, YG00 As Single
        ' qqmoy0 holds the quaternion of the pixel just added; qq0 holds the normalised mean
        ' quaternion of the finished grain.
        Dim qqmoy0 As Weldetec, qq0 As Weldetec
        Dim acquat(2, 2) As Single
        ' xmin and ymin collect the boundary-pixel coordinates passed to fitell; they are filled
        ' from index 1, and nbpts gives their count.
        Dim xmin() As Single, ymin() As Single

        Dim nbpts As Integer
        ' iel counts the grains whose ellipse fit succeeded, and it becomes the divisor of the two
        ' averages at the end.
        Dim iel As Integer = 0

        ' These two globals hold running sums during the scan and are turned into means only after
        ' every grain is done.
        AvEllipticity = 0
        AvEllAngle = 0
        surface = Nothing
        XG00 = 0
        YG00 = 0
        GrEul = Nothing
        debut_PGB("Detecting Grains", 0, 0) ' compute the center of gravity and the average
        For iy As Integer = 0 To lo_EBSD.NbpixY - 1 'scanning of the picture 
            active_PGB(iy, lo_EBSD.NbpixY, 0, 0) ' increment the waiting bar or the report of the action
            For ix As Integer = 0 To lo_EBSD.NbpixX - 1

                ' A nonzero label means an earlier grain already absorbed the pixel, so only
                ' unlabelled pixels with a nonzero phase can start a grain.
                If igrain(ix, iy) = 0 Then 'if the pixel has no grain index
                    If lo_EBSD.Phase(ix, iy) <> 0 Then
                        ' startc is the linear index row*NbpixX+col; with NbpixX = 100, pixel
                        ' (5,2) gives 205, and the Mod and Int steps below recover column 5 and
                        ' row 2.
                        startc = iy * lo_EBSD.NbpixX + ix
                        If startc = 10 Then
                            kexit = 0
                        End If
                        ' grainnumber advances here unless kexit is still 1 from the previous
                        ' grain, which happens when that grain's pass loop reached its final
                        ' iteration; the new seed then reuses the previous number.
                        If kexit <> 1 Then
                            grainnumber += 1 ' found a new grain
                        End If
                        igrain(ix, iy) = grainnumber
                        'idem que igrain() les erreurs si non indexation
                        ReDim Preserve surface(grainnumber), GrEul(grainnumber), XG(grainnumber), YG(grainnumber), GrPha(grainnumber)
                        ' Growing every per-grain array to grainnumber keeps that index valid; new
                        ' elements start at zero, and a grain that skips the ellipse fit keeps
                        ' those zeros.
                        ReDim Preserve XminGrain(grainnumber), YminGrain(grainnumber), XmaxGrain(grainnumber),
                        YmaxGrain(grainnumber),
                        GrPhase(grainnumber), GrGrandAxe(grainnumber), GrpetitAxe(grainnumber),
                        GrElliptic(grainnumber), GrEllAngle(grainnumber), GrEllError(grainnumber),
                        NbPixInGrain(grainnumber), AvBS(grainnumber), AvBC(grainnumber), AvMAD(grainnumber),
                        AvA12(grainnumber), AvA13(grainnumber), AvA21(grainnumber), AvA23(grainnumber), AvA33(grainnumber),
                        AvANorm(grainnumber), AvATot(grainnumber), AvA11c(grainnumber), AvA12c(grainnumber), AvA13c(grainnumber),
                        AvA21c(grainnumber), AvA22c(grainnumber), AvA23c(grainnumber), AvA31c(grainnumber), AvA32c(grainnumber),
                        AvA33c(grainnumber), AvDCL13(grainnumber), AvDCL23(grainnumber), AvDCL33(grainnumber)

                        qmoy0 = 0
                        qmoy1 = 0
                        qmoy2 = 0
                        qmoy3 = 0
                        XG00 = 0
                        YG00 = 0
                        ' The surface counts only pixels actually added, one surfpix each. XG00
                        ' and YG00 are surface-weighted coordinate sums, so dividing by the
                        ' surface gives the centroid; a seed at column 2 and a fill at column 4
                        ' with stepX 0.5 give XG00 = (1+2)*surfpix, surface = 2*surfpix and XG =
                        ' 1.5.
                        surface(grainnumber) = lo_EBSD.surfpix 'Surface seulement indexé
                        XG00 = ix * lo_EBSD.stepX * lo_EBSD.surfpix
                        YG00 = iy * lo_EBSD.stepY * lo_EBSD.surfpix

                        ' Bounds start at the seed pixel, and each filled pixel widens them.
                        XminGrain(grainnumber) = ix
                        XmaxGrain(grainnumber) = ix
                        YminGrain(grainnumber) = iy
                        YmaxGrain(grainnumber) = iy
                        ' Quaternion components are summed as they are, and the sum is normalised
                        ' only when the grain is finalised.
                        qqmoy0 = EulToQuat(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                        qmoy0 = qmoy0 + qqmoy0.q1
                        qmoy1 = qmoy1 + qqmoy0.q2
                        qmoy2 = qmoy2 + qqmoy0.q3
                        qmoy3 = qmoy3 + qqmoy0.q4

                        ' npt = 1 marks the first pass, which processes the seed through the
                        ' startc set above; every later pass reads the next index from the queue.
                        npt = 1
                        pixstart = 0
                        kexit = 0
                        j = 0
                        ' The i/iyy loops only cap the number of passes at NbpixX*NbpixY, and
                        ' their values matter only for setting kexit on the very last pass; each
                        ' pass handles one queued pixel.
                        For i As Integer = 0 To lo_EBSD.NbpixX - 1
                            For iyy As Integer = 0 To lo_EBSD.NbpixY - 1

                                If i = lo_EBSD.NbpixX - 1 And iyy = lo_EBSD.NbpixY - 1 Then
                                    kexit = 1
                                End If
                                ' j walks the queue jj. Growth stores the first added pixel at
                                ' jj(1), and the slot after the last queued pixel is left at 0, so
                                ' reading it ends the grain. When nothing was queued, jj is
                                ' created with two elements and startc is set to 0, which ends the
                                ' grain the same way.
                                If npt <> 1 Then
                                    j += 1
                                    If jj IsNot Nothing Then
                                        startc = jj(j)
                                    Else
                                        ReDim jj(1)
                                        startc = 0
                                    End If

                                End If
                                ' Each flag, when true, blocks growth in that direction: either
                                ' the pixel sits on that image edge, or its band contrast differs
                                ' from that direct neighbour by at least GrTolAng.
                                pixgrainej = False
                                pixgraindroite = False
                                pixgraindessus = False
                                pixgrainddessous = False

                                ii = Int(startc Mod lo_EBSD.NbpixX)
                                ij = Int(startc / lo_EBSD.NbpixX)
                                ' Column 0 has no left neighbour, so the edge test runs first and
                                ' keeps ii-1 from going out of range; the right, top and bottom
                                ' tests below follow the same pattern.
                                If Int((startc) Mod lo_EBSD.NbpixX) = 0 Then
                                    pixgrainej = True
                                Else

                                    If Math.Abs(lo_EBSD.BC(ii, ij) - lo_EBSD.BC(ii - 1, ij)) >= (GrTolAng) Then

                                        pixgrainej = True
                                    End If
                                End If
                                ' (startc+1) Mod NbpixX is 0 only in the last column; for example,
                                ' with NbpixX = 100, index 299 gives 300 Mod 100 = 0.
                                If Int((startc + 1) Mod lo_EBSD.NbpixX) = 0 Then
                                    pixgraindroite = True
                                Else

                                    If Math.Abs(lo_EBSD.BC(ii, ij) - lo_EBSD.BC(ii + 1, ij)) >= (GrTolAng) Then

                                        pixgraindroite = True
                                    End If

                                End If
                                If startc < lo_EBSD.NbpixX Then
                                    pixgraindessus = True

                                Else

                                    If Math.Abs(lo_EBSD.BC(ii, ij) - lo_EBSD.BC(ii, ij - 1)) >= (GrTolAng) Then

                                        pixgraindessus = True
                                    End If
                                End If
                                If startc >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                    pixgrainddessous = True
                                Else

                                    If Math.Abs(lo_EBSD.BC(ii, ij) - lo_EBSD.BC(ii, ij + 1)) >= (GrTolAng) Then

                                        pixgrainddessous = True
                                    End If
                                End If


                                ' The grain ends either at the zero end marker of the queue or
                                ' when j reaches nbpix - nbpixnonindex - 1, meaning the grain
                                ' holds every indexed pixel. The npt <> 1 test keeps the seed pass
                                ' from ending the grain, since a seed at (0,0) also has startc =
                                ' 0.
                                If (startc = 0 And npt <> 1) Or
                                    (j = lo_EBSD.nbpix - nbpixnonindex - 1 And npt <> 1) Then
                                    XG(grainnumber) = XG00 / surface(grainnumber)
                                    YG(grainnumber) = YG00 / surface(grainnumber)
                                    ' rgrain is the length of the summed quaternion; dividing by
                                    ' it gives a unit quaternion, which is converted to a matrix
                                    ' and then to Euler angles.
                                    rgrain = Math.Sqrt(qmoy0 * qmoy0 + qmoy1 * qmoy1 + qmoy2 * qmoy2 + qmoy3 * qmoy3)


                                    qq0.q1 = qmoy0 / rgrain
                                    qq0.q2 = qmoy1 / rgrain
                                    qq0.q3 = qmoy2 / rgrain
                                    qq0.q4 = qmoy3 / rgrain
                                    acquat = QuatToMat(qq0)
                                    GrEul(grainnumber) = MatToEul(acquat)
                                    qmoy0 = 0
                                    qmoy1 = 0
                                    qmoy2 = 0
                                    qmoy3 = 0
                                    XG00 = 0
                                    YG00 = 0
                                    ' The grain phase is read from the seed pixel.
                                    ii = ix
                                    ij = iy
                                    GrPhase(grainnumber) = lo_EBSD.Phase(ii, ij)
                                    ' Putting the seed in jj(0) makes jj list the seed first, then
                                    ' the added pixels in queue order, with the end marker last.
                                    jj(0) = iy * lo_EBSD.NbpixX + ix
                                    xmin = Nothing
                                    ymin = Nothing
                                    nbpts = 0

                                    If j >= 0 Then
                                        ' At the end marker, j equals pixstart+1, which is the
                                        ' pixel count including the seed; with 3 added pixels, jj
                                        ' spans 0..4 with the marker at 4, so j = 4.
                                        NbPixInGrain(grainnumber) = j

                                        ' Each record is the grain number, a pixel count, then the
                                        ' pixel indexes, so a reader uses the count to know how
                                        ' many indexes follow.
                                        FilePut(44, grainnumber)
                                        If j = lo_EBSD.nbpix - nbpixnonindex - 1 Then
                                            ' In the every-indexed-pixel branch, j+1 is written as
                                            ' the count and jj is written at its current length
                                            ' without trimming.
                                            FilePut(44, NbPixInGrain(grainnumber) + 1) ' si on additionne tous les grains on a lo_EBSD.nbpix donc inutil de stocker nbpix-nbpixnonindexed
                                            FilePut(44, jj)
                                        Else

                                            FilePut(44, NbPixInGrain(grainnumber))
                                            ' Trimming jj to j elements drops the end-marker slot;
                                            ' in the example above, jj becomes 0..3, holding the
                                            ' seed and the three added pixels.
                                            ReDim Preserve jj(NbPixInGrain(grainnumber) - 1)
                                            FilePut(44, jj)
                                        End If

                                    End If

                                    ' A grain pixel counts as a boundary point when any of its
                                    ' eight neighbours carries a different label, unlabelled
                                    ' pixels included. The ElseIf chain adds each pixel at most
                                    ' once, at its own position scaled by stepX and stepY.
                                    For ig = 0 To j - 1
                                        Dim ipix As Integer = jj(ig)
                                        ' The run scans below never fill the outermost rows or
                                        ' columns, so only the seed in jj(0) can trip this test.
                                        ' When it does, the jump to 434 skips the fit and the
                                        ' averages, and the ellipse arrays keep their zeros for
                                        ' this grain.
                                        If Int((ipix) Mod lo_EBSD.NbpixX) = 0 _
                                            OrElse Int((ipix + 1) Mod lo_EBSD.NbpixX) = 0 _
                                            OrElse ipix < lo_EBSD.NbpixX _
                                            OrElse ipix >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                            GoTo 434
                                        End If
                                        ii = Int(ipix Mod lo_EBSD.NbpixX)
                                        ij = Int(ipix / lo_EBSD.NbpixX)
                                        icheckgrain = igrain(ii, ij)

                                        ' Neighbours are tested row by row from the upper left;
                                        ' the first one with a different label records the point,
                                        ' and the rest are not examined.
                                        If Not igrain(ii - 1, ij - 1) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii
                                        ElseIf Not igrain(ii, ij - 1) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii
                                        ElseIf Not igrain(ii + 1, ij - 1) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii
                                        ElseIf Not igrain(ii - 1, ij) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii
                                        ElseIf Not igrain(ii + 1, ij) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii
                                        ElseIf Not igrain(ii - 1, ij + 1) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii

                                        ElseIf Not igrain(ii, ij + 1) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii
                                        ElseIf Not igrain(ii + 1, ij + 1) = icheckgrain Then
                                            nbpts = nbpts + 1
                                            ReDim Preserve xmin(nbpts), ymin(nbpts)
                                            xmin(nbpts) = ii * lo_EBSD.stepX
                                            ymin(nbpts) = ij * lo_EBSD.stepY
                                            idx = ij * lo_EBSD.NbpixX + ii
                                        End If
                                    Next ig
                                    ' fitell runs only with more than 4 boundary points and takes
                                    ' the centroid as a reference; with fewer points the results
                                    ' are zeroed and ierr is set to 120, so the grain is left out
                                    ' of the averages.
                                    If nbpts > 4 Then
                                        Call fitell(xmin, ymin, XG(grainnumber), YG(grainnumber), nbpts, 1, 0,
                                         0, semia, semib, xce, ecc, ang, yce, ierr, grainnumber)
                                    Else
                                        semia = 0
                                        semib = 0
                                        xce = 0
                                        ecc = 0
                                        ang = 0
                                        ierr = 120
                                    End If
                                    ' The stored angle is ang turned by 90 degrees: 30 gives 120,
                                    ' 150 gives 60, and exactly 90 gives 0.
                                    If ang < 90 Then
                                        GrEllAngle(grainnumber) = ang + 90
                                    End If
                                    If ang >= 90 Then
                                        GrEllAngle(grainnumber) = ang - 90
                                    End If

                                    GrGrandAxe(grainnumber) = semia
                                    GrpetitAxe(grainnumber) = semib
                                    GrElliptic(grainnumber) = ecc
                                    GrEllError(grainnumber) = ierr
                                    ' Only error-free fits whose axes, centre and angle are all
                                    ' finite add to the sums, and iel counts them for the division
                                    ' at the end.
                                    If ierr = 0 And Not Single.IsInfinity(semia) And Not Single.IsInfinity(semib) _
                                        And Not Single.IsInfinity(xce) And Not Single.IsInfinity(ang) Then
                                        iel += 1
                                        AvEllipticity = AvEllipticity + ecc
                                        AvEllAngle = AvEllAngle + GrEllAngle(grainnumber)
                                    End If
434:
                                    ' Clearing jj makes the next grain's second pass start with
                                    ' the Nothing branch above; GoTo 435 leaves both pass loops at
                                    ' once.
                                    jj = Nothing
                                    GoTo 435
                                End If
                                ' The left run walks from the current column until it meets a
                                ' labelled pixel, a band-contrast step above GrTolAng between
                                ' consecutive run pixels, or column 0, which is never filled
                                ' because of the ileft > 0 guard. Each pixel it accepts is
                                ' labelled, queued, and added to the surface, centroid, quaternion
                                ' sums and bounds. Comparing consecutive pixels rather than the
                                ' seed means a gradual contrast change can keep extending the
                                ' grain.
                                If Not pixgrainej Then
                                    For ileft As Integer = ii - 1 To 0 Step -1
                                        If Not igrain(ileft, ij) = 0 Then Exit For
                                        idx = ij * lo_EBSD.NbpixX + ileft

                                        If ileft > 0 Then
                                            If Math.Abs(lo_EBSD.BC(ileft, ij) - lo_EBSD.BC(ileft + 1, ij)) <= GrTolAng Then
                                                igrain(ileft, ij) = igrain(ii, ij)
                                                pixstart = pixstart + 1
                                                surface(grainnumber) = surface(grainnumber) + lo_EBSD.surfpix
                                                ib = ileft
                                                jfill = ij
                                                XG00 = XG00 + ileft * lo_EBSD.stepX * lo_EBSD.surfpix
                                                YG00 = YG00 + ij * lo_EBSD.stepY * lo_EBSD.surfpix
                                                qqmoy0 = EulToQuat(lo_EBSD.Phi1(ileft, ij), lo_EBSD.Phi0(ileft, ij), lo_EBSD.Phi2(ileft, ij))
                                                qmoy0 = qmoy0 + qqmoy0.q1
                                                qmoy1 = qmoy1 + qqmoy0.q2
                                                qmoy2 = qmoy2 + qqmoy0.q3
                                                qmoy3 = qmoy3 + qqmoy0.q4
                                                ' The queue grows one slot beyond the new entry, and
                                                ' that unset slot stays 0; it serves as the end
                                                ' marker the pass loop stops on.
                                                ReDim Preserve jj(pixstart + 1)
                                                jj(pixstart) = idx

                                                If ib < XminGrain(grainnumber) Then XminGrain(grainnumber) = ib
                                                If jfill < YminGrain(grainnumber) Then YminGrain(grainnumber) = jfill
                                                If ib > XmaxGrain(grainnumber) Then XmaxGrain(grainnumber) = ib
                                                If jfill > YmaxGrain(grainnumber) Then YmaxGrain(grainnumber) = jfill
                                            Else
                                                Exit For
                                            End If
                                        End If
                                    Next ileft
                                End If
                                ' The right run mirrors the left run; the iright < NbpixX-1 guard
                                ' means the last column is never filled.
                                If Not pixgraindroite Then
                                    For iright As Integer = ii + 1 To lo_EBSD.NbpixX - 1
                                        If Not igrain(iright, ij) = 0 Then Exit For
                                        idx = ij * lo_EBSD.NbpixX + iright

                                        If iright < lo_EBSD.NbpixX - 1 Then
                                            If Math.Abs(lo_EBSD.BC(iright, ij) - lo_EBSD.BC(iright - 1, ij)) <= GrTolAng Then
                                                igrain(iright, ij) = igrain(ii, ij)
                                                pixstart = pixstart + 1
                                                surface(grainnumber) = surface(grainnumber) + lo_EBSD.surfpix
                                                ib = iright
                                                jfill = ij
                                                XG00 = XG00 + iright * lo_EBSD.stepX * lo_EBSD.surfpix
                                                YG00 = YG00 + ij * lo_EBSD.stepY * lo_EBSD.surfpix
                                                qqmoy0 = EulToQuat(lo_EBSD.Phi1(iright, ij), lo_EBSD.Phi0(iright, ij), lo_EBSD.Phi2(iright, ij))
                                                qmoy0 = qmoy0 + qqmoy0.q1
                                                qmoy1 = qmoy1 + qqmoy0.q2
                                                qmoy2 = qmoy2 + qqmoy0.q3
                                                qmoy3 = qmoy3 + qqmoy0.q4
                                                ReDim Preserve jj(pixstart + 1)
                                                jj(pixstart) = idx
                                                If ib < XminGrain(grainnumber) Then XminGrain(grainnumber) = ib
                                                If jfill < YminGrain(grainnumber) Then YminGrain(grainnumber) = jfill
                                                If ib > XmaxGrain(grainnumber) Then XmaxGrain(grainnumber) = ib
                                                If jfill > YmaxGrain(grainnumber) Then YmaxGrain(grainnumber) = jfill
                                            Else
                                                Exit For
                                            End If
                                        End If
                                    Next iright
                                End If
                                ' The upward run checks the label inside the iup > 0 guard, so row
                                ' 0 is neither labelled nor used to stop the run; it is simply
                                ' passed over.
                                If Not pixgraindessus Then
                                    For iup As Integer = ij - 1 To 0 Step -1
                                        If iup > 0 Then
                                            If Not igrain(ii, iup) = 0 Then Exit For
                                            idx = iup * lo_EBSD.NbpixX + ii

                                            If Math.Abs(lo_EBSD.BC(ii, iup) - lo_EBSD.BC(ii, iup + 1)) <= GrTolAng Then
                                                igrain(ii, iup) = igrain(ii, ij)
                                                pixstart = pixstart + 1
                                                surface(grainnumber) = surface(grainnumber) + lo_EBSD.surfpix
                                                ib = ii
                                                jfill = iup
                                                XG00 = XG00 + ii * lo_EBSD.stepX * lo_EBSD.surfpix
                                                YG00 = YG00 + iup * lo_EBSD.stepY * lo_EBSD.surfpix
                                                qqmoy0 = EulToQuat(lo_EBSD.Phi1(ii, iup), lo_EBSD.Phi0(ii, iup), lo_EBSD.Phi2(ii, iup))
                                                qmoy0 = qmoy0 + qqmoy0.q1
                                                qmoy1 = qmoy1 + qqmoy0.q2
                                                qmoy2 = qmoy2 + qqmoy0.q3
                                                qmoy3 = qmoy3 + qqmoy0.q4
                                                ReDim Preserve jj(pixstart + 1)
                                                jj(pixstart) = idx
                                                If ib < XminGrain(grainnumber) Then XminGrain(grainnumber) = ib
                                                If jfill < YminGrain(grainnumber) Then YminGrain(grainnumber) = jfill
                                                If ib > XmaxGrain(grainnumber) Then XmaxGrain(grainnumber) = ib
                                                If jfill > YmaxGrain(grainnumber) Then YmaxGrain(grainnumber) = jfill
                                            Else
                                                Exit For
                                            End If
                                        End If
                                    Next iup
                                End If
                                ' The downward run stops before the last row, which therefore is
                                ' never filled from here.
                                If Not pixgrainddessous Then
                                    For idown As Integer = ij + 1 To lo_EBSD.NbpixY - 1
                                        If Not igrain(ii, idown) = 0 Then Exit For
                                        idx = idown * lo_EBSD.NbpixX + ii

                                        If idown < lo_EBSD.NbpixY - 1 Then
                                            If Math.Abs(lo_EBSD.BC(ii, idown) - lo_EBSD.BC(ii, idown - 1)) <= GrTolAng Then
                                                igrain(ii, idown) = igrain(ii, ij)
                                                pixstart = pixstart + 1
                                                surface(grainnumber) = surface(grainnumber) + lo_EBSD.surfpix
                                                ib = ii
                                                jfill = idown
                                                XG00 = XG00 + ii * lo_EBSD.stepX * lo_EBSD.surfpix
                                                YG00 = YG00 + idown * lo_EBSD.stepY * lo_EBSD.surfpix
                                                qqmoy0 = EulToQuat(lo_EBSD.Phi1(ii, idown), lo_EBSD.Phi0(ii, idown), lo_EBSD.Phi2(ii, idown))
                                                qmoy0 = qmoy0 + qqmoy0.q1
                                                qmoy1 = qmoy1 + qqmoy0.q2
                                                qmoy2 = qmoy2 + qqmoy0.q3
                                                qmoy3 = qmoy3 + qqmoy0.q4
                                                ReDim Preserve jj(pixstart + 1)
                                                jj(pixstart) = idx
                                                If ib < XminGrain(grainnumber) Then XminGrain(grainnumber) = ib
                                                If jfill < YminGrain(grainnumber) Then YminGrain(grainnumber) = jfill
                                                If ib > XmaxGrain(grainnumber) Then XmaxGrain(grainnumber) = ib
                                                If jfill > YmaxGrain(grainnumber) Then YmaxGrain(grainnumber) = jfill
                                            Else
                                                Exit For
                                            End If
                                        End If
                                    Next idown
                                End If

                                ' After the seed pass, every later pass takes its pixel from the
                                ' queue through j.
                                npt = 0
                            Next iyy
                        Next i
435:
                        ' nbgrain follows grainnumber after each grain, so it holds the final
                        ' count once the scan ends.
                        nbgrain = grainnumber
                    End If
                End If
            Next ix
        Next iy
        ' The queue is cleared so no pixel list outlives the scan.
        jj = Nothing
        ' This guard avoids dividing by zero when no grain got a valid ellipse; the averages then
        ' stay at 0.
        If iel > 0 Then
            AvEllipticity /= iel
            AvEllAngle /= iel
        End If
        ' NbNbg gets one slot per grain label from 0 to nbgrain.
        ReDim NbNbg(nbgrain)
        ' The pixel file is closed only after every grain record has been written, and before the
        ' two follow-up calls run.
        FileClose(44)
        Call exclude()
        Call faitlamoyenne3(True, 0, 0)
        fin_PGB()
    End Sub
End Class

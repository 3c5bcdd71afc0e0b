' Splits a pixel map into grains by region growing, then records each grain's area, centroid, mean
' orientation, index bounds and an ellipse fit. graindetection scans the map row by row. Each
' unlabeled pixel with a nonzero phase gets a new grain number in igrain. The grain then grows
' through a queue of pixel indices (pixingr) in straight runs left, right, down and up. A run
' stops at a labeled pixel or where the misorientation in ttheta exceeds GrTolAng. When the queue
' is used up, the grain's pixel list is appended to PixInGrain.Bin and an ellipse is fitted to its
' boundary pixels. Per-grain arrays are preallocated, grown past 30000 one slot at a time, and
' trimmed to the final grain count before the closing calls.
Partial Public Class Grain_Detection


    Private Sub graindetection(ByVal GrTolAng As Single)
        Dim brondx As Integer, brondy As Integer, nbpixingr As Single
        Dim i As Integer, ipar As Integer, nbgr As Integer
        Dim j As Integer, k As Integer, s As Integer, q As Integer, fichvid As Integer
        Dim QuatGr As Weldetec, QuatMy As Weldetec, MyMatrix(2, 2) As Single
        Dim pixingr() As Integer = Nothing
        Dim iborne As Integer
        Dim XcoordTempo() As Single, YcoordTempo() As Single, nbptempo As Integer, XX As Integer, YY As Integer
        Dim nbpix As Integer
        Dim XMoy As Single, YMoy As Single
        Dim SumQ1 As Single, SumQ2 As Single, SumQ3 As Single, SumQ4 As Single
        Dim GrandAxe As Single, plusPetitAxe As Single, AxeRatio As Single, Elliptic As Single, EllAngle As Single, FitRes As Single, errel As Integer

        ' Channel 44 stays open for the whole scan. Each finished grain appends its record to it,
        ' and it is closed only after the raster loops end.
        FileOpen(44, mypath + "\PixInGrain.Bin", OpenMode.Binary)

        nbpixingr = (EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX) / lo_EBSD.stepX
        nbgr = 0
        ' ReDim clears igrain, so 0 marks a pixel not yet assigned to a grain. Grain numbers start
        ' at 1.
        ReDim igrain(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' nbpix is reused here as the count of grains whose ellipse fit passed the checks. It is
        ' the divisor of both averages after the scan.
        nbpix = 0
        AvEllipticity = 0.0
        AvEllAngle = 0.0
        surface = Nothing
        XMoy = 0.0
        YMoy = 0.0
        GrEul = Nothing

        debut_PGB("Detecting Grains", 0, 0)

        ' Every per-grain array is indexed by grain number (1..nbgr, slot 0 unused) and starts
        ' with room for 30000 grains. These arrays are resized together at every point where one
        ' of them is.
        ReDim surface(30000)
        ReDim GrEul(30000)
        ReDim XG(30000)
        ReDim YG(30000)
        ReDim GrPha(30000)
        ReDim XminGrain(30000)
        ReDim YminGrain(30000)
        ReDim XmaxGrain(30000)
        ReDim YmaxGrain(30000)
        ReDim GrPhase(30000)
        ReDim GrGrandAxe(30000)
        ReDim GrpetitAxe(30000)
        ReDim GrElliptic(30000)
        ReDim GrEllAngle(30000)
        ReDim GrEllError(30000)
        ReDim NbPixInGrain(30000)
        ReDim AvBS(30000)
        ReDim AvBC(30000)
        ReDim AvMAD(30000)
        ReDim AvA12(30000)
        ReDim AvA13(30000)
        ReDim AvA21(30000)
        ReDim AvA23(30000)
        ReDim AvA33(30000)
        ReDim AvANorm(30000)
        ReDim AvATot(30000)
        ReDim AvDCL13(30000)
        ReDim AvDCL23(30000)
        ReDim AvDCL33(30000)

        ' Raster scan in row-major order. Each grain is grown to completion before the scan moves
        ' to the next pixel, so already labeled pixels are simply skipped.
        For brondy = 0 To lo_EBSD.NbpixY - 1

            Dim jmin As Single, jmax As Single
            ' Progress is reported once per row.
            active_PGB(brondy, lo_EBSD.NbpixY, 0, 0)

            For brondx = 0 To lo_EBSD.NbpixX - 1


                ' Only unlabeled pixels with a nonzero phase start a grain, so phase 0 pixels
                ' never seed one.
                If igrain(brondx, brondy) = 0 Then

                    If lo_EBSD.Phase(brondx, brondy) <> 0 Then

                        ' i is the linear index y*NbpixX + x, the form used by ttheta and pixingr.
                        ' On the first pass of the growth loop, i is the seed itself.
                        i = (brondy * lo_EBSD.NbpixX + brondx)
                        ' ipar is only ever set to 0 in this method, so nbgr rises by one for
                        ' every seed.
                        If ipar <> 1 Then
                            nbgr += 1
                        End If
                        igrain(brondx, brondy) = nbgr

                        ' Beyond the 30000 preallocated slots, each array grows by exactly one
                        ' element per new grain.
                        If nbgr > 30000 Then
                            ReDim Preserve surface(0 To nbgr)
                            ReDim Preserve GrEul(0 To nbgr)
                            ReDim Preserve XG(0 To nbgr)
                            ReDim Preserve YG(0 To nbgr)
                            ReDim Preserve GrPha(0 To nbgr)
                            ReDim Preserve XminGrain(0 To nbgr)
                            ReDim Preserve YminGrain(0 To nbgr)
                            ReDim Preserve XmaxGrain(0 To nbgr)
                            ReDim Preserve YmaxGrain(0 To nbgr)
                            ReDim Preserve GrPhase(0 To nbgr)
                            ReDim Preserve GrGrandAxe(0 To nbgr)
                            ReDim Preserve GrpetitAxe(0 To nbgr)
                            ReDim Preserve GrElliptic(0 To nbgr)
                            ReDim Preserve GrEllAngle(0 To nbgr)
                            ReDim Preserve GrEllError(0 To nbgr)
                            ReDim Preserve NbPixInGrain(0 To nbgr)
                            ReDim Preserve AvBS(0 To nbgr)
                            ReDim Preserve AvBC(0 To nbgr)
                            ReDim Preserve AvMAD(0 To nbgr)
                            ReDim Preserve AvA12(0 To nbgr)
                            ReDim Preserve AvA13(0 To nbgr)
                            ReDim Preserve AvA21(0 To nbgr)
                            ReDim Preserve AvA23(0 To nbgr)
                            ReDim Preserve AvA33(0 To nbgr)
                            ReDim Preserve AvANorm(0 To nbgr)
                            ReDim Preserve AvATot(0 To nbgr)

                            ReDim Preserve AvDCL13(0 To nbgr)
                            ReDim Preserve AvDCL23(0 To nbgr)
                            ReDim Preserve AvDCL33(0 To nbgr)
                        End If

                        SumQ1 = 0.0
                        SumQ2 = 0.0
                        SumQ3 = 0.0
                        SumQ4 = 0.0
                        XMoy = 0.0
                        YMoy = 0.0
                        ' The area sum and the area-weighted coordinate sums give the centroid at
                        ' finalisation. For example, pixels at x=0 and x=1 with stepX=1 and
                        ' surfpix=1 give XMoy=1 and surface=2, so XG=0.5.
                        surface(nbgr) = lo_EBSD.surfpix
                        XMoy = brondx * lo_EBSD.stepX * lo_EBSD.surfpix
                        YMoy = brondy * lo_EBSD.stepY * lo_EBSD.surfpix


                        ' The bounds start at the seed pixel and each added pixel widens
                        ' them. Bounds are in pixel indices, not map units.
                        XminGrain(nbgr) = brondx : XmaxGrain(nbgr) = brondx
                        YminGrain(nbgr) = brondy : YmaxGrain(nbgr) = brondy

                        ' Each pixel's Euler angles become a quaternion whose components are
                        ' summed. The sum is normalised into the mean orientation when the grain
                        ' is finished.
                        QuatGr = EulToQuat(lo_EBSD.Phi1(brondx, brondy), lo_EBSD.Phi0(brondx, brondy), lo_EBSD.Phi2(brondx, brondy))
                        SumQ1 += QuatGr.q1
                        SumQ2 += QuatGr.q2
                        SumQ3 += QuatGr.q3
                        SumQ4 += QuatGr.q4

                        ' pixingr works as a queue: q is the last slot written and s the last slot
                        ' read. fichvid=1 makes the first pass use the seed index in i instead of
                        ' reading the list.
                        fichvid = 1
                        q = 0
                        ipar = 0
                        s = 0
                        ' j and k are not read inside these loops; they only cap the number of
                        ' list visits at NbpixX*NbpixY. The loops are left through suitegr once
                        ' the grain is finalised.
                        For j = 0 To lo_EBSD.NbpixX - 1
                            For k = 0 To lo_EBSD.NbpixY - 1
                                ' Each later pass reads the next queued pixel. Every append
                                ' resizes the list to 0..q+1, so the slot after the last pixel
                                ' holds 0. Reading that 0 ends the grain through the i = 0 test
                                ' below.
                                If fichvid <> 1 Then
                                    s += 1
                                    If pixingr IsNot Nothing Then
                                        i = pixingr(s)
                                    Else
                                        ReDim pixingr(1)
                                        i = 0
                                    End If
                                End If
                                ' Each flag marks a closed side: either the map edge, or a
                                ' neighbour whose misorientation reaches GrTolAng. The code reads
                                ' ttheta(n,0) as the angle between n and n+1, and ttheta(n,1) as
                                ' the angle between n and n+NbpixX. So the left and lower-row
                                ' tests read the neighbour's entry.
                                Dim jgauch As Boolean, jdroit As Boolean, kbas As Boolean, khaut As Boolean

                                jgauch = False : jdroit = False : kbas = False : khaut = False
                                ' The first column has no left neighbour. A value exactly equal to
                                ' GrTolAng also closes the side, because the test is >=.
                                If Int(i Mod lo_EBSD.NbpixX) = 0 Then
                                    jgauch = True
                                ElseIf lo_EBSD.ttheta(i - 1, 0) >= GrTolAng Then
                                    jgauch = True
                                End If

                                ' i+1 being a multiple of NbpixX marks the last column. For
                                ' example, with NbpixX=4, i=3 and i=7 have no right neighbour.
                                If Int((i + 1) Mod lo_EBSD.NbpixX) = 0 Then
                                    jdroit = True
                                ElseIf lo_EBSD.ttheta(i, 0) >= GrTolAng Then
                                    jdroit = True
                                End If

                                ' i < NbpixX is row 0. The higher-row test uses NbpixX*(NbpixY-1);
                                ' on a 4x3 map this closes indices 8..11.
                                If i < lo_EBSD.NbpixX Then
                                    kbas = True
                                ElseIf lo_EBSD.ttheta(i - lo_EBSD.NbpixX, 1) >= GrTolAng Then
                                    kbas = True
                                End If

                                If i >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                    khaut = True
                                ElseIf lo_EBSD.ttheta(i, 1) >= GrTolAng Then
                                    khaut = True
                                End If

                                ' Converts i back to column and row. Int floors the quotient, so
                                ' i=7 with NbpixX=4 gives XX=3, YY=1.
                                XX = Int(i Mod lo_EBSD.NbpixX)
                                YY = Int(i / lo_EBSD.NbpixX)
                                ' The grain is finished when the 0 sentinel is read, or when s
                                ' reaches the number of indexed pixels minus one (lo_EBSD.nbpix -
                                ' nbpixnonindex - 1). The first pass never finishes a grain.
                                If (i = 0 And fichvid <> 1) Or (s = lo_EBSD.nbpix - nbpixnonindex - 1 And fichvid <> 1) Then

                                    ' Centroid in map units from the area-weighted sums. The mean
                                    ' orientation comes from the normalised quaternion sum, passed
                                    ' through a rotation matrix to Euler angles.
                                    XG(nbgr) = XMoy / surface(nbgr)
                                    YG(nbgr) = YMoy / surface(nbgr)
                                    Dim denomin As Single
                                    denomin = Math.Sqrt(SumQ1 * SumQ1 + SumQ2 * SumQ2 + SumQ3 * SumQ3 + SumQ4 * SumQ4)
                                    QuatMy.q1 = SumQ1 / denomin
                                    QuatMy.q2 = SumQ2 / denomin
                                    QuatMy.q3 = SumQ3 / denomin
                                    QuatMy.q4 = SumQ4 / denomin
                                    MyMatrix = QuatToMat(QuatMy)
                                    GrEul(nbgr) = MatToEul(MyMatrix)
                                    SumQ1 = 0.0 : SumQ2 = 0.0 : SumQ3 = 0.0 : SumQ4 = 0.0

                                    XMoy = 0.0
                                    YMoy = 0.0
                                    ' The phase is taken from the seed. Slot 0 of the list, left
                                    ' at 0 during growth, now receives the seed index, so the list
                                    ' names every pixel of the grain.
                                    XX = brondx
                                    YY = brondy
                                    GrPhase(nbgr) = CInt(lo_EBSD.Phase(XX, YY))
                                    pixingr(0) = (brondy * lo_EBSD.NbpixX + brondx)

                                    XcoordTempo = Nothing
                                    YcoordTempo = Nothing
                                    nbptempo = 0

                                    ' After a sentinel finish, s = q + 1, which is the grain's
                                    ' pixel count including the seed. For example, a seed plus 3
                                    ' added pixels gives s = 4. The record is the grain number,
                                    ' then the count, then the indices.
                                    If s >= 0 Then
                                        NbPixInGrain(nbgr) = s
                                        FilePut(44, nbgr)
                                        ' In this finish the sentinel was not reached, so the
                                        ' count is s+1 and the whole list is written as it stands.
                                        If s = lo_EBSD.nbpix - nbpixnonindex - 1 Then

                                            FilePut(44, (NbPixInGrain(nbgr) + 1))
                                            FilePut(44, pixingr)
                                        Else
                                            FilePut(44, (NbPixInGrain(nbgr)))
                                            ' Trimming to 0..count-1 drops the trailing sentinel
                                            ' slot before the list is written.
                                            ReDim Preserve pixingr(0 To NbPixInGrain(nbgr) - 1)
                                            FilePut(44, pixingr)
                                        End If
                                    End If
                                    ' Collects boundary pixels for the ellipse fit. A grain pixel
                                    ' counts if any of its eight neighbours carries another label,
                                    ' including 0. The ElseIf chain adds each pixel at most once.
                                    ' Points are stored from index 1; slot 0 stays unused.
                                    For ib As Integer = 0 To s - 1
                                        Dim jj As Integer = pixingr(ib)

                                        ' If any pixel of the grain lies on the map edge, the fit
                                        ' is skipped for the whole grain. This keeps the XX±1,
                                        ' YY±1 reads below inside igrain. Such grains keep the
                                        ' zero fit values left by the ReDim and stay out of the
                                        ' averages.
                                        If Int(jj Mod lo_EBSD.NbpixX) = 0 OrElse Int((jj + 1) Mod lo_EBSD.NbpixX) = 0 OrElse jj < lo_EBSD.NbpixX OrElse jj >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                            GoTo finfit
                                        End If
                                        XX = Int(jj Mod lo_EBSD.NbpixX)
                                        YY = Int(jj / lo_EBSD.NbpixX)


                                        Dim igr As Integer
                                        igr = igrain(XX, YY)

                                        If igrain(XX - 1, YY - 1) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            ' Boundary points are in map units (index times step),
                                            ' the same units as the centroid passed to fitell.
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX
                                        ElseIf igrain(XX, YY - 1) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX

                                        ElseIf igrain(XX + 1, YY - 1) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX
                                        ElseIf igrain(XX - 1, YY) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX
                                        ElseIf igrain(XX + 1, YY) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX
                                        ElseIf igrain(XX - 1, YY + 1) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX
                                        ElseIf igrain(XX, YY + 1) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX
                                        ElseIf igrain(XX + 1, YY + 1) <> igr Then
                                            nbptempo += 1
                                            ReDim Preserve XcoordTempo(0 To nbptempo)
                                            ReDim Preserve YcoordTempo(0 To nbptempo)
                                            XcoordTempo(nbptempo) = XX * lo_EBSD.stepX
                                            YcoordTempo(nbptempo) = YY * lo_EBSD.stepY
                                            iborne = YY * lo_EBSD.NbpixX + XX
                                        End If
                                    Next ib
                                    ' fitell is called only with at least five boundary points.
                                    ' With fewer, the fit values are zeroed and errel is set to
                                    ' 120, which keeps the grain out of the averages.
                                    If nbptempo > 4 Then
                                        fitell(XcoordTempo, YcoordTempo, XG(nbgr), YG(nbgr), nbptempo, 1, 0, 0, GrandAxe, plusPetitAxe, AxeRatio, Elliptic, EllAngle, FitRes, errel, nbgr)
                                    Else
                                        GrandAxe = 0.0 : plusPetitAxe = 0.0 : AxeRatio = 0.0 : EllAngle = 0.0 : Elliptic = 0.0 : errel = 120
                                    End If
                                    ' The stored angle is EllAngle shifted by 90 degrees: 30
                                    ' becomes 120 and 135 becomes 45. A NaN angle fails both tests
                                    ' and leaves GrEllAngle unchanged.
                                    If EllAngle < 90 Then
                                        GrEllAngle(nbgr) = EllAngle + 90
                                    End If
                                    If EllAngle >= 90 Then
                                        GrEllAngle(nbgr) = EllAngle - 90
                                    End If
                                    ' NaN is detected through the string form of Elliptic. The fit
                                    ' values are then zeroed and errel is set to 120.
                                    If Elliptic.ToString = "NaN" Then
                                        GrandAxe = 0.0 : plusPetitAxe = 0.0 : AxeRatio = 0.0 : EllAngle = 0.0 : Elliptic = 0.0 : errel = 120
                                    End If
                                    GrGrandAxe(nbgr) = GrandAxe
                                    GrpetitAxe(nbgr) = plusPetitAxe
                                    GrElliptic(nbgr) = Elliptic
                                    GrEllError(nbgr) = errel
                                    ' Only a fit with errel 0 and finite axes, ratio and angle
                                    ' adds to the running sums, and nbpix counts those grains.
                                    If errel = 0 And Not Single.IsInfinity(GrandAxe) And Not Single.IsInfinity(plusPetitAxe) And Not Single.IsInfinity(AxeRatio) And Not Single.IsInfinity(EllAngle) Then
                                        nbpix += 1
                                        AvEllipticity = AvEllipticity + Elliptic
                                        AvEllAngle = AvEllAngle + GrEllAngle(nbgr)
                                    End If
' Every finished grain ends here, fitted or not. The list is released so the next seed starts from
' Nothing, and the jump leaves the j/k loops to resume the raster scan.
finfit:
                                    pixingr = Nothing
                                    GoTo suitegr
                                End If
                                ' Each run moves outward from the current pixel. It stops at the
                                ' first labeled pixel or the first step whose misorientation
                                ' exceeds GrTolAng. Every pixel taken is labeled, added to the
                                ' area, coordinate and quaternion sums and the bounds, and queued
                                ' so its own runs are explored later.
                                If Not jgauch Then
                                    For ix As Integer = XX - 1 To 0 Step -1
                                        If igrain(ix, YY) <> 0 Then Exit For
                                        iborne = (YY * lo_EBSD.NbpixX + ix)
                                        ' Going left, the step from ix+1 to ix is checked at
                                        ' ttheta(ix,0).
                                        If Not (lo_EBSD.ttheta(iborne - 0, 0) <= GrTolAng) Then Exit For
                                        igrain(ix, YY) = igrain(XX, YY)
                                        q = q + 1
                                        surface(nbgr) = surface(nbgr) + lo_EBSD.surfpix
                                        ' jmin and jmax hold the new pixel's column and row for
                                        ' the bounds update below.
                                        jmin = ix : jmax = YY
                                        XMoy += ix * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YMoy += YY * lo_EBSD.stepY * lo_EBSD.surfpix
                                        QuatGr = EulToQuat(lo_EBSD.Phi1(ix, YY), lo_EBSD.Phi0(ix, YY), lo_EBSD.Phi2(ix, YY))
                                        SumQ1 += QuatGr.q1
                                        SumQ2 += QuatGr.q2
                                        SumQ3 += QuatGr.q3
                                        SumQ4 += QuatGr.q4

                                        ' Queue append: resizing to q+1 leaves a 0 in the slot
                                        ' after the new pixel, which serves as the end marker.
                                        ReDim Preserve pixingr(0 To q + 1)
                                        pixingr(q) = iborne

                                        If jmin < XminGrain(nbgr) Then XminGrain(nbgr) = jmin
                                        If jmax < YminGrain(nbgr) Then YminGrain(nbgr) = jmax
                                        If jmin > XmaxGrain(nbgr) Then XmaxGrain(nbgr) = jmin
                                        If jmax > YmaxGrain(nbgr) Then YmaxGrain(nbgr) = jmax
                                    Next ix
                                End If
                                If Not jdroit Then
                                    For ix As Integer = XX + 1 To lo_EBSD.NbpixX - 1
                                        If igrain(ix, YY) <> 0 Then Exit For
                                        iborne = (YY * lo_EBSD.NbpixX + ix)
                                        ' Going right, the step from ix-1 to ix is checked at the
                                        ' entry of the previous index.
                                        If Not (lo_EBSD.ttheta(iborne - 1, 0) <= GrTolAng) Then Exit For
                                        igrain(ix, YY) = igrain(XX, YY)
                                        q = q + 1
                                        surface(nbgr) = surface(nbgr) + lo_EBSD.surfpix
                                        jmin = ix : jmax = YY
                                        XMoy += ix * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YMoy += YY * lo_EBSD.stepY * lo_EBSD.surfpix
                                        QuatGr = EulToQuat(lo_EBSD.Phi1(ix, YY), lo_EBSD.Phi0(ix, YY), lo_EBSD.Phi2(ix, YY))
                                        SumQ1 += QuatGr.q1
                                        SumQ2 += QuatGr.q2
                                        SumQ3 += QuatGr.q3
                                        SumQ4 += QuatGr.q4

                                        ReDim Preserve pixingr(0 To q + 1)
                                        pixingr(q) = iborne

                                        If jmin < XminGrain(nbgr) Then XminGrain(nbgr) = jmin
                                        If jmax < YminGrain(nbgr) Then YminGrain(nbgr) = jmax
                                        If jmin > XmaxGrain(nbgr) Then XmaxGrain(nbgr) = jmin
                                        If jmax > YmaxGrain(nbgr) Then YmaxGrain(nbgr) = jmax
                                    Next ix
                                End If
                                If Not kbas Then
                                    For iy As Integer = YY - 1 To 0 Step -1
                                        If igrain(XX, iy) <> 0 Then Exit For
                                        iborne = (iy * lo_EBSD.NbpixX + XX)
                                        ' Toward lower rows, the step from iy+1 to iy is checked
                                        ' at ttheta(iborne,1).
                                        If Not (lo_EBSD.ttheta(iborne - 0, 1) <= GrTolAng) Then Exit For
                                        igrain(XX, iy) = igrain(XX, YY)
                                        q += 1
                                        surface(nbgr) += lo_EBSD.surfpix
                                        jmin = XX : jmax = iy
                                        XMoy += XX * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YMoy += iy * lo_EBSD.stepY * lo_EBSD.surfpix
                                        QuatGr = EulToQuat(lo_EBSD.Phi1(XX, iy), lo_EBSD.Phi0(XX, iy), lo_EBSD.Phi2(XX, iy))
                                        SumQ1 += QuatGr.q1
                                        SumQ2 += QuatGr.q2
                                        SumQ3 += QuatGr.q3
                                        SumQ4 += QuatGr.q4

                                        ReDim Preserve pixingr(0 To q + 1)
                                        pixingr(q) = iborne

                                        If jmin < XminGrain(nbgr) Then XminGrain(nbgr) = jmin
                                        If jmax < YminGrain(nbgr) Then YminGrain(nbgr) = jmax
                                        If jmin > XmaxGrain(nbgr) Then XmaxGrain(nbgr) = jmin
                                        If jmax > YmaxGrain(nbgr) Then YmaxGrain(nbgr) = jmax
                                    Next iy
                                End If
                                If Not khaut Then
                                    For iy As Integer = YY + 1 To lo_EBSD.NbpixY - 1
                                        If igrain(XX, iy) <> 0 Then Exit For
                                        iborne = (iy * lo_EBSD.NbpixX + XX)
                                        ' Toward higher rows, the step from iy-1 to iy is checked
                                        ' at the entry one row back.
                                        If Not (lo_EBSD.ttheta(iborne - lo_EBSD.NbpixX, 1) <= GrTolAng) Then Exit For
                                        igrain(XX, iy) = igrain(XX, YY)
                                        q = q + 1
                                        surface(nbgr) = surface(nbgr) + lo_EBSD.surfpix
                                        jmin = XX : jmax = iy
                                        XMoy += XX * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YMoy += iy * lo_EBSD.stepY * lo_EBSD.surfpix
                                        QuatGr = EulToQuat(lo_EBSD.Phi1(XX, iy), lo_EBSD.Phi0(XX, iy), lo_EBSD.Phi2(XX, iy))
                                        SumQ1 += QuatGr.q1
                                        SumQ2 += QuatGr.q2
                                        SumQ3 += QuatGr.q3
                                        SumQ4 += QuatGr.q4

                                        ReDim Preserve pixingr(0 To q + 1)
                                        pixingr(q) = iborne

                                        If jmin < XminGrain(nbgr) Then XminGrain(nbgr) = jmin
                                        If jmax < YminGrain(nbgr) Then YminGrain(nbgr) = jmax
                                        If jmin > XmaxGrain(nbgr) Then XmaxGrain(nbgr) = jmin
                                        If jmax > YmaxGrain(nbgr) Then YmaxGrain(nbgr) = jmax
                                    Next iy
                                End If
                                ' From the second pass on, the current pixel is read from the
                                ' list.
                                fichvid = 0
                            Next k

                        Next j

                    End If
                End If
suitegr:
                ' nbgrain follows the grain count as the scan proceeds.
                nbgrain = nbgr
            Next brondx
        Next brondy
        pixingr = Nothing
        ' Both means are taken over nbpix, the grains with an accepted fit, not over all grains.
        AvEllipticity = AvEllipticity / nbpix
        AvEllAngle = AvEllAngle / nbpix
        ' NbNbg gets one slot per grain number, 0..nbgrain.
        ReDim NbNbg(nbgrain)
        ' Closed only here, after every grain's record has been written.
        FileClose(44)
        ' Trimming to 0..nbgr makes each array's upper bound equal the grain count before the
        ' final calls run.
        ReDim Preserve surface(0 To nbgr)
        ReDim Preserve GrEul(0 To nbgr)
        ReDim Preserve XG(0 To nbgr)
        ReDim Preserve YG(0 To nbgr)
        ReDim Preserve GrPha(0 To nbgr)
        ReDim Preserve XminGrain(0 To nbgr)
        ReDim Preserve YminGrain(0 To nbgr)
        ReDim Preserve XmaxGrain(0 To nbgr)
        ReDim Preserve YmaxGrain(0 To nbgr)
        ReDim Preserve GrPhase(0 To nbgr)
        ReDim Preserve GrGrandAxe(0 To nbgr)
        ReDim Preserve GrpetitAxe(0 To nbgr)
        ReDim Preserve GrElliptic(0 To nbgr)
        ReDim Preserve GrEllAngle(0 To nbgr)
        ReDim Preserve GrEllError(0 To nbgr)
        ReDim Preserve NbPixInGrain(0 To nbgr)
        ReDim Preserve AvBS(0 To nbgr)
        ReDim Preserve AvBC(0 To nbgr)
        ReDim Preserve AvMAD(0 To nbgr)
        ReDim Preserve AvA12(0 To nbgr)
        ReDim Preserve AvA13(0 To nbgr)
        ReDim Preserve AvA21(0 To nbgr)
        ReDim Preserve AvA23(0 To nbgr)
        ReDim Preserve AvA33(0 To nbgr)
        ReDim Preserve AvANorm(0 To nbgr)
        ReDim Preserve AvATot(0 To nbgr)

        ReDim Preserve AvDCL13(0 To nbgr)
        ReDim Preserve AvDCL23(0 To nbgr)
        ReDim Preserve AvDCL33(0 To nbgr)

        fin_PGB()
        exclude()
        faitlamoyenne3(True, 0, 0)
    End Sub

End Class

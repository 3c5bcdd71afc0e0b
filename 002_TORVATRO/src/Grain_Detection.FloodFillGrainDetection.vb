' Partitions an EBSD orientation map into grains by flood fill. Each indexed, unassigned pixel,
' taken in row-major order, seeds a grain, and the grain grows by runs of pixels along rows and
' columns whose boundary misorientation stays within the tolerance. Grain numbers go into the
' shared igrain map, and per-grain area, centroid, orientation and phase go into shared arrays
' indexed from 1. Each grain's pixel list is appended to a binary file as grain number, pixel
' count and flattened pixel indices. After the scan the arrays are trimmed to the grain count and
' the follow-up routines are called in a fixed order.
Option Strict Off
Option Explicit On

Partial Public Class Grain_Detection


#Region "Old grain detection"
    ''' <summary>
    ''' GrTolAng is compared with lo_EBSD.ttheta, which holds the misorientation across each pixel
    ''' boundary. PGB switches the progress bar on, and i_step and N_step place this run within a
    ''' multi-step progress display.
    ''' </summary>
    Private Sub graindetection2_NEW(GrTolAng As Single, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0)

        '1) graindetection to detect grain based on orientation data.

        Dim k As Integer
        ' Grain numbers start at 1, and 0 in igrain means a pixel not yet assigned, so index 0 of
        ' the per-grain arrays holds no grain.
        Dim NbGs As Integer   'Grain index

        ' Unit 44 receives one record per grain for the whole scan and is closed only after the
        ' last grain; it is closed first so the number can be opened again here.
        FileClose(44)
        FileOpen(44, mypath & "\" & "PixInGrain.Bin", OpenMode.Binary)

        Dim ppmmicrony As Single
        ppmmicrony = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX / lo_EBSD.stepX

        Dim jdir As Integer
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim n As Integer
        Dim nbgim As Integer
        NbGs = 0
        ' Zeroed on every run, so a zero marks an unassigned pixel and also stops the run scans
        ' below.
        ReDim igrain(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim sameg_right As Boolean
        Dim sameg_left As Boolean
        Dim sameg_up As Boolean
        Dim sameg_down As Boolean    'True: the neighbouring pixel is outside the map or beyond the tolerance angle
        Dim t As Integer            'Column or row index while scanning the neighbouring pixels
        Dim ipix As Integer         'Index of the neighbouring pixel
        ' Queue of flattened pixel indices (j * NbpixX + i) for the grain being grown. Slot 0
        ' holds the seed, Nbl is the last filled slot and plk the slot being read, so pixels are
        ' expanded in the order they were added.
        Dim PixInGrain() As Integer
        Dim ik As Integer
        Dim jk As Integer
        Dim Nbl As Integer
        Dim q1 As Single
        Dim q2 As Single
        Dim q3 As Single
        Dim q4 As Single
        Dim qrotmat As Weldetec
        Dim matQ As Single(,)

        Dim XGsum As Single
        Dim YGsum As Single

        'Variables for grain definitively too big
        Dim nbgrainlim As Integer           'threshold number of grains to avoid pb with arrays > 30000

        'Initialize
        ReDim matQ(2, 2)
        AvEllipticity = 0
        AvEllAngle = 0
        ' Per-grain results from a previous run are discarded before the arrays are rebuilt.
        surface = Nothing
        XGsum = 0
        YGsum = 0
        GrEul = Nothing
        ReDim PixInGrain(lo_EBSD.nbpix - 1)

        If PGB = True Then
            debut_PGB("Detecting Grains", i_step, N_step)
        End If

        ' Arrays get spare room, are doubled when the grain count passes this limit, and are
        ' trimmed to the real count at the end.
        nbgrainlim = 30000  'Initial array size (number of grains)

        ReDim surface(nbgrainlim)
        ReDim GrEul(nbgrainlim)
        ReDim XG(nbgrainlim)
        ReDim YG(nbgrainlim)
        ReDim GrPha(nbgrainlim)
        ReDim GrPhase(nbgrainlim)
        ReDim NbPixInGrain(nbgrainlim)
        ReDim AvBS(nbgrainlim)
        ReDim AvBC(nbgrainlim)
        ReDim AvMAD(nbgrainlim)
        ReDim AvA12(nbgrainlim)
        ReDim AvA13(nbgrainlim)
        ReDim AvA21(nbgrainlim)
        ReDim AvA23(nbgrainlim)
        ReDim AvA33(nbgrainlim)
        ReDim AvANorm(nbgrainlim)
        ReDim AvATot(nbgrainlim)
        ReDim AvDCL13(nbgrainlim)
        ReDim AvDCL23(nbgrainlim)
        ReDim AvDCL33(nbgrainlim)
        ReDim AvA11c(nbgrainlim)
        ReDim AvA12c(nbgrainlim)
        ReDim AvA13c(nbgrainlim)
        ReDim AvA21c(nbgrainlim)
        ReDim AvA22c(nbgrainlim)
        ReDim AvA23c(nbgrainlim)
        ReDim AvA31c(nbgrainlim)
        ReDim AvA32c(nbgrainlim)
        ReDim AvA33c(nbgrainlim)

        '============================== 1 PIXEL DATA SET ====================

        If lo_EBSD.NbpixX = 1 And lo_EBSD.Phase(0, 0) > 0 Then
            ' A map one pixel wide with an indexed first pixel becomes a single grain that copies
            ' the orientation, phase and quality values of pixel (0,0) directly.
            nbgrain = 1
            ReDim Preserve surface(nbgrain)
            ReDim Preserve GrEul(nbgrain)
            ReDim Preserve XG(nbgrain)
            ReDim Preserve YG(nbgrain)
            ReDim Preserve GrPha(nbgrain)
            ReDim Preserve GrPhase(nbgrain)
            ReDim Preserve NbPixInGrain(nbgrain)
            ReDim Preserve AvBS(nbgrain)
            ReDim Preserve AvBC(nbgrain)
            ReDim Preserve AvMAD(nbgrain)
            igrain(0, 0) = 1
            ' The area here is stepX * stepY rather than surfpix.
            surface(nbgrain) = lo_EBSD.stepX * lo_EBSD.stepY
            GrEul(nbgrain).fi1 = lo_EBSD.Phi1(0, 0)
            GrEul(nbgrain).fi = lo_EBSD.Phi0(0, 0)
            GrEul(nbgrain).fi2 = lo_EBSD.Phi2(0, 0)
            XG(nbgrain) = 0
            YG(nbgrain) = 0
            GrPha(nbgrain) = lo_EBSD.Phase(0, 0)
            GrPhase(nbgrain) = lo_EBSD.Phase(0, 0)
            NbPixInGrain(nbgrain) = 1
            AvBS(nbgrain) = lo_EBSD.BS(0, 0)
            AvBC(nbgrain) = lo_EBSD.BC(0, 0)
            AvMAD(nbgrain) = lo_EBSD.MAD(0, 0)
            ' This case writes to a separate file, PixInGrain2.Bin, with the same record layout:
            ' grain 1, count 1, then the single pixel index NbPixInGrain - 1 = 0.
            FileOpen(77, mypath & "\" & "PixInGrain2.Bin", OpenMode.Binary)
            FilePut(77, nbgrain)
            FilePut(77, NbPixInGrain(nbgrain))
            FilePut(77, NbPixInGrain(nbgrain) - 1)
            FileClose(77)
            Exit Sub

        End If

        '===================== FORE MULTIPLE PIXEL DATA SET =============================

        'Try the successive pixels of the map (jdir = 1), then other pixels (jdir <> 1) as
        'the grain can develop around a pixel not contiguous to the first pixel

        For j = 0 To lo_EBSD.NbpixY - 1
            ' Progress is reported once per map row.
            If PGB = True Then
                active_PGB(j, lo_EBSD.NbpixY, i_step, N_step)
            End If
            For i = 0 To lo_EBSD.NbpixX - 1
                ' Only indexed pixels (phase not 0) that no earlier grain has claimed can seed a
                ' new grain.
                If igrain(i, j) = 0 AndAlso lo_EBSD.Phase(i, j) <> 0 Then
                    n = j * lo_EBSD.NbpixX + i
                    ' k is only ever set to 0 in this method, so each seed increments NbGs.
                    If k <> 1 Then
                        NbGs = NbGs + 1      'Starts a new grain
                    End If
                    ' igrain is set when a pixel is queued, not when it is expanded, so the igrain
                    ' test in the run scans keeps any pixel from being queued twice.
                    igrain(i, j) = NbGs

                    If NbGs > nbgrainlim Then
                        'Enlarge the size of the arrays if > 30000 grains
                        nbgrainlim += nbgrainlim
                        ' Doubling from 30000 gives 60000, then 120000. ReDim Preserve keeps the
                        ' values of grains already stored.
                        ReDim Preserve surface(nbgrainlim)
                        ReDim Preserve GrEul(nbgrainlim)
                        ReDim Preserve XG(nbgrainlim)
                        ReDim Preserve YG(nbgrainlim)
                        ReDim Preserve GrPha(nbgrainlim)
                        ReDim Preserve GrPhase(nbgrainlim)
                        ReDim Preserve NbPixInGrain(nbgrainlim)
                        ReDim Preserve AvBS(nbgrainlim)
                        ReDim Preserve AvBC(nbgrainlim)
                        ReDim Preserve AvMAD(nbgrainlim)
                        ReDim Preserve AvA12(nbgrainlim)
                        ReDim Preserve AvA13(nbgrainlim)
                        ReDim Preserve AvA21(nbgrainlim)
                        ReDim Preserve AvA23(nbgrainlim)
                        ReDim Preserve AvA33(nbgrainlim)
                        ReDim Preserve AvANorm(nbgrainlim)
                        ReDim Preserve AvATot(nbgrainlim)
                        ReDim Preserve AvDCL13(nbgrainlim)
                        ReDim Preserve AvDCL23(nbgrainlim)
                        ReDim Preserve AvDCL33(nbgrainlim)
                    End If

                    'Orientation in quaternion
                    q1 = 0
                    ' The quaternion and centroid sums are reset for each new grain.
                    q2 = 0
                    q3 = 0
                    q4 = 0
                    XGsum = 0
                    YGsum = 0

                    'Initial pixel
                    surface(NbGs) = lo_EBSD.surfpix
                    ' The centroid sums hold position in map units times pixel area; dividing by
                    ' the total area at the end gives the area-weighted mean position.
                    XGsum = i * lo_EBSD.stepX * lo_EBSD.surfpix
                    YGsum = j * lo_EBSD.stepY * lo_EBSD.surfpix
                    ' jdir = 1 marks the first pass of the inner loops, which expands the seed
                    ' itself.
                    jdir = 1
                    Nbl = 0
                    k = 0
                    ' Each grain gets a fresh zeroed queue, and the zeros in unfilled slots act as
                    ' the end marker tested below.
                    ReDim PixInGrain(lo_EBSD.nbpix - 1)

                    Dim plk As Integer
                    plk = 0
                    ' The two loops only bound the number of passes to nbpix, at most one per
                    ' pixel. ik and jk are not used inside, and a grain normally leaves through
                    ' GoTo nnext once its queue is exhausted.
                    For ik = 0 To lo_EBSD.NbpixX - 1
                        For jk = 0 To lo_EBSD.NbpixY - 1
                            If jdir <> 1 Then
                                'Take one pixel from the table and look for the neighbouring pixels belonging 
                                'to the same grain
                                plk = plk + 1
                                ' Reading slot plk takes the next queued pixel; a slot never
                                ' filled still holds 0.
                                If PixInGrain IsNot Nothing Then
                                    n = PixInGrain(plk)
                                Else
                                    ReDim PixInGrain(lo_EBSD.nbpix - 1)
                                    n = 0
                                End If
                            Else
                                'First pixel
                                PixInGrain(0) = j * lo_EBSD.NbpixX + i
                            End If

                            'Test wether the grain extends to a contiguous pixel
                            sameg_left = False
                            sameg_right = False
                            sameg_up = False
                            sameg_down = False

                            ' Each flag becomes True when the neighbour lies outside the map or
                            ' the boundary misorientation reaches GrTolAng. ttheta(p, 0) is the
                            ' boundary between pixel p and p + 1, and ttheta(p, 1) the one between
                            ' p and p + NbpixX. Example: with NbpixX = 100, pixel 200 starts a
                            ' row, so its left side is blocked.
                            If Int(n Mod lo_EBSD.NbpixX) = 0 Then
                                sameg_left = True
                            Else
                                If lo_EBSD.ttheta(n - 1, 0) >= GrTolAng Then sameg_left = True
                            End If
                            If Int((n + 1) Mod lo_EBSD.NbpixX) = 0 Then
                                sameg_right = True
                            Else
                                If lo_EBSD.ttheta(n, 0) >= GrTolAng Then sameg_right = True
                            End If
                            ' n < NbpixX puts the pixel in the top row.
                            If n < lo_EBSD.NbpixX Then
                                sameg_up = True
                            Else
                                If lo_EBSD.ttheta(n - lo_EBSD.NbpixX, 1) >= GrTolAng Then sameg_up = True
                            End If
                            ' The last row starts at NbpixX * (NbpixY - 1).
                            If n >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                sameg_down = True
                            Else
                                If lo_EBSD.ttheta(n, 1) >= GrTolAng Then sameg_down = True
                            End If

                            ' m is the column and nbgim the row of the pixel being expanded.
                            m = Int(n Mod lo_EBSD.NbpixX)
                            nbgim = CInt(Int(n / lo_EBSD.NbpixX))

                            ' The grain is finished when the slot just read holds 0 (queue
                            ' exhausted) or when plk reaches the number of indexed pixels minus
                            ' one. Example: a seed plus two added pixels fill slots 0 to 2 (Nbl =
                            ' 2); plk reads slots 1 and 2, then slot 3 yields 0 and the grain
                            ' closes with plk = 3.
                            If (n = 0 And jdir <> 1) Or (plk = lo_EBSD.nbpix - nbpixnonindex - 1 And jdir <> 1) Then
                                ' The position sums are divided by the total area. For pixels at
                                ' columns 0 and 2 with stepX 0.5 and surfpix 0.25, XGsum = 0.25,
                                ' surface = 0.5 and XG = 0.5.
                                XG(NbGs) = XGsum / surface(NbGs)
                                YG(NbGs) = YGsum / surface(NbGs)
                                Dim qnorm As Single = CSng(Math.Sqrt(q1 * q1 + q2 * q2 + q3 * q3 + q4 * q4))
                                ' A zero norm is kept as a zero quaternion rather than divided by.
                                ' The normalised quaternion is turned into a rotation matrix and
                                ' then into Euler angles.
                                If qnorm = 0 Then
                                    qrotmat.q1 = 0
                                    qrotmat.q2 = 0
                                    qrotmat.q3 = 0
                                    qrotmat.q4 = 0
                                Else
                                    qrotmat.q1 = q1 / qnorm
                                    qrotmat.q2 = q2 / qnorm
                                    qrotmat.q3 = q3 / qnorm
                                    qrotmat.q4 = q4 / qnorm
                                End If
                                matQ = QuatToMat(qrotmat)
                                GrEul(NbGs) = MatToEul(matQ)
                                XGsum = 0
                                YGsum = 0
                                ' The phase is taken from the seed, stored in slot 0.
                                m = Int(PixInGrain(0) Mod lo_EBSD.NbpixX)
                                ' m and nbgim are reused here for the seed's column and row.
                                nbgim = CInt(Int(PixInGrain(0) / lo_EBSD.NbpixX))
                                If lo_EBSD.Phase(m, nbgim) = 0 Then
                                    k = 0
                                End If

                                GrPhase(NbGs) = lo_EBSD.Phase(m, nbgim)

                                If plk >= 0 Then

                                    ' On the queue-exhausted stop, plk equals the pixel count in
                                    ' slots 0 to plk - 1, which is 3 in the example above.
                                    NbPixInGrain(NbGs) = plk
                                    ' Each record in unit 44 is the grain number, the pixel count,
                                    ' then that many flattened pixel indices, all written as
                                    ' Integer.
                                    FilePut(44, NbGs)
                                    ' When the stop comes from the count limit, slot plk is filled
                                    ' as well, so plk + 1 pixels are written and counted.
                                    If plk = lo_EBSD.nbpix - nbpixnonindex - 1 Then
                                        NbPixInGrain(NbGs) = plk + 1
                                        FilePut(44, NbPixInGrain(NbGs))
                                        For ipiki As Integer = 0 To NbPixInGrain(NbGs) - 1
                                            FilePut(44, PixInGrain(ipiki))
                                        Next
                                    Else
                                        FilePut(44, NbPixInGrain(NbGs))
                                        For ipiki As Integer = 0 To NbPixInGrain(NbGs) - 1
                                            FilePut(44, PixInGrain(ipiki))
                                        Next
                                    End If
                                End If

                                ' Erase sets the queue to Nothing, and the ReDim at the next seed
                                ' rebuilds it.
                                Erase PixInGrain

                                ' Jumps out of both inner loops to the next seed pixel.
                                GoTo nnext

                            End If

                            'Pixel to the left?
                            If sameg_left = False Then
                                ' Walks left along the row, adding pixels one at a time until it
                                ' meets an assigned pixel or a boundary above the tolerance. Each
                                ' step compares neighbouring pixels t and t + 1, not the seed, so
                                ' orientation can drift gradually across a grain.
                                For t = m - 1 To 0 Step -1
                                    If igrain(t, nbgim) <> 0 Then
                                        Exit For
                                    End If
                                    ipix = nbgim * lo_EBSD.NbpixX + t
                                    If lo_EBSD.ttheta(ipix, 0) <= GrTolAng Then

                                        ' The new pixel takes the grain number of the pixel being
                                        ' expanded. It adds one pixel area to the grain, adds its
                                        ' weighted position to the centroid sums and is appended
                                        ' at slot Nbl of the queue.
                                        igrain(t, nbgim) = igrain(m, nbgim)
                                        Nbl = Nbl + 1

                                        surface(NbGs) = surface(NbGs) + lo_EBSD.surfpix
                                        XGsum = XGsum + t * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YGsum = YGsum + nbgim * lo_EBSD.stepY * lo_EBSD.surfpix
                                        PixInGrain(Nbl) = ipix
                                    Else
                                        Exit For
                                    End If
                                Next t
                            End If

                            'Pixel to the right?
                            If sameg_right = False Then
                                For t = m + 1 To lo_EBSD.NbpixX - 1
                                    If igrain(t, nbgim) <> 0 Then
                                        Exit For
                                    End If
                                    ipix = nbgim * lo_EBSD.NbpixX + t
                                    ' ipix - 1 selects the boundary between t - 1 and t, which is
                                    ' the step just taken.
                                    If lo_EBSD.ttheta(ipix - 1, 0) <= GrTolAng Then

                                        igrain(t, nbgim) = igrain(m, nbgim)
                                        Nbl = Nbl + 1

                                        surface(NbGs) = surface(NbGs) + lo_EBSD.surfpix
                                        XGsum = XGsum + t * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YGsum = YGsum + nbgim * lo_EBSD.stepY * lo_EBSD.surfpix
                                        PixInGrain(Nbl) = ipix
                                    Else
                                        Exit For
                                    End If
                                Next t
                            End If

                            'Pixel scanned  on the line above for compact grains

                            If sameg_up = False Then
                                ' The same run scan goes upwards in column m, using the vertical
                                ' boundary ttheta(ipix, 1) between rows t and t + 1.
                                For t = nbgim - 1 To 0 Step -1
                                    If igrain(m, t) <> 0 Then
                                        Exit For
                                    End If
                                    ipix = t * lo_EBSD.NbpixX + m
                                    If lo_EBSD.ttheta(ipix, 1) <= GrTolAng Then

                                        igrain(m, t) = igrain(m, nbgim)
                                        Nbl = Nbl + 1

                                        surface(NbGs) = surface(NbGs) + lo_EBSD.surfpix
                                        XGsum = XGsum + m * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YGsum = YGsum + t * lo_EBSD.stepY * lo_EBSD.surfpix

                                        PixInGrain(Nbl) = ipix

                                    Else
                                        Exit For
                                    End If
                                Next t
                            End If

                            'Next row below in order to increase the number of pixels in the grain

                            If sameg_down = False Then
                                For t = nbgim + 1 To lo_EBSD.NbpixY - 1
                                    If igrain(m, t) <> 0 Then
                                        Exit For
                                    End If
                                    ipix = t * lo_EBSD.NbpixX + m
                                    ' ipix - NbpixX selects the vertical boundary between rows t -
                                    ' 1 and t.
                                    If lo_EBSD.ttheta(ipix - lo_EBSD.NbpixX, 1) <= GrTolAng Then

                                        igrain(m, t) = igrain(m, nbgim)
                                        Nbl = Nbl + 1

                                        surface(NbGs) = surface(NbGs) + lo_EBSD.surfpix
                                        XGsum = XGsum + m * lo_EBSD.stepX * lo_EBSD.surfpix
                                        YGsum = YGsum + t * lo_EBSD.stepY * lo_EBSD.surfpix
                                        PixInGrain(Nbl) = ipix
                                    Else
                                        Exit For
                                    End If
                                Next t
                            End If

                            ' From here on, passes read their pixels from the queue.
                            jdir = 0
                        Next jk
                    Next ik
                End If
nnext:
                ' Runs after every column index, so nbgrain always holds the latest grain count,
                ' including for pixels that seeded nothing.
                nbgrain = NbGs
            Next i
        Next j
        Erase PixInGrain

        ' NbNbg is sized to the final grain count.
        ReDim NbNbg(nbgrain)

        FileClose(44)

        'Trim the arrays to the number of grains
        ReDim Preserve surface(NbGs)
        ' Trimming leaves indices 0 to NbGs, which matches the 1-based grain numbers.
        ReDim Preserve GrEul(NbGs)
        ReDim Preserve XG(NbGs)
        ReDim Preserve YG(NbGs)
        ReDim Preserve GrPha(NbGs)
        ReDim Preserve GrPhase(NbGs)
        ReDim Preserve NbPixInGrain(NbGs)
        ReDim Preserve AvBS(NbGs)
        ReDim Preserve AvBC(NbGs)
        ReDim Preserve AvMAD(NbGs)
        ReDim Preserve AvA12(NbGs)
        ReDim Preserve AvA13(NbGs)
        ReDim Preserve AvA21(NbGs)
        ReDim Preserve AvA23(NbGs)
        ReDim Preserve AvA33(NbGs)
        ReDim Preserve AvANorm(NbGs)
        ReDim Preserve AvATot(NbGs)
        ReDim Preserve AvDCL13(NbGs)
        ReDim Preserve AvDCL23(NbGs)
        ReDim Preserve AvDCL33(NbGs)

        ' And binds tighter than Or, so this reads (PGB And N_step = i_step) Or N_step = 0. With
        ' N_step = 0 the bar is closed even if PGB is False.
        If PGB = True And N_step = i_step Or N_step = 0 Then
            fin_PGB()
        End If

        ' These follow-up steps run only after the grain arrays and the pixel file are complete.
        exclude_NEW()

        ' The global step counter is incremented before it is passed on.
        I_Step_G += 1
        faitlamoyenne3(PGB, I_Step_G, N_Step_G)

    End Sub

#End Region

End Class

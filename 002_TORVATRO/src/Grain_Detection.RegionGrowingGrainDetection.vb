' Splits the EBSD map into grains by region growing. Each indexed pixel that has no label yet,
' taken in raster order, seeds a new grain number. The grain then grows through a queue of member
' pixels, each expanded by straight runs left, right, up and down that continue while the ttheta
' value crossed stays within GrTolAng and stop at any labelled pixel. While a grain grows, its
' area, weighted centroid and pixel bounding box are summed. When its queue runs out, the
' normalised sum of its pixels' quaternions gives its Euler angles, and its pixel list is appended
' to PixInGrain.Bin. Per-grain arrays are sized up front, the ones in the growth and trim blocks
' are doubled as needed and cut to the final count, and exclude then faitlamoyenne3 run on the
' results.
Imports Accord.Imaging.Converters

Partial Public Class Grain_Detection
    ''' <summary>
    ''' GrTolAng is the largest ttheta value a step may cross and stay in the same grain. PGB
    ''' switches the progress bar on, and i_step and N_step place this run within a multi-step
    ''' progress display.
    ''' </summary>
    Private Sub graindetection2(ByVal GrTolAng As Single, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal N_step As Integer = 0)

        Dim ij, ij1, ij2, ikl As Integer
        Dim leasticato, rightcato, upcato, downcato As Boolean
        Dim ix, iy As Integer
        Dim lol As Integer
        Dim ok As Integer
        Dim Q0, Q1, Q2, Q3 As Single
        Dim Qb As Weldetec
        Dim Rb(2, 2) As Single
        Dim grainlistify() As Single
        Dim grainlisti() As Single
        Dim grainlistj() As Integer
        Dim Nbgrainmax As Integer
        Dim ikla, numGr As Integer
        Dim nbquat As Integer
        Dim Xcentro As Single, Ycentro As Single
        Dim lis As Integer
        Dim lil As Integer
        Dim ijlg As Integer
        Dim iix, iiy As Single


        ' Frees channel 44 in case an earlier run left it open, because FileOpen raises an error
        ' on a file number that is already in use.
        FileClose(44)

        ' Each grain is written here as its grain number, its pixel count and then that many
        ' linear pixel indices (row * NbpixX + column), in grain order.
        FileOpen(44, mypath & "\PixInGrain.Bin", OpenMode.Binary)
        'lig 0 = nbpix in g1
        ' la suite les N° des pixes dans que les Ncol (nbpix in g1)
        ' lig 1 = nbpix in g2
        ' la suite les N° des pixes dans que les Ncol (nbpix in g2)

        Dim facteurImAc As Single
        facteurImAc = (EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX) / lo_EBSD.stepX

        numGr = 0

        ' A fresh igrain holds 0 everywhere, and the seed test and every run scan rely on 0
        ' meaning that a pixel has no label yet.
        ReDim igrain(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ReDim grainlistify(lo_EBSD.nbpix - 1)
        ReDim grainlisti(lo_EBSD.nbpix - 1)

        ikla = 0
        AvEllipticity = 0
        AvEllAngle = 0
        Erase surface
        Xcentro = 0
        Ycentro = 0
        Erase GrEul

        ReDim grainlistj(lo_EBSD.nbpix - 1)

        If PGB Then debut_PGB("Detecting Grains", i_step, N_step)

        ' Starting capacity of the per-grain arrays. The 30001st grain doubles it to 60000 at the
        ' growth block below.
        Nbgrainmax = 30000

        ReDim surface(Nbgrainmax)
        ReDim GrEul(Nbgrainmax)
        ReDim XG(Nbgrainmax)
        ReDim YG(Nbgrainmax)
        ReDim GrPha(Nbgrainmax)


        ReDim XminGrain(Nbgrainmax)
        ReDim YminGrain(Nbgrainmax)
        ReDim XmaxGrain(Nbgrainmax)
        ReDim YmaxGrain(Nbgrainmax)

        ReDim GrPhase(Nbgrainmax)

        ReDim GrGrandAxe(Nbgrainmax)
        ReDim GrpetitAxe(Nbgrainmax)
        ReDim GrElliptic(Nbgrainmax)
        ReDim GrEllAngle(Nbgrainmax)
        ReDim GrEllError(Nbgrainmax)
        ReDim NbPixInGrain(Nbgrainmax)



        ReDim AvBS(Nbgrainmax)
        ReDim AvBC(Nbgrainmax)
        ReDim AvMAD(Nbgrainmax)
        ReDim AvA11c(Nbgrainmax)
        ReDim AvA12c(Nbgrainmax)
        ReDim AvA13c(Nbgrainmax)
        ReDim AvA21c(Nbgrainmax)
        ReDim AvA22c(Nbgrainmax)
        ReDim AvA23c(Nbgrainmax)
        ReDim AvA31c(Nbgrainmax)
        ReDim AvA32c(Nbgrainmax)
        ReDim AvA33c(Nbgrainmax)

        ReDim AvA12(Nbgrainmax)
        ReDim AvA13(Nbgrainmax)
        ReDim AvA21(Nbgrainmax)

        ReDim AvA23(Nbgrainmax)
        ReDim AvA33(Nbgrainmax)
        ReDim AvANorm(Nbgrainmax)
        ReDim AvATot(Nbgrainmax)
        ReDim AvDCL13(Nbgrainmax)
        ReDim AvDCL23(Nbgrainmax)
        ReDim AvDCL33(Nbgrainmax)


        ' Progress advances once per row. The outer two loops only pick seeds; all growing happens
        ' inside the seed branch.
        For ij2 = 0 To lo_EBSD.NbpixY - 1
            If PGB Then active_PGB(ij2, lo_EBSD.NbpixY, i_step, N_step)
            For ij1 = 0 To lo_EBSD.NbpixX - 1
                ' A pixel seeds a grain only if no earlier grain has absorbed it and its phase is
                ' not 0.
                If (igrain(ij1, ij2) = 0) AndAlso (lo_EBSD.Phase(ij1, ij2) <> 0) Then

                    ij = ij2 * lo_EBSD.NbpixX + ij1

                    ' ok is a local that this method only ever sets to 0, so every seed opens a
                    ' new grain number, and numbering starts at 1.
                    If ok <> 1 Then
                        numGr = numGr + 1
                    End If

                    ' Labelling the seed before any expansion makes the run scans stop at it
                    ' instead of walking back through it.
                    igrain(ij1, ij2) = numGr

                    ' Capacity doubles whenever numGr passes it. ReDim Preserve keeps the values
                    ' already stored for earlier grains.
                    If numGr > Nbgrainmax Then
                        Nbgrainmax = Nbgrainmax + Nbgrainmax
                        ReDim Preserve surface(Nbgrainmax)
                        ReDim Preserve GrEul(Nbgrainmax)
                        ReDim Preserve XG(Nbgrainmax)
                        ReDim Preserve YG(Nbgrainmax)
                        ReDim Preserve GrPha(Nbgrainmax)
                        ReDim Preserve XminGrain(Nbgrainmax)
                        ReDim Preserve YminGrain(Nbgrainmax)
                        ReDim Preserve XmaxGrain(Nbgrainmax)
                        ReDim Preserve YmaxGrain(Nbgrainmax)
                        ReDim Preserve GrPhase(Nbgrainmax)
                        ReDim Preserve GrGrandAxe(Nbgrainmax)
                        ReDim Preserve GrpetitAxe(Nbgrainmax)
                        ReDim Preserve GrElliptic(Nbgrainmax)
                        ReDim Preserve GrEllAngle(Nbgrainmax)
                        ReDim Preserve GrEllError(Nbgrainmax)
                        ReDim Preserve NbPixInGrain(Nbgrainmax)
                        ReDim Preserve AvBS(Nbgrainmax)
                        ReDim Preserve AvBC(Nbgrainmax)
                        ReDim Preserve AvMAD(Nbgrainmax)
                        ReDim Preserve AvA12(Nbgrainmax)
                        ReDim Preserve AvA13(Nbgrainmax)
                        ReDim Preserve AvA21(Nbgrainmax)

                        ReDim Preserve AvA23(Nbgrainmax)
                        ReDim Preserve AvA33(Nbgrainmax)
                        ReDim Preserve AvANorm(Nbgrainmax)
                        ReDim Preserve AvATot(Nbgrainmax)
                        ReDim Preserve AvDCL13(Nbgrainmax)
                        ReDim Preserve AvDCL23(Nbgrainmax)
                        ReDim Preserve AvDCL33(Nbgrainmax)
                    End If

                    Q0 = 0
                    Q1 = 0
                    Q2 = 0
                    Q3 = 0

                    Xcentro = 0 'centre de gravitÃ© de chaque grain
                    Ycentro = 0
                    ' Area and centroid sums start from the seed. Each pixel adds surfpix to the
                    ' area and its position times step times surfpix to the sums, so XG and YG end
                    ' up as area-weighted mean positions in step units.
                    surface(numGr) = lo_EBSD.surfpix


                    Xcentro = ij1 * lo_EBSD.stepX * lo_EBSD.surfpix
                    Ycentro = ij2 * lo_EBSD.stepY * lo_EBSD.surfpix

                    ' The bounds start at the seed pixel, and each pixel added widens them.
                    XminGrain(numGr) = ij1
                    XmaxGrain(numGr) = ij1
                    YminGrain(numGr) = ij2
                    YmaxGrain(numGr) = ij2

                    ' lis = 1 marks the first pass, which expands the seed itself. nbquat counts
                    ' pixels added after the seed and is also their slot in grainlistj. lil is the
                    ' read cursor into that queue.
                    lis = 1
                    nbquat = 0
                    ok = 0
                    ReDim grainlistj(lo_EBSD.nbpix - 1)
                    lil = 0
                    ' The NbpixX * NbpixY passes only bound the work: each pass handles one queued
                    ' pixel, and the grain ends by jumping to laend once the queue is spent.
                    For ij1lgrainlistify = 0 To lo_EBSD.NbpixX - 1
                        For ij2lgrainlistify = 0 To lo_EBSD.NbpixY - 1


                            If lis <> 1 Then 'if not first passage
                                lil = lil + 1

                                If grainlistj Is Nothing Then
                                    ReDim grainlistj(lo_EBSD.nbpix - 1)
                                    ij = 0
                                ElseIf lil > nbquat Then
                                    ij = 0
                                Else
                                    ij = grainlistj(lil)
                                End If
                            Else
                                ' On the first pass ij still holds the seed index from the seed
                                ' branch, and slot 1 receives a copy of it.
                                grainlistj(1) = ij2 * lo_EBSD.NbpixX + ij1 'at first pass im puting in gj the central pixel used as initial filter in the main for
                            End If

                            leasticato = False
                            rightcato = False
                            upcato = False
                            downcato = False

                            ' Column 0 has no left neighbour. For example, with NbpixX = 100, ij =
                            ' 200 is column 0 of row 2.
                            If Int(ij Mod lo_EBSD.NbpixX) = 0 Then
                                leasticato = True

                            Else

                                ' A left step crosses the boundary between ij - 1 and ij, which
                                ' ttheta stores at index ij - 1, column 0.
                                If lo_EBSD.ttheta(ij - 1, 0) >= GrTolAng Then
                                    leasticato = True

                                End If
                            End If

                            ' Right column test: with NbpixX = 100, ij = 199 gives (199 + 1) Mod
                            ' 100 = 0, the last column of row 1.
                            If Int((ij + 1) Mod lo_EBSD.NbpixX) = 0 Then
                                rightcato = True

                            Else

                                If lo_EBSD.ttheta(ij, 0) >= GrTolAng Then
                                    rightcato = True
                                End If
                            End If

                            ' The first NbpixX indices form the top row, which has no neighbour
                            ' above.
                            If ij < lo_EBSD.NbpixX Then
                                upcato = True

                            Else

                                If lo_EBSD.ttheta(ij - lo_EBSD.NbpixX, 1) >= GrTolAng Then
                                    upcato = True

                                End If
                            End If


                            ' Indices from NbpixX * (NbpixY - 1) upward form the bottom row.
                            ' Column 1 of ttheta holds the boundary between a pixel and the one
                            ' below it.
                            If ij >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                downcato = True

                            Else

                                If lo_EBSD.ttheta(ij, 1) >= GrTolAng Then
                                    downcato = True

                                End If
                            End If


                            ix = Int(ij Mod lo_EBSD.NbpixX)
                            ' Int applied to the floating division floors it, which matches
                            ' integer division for these non-negative indices.
                            iy = Int(ij / lo_EBSD.NbpixX)
                            ' A grain finishes when its queue is spent (ij = 0 after the first
                            ' pass). It also finishes when the cursor reaches the count of indexed
                            ' pixels minus one, since no grain can grow beyond that.
                            If (ij = 0 And lis <> 1) Or (lil = lo_EBSD.nbpix - nbpixnonindex - 1 And lis <> 1) Then

                                'Ou in a changé de grain et on est au dernier pix et dernière correction sur le dernier "candidat"
                                XG(numGr) = Xcentro / surface(numGr)
                                YG(numGr) = Ycentro / surface(numGr)
                                Dim divid As Single
                                ' The seed and queue slots 1..nbquat hold the grain's pixels; their
                                ' quaternions are summed here.
                                For lol = 0 To nbquat
                                    ' Slot 0 is not filled until later in this block, so the
                                    ' seed's index is rebuilt from ij1 and ij2 here.
                                    ijlg = If(lol = 0, ij2 * lo_EBSD.NbpixX + ij1, grainlistj(lol))
                                    ix = ijlg Mod lo_EBSD.NbpixX
                                    iy = ijlg \ lo_EBSD.NbpixX
                                    Qb = EulToQuat(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                                    Q0 += Qb.q1 : Q1 += Qb.q2 : Q2 += Qb.q3 : Q3 += Qb.q4
                                Next
                                ' Normalises the summed quaternion to unit length. For example,
                                ' two identical pixels (1,0,0,0) sum to (2,0,0,0), whose norm 2
                                ' brings it back to (1,0,0,0).
                                divid = Math.Sqrt(Q0 * Q0 + Q1 * Q1 + Q2 * Q2 + Q3 * Q3)
                                Qb.q1 = Q0 / divid
                                Qb.q2 = Q1 / divid
                                Qb.q3 = Q2 / divid
                                Qb.q4 = Q3 / divid

                                Rb = QuatToMat(Qb)
                                GrEul(numGr) = MatToEul(Rb)
                                Xcentro = 0
                                Ycentro = 0

                                ' The grain's phase is read from slot 1. That slot holds the first
                                ' added pixel, or the seed copy from the first pass when nothing
                                ' was added.
                                ix = Int(grainlistj(1) Mod lo_EBSD.NbpixX)
                                iy = Int(grainlistj(1) / lo_EBSD.NbpixX)

                                If lo_EBSD.Phase(ix, iy) = 0 Then

                                    ok = 0
                                End If
                                GrPhase(numGr) = lo_EBSD.Phase(ix, iy)
                                ' Putting the seed in slot 0 makes slots 0..nbquat the full member
                                ' list written to the file.
                                grainlistj(0) = ij2 * lo_EBSD.NbpixX + ij1 ' car en fait on remembre sa position au dernier "candidat"
                                Erase grainlistify
                                Erase grainlisti
                                ReDim grainlistify(lo_EBSD.nbpix - 1)

                                ReDim grainlisti(lo_EBSD.nbpix - 1)
                                ikl = 0

                                If lil >= 0 Then
                                    ' After a normal finish lil = nbquat + 1, so the count
                                    ' includes the seed. For example, a seed plus 3 added pixels
                                    ' reads slots 1, 2 and 3, reaches lil = 4 > 3, and stores 4
                                    ' members.
                                    NbPixInGrain(numGr) = lil



                                    FilePut(44, numGr)

                                    ' When the grain stopped at the cap, slot lil is a member that
                                    ' was read but not expanded, so slots 0..lil are written, one
                                    ' more than NbPixInGrain.
                                    If lil = lo_EBSD.nbpix - nbpixnonindex - 1 Then
                                        FilePut(44, (NbPixInGrain(numGr) + 1))
                                        For lol = 0 To (NbPixInGrain(numGr))
                                            FilePut(44, grainlistj(lol))
                                        Next
                                    Else
                                        FilePut(44, NbPixInGrain(numGr))
                                        For lol = 0 To (NbPixInGrain(numGr) - 1)
                                            FilePut(44, grainlistj(lol))
                                        Next
                                    End If

                                End If

                                Erase grainlistj
                                ' Leaves both bounded loops at once. The next seed reallocates
                                ' grainlistj before using it.
                                GoTo laend
                            End If
                            ' The left run walks left from the current pixel. It stops at the
                            ' first labelled pixel or at the first boundary whose ttheta exceeds
                            ' GrTolAng, and gives every pixel it passes the current pixel's grain
                            ' number.
                            If leasticato = False Then
                                For icl = ix - 1 To 0 Step -1
                                    If igrain(icl, iy) <> 0 Then
                                        Exit For
                                    End If
                                    ijlg = iy * lo_EBSD.NbpixX + icl
                                    ' ttheta(ijlg, 0) is the boundary between icl and icl + 1, the
                                    ' step just taken.
                                    If lo_EBSD.ttheta(ijlg, 0) <= GrTolAng Then
                                        igrain(icl, iy) = igrain(ix, iy)


                                    Else
                                        Exit For
                                    End If

                                    ' The first added pixel overwrites slot 1, which held the seed
                                    ' copy. The seed is still counted through slot 0 and lol = 0.
                                    nbquat = nbquat + 1

                                    surface(numGr) = surface(numGr) + lo_EBSD.surfpix

                                    iix = icl
                                    iiy = iy
                                    Xcentro = Xcentro + (icl * lo_EBSD.stepX * lo_EBSD.surfpix)
                                    Ycentro = Ycentro + (iy * lo_EBSD.stepY * lo_EBSD.surfpix)

                                    grainlistj(nbquat) = ijlg

                                    'o en regle le sens de la nouvelle grain
                                    If iix < XminGrain(numGr) Then XminGrain(numGr) = iix
                                    If iiy < YminGrain(numGr) Then YminGrain(numGr) = iiy
                                    If iix > XmaxGrain(numGr) Then XmaxGrain(numGr) = iix
                                    If iiy > YmaxGrain(numGr) Then YmaxGrain(numGr) = iiy
                                Next
                            End If

                            If rightcato = False Then

                                ' The right run mirrors the left one. Here the step into icl
                                ' crosses the boundary stored at icl - 1.
                                For icl = ix + 1 To lo_EBSD.NbpixX - 1
                                    If igrain(icl, iy) <> 0 Then
                                        Exit For
                                    End If
                                    ijlg = iy * lo_EBSD.NbpixX + icl
                                    If lo_EBSD.ttheta(ijlg - 1, 0) <= GrTolAng Then
                                        igrain(icl, iy) = igrain(ix, iy)
                                    Else
                                        Exit For
                                    End If

                                    nbquat = nbquat + 1

                                    surface(numGr) = surface(numGr) + lo_EBSD.surfpix


                                    iix = icl
                                    iiy = iy
                                    Xcentro = Xcentro + (icl * lo_EBSD.stepX * lo_EBSD.surfpix)
                                    Ycentro = Ycentro + (iy * lo_EBSD.stepY * lo_EBSD.surfpix)
                                    grainlistj(nbquat) = ijlg
                                    'o en regle le sens de la nouvelle grain
                                    If iix < XminGrain(numGr) Then XminGrain(numGr) = iix
                                    If iiy < YminGrain(numGr) Then YminGrain(numGr) = iiy
                                    If iix > XmaxGrain(numGr) Then XmaxGrain(numGr) = iix
                                    If iiy > YmaxGrain(numGr) Then YmaxGrain(numGr) = iiy
                                Next
                            End If

                            If upcato = False Then
                                ' The upward run uses column 1 of ttheta. The step from row jcl +
                                ' 1 to row jcl crosses the boundary stored at jcl's own index.
                                For jcl = iy - 1 To 0 Step -1
                                    If igrain(ix, jcl) <> 0 Then
                                        Exit For
                                    End If
                                    ijlg = jcl * lo_EBSD.NbpixX + ix
                                    If lo_EBSD.ttheta(ijlg, 1) <= GrTolAng Then
                                        igrain(ix, jcl) = igrain(ix, iy)
                                    Else
                                        Exit For
                                    End If

                                    nbquat = nbquat + 1

                                    surface(numGr) = surface(numGr) + lo_EBSD.surfpix


                                    iix = ix
                                    iiy = jcl
                                    Xcentro = Xcentro + (ix * lo_EBSD.stepX * lo_EBSD.surfpix)
                                    Ycentro = Ycentro + (jcl * lo_EBSD.stepY * lo_EBSD.surfpix)
                                    grainlistj(nbquat) = ijlg
                                    'o en regle le sens de la nouvelle grain
                                    If iix < XminGrain(numGr) Then XminGrain(numGr) = iix
                                    If iiy < YminGrain(numGr) Then YminGrain(numGr) = iiy
                                    If iix > XmaxGrain(numGr) Then XmaxGrain(numGr) = iix
                                    If iiy > YmaxGrain(numGr) Then YmaxGrain(numGr) = iiy
                                Next
                            End If

                            If downcato = False Then

                                ' The downward run reads the boundary stored at the row above jcl,
                                ' which is the step just crossed.
                                For jcl = iy + 1 To lo_EBSD.NbpixY - 1

                                    If igrain(ix, jcl) <> 0 Then
                                        Exit For
                                    End If
                                    ijlg = jcl * lo_EBSD.NbpixX + ix
                                    If lo_EBSD.ttheta(ijlg - lo_EBSD.NbpixX, 1) <= GrTolAng Then
                                        igrain(ix, jcl) = igrain(ix, iy)


                                    Else
                                        Exit For
                                    End If

                                    nbquat = nbquat + 1

                                    surface(numGr) = surface(numGr) + lo_EBSD.surfpix

                                    iix = ix
                                    iiy = jcl
                                    Xcentro = Xcentro + (ix * lo_EBSD.stepX * lo_EBSD.surfpix)
                                    Ycentro = Ycentro + (jcl * lo_EBSD.stepY * lo_EBSD.surfpix)
                                    grainlistj(nbquat) = ijlg
                                    'o en regle le sens de la nouvelle grain
                                    If iix < XminGrain(numGr) Then XminGrain(numGr) = iix
                                    If iiy < YminGrain(numGr) Then YminGrain(numGr) = iiy
                                    If iix > XmaxGrain(numGr) Then XmaxGrain(numGr) = iix
                                    If iiy > YmaxGrain(numGr) Then YmaxGrain(numGr) = iiy

                                Next
                            End If
                            ' After the seed pass, every later pass takes its pixel from the queue
                            ' through lil.
                            lis = 0
                        Next


                    Next

                End If
laend:
                ' nbgrain is refreshed after every pixel of the outer scan, so it equals numGr
                ' when the loops end.
                nbgrain = numGr
            Next
        Next
        Erase grainlistj
        ' Dividing only when ikla is positive avoids a division by zero when no grain fed the
        ' ellipse averages.
        If ikla > 0 Then
            AvEllipticity = AvEllipticity / ikla
            AvEllAngle = AvEllAngle / ikla
        End If
        ReDim NbNbg(nbgrain)


        FileClose(44)

        'nbgrain recalé ci-dessous donc on réduit aux nbgrains
        ReDim Preserve surface(numGr)
        ReDim Preserve GrEul(numGr)
        ReDim Preserve XG(numGr)
        ReDim Preserve YG(numGr)
        ReDim Preserve GrPha(numGr)

        ReDim Preserve XminGrain(numGr)
        ReDim Preserve YminGrain(numGr)
        ReDim Preserve XmaxGrain(numGr)
        ReDim Preserve YmaxGrain(numGr)

        ReDim Preserve GrPhase(numGr)

        ReDim Preserve GrGrandAxe(numGr)
        ReDim Preserve GrpetitAxe(numGr)
        ReDim Preserve GrElliptic(numGr)
        ReDim Preserve GrEllAngle(numGr)
        ReDim Preserve GrEllError(numGr)
        ReDim Preserve NbPixInGrain(numGr)

        ReDim Preserve AvBS(numGr)
        ReDim Preserve AvBC(numGr)
        ReDim Preserve AvMAD(numGr)
        ReDim Preserve AvA12(numGr)
        ReDim Preserve AvA13(numGr)
        ReDim Preserve AvA21(numGr)

        ReDim Preserve AvA23(numGr)
        ReDim Preserve AvA33(numGr)
        ReDim Preserve AvANorm(numGr)
        ReDim Preserve AvATot(numGr)
        ReDim Preserve AvDCL13(numGr)
        ReDim Preserve AvDCL23(numGr)
        ReDim Preserve AvDCL33(numGr)


        ' And binds tighter than Or here, so fin_PGB runs whenever N_step is 0 even if PGB is
        ' False. Otherwise it needs PGB with the last step.
        If PGB = True And (N_step = i_step) Or N_step = 0 Then
            fin_PGB()
        End If
        ' These run only after the pixel file is closed and the arrays trimmed, so they see the
        ' final grain count. I_Step_G advances before faitlamoyenne3 receives it.
        Call exclude()
        I_Step_G = I_Step_G + 1
        faitlamoyenne3(PGB, I_Step_G, N_Step_G)

    End Sub


End Class

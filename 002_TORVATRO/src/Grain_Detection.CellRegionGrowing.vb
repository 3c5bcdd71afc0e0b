' Splits an EBSD map into cells by region growing. A raster scan seeds a new cell at each
' unlabelled pixel with a nonzero phase. A queue of linear pixel indices then grows that cell
' along rows and columns, across neighbour pairs whose misorientation in lo_EBSD.ttheta stays
' within the tolerance. While it grows, pixels are labelled in icell, and area, centroid sums and
' bounding boxes build up in class-level per-cell arrays. When the queue runs out, the cell gets
' its centroid, its mean orientation as Euler angles, its parent grain and phase, and its pixel
' list is appended to PixInCell2.Bin; at the end every per-cell array is trimmed to the cell
' count.
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics.Filters
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Math.Decompositions
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports PureHDF
Imports PureHDF.VFD

Partial Public Class Grain_Detection

    'cell detection : Skubic 2006
    Private Sub celldetection(ByVal GrTolAng As Single, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal N_step As Integer = 0)
        ' Declared without a value, so it starts at 0, and this method only ever sets it to 0
        ' again; the test below therefore increments IndexCell for each seed, and cells are
        ' numbered from 1.
        Dim ifirst As Integer
        Dim ptsx As Single
        Dim ptsy As Single
        Dim startc As Integer
        Dim TempArctan As Single
        ' Closing file number 44 first keeps the open below from failing if an earlier run left
        ' that number in use.
        FileClose(44)
        ' Gets one binary record per cell, written with FilePut in cell order: the cell index, its
        ' pixel count, then that many linear pixel indices.
        FileOpen(44, mypath & "\PixInCell2.Bin", OpenMode.Binary)
        Dim widthpix As Single = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX / lo_EBSD.stepX

        ' Number of the cell being grown; 0 stays reserved in icell to mean "no cell", so real
        ' cells start at 1.
        Dim IndexCell As Integer = 0
        Dim iend As Integer
        Dim pointc As Integer
        Dim colonne As Integer
        Dim lignesoudeLeft As Boolean
        Dim lignesoudeTop As Boolean
        Dim lignesoudeRight As Boolean
        Dim lignesoudeBottom As Boolean
        Dim pointV2 As Integer
        Dim ux As Single
        Dim uy As Single
        Dim uz As Single
        Dim uw As Single
        Dim GX As Single
        Dim GY As Single
        Dim Qmoyen As Weldetec
        Dim MatTemp(2, 2) As Single
        Dim n_point As Integer
        Dim GX_stand(lo_EBSD.nbpix - 1) As Single
        Dim GY_stand(lo_EBSD.nbpix - 1) As Single
        Dim IcellCorner As Integer
        Dim nbpixinc As Integer = 0
        AvEllipticity = 0
        AvEllAngle = 0
        surface = Nothing
        GX = Nothing
        GY = Nothing
        GrEul = Nothing
        ' Queue of linear pixel indices (row * NbpixX + column) for the current cell, sized to the
        ' whole map so a single cell can hold every pixel.
        Dim PtsXY(lo_EBSD.nbpix - 1) As Integer

        If PGB Then
            debut_PGB("Detecting Cells", i_step, N_step)
        End If

        ' Arrays get indices 0..nbcellmax, and this capacity is doubled inside the scan whenever
        ' IndexCell passes it.
        Dim nbcellmax As Integer = 30000 ' faire un reTupe si n>nbcellmax

        ' Per-cell arrays are indexed by cell number, so slot 0 is never filled by a cell.
        ReDim XminGrain(nbcellmax)
        ReDim YminGrain(nbcellmax)
        ReDim XmaxGrain(nbcellmax)
        ReDim YmaxGrain(nbcellmax)
        ReDim GrPhase(nbcellmax)
        ReDim GrGrandAxe(nbcellmax)
        ReDim GrpetitAxe(nbcellmax)
        ReDim GrElliptic(nbcellmax)
        ReDim GrEllAngle(nbcellmax)
        ReDim GrEllError(nbcellmax)
        ReDim NbPixInGrain(nbcellmax)
        ReDim AvBS(nbcellmax)
        ReDim AvBC(nbcellmax)
        ReDim AvMAD(nbcellmax)

        ReDim AvA12(nbcellmax)
        ReDim AvA13(nbcellmax)
        ReDim AvA21(nbcellmax)
        ReDim AvA23(nbcellmax)
        ReDim AvA33(nbcellmax)
        ReDim AvANorm(nbcellmax)
        ReDim AvATot(nbcellmax)
        ReDim AvDCL13(nbcellmax)
        ReDim AvDCL23(nbcellmax)
        ReDim AvDCL33(nbcellmax)
        ReDim AvA11c(nbcellmax)
        ReDim AvA12c(nbcellmax)
        ReDim AvA13c(nbcellmax)
        ReDim AvA21c(nbcellmax)
        ReDim AvA22c(nbcellmax)
        ReDim AvA23c(nbcellmax)
        ReDim AvA31c(nbcellmax)
        ReDim AvA32c(nbcellmax)
        ReDim AvA33c(nbcellmax)

        ReDim cell_in_grain(nbcellmax)

        ' Fresh label map, all 0: a pixel holding 0 is still free to seed or join a cell, and any
        ' other value is the number of the cell that took it.
        ReDim icell(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ReDim cellEul(nbcellmax)
        ReDim surface_cell(nbcellmax)
        ReDim GrSize_cell(nbcellmax)
        ReDim XG_cell(nbcellmax)
        ReDim YG_cell(nbcellmax)
        ReDim phase_cell(nbcellmax)

        ' Raster scan in row order; each pixel that is unlabelled and has a nonzero phase seeds a
        ' new cell, while labelled pixels are skipped because an earlier cell already claimed
        ' them.
        For iy = 0 To lo_EBSD.NbpixY - 1
            If PGB Then
                ' The progress bar advances once per map row.
                active_PGB(iy, lo_EBSD.NbpixY, i_step, N_step) 'pour la barre de progression
            End If

            For ix = 0 To lo_EBSD.NbpixX - 1

                If icell(ix, iy) = 0 Then
                    If lo_EBSD.Phase(ix, iy) <> 0 Then
                        ' Linear index; for example, with NbpixX = 100 the pixel at column 5, row
                        ' 2 gives 2*100+5 = 205.
                        startc = iy * lo_EBSD.NbpixX + ix 'number of the studied pixel

                        If ifirst <> 1 Then
                            IndexCell += 1
                        End If

                        icell(ix, iy) = IndexCell

                        ' Capacity doubles, e.g. 30000 becomes 60000 when cell 30001 is seeded,
                        ' and Preserve keeps the values already stored.
                        If IndexCell > nbcellmax Then
                            nbcellmax = nbcellmax + nbcellmax
                            ReDim Preserve surface_cell(nbcellmax)
                            ReDim Preserve cellEul(nbcellmax)
                            ReDim Preserve XG_cell(nbcellmax)
                            ReDim Preserve YG_cell(nbcellmax)
                            ReDim Preserve phase_cell(nbcellmax)
                            ReDim Preserve cell_in_grain(nbcellmax)
                            ReDim Preserve XminGrain(nbcellmax)
                            ReDim Preserve YminGrain(nbcellmax)
                            ReDim Preserve XmaxGrain(nbcellmax)
                            ReDim Preserve YmaxGrain(nbcellmax)
                            ReDim Preserve GrPhase(nbcellmax)
                            ReDim Preserve GrGrandAxe(nbcellmax)
                            ReDim Preserve GrpetitAxe(nbcellmax)
                            ReDim Preserve GrElliptic(nbcellmax)
                            ReDim Preserve GrEllAngle(nbcellmax)
                            ReDim Preserve GrEllError(nbcellmax)
                            ReDim Preserve NbPixInGrain(nbcellmax)
                            ReDim Preserve AvBS(nbcellmax)
                            ReDim Preserve AvBC(nbcellmax)
                            ReDim Preserve AvMAD(nbcellmax)

                            ReDim Preserve AvA12(nbcellmax)
                            ReDim Preserve AvA13(nbcellmax)
                            ReDim Preserve AvA21(nbcellmax)
                            ReDim Preserve AvA23(nbcellmax)
                            ReDim Preserve AvA33(nbcellmax)
                            ReDim Preserve AvANorm(nbcellmax)
                            ReDim Preserve AvATot(nbcellmax)
                            ReDim Preserve AvDCL13(nbcellmax)
                            ReDim Preserve AvDCL23(nbcellmax)
                            ReDim Preserve AvDCL33(nbcellmax)

                        End If

                        ' Quaternion sums for the mean orientation restart at zero for each cell.
                        ux = 0
                        uy = 0
                        uz = 0
                        uw = 0
                        GX = 0
                        GY = 0
                        ' The seed adds one pixel of area; GX and GY collect area-weighted
                        ' positions in map units (index times step) for the centroid computed when
                        ' the cell ends.
                        surface_cell(IndexCell) = lo_EBSD.surfpix
                        GX = ix * lo_EBSD.stepX * lo_EBSD.surfpix
                        GY = iy * lo_EBSD.stepY * lo_EBSD.surfpix

                        ' Bounds start at the seed, and walked pixels widen them.
                        XminGrain(IndexCell) = ix
                        XmaxGrain(IndexCell) = ix
                        YminGrain(IndexCell) = iy
                        YmaxGrain(IndexCell) = iy
                        ' IcellCorner = 1 marks the first pass, which works on the seed instead of
                        ' reading the next queue slot.
                        IcellCorner = 1
                        ' n_point is the last filled queue slot and colonne the slot being
                        ' processed, so colonne trails n_point until the queue is exhausted.
                        n_point = 0
                        ifirst = 0
                        ' Each cell gets a new zero-filled queue; unfilled slots read as 0, which
                        ' the end test below relies on.
                        ReDim PtsXY(lo_EBSD.nbpix - 1)
                        colonne = 0
                        ' Neither counter is used inside; together they allow NbpixX × NbpixY
                        ' passes, one queued pixel per pass, which is enough for a cell covering
                        ' the whole map.
                        For itmp = 0 To lo_EBSD.NbpixX - 1
                            For itmp2 = 0 To lo_EBSD.NbpixY - 1

                                If IcellCorner <> 1 Then
                                    colonne += 1
                                    If Not PtsXY Is Nothing Then
                                        startc = PtsXY(colonne)
                                    Else
                                        ReDim PtsXY(lo_EBSD.nbpix - 1)
                                        startc = 0
                                    End If
                                Else
                                    ' On the first pass, slot 0 receives the seed, and startc
                                    ' still holds the seed index set above.
                                    PtsXY(0) = iy * lo_EBSD.NbpixX + ix
                                End If

                                ' A wall flag blocks growth in one direction, at the map edge or
                                ' where the neighbour pair's ttheta reaches GrTolAng; the code
                                ' reads ttheta(k, 0) as the pair k and k+1, and ttheta(k, 1) as
                                ' the pair k and k+NbpixX.
                                lignesoudeLeft = False
                                lignesoudeTop = False
                                lignesoudeRight = False
                                lignesoudeBottom = False

                                ' Column 0 has no left neighbour; catching it here stops startc-1
                                ' from reaching the last pixel of the previous row.
                                If Int(startc Mod (lo_EBSD.NbpixX)) = 0 Then
                                    lignesoudeLeft = True
                                ElseIf lo_EBSD.ttheta(startc - 1, 0) >= GrTolAng Then 'gauche
                                    lignesoudeLeft = True
                                End If

                                ' Last column, where startc+1 is a multiple of NbpixX, e.g. 199
                                ' with NbpixX = 100.
                                If Int((startc + 1) Mod lo_EBSD.NbpixX) = 0 Then
                                    lignesoudeRight = True
                                ElseIf lo_EBSD.ttheta(startc, 0) >= GrTolAng Then 'droite
                                    lignesoudeRight = True
                                End If

                                ' The first row has no pixel above, so startc - NbpixX is never
                                ' evaluated there.
                                If startc < lo_EBSD.NbpixX Then
                                    lignesoudeTop = True
                                ElseIf lo_EBSD.ttheta(startc - lo_EBSD.NbpixX, 1) >= GrTolAng Then 'haut
                                    lignesoudeTop = True
                                End If

                                ' The last row starts at NbpixX*(NbpixY-1), e.g. 4900 for a 100 ×
                                ' 50 map, so startc + NbpixX is only used inside the map.
                                If startc >= lo_EBSD.NbpixX * (lo_EBSD.NbpixY - 1) Then
                                    lignesoudeBottom = True
                                ElseIf lo_EBSD.ttheta(startc, 1) >= GrTolAng Then 'bas
                                    lignesoudeBottom = True
                                End If

                                ' Back to column and row: 205 gives column 205 Mod 100 = 5 and row
                                ' Int(2.05) = 2.
                                pointc = Int(startc Mod lo_EBSD.NbpixX)
                                iend = Int(startc / lo_EBSD.NbpixX)

                                ' The cell ends when the next slot was never filled and reads 0,
                                ' or when colonne reaches nbpix - nbpixnonindex - 1; in the first
                                ' case colonne is n_point + 1, the number of pixels in the cell.
                                If (startc = 0 And IcellCorner <> 1) Or (colonne = lo_EBSD.nbpix - nbpixnonindex - 1 And IcellCorner <> 1) Then

                                    ' Area-weighted centroid: with surfpix = 1, stepX = 0.5 and
                                    ' pixels in columns 2 and 3, GX = 1 + 1.5 = 2.5 and the
                                    ' surface is 2, so XG_cell = 1.25.
                                    XG_cell(IndexCell) = GX / surface_cell(IndexCell)
                                    YG_cell(IndexCell) = GY / surface_cell(IndexCell)


                                    ' Slots 0..n_point of the queue hold the cell's pixels; their quaternions are
                                    ' summed, then normalised below into the mean orientation.
                                    For i = 0 To n_point
                                        pointc = PtsXY(i) Mod lo_EBSD.NbpixX
                                        iend = PtsXY(i) \ lo_EBSD.NbpixX
                                        Dim qp As Weldetec = EulToQuat(lo_EBSD.Phi1(pointc, iend), lo_EBSD.Phi0(pointc, iend), lo_EBSD.Phi2(pointc, iend))
                                        ux += qp.q1 : uy += qp.q2 : uz += qp.q3 : uw += qp.q4
                                    Next
                                    ' Dividing the summed quaternion by its length gives the mean;
                                    ' e.g. two copies of (1,0,0,0) sum to (2,0,0,0), whose length
                                    ' is 2, so the mean is (1,0,0,0).
                                    TempArctan = Math.Sqrt(ux * ux + uy * uy + uz * uz + uw * uw)
                                    Qmoyen.q1 = ux / TempArctan
                                    Qmoyen.q2 = uy / TempArctan
                                    Qmoyen.q3 = uz / TempArctan
                                    Qmoyen.q4 = uw / TempArctan

                                    ' The mean quaternion is turned into a rotation matrix and
                                    ' then into the Euler angles stored for the cell.
                                    MatTemp = QuatToMat(Qmoyen)
                                    cellEul(IndexCell) = MatToEul(MatTemp)
                                    ' Reset so the next cell's centroid sums start from zero.
                                    GX = 0
                                    GY = 0


                                    pointc = Int(PtsXY(0) Mod lo_EBSD.NbpixX)
                                    iend = Int(PtsXY(0) / lo_EBSD.NbpixX)

                                    ' Parent grain and phase are taken from the pixel in slot 0.
                                    cell_in_grain(IndexCell) = igrain(pointc, iend)
                                    If lo_EBSD.Phase(pointc, iend) = 0 Then
                                        ifirst = 0
                                    End If
                                    GrPhase(IndexCell) = lo_EBSD.Phase(pointc, iend) ' le groupe contient la phase de chaque grain


                                    ReDim GX_stand(lo_EBSD.nbpix - 1)
                                    ReDim GY_stand(lo_EBSD.nbpix - 1)

                                    ' colonne is not negative at this point, so a record is
                                    ' written for each cell; seed plus two neighbours fills slots
                                    ' 0..2 and ends with colonne = 3.
                                    If colonne >= 0 Then
                                        NbPixInGrain(IndexCell) = colonne
                                        FilePut(44, IndexCell)
                                        ' When the end comes through the slot limit, the pixel in
                                        ' slot colonne still belongs to the cell, so the count is
                                        ' colonne + 1.
                                        If colonne = lo_EBSD.nbpix - nbpixnonindex - 1 Then
                                            NbPixInGrain(IndexCell) = colonne + 1
                                            FilePut(44, NbPixInGrain(IndexCell))
                                            For i = 0 To NbPixInGrain(IndexCell) - 1
                                                FilePut(44, PtsXY(i))
                                            Next
                                        Else
                                            FilePut(44, NbPixInGrain(IndexCell))
                                            For i = 0 To NbPixInGrain(IndexCell) - 1
                                                FilePut(44, PtsXY(i))
                                            Next
                                        End If

                                    End If
                                    ' The queue is dropped before the jump, and the next seed
                                    ' allocates a new one.
                                    PtsXY = Nothing
                                    ' Leaves both inner loops and resumes the raster scan at the
                                    ' next pixel.
                                    GoTo benjump  'on va au cellule suivante ou on break dans le treudion
                                End If

                                ' Each direction walks a straight line from the current pixel
                                ' until it meets a labelled pixel or a neighbour pair whose ttheta
                                ' exceeds GrTolAng; every pixel passed is labelled, queued and
                                ' added to the area, centroid sums and bounds. Because each step
                                ' compares only adjacent pixels, orientation can drift across a
                                ' cell as long as each step stays within tolerance.
                                If lignesoudeLeft = False Then

                                    For ic = pointc - 1 To 0 Step -1
                                        If icell(ic, iend) <> 0 Then
                                            Exit For
                                        End If

                                        pointV2 = iend * lo_EBSD.NbpixX + ic
                                        ' A leftward step from ic+1 to ic uses the pair stored at
                                        ' pointV2, the index of ic.
                                        If Not (lo_EBSD.ttheta(pointV2, 0) <= GrTolAng) Then
                                            Exit For
                                        End If
                                        ' The current pixel's label is IndexCell, because only
                                        ' this cell's pixels are ever queued.
                                        icell(ic, iend) = icell(pointc, iend)
                                        n_point += 1
                                        surface_cell(IndexCell) = surface_cell(IndexCell) + lo_EBSD.surfpix
                                        ptsx = ic
                                        ptsy = iend
                                        GX = GX + ic * lo_EBSD.stepX * lo_EBSD.surfpix
                                        GY = GY + iend * lo_EBSD.stepY * lo_EBSD.surfpix
                                        PtsXY(n_point) = pointV2

                                        If ptsx < XminGrain(IndexCell) Then XminGrain(IndexCell) = ptsx
                                        If ptsy < YminGrain(IndexCell) Then YminGrain(IndexCell) = ptsy
                                        If ptsx > XmaxGrain(IndexCell) Then XmaxGrain(IndexCell) = ptsx
                                        If ptsy > YmaxGrain(IndexCell) Then YmaxGrain(IndexCell) = ptsy
                                    Next
                                End If

                                If lignesoudeRight = False Then
                                    For ic = pointc + 1 To lo_EBSD.NbpixX - 1
                                        If icell(ic, iend) <> 0 Then
                                            Exit For
                                        End If
                                        pointV2 = iend * lo_EBSD.NbpixX + ic
                                        ' A rightward step from ic-1 to ic uses the pair stored at
                                        ' pointV2 - 1.
                                        If Not (lo_EBSD.ttheta(pointV2 - 1, 0) <= GrTolAng) Then
                                            Exit For
                                        End If
                                        icell(ic, iend) = icell(pointc, iend)
                                        n_point += 1
                                        surface_cell(IndexCell) = surface_cell(IndexCell) + lo_EBSD.surfpix
                                        ptsx = ic
                                        ptsy = iend
                                        GX = GX + ic * lo_EBSD.stepX * lo_EBSD.surfpix
                                        GY = GY + iend * lo_EBSD.stepY * lo_EBSD.surfpix

                                        PtsXY(n_point) = pointV2

                                        If ptsx < XminGrain(IndexCell) Then XminGrain(IndexCell) = ptsx
                                        If ptsy < YminGrain(IndexCell) Then YminGrain(IndexCell) = ptsy
                                        If ptsx > XmaxGrain(IndexCell) Then XmaxGrain(IndexCell) = ptsx
                                        If ptsy > YmaxGrain(IndexCell) Then YmaxGrain(IndexCell) = ptsy

                                    Next
                                End If

                                If lignesoudeTop = False Then
                                    For ic = iend - 1 To 0 Step -1
                                        If icell(pointc, ic) <> 0 Then
                                            Exit For
                                        End If

                                        pointV2 = ic * lo_EBSD.NbpixX + pointc

                                        ' An upward step from row ic+1 to row ic uses the vertical
                                        ' pair stored at the upper pixel, pointV2.
                                        If Not (lo_EBSD.ttheta(pointV2, 1) <= GrTolAng) Then
                                            Exit For
                                        End If

                                        icell(pointc, ic) = icell(pointc, iend)
                                        n_point += 1
                                        surface_cell(IndexCell) = surface_cell(IndexCell) + lo_EBSD.surfpix
                                        ptsx = pointc
                                        ptsy = ic
                                        GX = GX + pointc * lo_EBSD.stepX * lo_EBSD.surfpix
                                        GY = GY + ic * lo_EBSD.stepY * lo_EBSD.surfpix
                                        PtsXY(n_point) = pointV2

                                        If ptsx < XminGrain(IndexCell) Then XminGrain(IndexCell) = ptsx
                                        If ptsy < YminGrain(IndexCell) Then YminGrain(IndexCell) = ptsy
                                        If ptsx > XmaxGrain(IndexCell) Then XmaxGrain(IndexCell) = ptsx
                                        If ptsy > YmaxGrain(IndexCell) Then YmaxGrain(IndexCell) = ptsy
                                    Next
                                End If

                                If lignesoudeBottom = False Then
                                    For ic = iend + 1 To lo_EBSD.NbpixY - 1
                                        If icell(pointc, ic) <> 0 Then
                                            Exit For
                                        End If

                                        pointV2 = ic * lo_EBSD.NbpixX + pointc
                                        ' A downward step uses the vertical pair stored at the
                                        ' pixel above, pointV2 - NbpixX.
                                        If Not (lo_EBSD.ttheta(pointV2 - lo_EBSD.NbpixX, 1) <= GrTolAng) Then
                                            Exit For
                                        End If
                                        icell(pointc, ic) = icell(pointc, iend)
                                        n_point += 1
                                        surface_cell(IndexCell) = surface_cell(IndexCell) + lo_EBSD.surfpix
                                        ptsx = pointc
                                        ptsy = ic
                                        GX = GX + pointc * lo_EBSD.stepX * lo_EBSD.surfpix
                                        GY = GY + ic * lo_EBSD.stepY * lo_EBSD.surfpix

                                        PtsXY(n_point) = pointV2

                                        If ptsx < XminGrain(IndexCell) Then XminGrain(IndexCell) = ptsx
                                        If ptsy < YminGrain(IndexCell) Then YminGrain(IndexCell) = ptsy
                                        If ptsx > XmaxGrain(IndexCell) Then XmaxGrain(IndexCell) = ptsx
                                        If ptsy > YmaxGrain(IndexCell) Then YmaxGrain(IndexCell) = ptsy
                                    Next
                                End If
                                ' From here on, each pass takes its pixel from the queue.
                                IcellCorner = 0
                            Next
                        Next
                    End If
                End If
' Reached after every pixel of the scan, whether or not it seeded a cell, so nbcell always holds
' the latest cell number.
benjump:

                nbcell = IndexCell
            Next
        Next

        PtsXY = Nothing

        ' Divides only when the count is positive, which avoids a division by zero.
        If nbpixinc > 0 Then
            AvEllipticity /= nbpixinc
            AvEllAngle /= nbpixinc
        End If
        ' Closing file 44 completes the per-cell records written during the scan.
        FileClose(44)
        ' Trims each array to indices 0..IndexCell; if no cell was found, IndexCell is 0 and each
        ' array keeps a single slot.
        ReDim Preserve surface_cell(IndexCell)
        ReDim Preserve cellEul(IndexCell)
        ReDim Preserve XG_cell(IndexCell)
        ReDim Preserve YG_cell(IndexCell)
        ReDim Preserve phase_cell(IndexCell)
        ReDim Preserve cell_in_grain(IndexCell)
        ReDim Preserve XminGrain(IndexCell)
        ReDim Preserve YminGrain(IndexCell)
        ReDim Preserve XmaxGrain(IndexCell)
        ReDim Preserve YmaxGrain(IndexCell)
        ReDim Preserve GrPhase(IndexCell)
        ReDim Preserve GrGrandAxe(IndexCell)
        ReDim Preserve GrpetitAxe(IndexCell)
        ReDim Preserve GrElliptic(IndexCell)
        ReDim Preserve GrEllAngle(IndexCell)
        ReDim Preserve GrEllError(IndexCell)
        ReDim Preserve NbPixInGrain(IndexCell)
        ReDim Preserve AvBS(IndexCell)
        ReDim Preserve AvBC(IndexCell)
        ReDim Preserve AvMAD(IndexCell)

        ReDim Preserve AvA12(IndexCell)
        ReDim Preserve AvA13(IndexCell)
        ReDim Preserve AvA21(IndexCell)
        ReDim Preserve AvA23(IndexCell)
        ReDim Preserve AvA33(IndexCell)
        ReDim Preserve AvANorm(IndexCell)
        ReDim Preserve AvATot(IndexCell)
        ReDim Preserve AvDCL13(IndexCell)
        ReDim Preserve AvDCL23(IndexCell)
        ReDim Preserve AvDCL33(IndexCell)
        ' And binds tighter than Or, so this reads (PGB And N_step = i_step) Or N_step = 0: the
        ' bar closes on the last step of a series, and also whenever N_step is 0, even if PGB is
        ' False.
        If PGB And N_step = i_step Or N_step = 0 Then
            fin_PGB()
        End If
        ' Counts one more finished detection step in the class-level I_Step_G.
        I_Step_G += 1
    End Sub

End Class

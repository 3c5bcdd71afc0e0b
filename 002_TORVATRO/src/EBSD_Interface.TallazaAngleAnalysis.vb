' Builds one boundary segment for each pair of neighbouring grains in an EBSD grain map, then
' draws the segment normals as an overlay layer. Analyse_TALLAZA reads each grain's pixel list
' from PixInGrain2.Bin and records every interior pixel whose four-neighbour lies in another
' grain. It then groups those points by neighbouring grain into the lesjdg arrays and fills each
' segment with disorientations in degrees, a mean normal angle, line-fit scores and pairwise
' axis-angle statistics. OrderPoints, NearestPoint, Dist and ComputeAnglesStats are its helpers.
' The method needs igrain, lo_EBSD, nbgrain and mypath to be filled first, and it replaces the
' form's Normals layer in listlayer.
Imports System.Windows.Forms.ListView
Imports Accord.Statistics
Imports Accord.Math
Imports Accord.Math.Geometry
Imports System.Drawing.Drawing2D
Imports System.Data
Imports Accord.Statistics.Models.Regression.Linear
Imports Accord.Statistics.Testing
Imports System.Drawing.Imaging
Imports Accord.Math.Decompositions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.DataSets
Imports Accord.Math.Optimization

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in passes that share the per-grain lists: reading the file and detecting boundaries,
    ''' grouping by neighbour grain, per-segment averages, line-fit and axis statistics, and
    ''' drawing. Every pass indexes grains from 1 to nbgrain, so index 0 of each per-grain array is
    ''' never filled.
    ''' </summary>
    Private Sub Analyse_TALLAZA()

        Dim xx As Integer
        Dim yy As Integer
        Dim contourindex As Integer
        Dim nbpix As Integer
        Dim pixnumber() As Integer
        ' alljdgPix2 gets the neighbour grain id of every boundary event, repeats included;
        ' alljdgPix later keeps each id once and drives the number of segments per grain.
        Dim alljdgPix(nbgrain) As List(Of Integer)
        Dim alljdgPix2(nbgrain) As List(Of Integer)

        'spatial data
        Dim lesbordure(nbgrain) As List(Of String)
        ' The lists below are parallel: each boundary event appends exactly one entry to every one
        ' of them, so index j means the same event in all of them. The sides that did not create
        ' the event hold 0, Nothing or -1.
        Dim lespoints(nbgrain) As List(Of PointF)
        Dim lesdisorientationD(nbgrain) As List(Of Single)
        Dim lesdisorientationG(nbgrain) As List(Of Single)
        Dim lesdisorientationH(nbgrain) As List(Of Single)
        Dim lesdisorientationB(nbgrain) As List(Of Single)
        Dim lesaxesD(nbgrain) As List(Of vecteur)
        Dim lesaxesG(nbgrain) As List(Of vecteur)
        Dim lesaxesH(nbgrain) As List(Of vecteur)
        Dim lesaxesB(nbgrain) As List(Of vecteur)
        Dim lespixD(nbgrain) As List(Of Integer)
        Dim lespixG(nbgrain) As List(Of Integer)
        Dim lespixH(nbgrain) As List(Of Integer)
        Dim lespixB(nbgrain) As List(Of Integer)
        Dim lespoints2D(nbgrain) As List(Of Point2D)

        ' Channel 44 is read in sequence. For each grain, in order from 1 to nbgrain, the record
        ' is an Integer, an Integer count, then that many Integer pixel indices, so the grain
        ' order in the file must match igrain.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        For i = 1 To nbgrain
            lesbordure(i) = New List(Of String)
            lespoints(i) = New List(Of PointF)
            lespoints2D(i) = New List(Of Point2D)
            lesdisorientationD(i) = New List(Of Single)
            lesdisorientationG(i) = New List(Of Single)
            lesdisorientationH(i) = New List(Of Single)
            lesdisorientationB(i) = New List(Of Single)
            lesaxesD(i) = New List(Of vecteur)
            lesaxesG(i) = New List(Of vecteur)
            lesaxesH(i) = New List(Of vecteur)
            lesaxesB(i) = New List(Of vecteur)
            lespixD(i) = New List(Of Integer)
            lespixG(i) = New List(Of Integer)
            lespixH(i) = New List(Of Integer)
            lespixB(i) = New List(Of Integer)
            alljdgPix(i) = New List(Of Integer)
            alljdgPix2(i) = New List(Of Integer)

            FileGet(44, contourindex)
            FileGet(44, nbpix)
            ' Sizing the array first makes FileGet read exactly nbpix integers for this grain and
            ' leave the channel at the next record.
            ReDim pixnumber(nbpix - 1)
            FileGet(44, pixnumber)
            For j = 0 To nbpix - 1
                'coordinates of the pixels in XY
                xx = Int(pixnumber(j) Mod lo_EBSD.NbpixX)
                yy = Int(pixnumber(j) / lo_EBSD.NbpixX)
                ' Pixels in the outer row or column of the map are skipped, so all four neighbour
                ' lookups below stay in range; grain edges that lie on the map border give no
                ' boundary points.
                If xx + 1 > lo_EBSD.NbpixX - 1 Then
                    Continue For
                End If
                If xx - 1 < 0 Then
                    Continue For
                End If
                If yy + 1 > lo_EBSD.NbpixY - 1 Then
                    Continue For
                End If
                If yy - 1 < 0 Then
                    Continue For
                End If

                'le pixel à droite
                If igrain(xx + 1, yy) <> igrain(xx, yy) Then
                    ' The test compares the neighbour with igrain at this pixel. A pixel with
                    ' several foreign neighbours is recorded once per side, so the same
                    ' coordinates can appear up to four times in these lists.
                    lespoints(i).Add(New PointF(xx, yy))
                    lespoints2D(i).Add(New Point2D(xx, yy))
                    lesbordure(i).Add("D")
                    ' Horizontal links are read from column 0 of ttheta and of the axis arrays at
                    ' the left pixel of the pair, so the right link uses this pixel's own index.
                    lesdisorientationD(i).Add(lo_EBSD.ttheta(pixnumber(j), 0))
                    lesdisorientationG(i).Add(0)
                    lesdisorientationH(i).Add(0)
                    lesdisorientationB(i).Add(0)
                    Dim axe As New vecteur With {
                        .X = lo_EBSD.AxeDeso1(pixnumber(j), 0),
                        .Y = lo_EBSD.AxeDeso2(pixnumber(j), 0),
                        .Z = lo_EBSD.AxeDeso3(pixnumber(j), 0)
                    }
                    lesaxesD(i).Add(axe)
                    lesaxesG(i).Add(Nothing)
                    lesaxesH(i).Add(Nothing)
                    lesaxesB(i).Add(Nothing)
                    ' The neighbour grain id is stored only on the side that found it; the
                    ' grouping pass matches segments against these four lists.
                    lespixD(i).Add(igrain(xx + 1, yy))
                    lespixG(i).Add(-1)
                    lespixH(i).Add(-1)
                    lespixB(i).Add(-1)
                    alljdgPix2(i).Add(igrain(xx + 1, yy))
                End If


                'le pixel à gauche
                If igrain(xx - 1, yy) <> igrain(xx, yy) Then
                    lespoints(i).Add(New PointF(xx, yy))
                    lespoints2D(i).Add(New Point2D(xx, yy))
                    lesbordure(i).Add("G")
                    lesdisorientationD(i).Add(0)
                    ' The left link belongs to the pair whose left pixel is the neighbour, so
                    ' index pixnumber(j) - 1 is read.
                    lesdisorientationG(i).Add(lo_EBSD.ttheta(pixnumber(j) - 1, 0))
                    lesdisorientationH(i).Add(0)
                    lesdisorientationB(i).Add(0)
                    Dim axe As New vecteur With {
                        .X = lo_EBSD.AxeDeso1(pixnumber(j) - 1, 0),
                        .Y = lo_EBSD.AxeDeso2(pixnumber(j) - 1, 0),
                        .Z = lo_EBSD.AxeDeso3(pixnumber(j) - 1, 0)
                    }
                    lesaxesG(i).Add(axe)
                    lesaxesD(i).Add(Nothing)
                    lesaxesH(i).Add(Nothing)
                    lesaxesB(i).Add(Nothing)
                    lespixD(i).Add(-1)
                    lespixG(i).Add(igrain(xx - 1, yy))
                    lespixH(i).Add(-1)
                    lespixB(i).Add(-1)
                    alljdgPix2(i).Add(igrain(xx - 1, yy))
                End If

                'le pixel au-dessus
                If igrain(xx, yy - 1) <> igrain(xx, yy) Then
                    lespoints(i).Add(New PointF(xx, yy))
                    lespoints2D(i).Add(New Point2D(xx, yy))
                    lesbordure(i).Add("H")
                    lesdisorientationD(i).Add(0)
                    lesdisorientationG(i).Add(0)
                    ' Vertical links use column 1 at the upper pixel of the pair: for NbpixX = 100
                    ' and pixel 250, the link above is read at index 150.
                    lesdisorientationH(i).Add(lo_EBSD.ttheta(pixnumber(j) - lo_EBSD.NbpixX, 1))
                    lesdisorientationB(i).Add(0)
                    Dim axe As New vecteur With {
                        .X = lo_EBSD.AxeDeso1(pixnumber(j) - lo_EBSD.NbpixX, 1),
                        .Y = lo_EBSD.AxeDeso2(pixnumber(j) - lo_EBSD.NbpixX, 1),
                        .Z = lo_EBSD.AxeDeso3(pixnumber(j) - lo_EBSD.NbpixX, 1)
                    }
                    lesaxesH(i).Add(axe)
                    lesaxesD(i).Add(Nothing)
                    lesaxesG(i).Add(Nothing)
                    lesaxesB(i).Add(Nothing)
                    lespixD(i).Add(-1)
                    lespixG(i).Add(-1)
                    lespixH(i).Add(igrain(xx, yy - 1))
                    lespixB(i).Add(-1)
                    alljdgPix2(i).Add(igrain(xx, yy - 1))
                End If

                'le pixel en-dessous
                If igrain(xx, yy + 1) <> igrain(xx, yy) Then
                    lespoints(i).Add(New PointF(xx, yy))
                    lespoints2D(i).Add(New Point2D(xx, yy))
                    lesbordure(i).Add("B")
                    lesdisorientationD(i).Add(0)
                    lesdisorientationG(i).Add(0)
                    lesdisorientationH(i).Add(0)
                    ' The link below uses column 1 at this pixel's own index, since this pixel is
                    ' the upper one of the pair.
                    lesdisorientationB(i).Add(lo_EBSD.ttheta(pixnumber(j), 1))
                    Dim axe As New vecteur With {
                        .X = lo_EBSD.AxeDeso1(pixnumber(j), 1),
                        .Y = lo_EBSD.AxeDeso2(pixnumber(j), 1),
                        .Z = lo_EBSD.AxeDeso3(pixnumber(j), 1)
                    }
                    lesaxesH(i).Add(Nothing)
                    lesaxesD(i).Add(Nothing)
                    lesaxesG(i).Add(Nothing)
                    lesaxesB(i).Add(axe)
                    lespixD(i).Add(-1)
                    lespixG(i).Add(-1)
                    lespixH(i).Add(-1)
                    lespixB(i).Add(igrain(xx, yy + 1))
                    alljdgPix2(i).Add(igrain(xx, yy + 1))
                End If
            Next j

            ' Use LINQ to remove duplicates
            alljdgPix(i) = alljdgPix2(i).Where(Function(n) n <> Nothing).Distinct().ToList()


        Next i
        FileClose(44)


        'We select a kernel from a small patch of points
        'And make linear regression on this small patch to hinder the noise and compute the normales
        Dim kerneltaille As Integer '11 points for the size of the local kernel (pixels)
        ' Half of the user's kernel width, floored: 11 gives 5.
        kerneltaille = Int(CInt(NUD_kernel_nomals.Value) / 2)
        Dim lesNormales(nbgrain) As List(Of Point2D)
        For igr = 1 To nbgrain
            lesNormales(igr) = New List(Of Point2D)
            lesNormales(igr) = ComputeNormalsOriented(lespoints2D(igr), kerneltaille)
        Next

        'Al the material points between two language points have an average normal angle
        'La normale moyenne matérielle angulaire est calculée entre deux points du langage, et appliquée au pixel du matériau entre les deux
        Dim minangRAD As Single = CSng(NUD_minAngleGrain.Value * Math.PI / 180)
        Dim minang As Single = NUD_minAngleGrain.Value

        'Compute the point-based average material normal angle


        ReDim lesjdg(nbgrain)
        ' idjdg numbers segments one after another over all grains. A pair is seen from both
        ' sides, grain A toward B and B toward A, and each side gets its own entry and ID.
        Dim idjdg As Integer = 0
        For igr = 1 To nbgrain
            ' One segment per distinct neighbour grain, in alljdgPix order; a grain with no
            ' foreign neighbour gets an empty array.
            ReDim lesjdg(igr)(alljdgPix(igr).Count - 1)
            For idigrain = 0 To alljdgPix(igr).Count - 1
                Dim contourindex2 As Integer = alljdgPix(igr)(idigrain)

                lesjdg(igr)(idigrain).les_points = New List(Of Point2D)
                lesjdg(igr)(idigrain).les_bords = New List(Of String)
                lesjdg(igr)(idigrain).les_disorD = New List(Of Single)
                lesjdg(igr)(idigrain).les_disorG = New List(Of Single)
                lesjdg(igr)(idigrain).les_disorH = New List(Of Single)
                lesjdg(igr)(idigrain).les_disorB = New List(Of Single)
                lesjdg(igr)(idigrain).lesaxesD = New List(Of vecteur)
                lesjdg(igr)(idigrain).lesaxesG = New List(Of vecteur)
                lesjdg(igr)(idigrain).lesaxesH = New List(Of vecteur)
                lesjdg(igr)(idigrain).lesaxesB = New List(Of vecteur)
                lesjdg(igr)(idigrain).lesnormales = New List(Of Point2D)

                idjdg += 1
                For j = 0 To lespoints(igr).Count - 1
                    ' Matching any of the four lists is enough because unused sides hold -1.
                    ' contourindex2 came from these same events, so at least one point matches and
                    ' the three ID fields get set.
                    If contourindex2 = lespixD(igr)(j) Or contourindex2 = lespixG(igr)(j) Or contourindex2 = lespixH(igr)(j) Or contourindex2 = lespixB(igr)(j) Then

                        lesjdg(igr)(idigrain).ID_TALLAZA = idjdg
                        lesjdg(igr)(idigrain).ID_Grain_1 = igr
                        lesjdg(igr)(idigrain).ID_Grain_2 = contourindex2

                        'Compute boundary points
                        Dim coord As New Point2D
                        coord.X = lespoints(igr)(j).X
                        coord.Y = lespoints(igr)(j).Y
                        lesjdg(igr)(idigrain).les_points.Add(coord)

                        lesjdg(igr)(idigrain).les_bords.Add(lesbordure(igr)(j))
                        ' Disorientations are converted from radians to degrees. The zero
                        ' placeholders stay 0, and the thresholds below rely on that to ignore the
                        ' unused sides.
                        lesjdg(igr)(idigrain).les_disorD.Add(lesdisorientationD(igr)(j) * 180 / Math.PI)
                        lesjdg(igr)(idigrain).les_disorG.Add(lesdisorientationG(igr)(j) * 180 / Math.PI)
                        lesjdg(igr)(idigrain).les_disorH.Add(lesdisorientationH(igr)(j) * 180 / Math.PI)
                        lesjdg(igr)(idigrain).les_disorB.Add(lesdisorientationB(igr)(j) * 180 / Math.PI)
                        lesjdg(igr)(idigrain).lesaxesD.Add(lesaxesD(igr)(j))
                        lesjdg(igr)(idigrain).lesaxesG.Add(lesaxesG(igr)(j))
                        lesjdg(igr)(idigrain).lesaxesH.Add(lesaxesH(igr)(j))
                        lesjdg(igr)(idigrain).lesaxesB.Add(lesaxesB(igr)(j))

                    End If
                Next
                ' OrderPoints takes PointF, so the points are copied. The chained order is kept in
                ' les_points_ordered, while the passes below keep using les_points in detection
                ' order.
                Dim les_points = New List(Of PointF)
                For k = 0 To lesjdg(igr)(idigrain).les_points.Count - 1
                    les_points.Add(New PointF(lesjdg(igr)(idigrain).les_points(k).X, lesjdg(igr)(idigrain).les_points(k).Y))
                Next
                lesjdg(igr)(idigrain).les_points_ordered = OrderPoints(les_points)

            Next
        Next

        For igr = 1 To nbgrain
            For idigrain = 0 To alljdgPix(igr).Count - 1
                ' lesnormales is read with the same index k as les_points, so
                ' ComputeNormalsOriented must return one normal per input point.
                lesjdg(igr)(idigrain).lesnormales = ComputeNormalsOriented(lesjdg(igr)(idigrain).les_points, kerneltaille)
                Dim averagedisor As Single = 0
                Dim lenght_pix As Integer = 0
                Dim average_angle As Single = 0
                For k = 0 To lesjdg(igr)(idigrain).les_points.Count - 1
                    ' A link counts only if it lies strictly between minang and 400 degrees. Each
                    ' entry has a single nonzero side, and the zero placeholders fail the test
                    ' whenever minang is zero or more.
                    If lesjdg(igr)(idigrain).les_disorD(k) > minang And lesjdg(igr)(idigrain).les_disorD(k) < 400 Then
                        averagedisor += lesjdg(igr)(idigrain).les_disorD(k)
                        lenght_pix += 1
                    End If
                    If lesjdg(igr)(idigrain).les_disorG(k) > minang And lesjdg(igr)(idigrain).les_disorG(k) < 400 Then
                        averagedisor += lesjdg(igr)(idigrain).les_disorG(k)
                        lenght_pix += 1
                    End If
                    If lesjdg(igr)(idigrain).les_disorH(k) > minang And lesjdg(igr)(idigrain).les_disorH(k) < 400 Then
                        averagedisor += lesjdg(igr)(idigrain).les_disorH(k)
                        lenght_pix += 1
                    End If
                    If lesjdg(igr)(idigrain).les_disorB(k) > minang And lesjdg(igr)(idigrain).les_disorB(k) < 400 Then
                        averagedisor += lesjdg(igr)(idigrain).les_disorB(k)
                        lenght_pix += 1
                    End If

                    Dim normale_angle As Single
                    ' With the horizontal option the Atan2 arguments are swapped, so the angle is
                    ' measured from the Y axis instead of the X axis.
                    If RB_GB_normal_horizontal.Checked Then
                        normale_angle = CSng(Math.Atan2(lesjdg(igr)(idigrain).lesnormales(k).X, lesjdg(igr)(idigrain).lesnormales(k).Y) * 180 / Math.PI)
                    Else
                        normale_angle = CSng(Math.Atan2(lesjdg(igr)(idigrain).lesnormales(k).Y, lesjdg(igr)(idigrain).lesnormales(k).X) * 180 / Math.PI)
                    End If
                    ' Atan2 gives degrees in (-180, 180]. Negative results are shifted by 180, so
                    ' a normal and its opposite give the same value in [0, 180]: -30 becomes 150.
                    If normale_angle < 0 Then normale_angle = 180 + normale_angle
                    average_angle += normale_angle
                Next
                ' When no link exceeds minang, lenght_pix is 0 and these Single divisions give NaN
                ' or infinity rather than an exception. The angle sum covers every point and is
                ' divided by the count of points.
                lesjdg(igr)(idigrain).Av_Material_Angle = average_angle / lesjdg(igr)(idigrain).les_points.Count
                lesjdg(igr)(idigrain).Av_Disor = averagedisor / lenght_pix
                ' Length_Pixels counts qualifying links, not distinct pixels, so a pixel recorded
                ' for two sides can count twice.
                lesjdg(igr)(idigrain).Length_Pixels = lenght_pix
            Next
        Next

        'rajout
        For igr = 1 To nbgrain
            For idigrain = 0 To alljdgPix(igr).Count - 1
                ' The fitting helpers take PointF, so each Point2D is copied into a fresh list
                ' before the three scores are computed.
                Dim coord2D = New List(Of PointF)
                For k = 0 To lesjdg(igr)(idigrain).les_points.Count - 1
                    Dim coord As PointF
                    coord.X = lesjdg(igr)(idigrain).les_points(k).X
                    coord.Y = lesjdg(igr)(idigrain).les_points(k).Y
                    coord2D.Add(coord)
                Next
                lesjdg(igr)(idigrain).RmsDistanceToLine = CSng(RmsDistanceToLine(coord2D))
                lesjdg(igr)(idigrain).RSquared = CSng(RSquared(coord2D))
                lesjdg(igr)(idigrain).PcaLinearityRatio = CSng(PcaLinearityRatio(coord2D))
            Next
        Next

        'Here we adopt another approach: 
        'All the boundary points linking variation of the 3 axis can be adopted as a value for axis variation
        For igr = 1 To nbgrain
            For idigrain = 0 To alljdgPix(igr).Count - 1

                'average the axes for the TALLAZA Segement
                Dim average_axes As New List(Of vecteur)
                For j = 0 To lesjdg(igr)(idigrain).les_points.Count - 1
                    Dim axe As vecteur
                    ' Each later check overrides the earlier ones, so the side priority is D, then
                    ' G, then H, then B. Each entry has only one nonzero side, so normally just
                    ' one check passes.
                    If lesjdg(igr)(idigrain).les_disorB(j) > 0 Then axe = lesjdg(igr)(idigrain).lesaxesB(j)
                    If lesjdg(igr)(idigrain).les_disorH(j) > 0 Then axe = lesjdg(igr)(idigrain).lesaxesH(j)
                    If lesjdg(igr)(idigrain).les_disorG(j) > 0 Then axe = lesjdg(igr)(idigrain).lesaxesG(j)
                    If lesjdg(igr)(idigrain).les_disorD(j) > 0 Then axe = lesjdg(igr)(idigrain).lesaxesD(j)
                    average_axes.Add(axe)
                Next

                ' The statistics come from pairwise angles, so at least two axes are needed. With
                ' fewer, the four Axes_ fields are left unset.
                If average_axes.Count >= 2 Then
                    Dim tuple As (Double, Double, Double, Double) = ComputeAnglesStats(average_axes)
                    ' The helper's angles are converted to degrees with the same factor used for
                    ' the disorientations.
                    lesjdg(igr)(idigrain).Axes_Average_disor = CSng(tuple.Item1 * 180 / Math.PI)
                    lesjdg(igr)(idigrain).Axes_min_disor = CSng(tuple.Item2 * 180 / Math.PI)
                    lesjdg(igr)(idigrain).Axes_max_disor = CSng(tuple.Item3 * 180 / Math.PI)
                    lesjdg(igr)(idigrain).Axes_standart_Dev_disor = CSng(tuple.Item4 * 180 / Math.PI)
                End If
            Next

        Next


        'create a layer for the normales
        Dim pointA As PointF
        Dim pointRel As PointF
        Dim ratio As Single
        ' ratio maps map pixels to layer pixels using the longer side of the background image,
        ' then multiplies by layer_scale as it stands now. Example: a 1000-pixel-wide image over
        ' NbpixX = 200 with layer_scale 4 gives 20, and the default arrow length is 80.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            ratio = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            ratio = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        ratio *= layer_scale
        ' The Integer assignment rounds the length, and the custom arrow size replaces it
        ' entirely.
        Dim lenght As Integer = ratio * 4
        If RB_normals_lenght_custom.Checked Then
            lenght = NUD_arrows_size.Value
        End If

        Dim lesPointsA = New List(Of PointF)
        Dim lesPointsRel = New List(Of PointF)
        For igr = 1 To nbgrain
            For idigrain = 0 To alljdgPix(igr).Count - 1
                ' The normals are computed again from the same points and kernel width, so they
                ' match those used for the angle averages.
                lesjdg(igr)(idigrain).lesnormales = ComputeNormalsOriented(lesjdg(igr)(idigrain).les_points, kerneltaille)
                For k = 0 To lesjdg(igr)(idigrain).les_points.Count - 1
                    pointA.X = lesjdg(igr)(idigrain).les_points(k).X * ratio
                    pointA.Y = lesjdg(igr)(idigrain).les_points(k).Y * ratio
                    pointRel.X = lesjdg(igr)(idigrain).lesnormales(k).X * lenght
                    pointRel.Y = lesjdg(igr)(idigrain).lesnormales(k).Y * lenght
                    ' Each point emits two arrows from the same origin, one along the normal and
                    ' one against it, so the drawn normal extends on both sides of the boundary.
                    lesPointsA.Add(pointA)
                    lesPointsRel.Add(pointRel)

                    pointA.X = lesjdg(igr)(idigrain).les_points(k).X * ratio
                    pointA.Y = lesjdg(igr)(idigrain).les_points(k).Y * ratio
                    pointRel.X = -lesjdg(igr)(idigrain).lesnormales(k).X * lenght
                    pointRel.Y = -lesjdg(igr)(idigrain).lesnormales(k).Y * lenght
                    lesPointsA.Add(pointA)
                    lesPointsRel.Add(pointRel)

                Next
            Next
        Next

        ' Image widths up to 2000 give 4, above 2000 give 3, above 3000 give 2, above 4000 give 1.
        ' The new value sizes the bitmap and goes to QUIVERnormal, while the coordinates above
        ' were scaled with the value layer_scale held on entry.
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' The previous Normals layer is removed before the reference is replaced, so the list
        ' holds only one layer from this method. The second Remove finds nothing for the new
        ' object, and Add places it last.
        listlayer.Remove(layer_normale)

        layer_normale = New LAYER
        layer_normale.nommap = "Normals"
        ' A new 32bpp ARGB bitmap starts fully transparent, so only the arrows show when the layer
        ' is composed over the map.
        layer_normale.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, PixelFormat.Format32bppArgb)
        layer_normale.legraphic = Graphics.FromImage(layer_normale.limage)
        QUIVERnormal(lesPointsA, "cartesien", lesPointsRel, layer_normale.legraphic, 0, 0, layer_scale)
        listlayer.Remove(layer_normale)
        listlayer.Add(layer_normale)
        CreateMyListView_layer(layer_normale.nommap, True)

    End Sub

    ''' <summary>
    ''' Euclidean distance, with the differences taken in Single and the square root in Double.
    ''' </summary>
    Private Function Dist(a As PointF, b As PointF) As Double
        Dim dx As Single = a.X - b.X
        Dim dy As Single = a.Y - b.Y
        Return Math.Sqrt(dx * dx + dy * dy)
    End Function

    ''' <summary>
    ''' Scans every unvisited point in turn. The strict comparison keeps the lowest index on ties,
    ''' and -1 comes back when no unvisited point gives a smaller distance.
    ''' </summary>
    Private Function NearestPoint(points As List(Of PointF), current As PointF, visited() As Boolean) As Integer
        Dim nn As Integer = -1
        Dim bestD As Double = Double.MaxValue

        For i As Integer = 0 To points.Count - 1
            If visited(i) Then Continue For
            Dim d = Dist(current, points(i))
            If d < bestD Then
                bestD = d
                nn = i
            End If
        Next
        Return nn
    End Function

    ''' <summary>
    ''' Greedy nearest-neighbour chaining: start at the point with the smallest X (the first one on
    ''' ties), then keep hopping to the closest unvisited point, with cost quadratic in the point
    ''' count. Nothing or a single point is returned as the same list, not a copy.
    ''' </summary>
    Function OrderPoints(points As List(Of PointF)) As List(Of PointF)
        If points Is Nothing OrElse points.Count <= 1 Then
            Return points
        End If

        Dim n = points.Count
        Dim visited(n - 1) As Boolean
        Dim ordered As New List(Of PointF)(n)

        ' 1) Find the "first" point – here leftmost
        Dim startIndex = 0
        For i = 1 To n - 1
            If points(i).X < points(startIndex).X Then
                startIndex = i
            End If
        Next

        Dim current = points(startIndex)
        visited(startIndex) = True
        ordered.Add(current)

        ' 2) Iteratively pick nearest unvisited point
        For count = 1 To n - 1
            Dim nextIndex = NearestPoint(points, current, visited)
            ' Stops early when NearestPoint finds no candidate, so the result can then hold fewer
            ' points than the input.
            If nextIndex = -1 Then Exit For

            visited(nextIndex) = True
            current = points(nextIndex)
            ordered.Add(current)
        Next

        Return ordered
    End Function

    ''' <summary>
    ''' Returns the mean, minimum, maximum and population standard deviation of all n(n-1)/2
    ''' pairwise angles, so three vectors give three angles. Fewer than two vectors leave the list
    ''' empty and Average throws, which is why the caller checks Count &gt;= 2.
    ''' </summary>
    Private Function ComputeAnglesStats(vectors As List(Of vecteur)) As (Double, Double, Double, Double)
        ' --- compute all pairwise angles, store the data in a list ---
        Dim angles As New List(Of Double)
        For i = 0 To vectors.Count - 2
            For j = i + 1 To vectors.Count - 1
                angles.Add(AngleBetween(vectors(i), vectors(j)))
            Next
        Next

        ' --- compute results ---
        Dim Average = angles.Average
        Dim min = angles.Min
        Dim max = angles.Max
        Dim varianceSum As Double = angles.Sum(Function(x) (x - Average) ^ 2)
        ' Dividing by the count, not by count minus one, gives the population variance: angles 0.1
        ' and 0.3 give mean 0.2 and standard deviation 0.1.
        Dim variance As Double = varianceSum / angles.Count()
        Dim stdDev As Double = Math.Sqrt(variance)

        Return (Average, min, max, stdDev)
    End Function

End Class

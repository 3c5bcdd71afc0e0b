Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the map about Z by NUD_map_z_rotation_angle (degrees): every per-pixel map of
    ''' lo_EBSD is resampled (nearest pixel) onto the grid that holds the turned map, cells outside
    ''' it are left not indexed (phase 0), and each orientation is turned by the same rotation, as
    ''' intercept_shape does. The result is saved as a new data set named TB_dataset_name_rotZ.
    ''' </summary>
    Private Sub rotate_map_z2()
        Dim angle As Double = CDbl(NUD_map_z_rotation_angle.Value) * PI / 180
        Dim c As Double = Cos(angle), s As Double = Sin(angle)
        Dim nx As Integer = lo_EBSD.NbpixX, ny As Integer = lo_EBSD.NbpixY
        ' bounding box of the turned map, in pixels
        Dim xs() As Double = {0, (nx - 1) * c, -(ny - 1) * s, (nx - 1) * c - (ny - 1) * s}
        Dim ys() As Double = {0, (nx - 1) * s, (ny - 1) * c, (nx - 1) * s + (ny - 1) * c}
        Dim xmin As Integer = CInt(Floor(xs.Min)), ymin As Integer = CInt(Floor(ys.Min))
        Dim nxr As Integer = CInt(Ceiling(xs.Max)) - xmin + 1, nyr As Integer = CInt(Ceiling(ys.Max)) - ymin + 1

        Cursor = Cursors.WaitCursor
        debut_PGB("Rotating the map", 0, 0)
        ' source pixel of each new cell (-1 outside the map)
        Dim source(nxr - 1, nyr - 1) As Point
        For X = 0 To nxr - 1
            For Y = 0 To nyr - 1
                Dim u As Double = X + xmin, v As Double = Y + ymin
                Dim i As Integer = CInt(Round(u * c + v * s)), j As Integer = CInt(Round(-u * s + v * c))
                source(X, Y) = If(i >= 0 And i < nx And j >= 0 And j < ny, New Point(i, j), New Point(-1, -1))
            Next
        Next

        Dim tourne As EBSD = copy_ebsd_object(lo_EBSD)
        For Each champ In GetType(EBSD).GetFields()
            If champ.FieldType Is GetType(Single(,)) Then
                Dim ancien As Single(,) = champ.GetValue(lo_EBSD)
                If ancien IsNot Nothing AndAlso ancien.GetLength(0) = nx AndAlso ancien.GetLength(1) = ny Then
                    Dim nouveau(nxr - 1, nyr - 1) As Single
                    For X = 0 To nxr - 1
                        For Y = 0 To nyr - 1
                            If source(X, Y).X >= 0 Then nouveau(X, Y) = ancien(source(X, Y).X, source(X, Y).Y)
                        Next
                    Next
                    champ.SetValue(tourne, nouveau)
                End If
            End If
        Next

        Dim matRT = ROTW(0, 0, 1, CSng(angle))
        Dim matrot1(2, 2) As Single
        For X = 0 To nxr - 1
            active_PGB(X, nxr, 0, 0)
            For Y = 0 To nyr - 1
                If source(X, Y).X >= 0 Then
                    Dim mat = EULER(tourne.Phi1(X, Y), tourne.Phi0(X, Y), tourne.Phi2(X, Y))
                    For a1 = 0 To 2
                        For a2 = 0 To 2
                            matrot1(a1, a2) = 0
                            For a3 = 0 To 2
                                matrot1(a1, a2) += matRT(a1, a3) * mat(a2, a3)
                            Next
                        Next
                    Next
                    Dim eul As TripletEuler = MatToEul(matrot1)
                    tourne.Phi1(X, Y) = eul.fi1 : tourne.Phi0(X, Y) = eul.fi : tourne.Phi2(X, Y) = eul.fi2
                End If
            Next
        Next
        tourne.NbpixX = nxr
        tourne.NbpixY = nyr
        tourne.nbpix = nxr * nyr
        tourne.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
        tourne.Project_label = TB_dataset_name_rotZ.Text
        fin_PGB()
        Cursor = Cursors.Default
        Save_un_dataset_h5(tourne, True)
    End Sub

    ''' <summary>
    ''' Equivalent ellipse of every detected grain, from the second moments of its pixels (each
    ''' pixel a step-sized square): aspect_ratio, long over short axis (at most
    ''' NUD_Asp_ratio_max_absolu), and angle_ratio, inclination of the long axis to X in degrees
    ''' (0 to 180, Y up). Then the per-grain maps "Grain Aspect Ratio" and "Grain Inclination".
    ''' </summary>
    Private Sub grain_shape_factor()
        Dim n(nbgrain), sx(nbgrain), sy(nbgrain), sxx(nbgrain), syy(nbgrain), sxy(nbgrain) As Double
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                Dim g As Integer = igrain(i, j)
                If g >= 1 And g <= nbgrain Then
                    Dim x As Double = i * lo_EBSD.stepX, y As Double = -j * lo_EBSD.stepY
                    n(g) += 1 : sx(g) += x : sy(g) += y
                    sxx(g) += x * x : syy(g) += y * y : sxy(g) += x * y
                End If
            Next
        Next
        ReDim aspect_ratio(nbgrain), angle_ratio(nbgrain)
        Dim rapport_max As Single = CSng(NUD_Asp_ratio_max_absolu.Value)
        For g = 1 To nbgrain
            aspect_ratio(g) = 1
            If n(g) > 0 Then
                Dim mx As Double = sx(g) / n(g), my As Double = sy(g) / n(g)
                Dim cxx As Double = sxx(g) / n(g) - mx * mx + lo_EBSD.stepX ^ 2 / 12
                Dim cyy As Double = syy(g) / n(g) - my * my + lo_EBSD.stepY ^ 2 / 12
                Dim cxy As Double = sxy(g) / n(g) - mx * my
                Dim demi_somme As Double = (cxx + cyy) / 2, rayon As Double = Sqrt(((cxx - cyy) / 2) ^ 2 + cxy ^ 2)
                aspect_ratio(g) = CSng(Min(Sqrt((demi_somme + rayon) / (demi_somme - rayon)), rapport_max))
                Dim inclinaison As Double = Atan2(2 * cxy, cxx - cyy) / 2 * 180 / PI
                angle_ratio(g) = CSng(If(inclinaison < 0, inclinaison + 180, inclinaison))
            End If
        Next

        For Each lamap In {map_aspect_ratio, map_inclination}
            listmap.Remove(lamap)
        Next
        map_aspect_ratio = New MAP
        map_aspect_ratio.faitunemapmoyav(aspect_ratio, colorbar_aspect_ratio.name, lo_EBSD.ifois, DirName_TORVATRO & "\Aspect Ratio" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, 0, 0)
        map_aspect_ratio.titre = "Grain Aspect Ratio"
        map_aspect_ratio.COMMENTAIRE = "Ratio of the long to the short axis of the ellipse with the grain's second moments. " & COMMENTAIRE_grain_detection
        map_inclination = New MAP
        map_inclination.unite = "°"
        map_inclination.faitunemapmoyav(angle_ratio, colorbar_aspect_ratio.name, lo_EBSD.ifois, DirName_TORVATRO & "\Inclination" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, 0, 0)
        map_inclination.titre = "Grain Inclination"
        map_inclination.COMMENTAIRE = "Angle between X and the long axis of the grain's equivalent ellipse. " & COMMENTAIRE_grain_detection
        listmap.Add(map_aspect_ratio)
        listmap.Add(map_inclination)
        CreateMyListView()
        currentmap = map_aspect_ratio
        redraw(currentmap)
    End Sub

    Private map_aspect_ratio, map_inclination As MAP

End Class

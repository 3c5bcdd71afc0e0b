' Handles a set of button and menu events on the Raman form. The largest handler builds a
' selection mask for the multigraph window from a line, circle, rectangle or free polygon placed
' over the map. The mask is a flat array indexed row by row as y * NbpixX + x, and each selection
' branch only ever sets entries to 1. Other handlers toggle the colour legend, open the PCA
' window, export every chart series to a text file and save the loaded data. Long loops are
' wrapped in debut_PGB, active_PGB and fin_PGB progress calls, which are opened and closed in
' pairs.
Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    Private Sub btn_multigrph_Click(sender As Object, e As EventArgs) Handles btn_multigrph.Click
        Dim t As Integer
        t = 0
        If CB_multiplot.Checked = True Then
            ' ReDim without Preserve allocates a fresh zero-filled array on every click, so an
            ' earlier selection never carries over; the row-major index below assumes Nbpix equals
            ' NbpixX * NbpixY.
            ReDim Raman_Multigraph.lemask(lo_RAMA.Nbpix - 1)
            Dim facGX, facGY, facD As Single
            ' facGX is displayed-image pixels per map pixel along the longer image side; for
            ' example, a 600-pixel-wide image over 100 map columns gives facGX = 6.
            If PcB_Btmp.Image.Width > PcB_Btmp.Image.Height Then
                facGX = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            Else
                facGX = PcB_Btmp.Image.Height / lo_RAMA.NbpixY
            End If
            facGY = 1
            facD = 1
            ' When the steps differ, the longer physical step stretches its axis. With facGX = 6,
            ' stepX = 1 and stepY = 2, this gives facGY = 6 horizontally and facD = 12 vertically;
            ' these two factors are used only by the free-shape branch.
            If lo_RAMA.stepY > lo_RAMA.stepX Then
                facGY = 1
                facD = lo_RAMA.stepY / lo_RAMA.stepX
                facGX = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            End If
            If lo_RAMA.stepY < lo_RAMA.stepX Then
                facGY = lo_RAMA.stepX / lo_RAMA.stepY
                facD = 1
            End If
            facGY = facGX * facGY
            facD = facGX * facD

            If RBtnLine.Checked = True Then
                Dim x1, y1, x2, y2, dump, xe, ye As Integer
                ' Clamping every endpoint to the map keeps each computed index inside the mask.
                x1 = CInt(Math.Min(Math.Max(0, NUD_trim_X1_CC.Value), lo_RAMA.NbpixX - 1))
                y1 = CInt(Math.Min(Math.Max(0, NUD_trim_Y1_CC.Value), lo_RAMA.NbpixY - 1))
                x2 = CInt(Math.Min(Math.Max(0, NUD_trim_X2_CC.Value), lo_RAMA.NbpixX - 1))
                y2 = CInt(Math.Min(Math.Max(0, NUD_trim_Y2_CC.Value), lo_RAMA.NbpixY - 1))
                ' Each sloped case visits one pixel per column from the left end to the right end
                ' and interpolates the row. Assigning the Double result to an Integer rounds it;
                ' for (0,10) to (10,0) at xe = 4 this gives ye = 0 + 10 * 6 / 10 = 6.
                If x1 < x2 And y1 > y2 Then
                    For xe = x1 To x2
                        ye = y2 + (y1 - y2) * (x2 - xe) / (x2 - x1)
                        t = ye * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                    Next
                End If

                If x1 < x2 And y1 < y2 Then
                    For xe = x1 To x2
                        ye = y1 + (y2 - y1) * (xe - x1) / (x2 - x1)
                        t = ye * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                    Next
                End If

                ' Swapping both endpoints puts the left point first, turning this case into the
                ' rising case above; the following If then sees x1 < x2 and is skipped.
                If x1 > x2 And y1 > y2 Then
                    dump = x2
                    x2 = x1
                    x1 = dump
                    dump = y2
                    y2 = y1
                    y1 = dump
                    For xe = x1 To x2
                        ye = y1 + (y2 - y1) * (xe - x1) / (x2 - x1)
                        t = ye * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                    Next
                End If
                ' After this swap x1 < x2 and y1 > y2, so the falling-line formula applies.
                If x1 > x2 And y1 < y2 Then
                    dump = x2
                    x2 = x1
                    x1 = dump
                    dump = y2
                    y2 = y1
                    y1 = dump
                    For xe = x1 To x2
                        ye = y2 + (y1 - y2) * (x2 - xe) / (x2 - x1)
                        t = ye * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                    Next
                End If
                ' The sloped cases need strict inequalities, so vertical and horizontal lines are
                ' handled here without dividing by x2 - x1 = 0. Equal endpoints mark one pixel
                ' twice.
                If x1 = x2 Then
                    For ye = Math.Min(y1, y2) To Math.Max(y1, y2)
                        xe = x1
                        t = ye * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                    Next
                End If
                If y1 = y2 Then
                    For xe = Math.Min(x1, x2) To Math.Max(x1, x2)
                        ye = y1
                        t = ye * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                    Next
                End If
            End If

            If RBtnCircle.Checked = True Then
                Dim rayon, xc, yc, xe, ye As Int32
                Dim dx, dy, rayonCarre As Single
                ' The centre and radius are not clamped, but both loop ranges are clipped to the
                ' map, so only in-map pixels are tested.
                rayon = NUD_Circle_Radius.Value
                xc = NUD_Circle_XC.Value
                yc = NUD_Circle_YC.Value
                debut_PGB("Extracting Profiles", 0, 0)

                For xe = Math.Max(0, xc - rayon) To Math.Min(lo_RAMA.NbpixX - 1, xc + rayon)
                    active_PGB(xe, Math.Min(lo_RAMA.NbpixX - 1, xc + rayon) - Math.Max(0, xc - rayon), 0, 0)
                    dx = xe - xc
                    For ye = Math.Max(0, yc - rayon) To Math.Min(lo_RAMA.NbpixY - 1, yc + rayon)
                        dy = ye - yc
                        t = ye * lo_RAMA.NbpixX + xe
                        rayonCarre = dx * dx + dy * dy
                        If CB_Circle_interieure.Checked = True Then
                            ' The strict comparison leaves out pixels lying exactly at the radius.
                            If rayonCarre < rayon * rayon Then
                                Raman_Multigraph.lemask(t) = 1
                            End If
                        Else
                            ' The ring keeps pixels whose rounded squared distance is within 1 of
                            ' the squared radius. For r = 5: (3,4) gives 25 and is kept, (1,5)
                            ' gives 26 and is kept, and (2,5) gives 29 and is rejected.
                            If CInt(rayonCarre) = rayon * rayon Or CInt(rayonCarre) = rayon * rayon - 1 Or CInt(rayonCarre) = rayon * rayon + 1 Then
                                Raman_Multigraph.lemask(t) = 1
                            End If
                        End If
                    Next
                Next
                fin_PGB()
            End If

            If RB_Area.Checked = True Then
                Dim x1, y1, x2, y2, xe, ye As Int32
                x1 = CInt(Math.Min(Math.Max(0, NUD_AREA_X1.Value), lo_RAMA.NbpixX - 1))
                y1 = CInt(Math.Min(Math.Max(0, NUD_AREA_Y1.Value), lo_RAMA.NbpixY - 1))
                x2 = CInt(Math.Min(Math.Max(0, NUD_AREA_X2.Value), lo_RAMA.NbpixX - 1))
                y2 = CInt(Math.Min(Math.Max(0, NUD_AREA_Y2.Value), lo_RAMA.NbpixY - 1))
                debut_PGB("Extracting Profiles", 0, 0)

                ' The loops count upward from x1 to x2 and from y1 to y2, so nothing is marked
                ' unless the first corner is at or above-left of the second.
                If CB_Area_interieure.Checked Then
                    For xe = x1 To x2
                        active_PGB(xe, x2 - x1, 0, 0)
                        For ye = y1 To y2
                            t = ye * lo_RAMA.NbpixX + xe
                            Raman_Multigraph.lemask(t) = 1
                        Next
                    Next
                Else
                    ' The outline marks the top and bottom rows, then the left and right columns;
                    ' corner pixels are simply set twice.
                    For xe = x1 To x2
                        t = y1 * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                        t = y2 * lo_RAMA.NbpixX + xe
                        Raman_Multigraph.lemask(t) = 1
                    Next
                    For ye = y1 To y2
                        t = ye * lo_RAMA.NbpixX + x1
                        Raman_Multigraph.lemask(t) = 1
                        t = ye * lo_RAMA.NbpixX + x2
                        Raman_Multigraph.lemask(t) = 1
                    Next
                End If
                fin_PGB()
            End If

            If RB_free_shape.Checked Then
                Dim x1, y1, x2, y2, xe, ye, nx, ny As Int32
                nx = lo_RAMA.NbpixX
                ny = lo_RAMA.NbpixY
                ' The sentinels are replaced by the polygon's bounding box in map pixels. Image
                ' coordinates are divided by facGY horizontally and by facD vertically. With no
                ' points, x2 stays far below zero and the loops never run.
                x1 = 10000000 : y1 = 10000000 : x2 = -10000000 : y2 = -10000000
                For n = 0 To nbpointcustomarea - 1
                    If listpointcustomarea(n).X / facGY < x1 Then x1 = listpointcustomarea(n).X / facGY
                    If listpointcustomarea(n).Y / facD < y1 Then y1 = listpointcustomarea(n).Y / facD
                    If listpointcustomarea(n).X / facGY > x2 Then x2 = listpointcustomarea(n).X / facGY
                    If listpointcustomarea(n).Y / facD > y2 Then y2 = listpointcustomarea(n).Y / facD
                Next

                x1 = Math.Max(0, x1)
                y1 = Math.Max(0, y1)
                x2 = Math.Min(nx - 1, x2)
                y2 = Math.Min(ny - 1, y2)
                Dim Rpoint As PointF
                Dim inout As Integer
                debut_PGB("Extracting Profiles", 0, 0)

                For xe = x1 To x2
                    active_PGB(xe, x2 - x1, 0, 0)
                    For ye = y1 To y2
                        t = ye * lo_RAMA.NbpixX + xe
                        ' Each map pixel is scaled back to image coordinates before the intpoly
                        ' test, because the polygon points are stored in image space.
                        Rpoint.X = xe * facGY
                        Rpoint.Y = ye * facD
                        inout = intpoly(nbpointcustomarea, Rpoint, listpointcustomarea)
                        ' Inside mode accepts any non-negative intpoly result, while outline mode
                        ' accepts only a result of zero.
                        If CB_free_shape_interieure.Checked Then
                            If inout >= 0 Then Raman_Multigraph.lemask(t) = 1
                        Else
                            If inout = 0 Then Raman_Multigraph.lemask(t) = 1
                        End If
                    Next
                Next
                fin_PGB()
            End If


            ' An existing handle means the multigraph window is already open, so it only needs a
            ' redraw.
            If Raman_Multigraph.IsHandleCreated Then
                Raman_Multigraph.redraw()
            Else
                Raman_Multigraph.Show()
            End If
        End If
    End Sub

    Private Sub ToolStripBtnShowHidecolorbar_Click(sender As Object, e As EventArgs) Handles ToolStripBtnShowHidecolorbar.Click
        If ToolStripBtnShowHidecolorbar.Checked Then
            PB_legende.Visible = True

            ' Shrinking the panel by the legend's height when the legend appears, and growing it
            ' back when the legend hides, keeps their combined height constant. This relies on the
            ' button's Checked state alternating with each click.
            Panel43.Height = Panel43.Height - PB_legende.Height
        Else
            PB_legende.Visible = False

            Panel43.Height = Panel43.Height + PB_legende.Height
        End If
    End Sub

    Private Sub btn_PCA_Click(sender As Object, e As EventArgs) Handles btn_PCA.Click
        Raman_PCA.Show()
    End Sub

    Private Sub ExportProfileValueToTXTFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportProfileValueToTXTFileToolStripMenuItem.Click
        SaveFileDialog_Raman.Filter = "txt files (*.txt)|*.txt"
        SaveFileDialog_Raman.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_Raman.FileName = "Graph_profile.txt"
        If SaveFileDialog_Raman.ShowDialog = DialogResult.OK Then
            Dim fn As String
            fn = System.IO.Path.GetFullPath(SaveFileDialog_Raman.FileName)
            Dim fs As New System.IO.StreamWriter(fn)
            fs.WriteLine("File generated by TORVATRO-software")
            Dim n As Integer
            n = 0
            ' Each series takes two columns, X then Y, so n advances twice per series; the first
            ' series is columns 1 and 2, the second 3 and 4.
            For Each Serie As DataVisualization.Charting.Series In Chart1.Series
                n = n + 1
                fs.WriteLine("Column " & n.ToString & " and " & (n + 1).ToString & ": [X/Y] " & Serie.Name)
                n = n + 1
            Next
            Dim nb_value_X As Integer
            ' The row count comes from the "Profile Intensity" series, so any longer series is cut
            ' off at that length.
            nb_value_X = Chart1.Series("Profile Intensity").Points.Count
            debut_PGB("Writing txt file", 0, 0)
            For value_X = 0 To nb_value_X - 1
                active_PGB(value_X, nb_value_X, 0, 0)
                Dim ligne As String
                ligne = ""
                For Each Serie As DataVisualization.Charting.Series In Chart1.Series
                    ' A shorter series writes "- -" so later series stay in their columns. Values
                    ' are rounded to 5 decimals and formatted with the current culture's ToString.
                    If value_X < Serie.Points.Count Then
                        ligne = ligne + Math.Round(Serie.Points.ElementAt(value_X).XValue, 5).ToString & " " & Math.Round(Serie.Points.ElementAt(value_X).YValues(0), 5).ToString & " "
                    Else
                        ligne = ligne + "- - "
                    End If
                Next
                fs.WriteLine(ligne)
            Next
            fs.Close()
            fin_PGB()
            ' The confirmation appears only after the writer is closed and the progress bar is
            ' ended.
            Dim Result As DialogResult = New MessageBox("The file has been saved", False, False, "succes").ShowDialog
            If Result = DialogResult.Yes Then

            ElseIf Result = DialogResult.No Then

            End If

        End If

    End Sub

    Private Sub Btn_Option_Refresh_Click(sender As Object, e As EventArgs) Handles Btn_Option_Refresh.Click
        ' map_preview_raman rebuilds the map preview with the current option settings.
        map_preview_raman()
    End Sub

    Private Sub NUD_Smooth_Median_Filt_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Smooth_Median_Filt.ValueChanged

    End Sub


    Private Sub ToolStripMeasure_Click(sender As Object, e As EventArgs) Handles ToolStripMeasure.Click
        ' reset_toolstrip_button is passed the measure button itself, and the cursor goes back to
        ' the default arrow.
        reset_toolstrip_button(ToolStripMeasure)
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btn_Save_Raman_Click(sender As Object, e As EventArgs) Handles btn_Save_Raman.Click
        ' Saving proceeds only when a Raman dataset is loaded; otherwise the user is told there is
        ' nothing to save.
        If lo_RAMA IsNot Nothing Then
            save_un_RAMA()

        Else
            Dim Result As DialogResult = New MessageBox("No data to save.", False, False, "info").ShowDialog
            If Result = DialogResult.Yes Then

            ElseIf Result = DialogResult.No Then

            End If
        End If
    End Sub


End Class

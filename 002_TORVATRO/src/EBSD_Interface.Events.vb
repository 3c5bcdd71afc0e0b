Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "maps: list, report and clipboard"

    ''' <summary>
    ''' The map picked in the list becomes the current map. The list is sorted by name, so the map
    ''' is found by the image index it was added with (its place in listmap).
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        If Not e.IsSelected Then Exit Sub
        For Each item As ListViewItem In ListView1.Items
            item.ForeColor = Color.DodgerBlue
        Next
        e.Item.ForeColor = Color.GreenYellow
        If e.Item.ImageIndex < 0 Or e.Item.ImageIndex >= listmap.Count Then Exit Sub
        currentmap = listmap(e.Item.ImageIndex)
        lbl_title.Text = currentmap.titre
        redraw(currentmap)
    End Sub

    Private Sub AddMapToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMapToReportToolStripMenuItem.Click
        Ajoute_image_au_rapport(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False), currentmap.titre)
    End Sub

    ''' <summary>
    ''' Every map goes to the report, one image each; the last map stays current, as in the
    ''' PowerPoint export.
    ''' </summary>
    Private Sub AddAllMapsToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAllMapsToReportToolStripMenuItem.Click
        For i = 0 To listmap.Count - 1
            currentmap = listmap(i)
            Ajoute_image_au_rapport(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False), currentmap.titre)
        Next
    End Sub

    Private Sub CopyforDarkBackgroundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyforDarkBackgroundToolStripMenuItem.Click
        Clipboard.SetImage(savemapasclipboard2(currentmap, True, True, CB_Map_Only.Checked, False))
    End Sub

    Private Sub CopyforWhiteBackgroundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyforWhiteBackgroundToolStripMenuItem.Click
        Clipboard.SetImage(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False))
    End Sub

    Private Sub NUD_min_reso_map_ValueChanged(sender As Object, e As EventArgs) Handles NUD_min_reso_map.ValueChanged
        Resol_Export_EBSD = CInt(Math.Max(2000, NUD_min_reso_map.Value))
    End Sub

#End Region

#Region "twins"

    ''' <summary>
    ''' The twin system of the full-map variant search: the same system is chosen in CB_Ideal
    ''' (which rebuilds the variants) and its angle window is preset.
    ''' </summary>
    Private Sub CB_Twin_Variant_Fullmap_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Twin_Variant_Fullmap.SelectedIndexChanged
        If Not IsHandleCreated OrElse CB_Twin_Variant_Fullmap.SelectedItem Is Nothing OrElse lo_EBSD Is Nothing Then Exit Sub
        CB_Ideal.SelectedItem = CB_Twin_Variant_Fullmap.SelectedItem
        Try
            read_twin_variant(True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_twin_variant_full_map_Click(sender As Object, e As EventArgs) Handles btn_twin_variant_full_map.Click
        twin_detection(False, True)
    End Sub

    ''' <summary>
    ''' Once the boundary layers are drawn, they are drawn again with or without the
    ''' consistent/inconsistent split.
    ''' </summary>
    Private Sub CB_split_coherent_CheckedChanged(sender As Object, e As EventArgs) Handles CB_split_coherent.CheckedChanged
        If listlayer IsNot Nothing AndAlso listlayer.Contains(layer_TALLAZA_PARTI) Then btn_boundpar_Click(btn_boundpar, e)
    End Sub

#End Region

    ''' <summary>
    ''' Click on the map. Custom shape: a click near a vertex takes it (MouseMove drags it,
    ''' MouseUp lets it go), elsewhere it adds a vertex. Measure and instant plot: the first
    ''' click sets the start point that MouseMove draws from, the second one ends the line.
    ''' </summary>
    Public Sub PictureBox1_MouseDown(sender As Object, e As EventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.BackgroundImage Is Nothing Or lo_EBSD Is Nothing Then Exit Sub
        Dim loc As Point = PictureBox1.PointToClient(Cursor.Position)
        If TypeOf e Is MouseEventArgs Then loc = CType(e, MouseEventArgs).Location

        If CB_parti_custom_shape.Checked Or CB_custom_change_phases.Checked Then
            Dim r1 As Single = Math.Max(5, (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX) / 2)
            lenumpointbouge = -1
            If nbpointcustomarea < 0 Then nbpointcustomarea = 0
            For i As Integer = 0 To nbpointcustomarea - 1
                If Math.Abs(loc.X - listpointcustomarea(i).X) < r1 And Math.Abs(loc.Y - listpointcustomarea(i).Y) < r1 Then
                    lenumpointbouge = i
                    Exit For
                End If
            Next
            If lenumpointbouge < 0 Then
                nbpointcustomarea += 1
                ReDim Preserve listpointcustomarea(nbpointcustomarea - 1)
                listpointcustomarea(nbpointcustomarea - 1) = loc
            End If
            PictureBox1.Refresh()
            Panel43.Refresh()
            Dim g As Graphics = PictureBox1.CreateGraphics
            If nbpointcustomarea > 1 Then
                g.FillPolygon(New SolidBrush(Color.FromArgb(96, 30, 144, 255)), listpointcustomarea)
                g.DrawPolygon(New Pen(Brushes.DodgerBlue, 2), listpointcustomarea)
            End If
            For i As Integer = 0 To nbpointcustomarea - 1
                g.FillPie(Brushes.GhostWhite, listpointcustomarea(i).X - r1, listpointcustomarea(i).Y - r1, r1 * 2, r1 * 2, 0, 360)
            Next
        ElseIf ToolStripMeasure.Checked Or igraph Then
            nbclick += 1
            If nbclick = 1 Then
                PictureBox1.Refresh()
                x1 = loc.X
                y1 = loc.Y
            Else
                x2 = loc.X
                y2 = loc.Y
                x1 = 0
                y1 = 0
                nbclick = 0
            End If
        End If
    End Sub

End Class

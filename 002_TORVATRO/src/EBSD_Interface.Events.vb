' Event handlers for the map list, the report and clipboard commands, the twin controls and clicks
' on the map picture. Picking a list item makes a map current and redraws it, and the export
' commands render currentmap through savemapasclipboard2. A click on the map either edits a custom
' polygon or works through a two-click sequence. That sequence is held in nbclick, x1 and y1,
' which are shared form fields. For the instant plot, the second click samples the map along the
' drawn line or circle. It fills instantplot's chart and grid, the disorientation arrays read by
' DesoAxesProj, and the point selection handed to the texture windows.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "maps: list, report and clipboard"

    ''' <summary>
    ''' The map picked in the list becomes the current map. The list is sorted by name, so the map
    ''' is found by the image index it was added with (its place in listmap).
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' Deselection raises this event too, so leaving here keeps the current map tied to the
        ' item that gains the selection.
        If Not e.IsSelected Then Exit Sub
        ' Every item is reset to blue first, so only the newly selected one ends up green.
        For Each item As ListViewItem In ListView1.Items
            item.ForeColor = Color.DodgerBlue
        Next
        e.Item.ForeColor = Color.GreenYellow
        ' The map is matched by comparing nommap with the item text. With duplicate names,
        ' FindIndex returns the first. With no match, currentmap keeps its previous value.
        Dim index As Integer = listmap.FindIndex(Function(x) x.nommap = e.Item.Text)
        If index < 0 Then Exit Sub
        currentmap = listmap(index)
        lbl_title.Text = currentmap.titre
        redraw(currentmap)
    End Sub

    Private Sub AddMapToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMapToReportToolStripMenuItem.Click
        ' These are the same arguments as the white-background copy, so the report image matches
        ' what that copy puts on the clipboard.
        Ajoute_image_au_rapport(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False), currentmap.titre)
    End Sub

    ''' <summary>
    ''' Every map goes to the report, one image each; the last map stays current, as in the
    ''' PowerPoint export.
    ''' </summary>
    Private Sub AddAllMapsToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAllMapsToReportToolStripMenuItem.Click
        ' An empty listmap adds nothing and leaves currentmap unchanged.
        For i = 0 To listmap.Count - 1
            currentmap = listmap(i)
            Ajoute_image_au_rapport(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False), currentmap.titre)
        Next
    End Sub

    Private Sub CopyforDarkBackgroundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyforDarkBackgroundToolStripMenuItem.Click
        ' This differs from the white-background copy only in the third argument.
        Clipboard.SetImage(savemapasclipboard2(currentmap, True, True, CB_Map_Only.Checked, False))
    End Sub

    Private Sub CopyforWhiteBackgroundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyforWhiteBackgroundToolStripMenuItem.Click
        Clipboard.SetImage(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False))
    End Sub

    Private Sub NUD_min_reso_map_ValueChanged(sender As Object, e As EventArgs) Handles NUD_min_reso_map.ValueChanged
        ' The export resolution is floored at 2000. A value of 1500 gives 2000, and 3000 stays
        ' 3000.
        Resol_Export_EBSD = CInt(Math.Max(2000, NUD_min_reso_map.Value))
    End Sub

#End Region

#Region "twins"

    ''' <summary>
    ''' The twin system of the full-map variant search: the same system is chosen in CB_Ideal
    ''' (which rebuilds the variants) and its angle window is preset.
    ''' </summary>
    Private Sub CB_Twin_Variant_Fullmap_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Twin_Variant_Fullmap.SelectedIndexChanged
        ' Before the handle exists, for example while the form is still being built, the handler
        ' does nothing. It also does nothing with no selection or no loaded data.
        If Not IsHandleCreated OrElse CB_Twin_Variant_Fullmap.SelectedItem Is Nothing OrElse lo_EBSD Is Nothing Then Exit Sub
        ' Assigning SelectedItem raises CB_Ideal's own selection event when the index actually
        ' changes.
        CB_Ideal.SelectedItem = CB_Twin_Variant_Fullmap.SelectedItem
        Try
            ' Any exception from this call is caught and ignored, so the handler always returns
            ' normally.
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
        ' Ticking the box redraws only when the partition layer is already in listlayer. The
        ' button handler is called directly, with the button as sender.
        If listlayer IsNot Nothing AndAlso listlayer.Contains(layer_TALLAZA_PARTI) Then btn_boundpar_Click(btn_boundpar, e)
    End Sub

#End Region

    ''' <summary>
    ''' Click on the map. Custom shape: a click near a vertex takes it (MouseMove drags it,
    ''' MouseUp lets it go), elsewhere it adds a vertex. Measure and instant plot: the first
    ''' click sets the start point that MouseMove draws from, the second one ends the line. For
    ''' the instant plot, the second click samples every quantity ticked in instantplot's tree
    ''' along the line (averaged across the band when integrating on a band) or around the circle,
    ''' one map pixel a point, into its chart and grid.
    ''' </summary>
    Public Sub PictureBox1_MouseDown(sender As Object, e As EventArgs) Handles PictureBox1.MouseDown
        ' Both checks are needed because the pixel scaling below divides by the image width and by
        ' NbpixX.
        If PictureBox1.BackgroundImage Is Nothing Or lo_EBSD Is Nothing Then Exit Sub
        Dim loc As Point = PictureBox1.PointToClient(Cursor.Position)
        ' The location defaults to the cursor position. A real mouse event supplies its own
        ' location, so the handler also works when called with plain EventArgs.
        If TypeOf e Is MouseEventArgs Then loc = CType(e, MouseEventArgs).Location

        If CB_parti_custom_shape.Checked Or CB_custom_change_phases.Checked Then
            ' The hit radius is half a map pixel in screen pixels, but never under 5. An image
            ' 2000 wide over NbpixX 100 gives 10.
            Dim r1 As Single = Math.Max(5, (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX) / 2)
            ' -1 means no vertex is grabbed. It stays -1 unless the loop below hits one.
            lenumpointbouge = -1
            If nbpointcustomarea < 0 Then nbpointcustomarea = 0
            For i As Integer = 0 To nbpointcustomarea - 1
                ' The hit test uses a square box, and the first vertex found wins.
                If Math.Abs(loc.X - listpointcustomarea(i).X) < r1 And Math.Abs(loc.Y - listpointcustomarea(i).Y) < r1 Then
                    lenumpointbouge = i
                    Exit For
                End If
            Next
            ' A click that hits no vertex appends one. ReDim Preserve grows the array by one while
            ' keeping earlier vertices.
            If lenumpointbouge < 0 Then
                nbpointcustomarea += 1
                ReDim Preserve listpointcustomarea(nbpointcustomarea - 1)
                listpointcustomarea(nbpointcustomarea - 1) = loc
            End If
            ' The repaints erase the previous overlay. The CreateGraphics drawing below is not
            ' stored and vanishes at the next repaint.
            PictureBox1.Refresh()
            Panel43.Refresh()
            Dim g As Graphics = PictureBox1.CreateGraphics
            ' The fill and outline need at least two vertices. A single vertex shows only its
            ' disc.
            If nbpointcustomarea > 1 Then
                g.FillPolygon(New SolidBrush(Color.FromArgb(96, 30, 144, 255)), listpointcustomarea)
                g.DrawPolygon(New Pen(Brushes.DodgerBlue, 2), listpointcustomarea)
            End If
            For i As Integer = 0 To nbpointcustomarea - 1
                g.FillPie(Brushes.GhostWhite, listpointcustomarea(i).X - r1, listpointcustomarea(i).Y - r1, r1 * 2, r1 * 2, 0, 360)
            Next
        ElseIf ToolStripMeasure.Checked Or igraph Then
            ' nbclick is 1 on the first click. Any later click ends the line, and nbclick is reset
            ' to 0 at the end.
            nbclick += 1
            If nbclick = 1 Then
                PictureBox1.Refresh()
                x1 = loc.X
                y1 = loc.Y
                ' Custom points are 1-based map pixels; the line starts at the pixel's centre.
                If igraph AndAlso instantplot.CB_custom_point_instant_plot.Checked Then
                    ' The fixed start is converted to screen pixels. With NUD 3, an image 1000
                    ' wide and NbpixX 100, this gives (3 - 0.5) * 10 = 25.
                    x1 = CInt((instantplot.NUD_trim_X1_CC.Value - 0.5) * PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX)
                    y1 = CInt((instantplot.NUD_trim_Y1_CC.Value - 0.5) * PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY)
                End If
            Else
                x2 = loc.X
                y2 = loc.Y
                ' With integration ticked but the band option not chosen, nothing is sampled. The
                ' click state is still reset below.
                If igraph AndAlso (instantplot.CB_Integration.Checked = False Or instantplot.RB_Integr_Larg.Checked) Then
                    With instantplot
                        ' Screen pixels per µm, as in MouseMove.
                        Dim coeffX As Single = CSng(PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX)
                        Dim coeffY As Single = CSng(PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY / lo_EBSD.stepY)
                        If .CB_custom_point_instant_plot.Checked Then
                            ' coeffX * stepX equals image width / NbpixX, so this is the same
                            ' conversion as for the fixed start point.
                            x2 = CInt((.NUD_trim_X2_CC.Value - 0.5) * coeffX * lo_EBSD.stepX)
                            y2 = CInt((.NUD_trim_Y2_CC.Value - 0.5) * coeffY * lo_EBSD.stepY)
                        End If

                        ' One colour per ticked quantity, for its tree node, grid column, axis and
                        ' points (at most eight, as TreeView1_AfterCheck allows).
                        Dim lesc() As Color = {ColorTranslator.FromHtml("#218EFE"), ColorTranslator.FromHtml("#F34336"), ColorTranslator.FromHtml("#FEC007"), ColorTranslator.FromHtml("#607D8A"),
                                               ColorTranslator.FromHtml("#E81E63"), ColorTranslator.FromHtml("#4CAE50"), ColorTranslator.FromHtml("#3F51B4"), ColorTranslator.FromHtml("#CCDB39")}
                        ' The tree order sets each quantity's index in lesc, in matintegrcoupe
                        ' rows and in the grid columns.
                        Dim lesliste As New List(Of String)
                        For Each nod As TreeNode In .TreeView_instant_plot.Nodes
                            For Each nodfils As TreeNode In nod.Nodes
                                nodfils.ForeColor = Color.GhostWhite
                                If nodfils.Checked Then
                                    lesliste.Add(nodfils.Text)
                                    nodfils.ForeColor = lesc(lesliste.Count - 1)
                                End If
                            Next
                        Next
                        Dim ind As Integer = lesliste.Count

                        If ind = 0 Then
                            Dim X As New MessageBox("Select at least one quantity to plot in map list", False, False, "info")
                            X.ShowDialog()
                        Else
                            ' Grain quantities need the grains, detected as Distrib does.
                            If (lesliste.Contains("Size") Or lesliste.Contains("Number of Neighbors")) And GrSize Is Nothing Then
                                ' N_Step_G and I_Step_G are set around the detection and zeroed
                                ' afterwards.
                                N_Step_G = 5
                                I_Step_G = 0
                                Dim DETECT_GRAIN As New Grain_Detection()
                                DETECT_GRAIN.detectgr(False, True, False, True)
                                N_Step_G = 0
                                I_Step_G = 0
                            End If

                            ' A band of width w samples w + 1 lines across, one map pixel apart,
                            ' centred on the drawn line.
                            Dim sizeline As Integer = 0
                            ' Without a band, sizeline stays 0 and the loop over i2 takes a single
                            ' sample at offset 0.
                            If .CB_Integration.Checked And .RB_Integr_Larg.Checked Then sizeline = CInt(.NUD_Integr_width.Value)
                            ' A line takes one point per map pixel along its longer extent, both
                            ' ends included; a circle (centre halfway from x1 to x2 at height y1,
                            ' as MouseMove draws it) one per pixel of its circumference.
                            Dim DNumPixX2 As Integer = CInt(Math.Abs(x2 - x1) / coeffX / lo_EBSD.stepX)
                            Dim DNumPixY2 As Integer = CInt(Math.Abs(y2 - y1) / coeffY / lo_EBSD.stepY)
                            Dim nbpoint1 As Integer = Math.Max(DNumPixX2, DNumPixY2) + 1
                            If .RBtnCircle.Checked Then nbpoint1 = Math.Max(1, CInt(DNumPixX2 * Math.PI))
                            ' One map pixel across the line, in screen pixels.
                            Dim LongueurCoupe As Single = CSng(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2))
                            Dim nx, ny As Single
                            ' A zero-length line leaves nx and ny at 0, so every band sample falls
                            ' on the centre pixel.
                            If LongueurCoupe > 0 Then
                                ' (-dy, dx) divided by the length is the unit normal. Scaling it
                                ' by coeff * step makes one step of i2 move one map pixel across
                                ' the line.
                                nx = -(y2 - y1) / LongueurCoupe * coeffX * lo_EBSD.stepX
                                ny = (x2 - x1) / LongueurCoupe * coeffY * lo_EBSD.stepY
                            End If

                            ' Rows are quantities and columns are points. Band samples are summed
                            ' into each cell and divided by their count afterwards.
                            Dim matintegrcoupe(ind - 1, nbpoint1 - 1) As Single
                            Dim abscisse(nbpoint1 - 1) As Single
                            ' The arrays are reallocated on every plot. A point with no centre
                            ' disorientation keeps Nothing.
                            ReDim instantplotdesoINIP(nbpoint1 - 1), instantplotdesoPtoP(nbpoint1 - 1), instantplotdesoINIPeuler(nbpoint1 - 1), instantplotdesoPtoPeuler(nbpoint1 - 1)
                            Dim les_phi1, les_phi0, les_phi2, les_donnees As New List(Of Single)
                            Dim les_couleurs As New List(Of Color)
                            Dim Eulerini(), Eulerprev() As Single
                            Dim phaseini, phaseprev As Integer
                            Dim locX, locY, locXprev, locYprev As Single
                            For i As Integer = 0 To nbpoint1 - 1
                                If .RBtnCircle.Checked Then
                                    ' The circle's centre is (x1 + r, y1) with r = |x2 - x1| / 2.
                                    ' Point 0 lies at x1 + 2r on the horizontal through y1.
                                    locX = CSng(x1 + Math.Abs(x2 - x1) / 2 * (1 + Math.Cos(2 * Math.PI / nbpoint1 * i)))
                                    locY = CSng(y1 + Math.Abs(x2 - x1) / 2 * Math.Sin(2 * Math.PI / nbpoint1 * i))
                                Else
                                    ' The Max guard avoids dividing by zero when only one point is
                                    ' sampled.
                                    locX = x1 + (x2 - x1) * i / Math.Max(1, nbpoint1 - 1)
                                    locY = y1 + (y2 - y1) * i / Math.Max(1, nbpoint1 - 1)
                                End If
                                ' The length runs along the line (or the circle) in µm.
                                If i > 0 Then abscisse(i) = CSng(abscisse(i - 1) + Math.Sqrt(((locX - locXprev) / coeffX) ^ 2 + ((locY - locYprev) / coeffY) ^ 2))
                                locXprev = locX
                                locYprev = locY

                                ' The pixel under the line (or circle) gives the initial orientation
                                ' and, for the next point, the previous one.
                                Dim NumPixXc As Integer = CInt(Int(locX / coeffX / lo_EBSD.stepX))
                                Dim NumPixYc As Integer = CInt(Int(locY / coeffY / lo_EBSD.stepY))
                                Dim dedans As Boolean = NumPixXc >= 0 And NumPixXc <= lo_EBSD.NbpixX - 1 And NumPixYc >= 0 And NumPixYc <= lo_EBSD.NbpixY - 1
                                ' If the first point lies outside the map, Eulerini stays unset
                                ' and phaseini stays 0. The lephase = phaseini test below then
                                ' never passes for an indexed pixel, so "from initial" values stay
                                ' 0.
                                If i = 0 And dedans Then
                                    Eulerini = EULER1D(lo_EBSD.Phi1(NumPixXc, NumPixYc), lo_EBSD.Phi0(NumPixXc, NumPixYc), lo_EBSD.Phi2(NumPixXc, NumPixYc))
                                    phaseini = CInt(lo_EBSD.Phase(NumPixXc, NumPixYc))
                                End If

                                Dim count As Integer = 0
                                ' Width 4 gives offsets -2 to 2, five samples. Width 3 gives -1.5,
                                ' -0.5, 0.5 and 1.5, four samples.
                                For i2 As Double = -sizeline / 2 To sizeline / 2
                                    Dim NumPixX As Integer = CInt(Int((locX + i2 * nx) / coeffX / lo_EBSD.stepX))
                                    Dim NumPixY As Integer = CInt(Int((locY + i2 * ny) / coeffY / lo_EBSD.stepY))
                                    ' Off-map samples are skipped and not counted, so they do not
                                    ' dilute the average.
                                    If NumPixX < 0 Or NumPixX > lo_EBSD.NbpixX - 1 Or NumPixY < 0 Or NumPixY > lo_EBSD.NbpixY - 1 Then Continue For
                                    Dim lephase As Integer = CInt(lo_EBSD.Phase(NumPixX, NumPixY))
                                    ' Unindexed pixels are dropped only inside a band. On a single
                                    ' line they are sampled and count.
                                    If sizeline > 0 And .CB_ignore_nonindex.Checked And lephase = 0 Then Continue For
                                    count += 1
                                    ' The centre line gives the disorientation axes and the points of
                                    ' the texture windows.
                                    Dim centre As Boolean = Math.Abs(i2) < 1
                                    Dim Euler() As Single = EULER1D(lo_EBSD.Phi1(NumPixX, NumPixY), lo_EBSD.Phi0(NumPixX, NumPixY), lo_EBSD.Phi2(NumPixX, NumPixY))
                                    Dim Eulerangles As New TripletEuler With {.fi1 = lo_EBSD.Phi1(NumPixX, NumPixY), .fi = lo_EBSD.Phi0(NumPixX, NumPixY), .fi2 = lo_EBSD.Phi2(NumPixX, NumPixY)}

                                    For i3 As Integer = 0 To ind - 1
                                        Dim va As Single = 0
                                        Select Case lesliste(i3)
                                            Case "Disorientation From Initial point", "Disorientation Point to Point"
                                                Dim ini As Boolean = lesliste(i3) = "Disorientation From Initial point"
                                                ' Only two indexed points of one phase have a disorientation.
                                                If lephase > 0 And lephase = If(ini, phaseini, phaseprev) Then
                                                    ' Symmetry matrices are indexed by phase - 1,
                                                    ' because phase 0 is unindexed.
                                                    Dim deso As quadruplet = DesoFromMatandAXes3D(If(ini, Eulerini, Eulerprev), Euler, lo_EBSD.LesMatSyms(lephase - 1))
                                                    ' The angle is converted from radians to degrees for
                                                    ' the plot. The stored Weldetec keeps radians.
                                                    va = CSng(deso.deso * 180 / Math.PI)
                                                    If centre And ini Then
                                                        instantplotdesoINIP(i) = New Weldetec With {.q1 = CSng(deso.deso), .q2 = CSng(deso.x), .q3 = CSng(deso.y), .q4 = CSng(deso.z)}
                                                        instantplotdesoINIPeuler(i) = Eulerangles
                                                    ElseIf centre Then
                                                        instantplotdesoPtoP(i) = New Weldetec With {.q1 = CSng(deso.deso), .q2 = CSng(deso.x), .q3 = CSng(deso.y), .q4 = CSng(deso.z)}
                                                        instantplotdesoPtoPeuler(i) = Eulerangles
                                                    End If
                                                End If
                                            Case "Size"
                                                ' GrSize and NbNbg are indexed by the grain number
                                                ' from igrain at the sampled pixel.
                                                va = GrSize(igrain(NumPixX, NumPixY))
                                            Case "Number of Neighbors"
                                                va = NbNbg(igrain(NumPixX, NumPixY))
                                            Case Else
                                                ' Any other entry is looked up by map title. If
                                                ' several maps share a title, the last one wins. If
                                                ' none match, the value is 0.
                                                For Each MAPl As MAP In listmap
                                                    If MAPl.titre = lesliste(i3) Then va = MAPl.lesdonneesdelamap(NumPixX, NumPixY)
                                                Next
                                        End Select
                                        matintegrcoupe(i3, i) += va
                                    Next

                                    ' Only centre samples of the phase chosen in NUDPhase feed the
                                    ' texture windows.
                                    If centre And lephase = .NUDPhase.Value Then
                                        les_phi1.Add(Eulerangles.fi1)
                                        les_phi0.Add(Eulerangles.fi)
                                        les_phi2.Add(Eulerangles.fi2)
                                        les_donnees.Add(currentmap.lesdonneesdelamap(NumPixX, NumPixY))
                                        If .ComboBoxColoringinstantplot.SelectedItem = "Current Map" Then
                                            les_couleurs.Add(currentmap.lescouleurdelamap(NumPixX, NumPixY))
                                        Else
                                            ' The jet colours run over the point index, from the
                                            ' start of the line to its end.
                                            les_couleurs.Add(jetcolorbar(0, nbpoint1 - 1, i))
                                        End If
                                    End If
                                Next
                                ' The previous orientation comes from the centre pixel after the
                                ' band is sampled, so the next point compares with this one. An
                                ' off-map point leaves phaseprev at 0, and the next point-to-point
                                ' value is skipped.
                                phaseprev = 0
                                If dedans Then
                                    Eulerprev = EULER1D(lo_EBSD.Phi1(NumPixXc, NumPixYc), lo_EBSD.Phi0(NumPixXc, NumPixYc), lo_EBSD.Phi2(NumPixXc, NumPixYc))
                                    phaseprev = CInt(lo_EBSD.Phase(NumPixXc, NumPixYc))
                                End If
                                ' Band samples are averaged; a point with none stays at 0.
                                For i3 As Integer = 0 To ind - 1
                                    If count > 0 Then matintegrcoupe(i3, i) /= count
                                Next
                                ' The µm length is computed first, then replaced by the point
                                ' index. Each step adds a distance to a value that is overwritten
                                ' afterwards, so the final abscissas are 0, 1, 2 and so on.
                                If .RB_instantplot_abcis_point.Checked Then abscisse(i) = i
                            Next

                            ' The line (or circle) stays drawn on the map.
                            PictureBox1.Refresh()
                            Panel43.Refresh()
                            Dim g As Graphics = PictureBox1.CreateGraphics
                            If .RBtnCircle.Checked Then
                                ' The bounding square of side |x2 - x1| starts at (x1, y1 - r), so
                                ' the circle centre is (x1 + r, y1), as in the sampling.
                                g.DrawEllipse(pen_instantplot, x1, CSng(y1 - Math.Abs(x2 - x1) / 2), Math.Abs(x2 - x1), Math.Abs(x2 - x1))
                            Else
                                g.DrawLine(pen_instantplot, x1, y1, x2, y2)
                            End If

                            ' One series per quantity, on its own axis unless all share one.
                            .CartesianChart_instantplot.Series.Clear()
                            .CartesianChart_instantplot.AxisX.Clear()
                            .CartesianChart_instantplot.AxisY.Clear()
                            ' For example, 1234.5 is shown as 1.23e3.
                            .MyFormatter = Function(value) value.ToString("0.00e0")
                            ' The grid has one column per quantity and one row per point.
                            .DataGridView_instantplot.ColumnCount = ind
                            .DataGridView_instantplot.RowCount = nbpoint1
                            For i3 As Integer = 0 To ind - 1
                                Dim pointSeries As New LiveCharts.Wpf.ScatterSeries With {.Values = New LiveCharts.ChartValues(Of LiveCharts.Defaults.ObservablePoint), .PointGeometry = LiveCharts.Wpf.DefaultGeometries.Circle, .StrokeThickness = 0, .MaxPointShapeDiameter = 8, .Fill = lesc(i3)}
                                If Not .CB_same_axis.Checked Then
                                    .CartesianChart_instantplot.AxisY.Add(New LiveCharts.Wpf.Axis With {.Title = lesliste(i3), .LabelFormatter = instantplot.MyFormatter, .FontSize = 12, .Foreground = lesc(i3)})
                                    ' Each axis is added in the same pass as its series, so axis
                                    ' index i3 belongs to quantity i3.
                                    pointSeries.ScalesYAt = i3
                                End If
                                .DataGridView_instantplot.Columns(i3).HeaderText = lesliste(i3)
                                .DataGridView_instantplot.Columns(i3).HeaderCell.Style.BackColor = lesc(i3)
                                .DataGridView_instantplot.Columns(i3).SortMode = DataGridViewColumnSortMode.NotSortable
                                For i As Integer = 0 To nbpoint1 - 1
                                    pointSeries.Values.Add(New LiveCharts.Defaults.ObservablePoint(abscisse(i), matintegrcoupe(i3, i)))
                                    .DataGridView_instantplot.Rows(i).Cells(i3).Value = matintegrcoupe(i3, i)
                                Next
                                .CartesianChart_instantplot.Series.Add(pointSeries)
                            Next
                            ' The shared axis takes the title of the first quantity ticked.
                            If .CB_same_axis.Checked Then .CartesianChart_instantplot.AxisY.Add(New LiveCharts.Wpf.Axis With {.Title = lesliste(0), .LabelFormatter = instantplot.MyFormatter, .FontSize = 12})
                            .CartesianChart_instantplot.AxisX.Add(New LiveCharts.Wpf.Axis With {.Title = If(instantplot.RB_instantplot_abcis_point.Checked, "Points", "µm"), .FontSize = 16})
                            .CartesianChart_instantplot.Visible = True
                            .DataGridView_instantplot.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .DataGridView_instantplot.Visible = True
                            .lbl_export_help.Visible = True

                            ' The disorientation axes of the points, in DesoAxesProj.
                            If .CB_show_dis_axis.Checked Then
                                ' When "from initial" is ticked, DesoAxesProj reads the INIP
                                ' arrays even if point-to-point is ticked as well.
                                aiguillageaxe = If(lesliste.Contains("Disorientation From Initial point"), "instantplotINIP", "instantplotPtoP")
                                DesoAxesProj.Show()
                                ' The window is shown before initval runs.
                                DesoAxesProj.initval()
                            End If
                            ' The orientations of the points of the phase chosen, in the texture
                            ' windows, as the texture buttons open them, on this selection.
                            If .CB_instantplot_PF.Checked Or .CB_instantplot_IPF.Checked Or .CB_instantplot_EulerSec.Checked Then
                                SELECTEDPOINTS_to_XIPF(CInt(.NUDPhase.Value), les_phi1.ToArray, les_phi0.ToArray, les_phi2.ToArray, les_donnees.ToArray, les_couleurs.ToArray)
                                ' The texture windows open only when at least two points of the
                                ' chosen phase were collected.
                                If les_phi1.Count > 1 Then
                                    ' The flag is True only while the windows reopen, so they
                                    ' build from this selection and later opens use the full data.
                                    Lo_xipf_trace.Data_Selected_EBSD = True
                                    ODF_CLMN.Read_Param_CLMN("texture")
                                    If .CB_instantplot_PF.Checked Then
                                        ' Closing before showing makes each window rebuild from
                                        ' the new selection.
                                        Pole_Figures.Close()
                                        Pole_Figures.Show()
                                    End If
                                    If .CB_instantplot_IPF.Checked Then
                                        IPF.Close()
                                        IPF.Show()
                                    End If
                                    If .CB_instantplot_EulerSec.Checked Then
                                        Euler_Sections.Close()
                                        Euler_Sections.Show()
                                    End If
                                    Lo_xipf_trace.Data_Selected_EBSD = False
                                End If
                            End If
                            ' Focus returns to the instant-plot window after the texture windows
                            ' open.
                            .Focus()
                        End If
                    End With
                End If
                ' The reset runs after every second click, whichever branch ran, so the next click
                ' starts a new line.
                x1 = 0
                y1 = 0
                nbclick = 0
            End If
        End If
    End Sub

End Class

' Builds line-profile plots of the maps checked under "On Plotted Maps" by averaging each map
' across the EBSD grid. Horizontal integration averages along each row and gives one point per Y
' position; vertical integration averages down each column and gives one point per X position. The
' checked tree nodes become a list of series slots, and each slot gets a ScatterSeries on the
' LiveCharts chart and a column in the data grid, both filled in the same pass over the pixels. A
' "Phases" map is expanded into one slot per phase and plotted as phase percentages instead of a
' mean. Both branches rely on lo_EBSD, listmap and the form's check boxes being set before the
' call.
Imports System.Windows.Forms.DataVisualization.Charting
Imports LiveCharts.Wpf
Imports System.Windows.Media
Imports LiveCharts
Imports LiveCharts.Defaults

Partial Public Class instantplot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' At most one branch does the plotting, chosen by RB_Integr_Hori or RB_Integr_vert together
    ''' with CB_Integration. The grid column setup at the end runs whatever that state is.
    ''' </summary>
    Public Sub draw_full_map_integration()


        '*************************** plot full maps

        If RB_Integr_Hori.Checked And lo_EBSD IsNot Nothing And CB_Integration.Checked = True Then  'plot full map horizontal integration
            ' Old series are dropped first so that series positions line up with the slot indices
            ' k used later for ScalesYAt and grid columns.
            CartesianChart_instantplot.Series.Clear()


            ' nametrace holds one entry per slot. A "Phases" node reserves Nbphase slots but
            ' writes its name only in the last one. With Nbphase = 3 and checked nodes A, Phases,
            ' B, the array becomes A, Nothing, Nothing, Phases, B and nbcurve ends at 5.
            Dim nametrace() As String
            Dim nbcurve As Integer = 0
            ' Only children of the "On Plotted Maps" root are counted; checked nodes elsewhere in
            ' the tree do not add slots.
            For Each parentNode As TreeNode In TreeView_instant_plot.Nodes
                If parentNode.Text = "On Plotted Maps" Then
                    For Each childNode As TreeNode In parentNode.Nodes
                        ' Comparing against the "On Pixels", "On Grains" and "On Plotted Maps"
                        ' texts keeps group labels from being taken as map names.
                        If childNode.Checked = True And childNode.Text <> "On Pixels" And childNode.Text <> "On Grains" And childNode.Text <> "On Plotted Maps" Then
                            nbcurve += 1
                            If childNode.Text = "Phases" Then
                                nbcurve = nbcurve + (lo_EBSD.Nbphase - 1)
                            End If
                            ' ReDim Preserve grows the array to the new slot count while keeping
                            ' earlier names; the gap slots reserved for phases stay Nothing.
                            ReDim Preserve nametrace(nbcurve - 1)
                            nametrace(nbcurve - 1) = childNode.Text
                        End If
                    Next
                End If
            Next

            ' With nothing checked there is no slot count to size the arrays with, so the method
            ' stops after the info box whichever button is pressed.
            If nbcurve = 0 Then
                Dim messageInfo = New MessageBox("Integration plots on vertical or horizontal can only be calculated on plotted maps" + vbCrLf + "Select at least one in the above list", False, False, "info")
                Dim result = messageInfo.ShowDialog()
                If (result = DialogResult.Yes OrElse result = DialogResult.No) Then
                    Exit Sub
                End If
                Exit Sub
            End If


            ReDim Preserve nametrace(nbcurve - 1)

            ' Series and axes are indexed by slot, so the series at index k is paired with the
            ' axis at index k.
            Dim sc_value(nbcurve - 1) As ScatterSeries
            Dim y_axis(nbcurve - 1) As Wpf.Axis

            ' Axis labels use scientific notation with two decimals, so 12345 shows as 1.23e4.
            MyFormatter = Function(value) value.ToString("0.00e0")

            CartesianChart_instantplot.AxisX.Clear()
            CartesianChart_instantplot.AxisY.Clear()
            For k = 0 To nbcurve - 1

                ' Each series starts empty and later gets points appended one per row or column,
                ' in ascending position.
                sc_value(k) = New ScatterSeries With {.Values = New ChartValues(Of ObservablePoint), .PointGeometry = DefaultGeometries.Circle, .StrokeThickness = 2}
                CartesianChart_instantplot.Series.Add(sc_value(k))
                sc_value(k).MaxPointShapeDiameter = 8
                y_axis(k) = New Wpf.Axis()

                ' The axis keeps the delegate it was given here; assigning MyFormatter again later
                ' in this method does not change axes already built.
                y_axis(k).LabelFormatter = MyFormatter
                y_axis(k).FontSize = 12
                y_axis(k).Title = nametrace(k)

                ' When the loop reaches the "Phases" slot at index k, the Nbphase axes ending at k
                ' are retitled "Phase 1" to "Phase N". With Nbphase = 3 and k = 3 those are axes
                ' 1, 2 and 3. They already exist because slots are created in ascending order.
                If nametrace(k) = "Phases" Then
                    For k2 = 0 To lo_EBSD.Nbphase - 1
                        y_axis(k - lo_EBSD.Nbphase + 1 + k2).Title = "Phase " + (k2 + 1).ToString
                    Next
                End If


                ' With separate axes, axis k is added in slot order, so its position in AxisY
                ' equals k, which the later ScalesYAt = k relies on.
                If CB_same_axis.Checked = False Then
                    CartesianChart_instantplot.AxisY.Add(y_axis(k))
                End If


                ' These eight colors give matching fill and axis-label colors to the first eight
                ' slots; slots from index 8 on keep the chart's default look.
                Dim date_time_brush = ColorTranslator.FromHtml("#218EFE")
                Dim ipf_green_brush = ColorTranslator.FromHtml("#F34336")
                Dim ipf_blue_brush = ColorTranslator.FromHtml("#FEC007")
                Dim ipf_orange_brush = ColorTranslator.FromHtml("#607D8A")
                Dim ipf_yellow_brush = ColorTranslator.FromHtml("#E81E63")
                Dim ipf_pink_brush = ColorTranslator.FromHtml("#4CAE50")
                Dim ipf_brown_brush = ColorTranslator.FromHtml("#3F51B4")
                Dim ipf_grey_brush = ColorTranslator.FromHtml("#CCDB39")

                If k = 0 Then
                    y_axis(k).Foreground = date_time_brush
                End If
                If k = 1 Then
                    y_axis(k).Foreground = ipf_green_brush
                End If
                If k = 2 Then
                    y_axis(k).Foreground = ipf_blue_brush
                End If
                If k = 3 Then
                    y_axis(k).Foreground = ipf_orange_brush
                End If
                If k = 4 Then
                    y_axis(k).Foreground = ipf_yellow_brush
                End If
                If k = 5 Then
                    y_axis(k).Foreground = ipf_pink_brush
                End If
                If k = 6 Then
                    y_axis(k).Foreground = ipf_brown_brush
                End If
                If k = 7 Then
                    y_axis(k).Foreground = ipf_grey_brush
                End If

                If k = 0 Then
                    sc_value(k).Fill = date_time_brush
                End If
                If k = 1 Then
                    sc_value(k).Fill = ipf_green_brush
                End If
                If k = 2 Then
                    sc_value(k).Fill = ipf_blue_brush
                End If
                If k = 3 Then
                    sc_value(k).Fill = ipf_orange_brush
                End If
                If k = 4 Then
                    sc_value(k).Fill = ipf_yellow_brush
                End If
                If k = 5 Then
                    sc_value(k).Fill = ipf_pink_brush
                End If
                If k = 6 Then
                    sc_value(k).Fill = ipf_brown_brush
                End If
                If k = 7 Then
                    sc_value(k).Fill = ipf_grey_brush
                End If
            Next

            ' A single X axis is shared by every series, and its title follows the same abscissa
            ' choice used below when computing x values.
            Dim x_axis As New Wpf.Axis
            x_axis.FontSize = 16

            MyFormatter = Function(value) value.ToString("0.00e0")

            If RB_instantplot_abcis_point.Checked Then
                x_axis.Title = "Points"
            Else
                x_axis.Title = "µm"
            End If
            CartesianChart_instantplot.AxisX.Add(x_axis)

            CartesianChart_instantplot.Visible = True


            ' In shared-axis mode no per-slot axis was added, so this axis, titled after the first
            ' slot, is the only Y axis. Every series then scales on index 0.
            If CB_same_axis.Checked = True Then

                Dim second_y As New Wpf.Axis
                second_y.FontSize = 12
                second_y.Title = nametrace(0)

                MyFormatter = Function(value) value.ToString("0.00e0")

                CartesianChart_instantplot.AxisY.Add(second_y)
            End If


            ' The grid mirrors the chart, with one column per slot and, for horizontal
            ' integration, one row per pixel row j.
            DataGridView_instantplot.ColumnCount = nbcurve
            DataGridView_instantplot.RowCount = lo_EBSD.NbpixY

            For k = 0 To nbcurve - 1
                If CB_same_axis.Checked = False Then
                    ' This binding is only needed with separate axes: it ties series k to the axis
                    ' added at position k.
                    sc_value(k).ScalesYAt = k
                End If

                ' Each slot finds its map by title. The gap slots before "Phases" receive their
                ' points from the "Phases" map when the loop reaches the slot at the end of that
                ' block.
                For Each m In listmap
                    If m.titre = nametrace(k) Then

                        ' moyenne(j) is a running sum of the used pixels on row j; it becomes the
                        ' mean only when divided by count + 1 below.
                        Dim moyenne(lo_EBSD.NbpixY - 1) As Single
                        For j = 0 To lo_EBSD.NbpixY - 1
                            ' moy keeps the values that entered the sum so that their spread can
                            ' be computed. It is sized for a full row and trimmed afterwards.
                            Dim moy(lo_EBSD.NbpixX - 1) As Single
                            ' count is the index of the last stored value, so count + 1 is the
                            ' number of pixels used. Starting at -1 makes the first stored value
                            ' land at index 0.
                            Dim count = -1
                            ' nbphase is indexed by phase number from 0 to Nbphase, with 0 for
                            ' non-indexed pixels, so it has Nbphase + 1 entries.
                            Dim nbphase(lo_EBSD.Nbphase) As Integer
                            For i = 0 To lo_EBSD.NbpixX - 1
                                ' With CB_ignore_nonindex checked, pixels whose phase is 0 or
                                ' below are left out of both the sum and the count.
                                If CB_ignore_nonindex.Checked = True Then
                                    If lo_EBSD.Phase(i, j) > 0 Then
                                        count += 1
                                        moyenne(j) += m.lesdonneesdelamap(i, j)
                                        moy(count) = m.lesdonneesdelamap(i, j)
                                    End If
                                Else
                                    count += 1
                                    moyenne(j) += m.lesdonneesdelamap(i, j)
                                    moy(count) = m.lesdonneesdelamap(i, j)
                                End If
                                ' Phase tallies count every pixel of the row, including
                                ' non-indexed ones, regardless of the ignore option.
                                If m.titre = "Phases" Then
                                    nbphase(lo_EBSD.Phase(i, j)) += 1
                                End If
                            Next
                            ' This trims moy to the values actually stored. When no pixel was
                            ' used, count is -1 and moy becomes an empty array.
                            ReDim Preserve moy(count)

                            ' X is the row index in point mode, or the row index times stepY in µm
                            ' mode; with stepY = 0.5, row 4 plots at x = 2.
                            If RB_instantplot_abcis_point.Checked Then
                                If count + 1 > 0 Then
                                    ' The share is counted against the used pixels. For example,
                                    ' take 10 pixels with 2 non-indexed, 5 in phase 1 and 3 in
                                    ' phase 2. Ignoring non-indexed pixels (count + 1 = 8) gives
                                    ' 62.5% and 37.5%; counting them (count + 1 = 10) gives 50%
                                    ' and 30%.
                                    If m.titre = "Phases" Then
                                        For k2 = 0 To lo_EBSD.Nbphase - 1
                                            ' Phase percentages are written to the Nbphase series
                                            ' that end at k, one per phase, at x = j.
                                            sc_value(k - lo_EBSD.Nbphase + 1 + k2).Values.Add(New ObservablePoint(j, nbphase(k2 + 1) / (count + 1) * 100))
                                        Next
                                    Else
                                        sc_value(k).Values.Add(New ObservablePoint(j, moyenne(j) / (count + 1)))
                                    End If
                                Else
                                    ' A row with no used pixel gets a zero point in series k only,
                                    ' so the chart still has one x position per row. For "Phases"
                                    ' that zero lands in the last phase series of the block.
                                    sc_value(k).Values.Add(New ObservablePoint(j, 0))
                                End If
                            Else
                                ' This is the same selection as the point branch, but x is the
                                ' physical position along Y.
                                If count + 1 > 0 Then
                                    If m.titre = "Phases" Then
                                        For k2 = 0 To lo_EBSD.Nbphase - 1
                                            sc_value(k - lo_EBSD.Nbphase + 1 + k2).Values.Add(New ObservablePoint(j * lo_EBSD.stepY, nbphase(k2 + 1) / (count + 1) * 100))
                                        Next
                                    Else
                                        sc_value(k).Values.Add(New ObservablePoint(j * lo_EBSD.stepY, moyenne(j) / (count + 1)))
                                    End If
                                Else
                                    sc_value(k).Values.Add(New ObservablePoint(j * lo_EBSD.stepY, 0))
                                End If
                            End If


                            ' average1D gets only the values that entered the mean, so the spread
                            ' covers the same pixel selection. It is computed even for an empty
                            ' row, whose cell is then written as zero.
                            Dim std_d = average1D(moy).ecartype

                            If count + 1 > 0 Then
                                If m.titre = "Phases" Then
                                    For k2 = 0 To lo_EBSD.Nbphase - 1
                                        ' Phase cells hold the percentage rounded to two decimals,
                                        ' with no spread.
                                        DataGridView_instantplot.Rows(j).Cells(k - lo_EBSD.Nbphase + 1 + k2).Value = Math.Round(nbphase(k2 + 1) / (count + 1) * 100, 2).ToString
                                    Next
                                Else
                                    ' Other cells hold "mean; spread" as text, matching the ";
                                    ' Std. Dev." header set below.
                                    DataGridView_instantplot.Rows(j).Cells(k).Value = (moyenne(j) / (count + 1)).ToString + "; " + std_d.ToString
                                End If
                            Else
                                ' An empty row writes "0; 0" into column k only, in line with the
                                ' zero point added to the chart.
                                DataGridView_instantplot.Rows(j).Cells(k).Value = 0.ToString + "; " + 0.ToString
                            End If
                        Next

                        ' Headers are set once per map after all rows are filled. Phase columns
                        ' use the same block layout, ending at k, as the phase series.
                        If m.titre = "Phases" Then
                            For k2 = 0 To lo_EBSD.Nbphase - 1
                                DataGridView_instantplot.Columns(k - lo_EBSD.Nbphase + 1 + k2).HeaderText = "Phase " + (k2 + 1).ToString + " (%)"
                                DataGridView_instantplot.Columns(k - lo_EBSD.Nbphase + 1 + k2).Width = 80
                            Next
                        Else
                            DataGridView_instantplot.Columns(k + 0).HeaderText = nametrace(k) + "; Std. Dev."
                            DataGridView_instantplot.Columns(k + 0).Width = 120
                        End If
                    End If
                Next
            Next

        End If

        '########## integration en vertical

        If RB_Integr_vert.Checked And lo_EBSD IsNot Nothing And CB_Integration.Checked = True Then  'plot full map vertical integration
            ' Vertical integration repeats the horizontal steps with i and j swapped: each column
            ' i is averaged over all rows j. This gives NbpixX points and grid rows, with x scaled
            ' by stepX in µm mode.
            CartesianChart_instantplot.Series.Clear()

            Dim nametrace() As String
            Dim nbcurve As Integer = 0
            For Each parentNode As TreeNode In TreeView_instant_plot.Nodes
                If parentNode.Text = "On Plotted Maps" Then
                    For Each childNode As TreeNode In parentNode.Nodes
                        If childNode.Checked = True And childNode.Text <> "On Pixels" And childNode.Text <> "On Grains" And childNode.Text <> "On Plotted Maps" Then
                            nbcurve += 1
                            If childNode.Text = "Phases" Then
                                nbcurve = nbcurve + (lo_EBSD.Nbphase - 1)
                            End If
                            ReDim Preserve nametrace(nbcurve - 1)
                            nametrace(nbcurve - 1) = childNode.Text
                        End If
                    Next
                End If
            Next

            If nbcurve = 0 Then
                Dim messageInfo = New MessageBox("Integration plots on vertical or horizontal can only be calculated on plotted maps" + vbCrLf + "Select at least one in the above list", False, False, "info")
                Dim result = messageInfo.ShowDialog()
                If (result = DialogResult.Yes OrElse result = DialogResult.No) Then
                    Exit Sub
                End If
                Exit Sub
            End If


            ReDim Preserve nametrace(nbcurve - 1)

            Dim sc_value(nbcurve - 1) As ScatterSeries
            Dim y_axis(nbcurve - 1) As Wpf.Axis

            MyFormatter = Function(value) value.ToString("0.00e0")

            CartesianChart_instantplot.AxisX.Clear()
            CartesianChart_instantplot.AxisY.Clear()
            ' Series, axes and colors are built as in the horizontal branch, so slot k again owns
            ' series k, axis k and grid column k.
            For k = 0 To nbcurve - 1

                sc_value(k) = New ScatterSeries With {.Values = New ChartValues(Of ObservablePoint), .PointGeometry = DefaultGeometries.Circle, .StrokeThickness = 2}
                CartesianChart_instantplot.Series.Add(sc_value(k))
                sc_value(k).MaxPointShapeDiameter = 8
                y_axis(k) = New Wpf.Axis()

                y_axis(k).LabelFormatter = MyFormatter
                y_axis(k).FontSize = 12
                y_axis(k).Title = nametrace(k)

                If nametrace(k) = "Phases" Then
                    For k2 = 0 To lo_EBSD.Nbphase - 1
                        y_axis(k - lo_EBSD.Nbphase + 1 + k2).Title = "Phase " + (k2 + 1).ToString
                    Next
                End If


                If CB_same_axis.Checked = False Then
                    CartesianChart_instantplot.AxisY.Add(y_axis(k))
                End If

                Dim date_time_brush = ColorTranslator.FromHtml("#218EFE")
                Dim ipf_green_brush = ColorTranslator.FromHtml("#F34336")
                Dim ipf_blue_brush = ColorTranslator.FromHtml("#FEC007")
                Dim ipf_orange_brush = ColorTranslator.FromHtml("#607D8A")
                Dim ipf_yellow_brush = ColorTranslator.FromHtml("#E81E63")
                Dim ipf_pink_brush = ColorTranslator.FromHtml("#4CAE50")
                Dim ipf_brown_brush = ColorTranslator.FromHtml("#3F51B4")
                Dim ipf_grey_brush = ColorTranslator.FromHtml("#CCDB39")

                If k = 0 Then
                    y_axis(k).Foreground = date_time_brush
                End If
                If k = 1 Then
                    y_axis(k).Foreground = ipf_green_brush
                End If
                If k = 2 Then
                    y_axis(k).Foreground = ipf_blue_brush
                End If
                If k = 3 Then
                    y_axis(k).Foreground = ipf_orange_brush
                End If
                If k = 4 Then
                    y_axis(k).Foreground = ipf_yellow_brush
                End If
                If k = 5 Then
                    y_axis(k).Foreground = ipf_pink_brush
                End If
                If k = 6 Then
                    y_axis(k).Foreground = ipf_brown_brush
                End If
                If k = 7 Then
                    y_axis(k).Foreground = ipf_grey_brush
                End If

                If k = 0 Then
                    sc_value(k).Fill = date_time_brush
                End If
                If k = 1 Then
                    sc_value(k).Fill = ipf_green_brush
                End If
                If k = 2 Then
                    sc_value(k).Fill = ipf_blue_brush
                End If
                If k = 3 Then
                    sc_value(k).Fill = ipf_orange_brush
                End If
                If k = 4 Then
                    sc_value(k).Fill = ipf_yellow_brush
                End If
                If k = 5 Then
                    sc_value(k).Fill = ipf_pink_brush
                End If
                If k = 6 Then
                    sc_value(k).Fill = ipf_brown_brush
                End If
                If k = 7 Then
                    sc_value(k).Fill = ipf_grey_brush
                End If
            Next

            Dim x_axis As New Wpf.Axis
            x_axis.FontSize = 16

            MyFormatter = Function(value) value.ToString("0.00e0")

            If RB_instantplot_abcis_point.Checked Then
                x_axis.Title = "Points"
            Else
                x_axis.Title = "µm"
            End If
            CartesianChart_instantplot.AxisX.Add(x_axis)

            CartesianChart_instantplot.Visible = True


            If CB_same_axis.Checked = True Then

                Dim second_y As New Wpf.Axis
                second_y.FontSize = 12
                second_y.Title = nametrace(0)

                MyFormatter = Function(value) value.ToString("0.00e0")

                CartesianChart_instantplot.AxisY.Add(second_y)
            End If


            DataGridView_instantplot.ColumnCount = nbcurve
            ' One grid row per pixel column i, so grid rows follow the X positions.
            DataGridView_instantplot.RowCount = lo_EBSD.NbpixX

            For k = 0 To nbcurve - 1
                If CB_same_axis.Checked = False Then
                    sc_value(k).ScalesYAt = k
                End If

                For Each m In listmap
                    If m.titre = nametrace(k) Then

                        ' moyenne(i) is the running sum down column i; divided by count + 1 it
                        ' gives the column mean, so values 1, 2 and 6 over three used pixels give
                        ' 3.
                        Dim moyenne(lo_EBSD.NbpixX - 1) As Single
                        For i = 0 To lo_EBSD.NbpixX - 1
                            Dim count = -1
                            Dim moy(lo_EBSD.NbpixY - 1) As Single
                            ' Sized Nbphase + 1 so that phase 0, the non-indexed pixels, has its
                            ' own counter.
                            Dim nbphase(lo_EBSD.Nbphase) As Integer
                            For j = 0 To lo_EBSD.NbpixY - 1
                                If CB_ignore_nonindex.Checked = True Then
                                    If lo_EBSD.Phase(i, j) > 0 Then
                                        count += 1
                                        moyenne(i) += m.lesdonneesdelamap(i, j)
                                        moy(count) = m.lesdonneesdelamap(i, j)
                                    End If
                                Else
                                    count += 1
                                    moyenne(i) += m.lesdonneesdelamap(i, j)
                                    moy(count) = m.lesdonneesdelamap(i, j)
                                End If

                                If m.titre = "Phases" Then
                                    nbphase(lo_EBSD.Phase(i, j)) += 1
                                End If
                            Next
                            ' This is the same trim as in the horizontal branch; count = -1 leaves
                            ' moy empty.
                            ReDim Preserve moy(count)

                            If RB_instantplot_abcis_point.Checked Then
                                If count + 1 > 0 Then
                                    If m.titre = "Phases" Then
                                        For k2 = 0 To lo_EBSD.Nbphase - 1
                                            sc_value(k - lo_EBSD.Nbphase + 1 + k2).Values.Add(New ObservablePoint(i, nbphase(k2 + 1) / (count + 1) * 100))
                                        Next
                                    Else
                                        sc_value(k).Values.Add(New ObservablePoint(i, moyenne(i) / (count + 1)))
                                    End If
                                Else
                                    sc_value(k).Values.Add(New ObservablePoint(i, 0))
                                End If
                            Else
                                If count + 1 > 0 Then
                                    If m.titre = "Phases" Then
                                        For k2 = 0 To lo_EBSD.Nbphase - 1
                                            ' In µm mode the x value is i times stepX, the pixel
                                            ' pitch along X.
                                            sc_value(k - lo_EBSD.Nbphase + 1 + k2).Values.Add(New ObservablePoint(i * lo_EBSD.stepX, nbphase(k2 + 1) / (count + 1) * 100))
                                        Next
                                    Else
                                        sc_value(k).Values.Add(New ObservablePoint(i * lo_EBSD.stepX, moyenne(i) / (count + 1)))
                                    End If
                                Else
                                    sc_value(k).Values.Add(New ObservablePoint(i * lo_EBSD.stepX, 0))
                                End If
                            End If


                            ' The spread is taken over the same used pixels of column i that form
                            ' the mean.
                            Dim std_d = average1D(moy).ecartype

                            If count + 1 > 0 Then
                                If m.titre = "Phases" Then
                                    For k2 = 0 To lo_EBSD.Nbphase - 1
                                        DataGridView_instantplot.Rows(i).Cells(k - lo_EBSD.Nbphase + 1 + k2).Value = Math.Round(nbphase(k2 + 1) / (count + 1) * 100, 2).ToString
                                    Next
                                Else
                                    DataGridView_instantplot.Rows(i).Cells(k).Value = (moyenne(i) / (count + 1)).ToString + "; " + std_d.ToString
                                End If
                            Else
                                DataGridView_instantplot.Rows(i).Cells(k).Value = 0.ToString + "; " + 0.ToString
                            End If
                        Next

                        ' Headers follow the same block layout as the horizontal branch: phase
                        ' columns are 80 wide and other columns are 120 wide.
                        If m.titre = "Phases" Then
                            For k2 = 0 To lo_EBSD.Nbphase - 1
                                DataGridView_instantplot.Columns(k - lo_EBSD.Nbphase + 1 + k2).HeaderText = "Phase " + (k2 + 1).ToString + " (%)"
                                DataGridView_instantplot.Columns(k - lo_EBSD.Nbphase + 1 + k2).Width = 80
                            Next
                        Else
                            DataGridView_instantplot.Columns(k + 0).HeaderText = nametrace(k) + "; Std. Dev."
                            DataGridView_instantplot.Columns(k + 0).Width = 120
                        End If
                    End If
                Next
            Next

        End If


        ' Turning off sorting keeps grid rows in pixel order, so row n stays aligned with the nth
        ' point of every series.
        For i = 0 To DataGridView_instantplot.Columns.Count - 1
            DataGridView_instantplot.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' The grid is shown even when neither integration branch ran, and in that case it keeps
        ' its previous contents.
        DataGridView_instantplot.Visible = True

    End Sub


End Class

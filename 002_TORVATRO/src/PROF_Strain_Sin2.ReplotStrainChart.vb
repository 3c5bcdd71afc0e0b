' Redraws the form's strain chart for one of three view sets, following the draw mode chosen in
' CB_charttype's companion combo CB_drawmode. It first reads the form controls: line width, the
' alpha window bounds, chart type, colours and the view-set radio buttons. The alpha bounds are
' written into lo_PROF.Les_Strains, and only then is Calculate_Stress called and the per-Psi
' arrays read. Each draw mode builds X/Y arrays, binds all points to series 0 in a faded colour,
' and binds the points whose Khi lies strictly inside the alpha window to series 1 in full colour.
' It then fills DataGridView1 with a header row plus one row per point and passes the arrays to
' max_min_loc. The sin²(Psi) Epsilon mode also adds series 2, a straight line built from the
' regression coefficients.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PROF_Strain_Sin2
    Inherits Form

    ''' <summary>
    ''' Rebuilds every series on the passed chart on each call, so series indices 0, 1 and 2 always
    ''' mean all points, in-window points and the fitted line. ChartAreas(0), Titles(0) and
    ''' Legends(0) must already exist, because they are reused rather than recreated.
    ''' </summary>
    Private Sub Replot_Strain(ByRef the_chart As Chart)

        ' ARGB alpha out of 255, so roughly one third opaque; series 0 draws every point this
        ' faint, and the in-window subset on series 1 shows in full colour on top of it.
        Dim alpha = 85

        ' Clearing first removes the series added and renamed by the previous call, so the
        ' Series.Add calls below never meet a name already present.
        the_chart.Series.Clear()
        the_chart.Legends(0).Enabled = False
        the_chart.Series.Add("0")
        the_chart.BackColor = Color.Transparent
        the_chart.Titles(0).Visible = False
        lbl_Max.Visible = False
        lbl_min.Visible = False
        Pic_Box_PROF_Detecteur.Visible = False
        Lbl_Local_Val.Visible = False

        Dim linewidth As Integer
        ' A spin value of 0 would give an invisible line, so it is raised to 1; any other value is
        ' used as it stands.
        If NUD_linewidth.Value = 0 Then
            linewidth = 1
        Else
            linewidth = NUD_linewidth.Value
        End If

        ' The window bounds are stored before Calculate_Stress runs, and the same stored values
        ' are read again by every filter loop below.
        lo_PROF.Les_Strains.Alpha_deb = NUD_alpha_inf.Value
        lo_PROF.Les_Strains.Alpha_fin = Nud_alpha_sup.Value

        ' Runs before any array of Les_Strains is read, so every plot and grid below uses the
        ' values present after this call.
        Calculate_Stress()
        ' PixelPointWidth is a custom series attribute, so it takes a string; BorderWidth below
        ' sets the line thickness from the same number.
        the_chart.Series(0)("PixelPointWidth") = linewidth.ToString
        the_chart.Series(0).BorderWidth = linewidth

        ' Sets only the base style of series 0; the draw-mode branches below then override its
        ' colour and marker border with faded versions. Text that matches no case leaves the
        ' default chart type of the newly added series.
        Select Case CB_charttype.Text
            Case "Polar"
                the_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series(0).Color = Btn_color_line.BackColor
            Case "Polar + Points"
                the_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series(0).Color = Btn_color_line.BackColor
                ' Only the point-bearing styles set a transparent marker fill, a border colour and
                ' a size; "Line" calls markertype but keeps the marker settings it produces.
                markertype()
                the_chart.Series(0).MarkerColor = Color.Transparent
                the_chart.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series(0).MarkerSize = NUD_markersize.Value
            Case "Line"
                the_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                the_chart.Series(0).Color = Btn_color_line.BackColor
                markertype()
            Case "Points"
                the_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                markertype()
                the_chart.Series(0).MarkerColor = Color.Transparent
                the_chart.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series(0).MarkerSize = NUD_markersize.Value
            Case "Line + Points"
                the_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                the_chart.Series(0).Color = Btn_color_line.BackColor
                markertype()
                the_chart.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series(0).MarkerSize = NUD_markersize.Value
                the_chart.Series(0).MarkerColor = Color.Transparent
        End Select

        ' Stays 0 when no radio button is checked; if more than one were checked, the last test
        ' wins, so set 3 takes priority over set 2 and set 1.
        Dim view_set_index As Integer
        If RB_View_set_1.Checked = True Then view_set_index = 0
        If RB_View_set_2.Checked = True Then view_set_index = 1
        If RB_View_set_3.Checked = True Then view_set_index = 2

        ' Lets the user drag-select a range on either axis; the axis limits set below are the
        ' starting view.
        the_chart.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        the_chart.ChartAreas(0).CursorY.IsUserSelectionEnabled = True


        With lo_PROF.Les_Strains

            ' Each case picks which Les_Strains array becomes Y. Text matching no case leaves
            ' series 0 empty, but it still gets the styling above and the final colour below.
            Select Case CB_drawmode.Text
                Case "Epsilon"


                    ' Both arrays hold Nb_Khi elements, indexed 0 to Nb_Khi - 1 like the first
                    ' index of Khi and Epsilon.
                    Dim X_scan(.Nb_Khi - 1) As Single
                    Dim Y_scan(.Nb_Khi - 1) As Single

                    For i = 0 To .Nb_Khi - 1
                        ' X is sin² of Khi scaled by rad, so it always lies in 0..1, which is why
                        ' the X axis below is fixed to that range.
                        X_scan(i) = (System.Math.Sin(.Khi(i, view_set_index) * rad)) ^ 2
                        Y_scan(i) = .Epsilon(i, view_set_index)
                    Next

                    the_chart.Series(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.000}"
                    ' The faded colour keeps the button's RGB and replaces only its alpha; series
                    ' 1 later uses the unfaded button colours.
                    the_chart.Series(0).Color = Color.FromArgb(alpha, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(alpha, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)
                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
                    the_chart.ChartAreas(0).AxisX.Maximum = 1
                    ' The X axis runs 0 to 1, so the two endpoints of the fitted line at x = 0 and
                    ' x = 1 span the whole plot width.
                    the_chart.ChartAreas(0).AxisX.Title = "Sin^2(Psi)"

                    Dim Max_Y_Scan = Y_scan.Max
                    Dim Min_Y_Scan = Y_scan.Min

                    ' Pads the Y axis outward by 10 % on the sign of the value. For example, a
                    ' minimum of -0.002 becomes -0.0022 and a minimum of 0.002 becomes 0.0018;
                    ' both move away from the data, so the lowest point is not on the axis edge.
                    If Min_Y_Scan < 0 Then
                        the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan * 1.1
                    Else
                        the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan * 0.9
                    End If
                    ' The same sign rule applies to the top: a maximum of 0.003 gives 0.0033, and
                    ' -0.001 gives -0.0009, which still lies above the data.
                    the_chart.ChartAreas(0).AxisY.Maximum = If(Max_Y_Scan < 0, Max_Y_Scan * 0.9, Max_Y_Scan * 1.1)

                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "0.000E0"
                    the_chart.ChartAreas(0).AxisY.Title = "Epsilon"

                    the_chart.Series(0).Points.DataBindXY(X_scan, Y_scan)

                    ' Sized for the worst case, where every point is in the window; the ReDim
                    ' below trims them to the count actually kept.
                    Dim Xtempo(.Nb_Khi - 1) As Single
                    Dim Ytempo(.Nb_Khi - 1) As Single
                    ' kk holds the index of the last kept point, so -1 means none kept yet.
                    Dim kk As Int32 = -1

                    For i = 0 To .Nb_Khi - 1
                        ' Both bounds are strict. With Alpha_deb = 10 and Alpha_fin = 60, points
                        ' at Khi 10 and 60 are excluded while 30 is kept.
                        If .Khi(i, view_set_index) > lo_PROF.Les_Strains.Alpha_deb AndAlso .Khi(i, view_set_index) < lo_PROF.Les_Strains.Alpha_fin Then
                            kk = kk + 1
                            Xtempo(kk) = X_scan(i)
                            Ytempo(kk) = Y_scan(i)
                        End If
                    Next

                    ' Trims to kk + 1 elements, for example 7 kept points give kk = 6 and arrays
                    ' of length 7. When no point is inside the window, kk stays -1 and the arrays
                    ' become empty, so series 1 is bound with no points.
                    ReDim Preserve Xtempo(kk)
                    ReDim Preserve Ytempo(kk)

                    the_chart.Series.Add("1")
                    ' Called before series 1's own colours are assigned, so the colour and marker
                    ' border set on the next two lines are the ones that remain.
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(Xtempo, Ytempo)

                    the_chart.Series.Add("2")
                    ' Two points are enough for a straight line: y = a·x + b is evaluated at the X
                    ' axis ends. For example, a = -0.002 and b = 0.001 give (0, 0.001) and (1,
                    ' -0.001).
                    Dim X_reglin(1) As Single
                    Dim Y_reglin(1) As Single

                    X_reglin(0) = 0
                    Y_reglin(0) = .Regress_Lin_b(view_set_index)
                    X_reglin(1) = 1
                    Y_reglin(1) = .Regress_Lin_a(view_set_index) + .Regress_Lin_b(view_set_index)


                    ' The fitted line takes the point colour, except in "Polar + Points" where it
                    ' takes the line colour. In the "Points" case it is still drawn as a line, so
                    ' the fit is visible even when the data shows only markers.
                    Select Case CB_charttype.Text
                        Case "Polar"
                            the_chart.Series(2).Color = Btn_color_Points.BackColor
                            the_chart.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                        Case "Polar + Points"
                            the_chart.Series(2).Color = Btn_color_line.BackColor
                            the_chart.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                        Case "Line"
                            the_chart.Series(2).Color = Btn_color_Points.BackColor
                            the_chart.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                        Case "Points"
                            the_chart.Series(2).Color = Btn_color_Points.BackColor
                            the_chart.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                        Case "Line + Points"
                            the_chart.Series(2).Color = Btn_color_Points.BackColor
                            the_chart.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                    End Select

                    the_chart.Series(2).Points.DataBindXY(X_reglin, Y_reglin)

                    ' Only series 0 and 2 are renamed; series 1 keeps the name "1". A later call
                    ' clears all three before adding names again.
                    the_chart.Series(0).Name = "Epsilon"
                    the_chart.Series(2).Name = "Linear Fit"

                    ' The chart area and title text are updated per mode even though the title was
                    ' hidden above, so they carry the current mode for any code that reads them.
                    the_chart.ChartAreas(0).Name = "Epsilon"
                    the_chart.Titles(0).Text = "Epsilon"

                    ' Row 0 holds the column captions instead of a header row, so data point i
                    ' goes into row i + 1.
                    DataGridView1.RowCount = .Nb_Khi + 1   ' = all data + 1 row header
                    DataGridView1.ColumnCount = 2

                    With DataGridView1
                        .Rows(0).Cells(0).Value = "sin^2(Psi)"
                        .Rows(0).Cells(1).Value = "Epsilon"

                        ' The loop runs to RowCount - 2, which is Nb_Khi - 1, so each X_scan and
                        ' Y_scan index is written exactly once.
                        For kx = 0 To DataGridView1.RowCount - 2
                            ' The grid shows sin² rounded to 4 places and strain in scientific
                            ' notation, matching the chart's tooltip precision.
                            .Rows(kx + 1).Cells(0).Value = Math.Round(X_scan(kx), 4)
                            .Rows(kx + 1).Cells(1).Value = Y_scan(kx).ToString("0.000E0")
                        Next
                    End With

                    ' Receives all points, not only the in-window subset. The unit arguments are
                    ' empty here because both axes are dimensionless.
                    max_min_loc(Lbl_Local_Val, X_scan, Y_scan, "", "Eps_1", "", "", "#0.000", "#0.0000E0")

                ' From here on, X is Khi itself in degrees on a fixed 0 to 90 axis, instead of
                ' sin²(Psi).
                Case "d(Psi)"
                    Dim X_scan(.Nb_Khi - 1) As Single
                    Dim Y_scan(.Nb_Khi - 1) As Single

                    For i = 0 To .Nb_Khi - 1
                        ' The value is not transformed, so the grid and tooltip show the same Psi
                        ' that the filter loop compares against the alpha bounds.
                        X_scan(i) = .Khi(i, view_set_index)
                        Y_scan(i) = .Dtheta_sin2(i, view_set_index)
                    Next

                    the_chart.Series(0).ToolTip = "#VALY{0.00000} nm | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(alpha, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(alpha, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 90
                    the_chart.ChartAreas(0).AxisX.Interval = 10
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Psi (°)"

                    Dim Max_Y_Scan = Y_scan.Max
                    Dim Min_Y_Scan = Y_scan.Min

                    ' Pads by a tenth of the data range instead of a percentage of the value. For
                    ' example, a = 0.4050 to 0.4070 gives a range of 0.002 and an axis of 0.4048
                    ' to 0.4072. If all values are equal, the range is 0 and the minimum equals
                    ' the maximum.
                    the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan - (Max_Y_Scan - Min_Y_Scan) / 10
                    the_chart.ChartAreas(0).AxisY.Maximum = Max_Y_Scan + (Max_Y_Scan - Min_Y_Scan) / 10
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.00000"
                    the_chart.ChartAreas(0).AxisY.Title = "a cell"

                    the_chart.Series(0).Points.DataBindXY(X_scan, Y_scan)

                    Dim Xtempo(.Nb_Khi - 1) As Single
                    Dim Ytempo(.Nb_Khi - 1) As Single
                    Dim kk As Int32 = -1

                    For i = 0 To .Nb_Khi - 1
                        If .Khi(i, view_set_index) > lo_PROF.Les_Strains.Alpha_deb AndAlso .Khi(i, view_set_index) < lo_PROF.Les_Strains.Alpha_fin Then
                            kk = kk + 1
                            Xtempo(kk) = X_scan(i)
                            Ytempo(kk) = Y_scan(i)
                        End If
                    Next

                    ReDim Preserve Xtempo(kk)
                    ReDim Preserve Ytempo(kk)

                    the_chart.Series.Add("1")
                    Chart_Serie_Clone(the_chart, 1, 0)
                    ' Unlike the sin² Epsilon mode, series 1 is forced to points here, whatever
                    ' chart type was chosen, so the in-window subset always shows as markers.
                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(Xtempo, Ytempo)

                    ' Series 0 gets a descriptive name; series 1 keeps "1", and no fitted line is
                    ' added in this mode.
                    the_chart.Series(0).Name = "Cell parameter a"
                    the_chart.ChartAreas(0).Name = "Cell_a"
                    the_chart.Titles(0).Text = "Cell parameter a"

                    DataGridView1.RowCount = .Nb_Khi + 1   ' = all data + 1 row header
                    DataGridView1.ColumnCount = 2

                    With DataGridView1
                        .Rows(0).Cells(0).Value = "Psi (°)"
                        .Rows(0).Cells(1).Value = "a cell (nm)"

                        For kx = 0 To DataGridView1.RowCount - 2
                            ' Psi is rounded to 3 places for the grid, while the cell column keeps
                            ' 6 decimals, one more than the tooltip shows.
                            .Rows(kx + 1).Cells(0).Value = Math.Round(X_scan(kx), 3)
                            .Rows(kx + 1).Cells(1).Value = Y_scan(kx).ToString("#.000000")
                        Next
                    End With

                    ' The degree and nm units passed here are added to the values that max_min_loc
                    ' formats with the two patterns.
                    max_min_loc(Lbl_Local_Val, X_scan, Y_scan, "", "a cell", "°", " nm", "#0.000", "#0.00000")

                ' Same structure as the cell-parameter mode; only the source array, axis labels
                ' and number formats differ.
                Case "Theta(Psi)"
                    Dim X_scan(.Nb_Khi - 1) As Single
                    Dim Y_scan(.Nb_Khi - 1) As Single

                    For i = 0 To .Nb_Khi - 1
                        X_scan(i) = .Khi(i, view_set_index)
                        Y_scan(i) = .theta_sin2(i, view_set_index)
                    Next

                    the_chart.Series(0).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(alpha, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(alpha, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 90
                    the_chart.ChartAreas(0).AxisX.Interval = 10
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Psi (°)"

                    Dim Max_Y_Scan = Y_scan.Max
                    Dim Min_Y_Scan = Y_scan.Min

                    ' Range-based padding, as in the cell mode. For example, Theta from 20.10 to
                    ' 20.30 gives an axis of 20.08 to 20.32.
                    the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan - (Max_Y_Scan - Min_Y_Scan) / 10
                    the_chart.ChartAreas(0).AxisY.Maximum = Max_Y_Scan + (Max_Y_Scan - Min_Y_Scan) / 10
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.0000"
                    the_chart.ChartAreas(0).AxisY.Title = "Theta (°)"

                    the_chart.Series(0).Points.DataBindXY(X_scan, Y_scan)

                    Dim Xtempo(.Nb_Khi - 1) As Single
                    Dim Ytempo(.Nb_Khi - 1) As Single
                    Dim kk As Int32 = -1

                    For i = 0 To .Nb_Khi - 1
                        If .Khi(i, view_set_index) > lo_PROF.Les_Strains.Alpha_deb AndAlso .Khi(i, view_set_index) < lo_PROF.Les_Strains.Alpha_fin Then
                            kk = kk + 1
                            Xtempo(kk) = X_scan(i)
                            Ytempo(kk) = Y_scan(i)
                        End If
                    Next

                    ReDim Preserve Xtempo(kk)
                    ReDim Preserve Ytempo(kk)

                    the_chart.Series.Add("1")
                    Chart_Serie_Clone(the_chart, 1, 0)
                    ' Series 1 is forced to points, as in the other Psi-based modes.
                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(Xtempo, Ytempo)

                    the_chart.Series(0).Name = "Theta diffraction angle"
                    the_chart.ChartAreas(0).Name = "Theta_Angle"
                    the_chart.Titles(0).Text = "Theta diffraction angle"

                    DataGridView1.RowCount = .Nb_Khi + 1   ' = all data + 1 row header
                    DataGridView1.ColumnCount = 2

                    With DataGridView1
                        .Rows(0).Cells(0).Value = "Psi (°)"
                        .Rows(0).Cells(1).Value = "Theta (°)"

                        For kx = 0 To DataGridView1.RowCount - 2
                            .Rows(kx + 1).Cells(0).Value = Math.Round(X_scan(kx), 3)
                            ' Theta gets 5 decimals in the grid, while the axis labels use 4 and
                            ' the tooltip uses 3.
                            .Rows(kx + 1).Cells(1).Value = Y_scan(kx).ToString("#.00000")
                        Next
                    End With

                    max_min_loc(Lbl_Local_Val, X_scan, Y_scan, "", "Theta", "°", "°", "#0.00", "#0.000")

                ' Same layout as the previous Psi modes, plotting FWHM_sin2 for the chosen view
                ' set.
                Case "FWHM(Psi)"
                    Dim X_scan(.Nb_Khi - 1) As Single
                    Dim Y_scan(.Nb_Khi - 1) As Single

                    For i = 0 To .Nb_Khi - 1
                        X_scan(i) = .Khi(i, view_set_index)
                        Y_scan(i) = .FWHM_sin2(i, view_set_index)
                    Next

                    the_chart.Series(0).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(alpha, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(alpha, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 90
                    the_chart.ChartAreas(0).AxisX.Interval = 10
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Psi (°)"

                    Dim Max_Y_Scan = Y_scan.Max
                    Dim Min_Y_Scan = Y_scan.Min

                    ' Padding is multiplicative with no sign test. For example, a minimum of 0.20
                    ' and a maximum of 0.30 give an axis of 0.18 to 0.33.
                    the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan * 0.9
                    the_chart.ChartAreas(0).AxisY.Maximum = Max_Y_Scan * 1.1
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.000"
                    the_chart.ChartAreas(0).AxisY.Title = "FWHM (°)"

                    the_chart.Series(0).Points.DataBindXY(X_scan, Y_scan)

                    Dim Xtempo(.Nb_Khi - 1) As Single
                    Dim Ytempo(.Nb_Khi - 1) As Single
                    Dim kk As Int32 = -1

                    For i = 0 To .Nb_Khi - 1
                        If .Khi(i, view_set_index) > lo_PROF.Les_Strains.Alpha_deb AndAlso .Khi(i, view_set_index) < lo_PROF.Les_Strains.Alpha_fin Then
                            kk = kk + 1
                            Xtempo(kk) = X_scan(i)
                            Ytempo(kk) = Y_scan(i)
                        End If
                    Next

                    ReDim Preserve Xtempo(kk)
                    ReDim Preserve Ytempo(kk)

                    the_chart.Series.Add("1")
                    Chart_Serie_Clone(the_chart, 1, 0)
                    ' The in-window subset is drawn as points over the faded full series.
                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(Xtempo, Ytempo)

                    the_chart.Series(0).Name = "Peak FWHM"

                    the_chart.ChartAreas(0).Name = "Peak_FWHM"
                    the_chart.Titles(0).Text = "Peak FWHM"

                    DataGridView1.RowCount = .Nb_Khi + 1   ' = all data + 1 row header
                    DataGridView1.ColumnCount = 2

                    With DataGridView1
                        .Rows(0).Cells(0).Value = "Psi (°)"
                        .Rows(0).Cells(1).Value = "FWHM (°)"

                        For kx = 0 To DataGridView1.RowCount - 2
                            .Rows(kx + 1).Cells(0).Value = Math.Round(X_scan(kx), 3)
                            .Rows(kx + 1).Cells(1).Value = Y_scan(kx).ToString("#.000000")
                        Next
                    End With

                    max_min_loc(Lbl_Local_Val, X_scan, Y_scan, "", "FWHM", "°", "°", "#0.00", "#0.000")

                ' Same layout, plotting Intens_sin2 with whole-number formatting throughout.
                Case "Strength(Psi)"
                    Dim X_scan(.Nb_Khi - 1) As Single
                    Dim Y_scan(.Nb_Khi - 1) As Single

                    For i = 0 To .Nb_Khi - 1
                        X_scan(i) = .Khi(i, view_set_index)
                        Y_scan(i) = .Intens_sin2(i, view_set_index)
                    Next

                    the_chart.Series(0).ToolTip = "#VALY{0.} | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(alpha, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(alpha, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 90
                    the_chart.ChartAreas(0).AxisX.Interval = 10
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Psi (°)"

                    Dim Max_Y_Scan = Y_scan.Max
                    Dim Min_Y_Scan = Y_scan.Min

                    ' Int rounds down, so the axis snaps to multiples of 10. A minimum of 1234
                    ' gives Int(123.4)·10 = 1230, and a maximum of 5678 gives Int(568.8)·10 =
                    ' 5680, so the top always lies strictly above the data.
                    the_chart.ChartAreas(0).AxisY.Minimum = Int(Min_Y_Scan / 10) * 10
                    the_chart.ChartAreas(0).AxisY.Maximum = Int(Max_Y_Scan / 10 + 1) * 10
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisY.Title = "Strength"

                    the_chart.Series(0).Points.DataBindXY(X_scan, Y_scan)

                    Dim Xtempo(.Nb_Khi - 1) As Single
                    Dim Ytempo(.Nb_Khi - 1) As Single
                    Dim kk As Int32 = -1

                    For i = 0 To .Nb_Khi - 1
                        If .Khi(i, view_set_index) > lo_PROF.Les_Strains.Alpha_deb AndAlso .Khi(i, view_set_index) < lo_PROF.Les_Strains.Alpha_fin Then
                            kk = kk + 1
                            Xtempo(kk) = X_scan(i)
                            Ytempo(kk) = Y_scan(i)
                        End If
                    Next

                    ReDim Preserve Xtempo(kk)
                    ReDim Preserve Ytempo(kk)

                    the_chart.Series.Add("1")
                    Chart_Serie_Clone(the_chart, 1, 0)
                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(Xtempo, Ytempo)

                    the_chart.Series(0).Name = "Peak Strength"

                    the_chart.ChartAreas(0).Name = "Peak_Strength"
                    the_chart.Titles(0).Text = "Peak Strength"

                    DataGridView1.RowCount = .Nb_Khi + 1   ' = all data + 1 row header
                    DataGridView1.ColumnCount = 2

                    With DataGridView1
                        .Rows(0).Cells(0).Value = "Psi (°)"
                        .Rows(0).Cells(1).Value = "Strength"

                        For kx = 0 To DataGridView1.RowCount - 2
                            .Rows(kx + 1).Cells(0).Value = Math.Round(X_scan(kx), 3)
                            ' The "#." pattern prints whole numbers with no decimal digits.
                            .Rows(kx + 1).Cells(1).Value = Y_scan(kx).ToString("#.")
                        Next
                    End With

                    ' Values are passed with no unit on Y, and with whole-number formatting to
                    ' match the grid.
                    max_min_loc(Lbl_Local_Val, X_scan, Y_scan, "", "Strength", "°", "", "#0.00", "#0.")

                ' Same layout, plotting Rwp_sin2. No Y label format is set in this branch, so the
                ' axis keeps whatever format the chart area already had from an earlier call.
                Case "Rwp(Psi)"
                    Dim X_scan(.Nb_Khi - 1) As Single
                    Dim Y_scan(.Nb_Khi - 1) As Single

                    For i = 0 To .Nb_Khi - 1
                        X_scan(i) = .Khi(i, view_set_index)
                        Y_scan(i) = .Rwp_sin2(i, view_set_index)
                    Next

                    the_chart.Series(0).ToolTip = "#VALY{0.00000} | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(alpha, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(alpha, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 90
                    the_chart.ChartAreas(0).AxisX.Interval = 10
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Psi (°)"

                    Dim Max_Y_Scan = Y_scan.Max
                    Dim Min_Y_Scan = Y_scan.Min
                    ' The minimum uses the sign rule of the Epsilon mode, but the maximum is
                    ' always multiplied by 1.1. A top value of 0.05 therefore gives 0.055.
                    If Min_Y_Scan < 0 Then
                        the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan * 1.1
                    Else
                        the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan * 0.9
                    End If
                    the_chart.ChartAreas(0).AxisY.Maximum = Max_Y_Scan * 1.1
                    the_chart.ChartAreas(0).AxisY.Title = "Rwp"

                    the_chart.Series(0).Points.DataBindXY(X_scan, Y_scan)

                    Dim Xtempo(.Nb_Khi - 1) As Single
                    Dim Ytempo(.Nb_Khi - 1) As Single
                    Dim kk As Int32 = -1

                    For i = 0 To .Nb_Khi - 1
                        If .Khi(i, view_set_index) > lo_PROF.Les_Strains.Alpha_deb AndAlso .Khi(i, view_set_index) < lo_PROF.Les_Strains.Alpha_fin Then
                            kk = kk + 1
                            Xtempo(kk) = X_scan(i)
                            Ytempo(kk) = Y_scan(i)
                        End If
                    Next

                    ReDim Preserve Xtempo(kk)
                    ReDim Preserve Ytempo(kk)

                    the_chart.Series.Add("1")
                    Chart_Serie_Clone(the_chart, 1, 0)
                    ' Series 1 is again forced to FastPoint, showing only the in-window subset.
                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(Xtempo, Ytempo)

                    the_chart.Series(0).Name = "Rwp"

                    the_chart.ChartAreas(0).Name = "Rwp"
                    the_chart.Titles(0).Text = "Rwp"

                    DataGridView1.RowCount = .Nb_Khi + 1   ' = all data + 1 row header
                    DataGridView1.ColumnCount = 2

                    With DataGridView1
                        .Rows(0).Cells(0).Value = "Psi (°)"
                        .Rows(0).Cells(1).Value = "Rwp"

                        For kx = 0 To DataGridView1.RowCount - 2
                            .Rows(kx + 1).Cells(0).Value = Math.Round(X_scan(kx), 3)
                            .Rows(kx + 1).Cells(1).Value = Y_scan(kx).ToString("#.000000")
                        Next
                    End With
                    ' Passes the full arrays, like every other mode, with "Rwp" as the label and
                    ' degrees on X only.
                    max_min_loc(Lbl_Local_Val, X_scan, Y_scan, "", "Rwp", "°", "", "#0.00", "#0.0000")

                ' The same Epsilon array as the first mode, but plotted against Psi in degrees,
                ' with no sin² transform and no fitted line. Like the Rwp mode, it sets no Y label
                ' format, so the previous one stays.
                Case "Epsilon(Psi)"
                    Dim X_scan(.Nb_Khi - 1) As Single
                    Dim Y_scan(.Nb_Khi - 1) As Single

                    For i = 0 To .Nb_Khi - 1
                        X_scan(i) = .Khi(i, view_set_index)
                        Y_scan(i) = .Epsilon(i, view_set_index)
                    Next

                    the_chart.Series(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(alpha, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(alpha, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 90
                    the_chart.ChartAreas(0).AxisX.Interval = 10
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Psi (°)"

                    Dim Max_Y_Scan = Y_scan.Max
                    Dim Min_Y_Scan = Y_scan.Min
                    ' Same sign-dependent 10 % padding as the sin² Epsilon mode, applied to both
                    ' ends.
                    If Min_Y_Scan < 0 Then
                        the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan * 1.1
                    Else
                        the_chart.ChartAreas(0).AxisY.Minimum = Min_Y_Scan * 0.9
                    End If
                    the_chart.ChartAreas(0).AxisY.Maximum = If(Max_Y_Scan < 0, Max_Y_Scan * 0.9, Max_Y_Scan * 1.1)
                    the_chart.ChartAreas(0).AxisY.Title = "Epsilon"

                    the_chart.Series(0).Points.DataBindXY(X_scan, Y_scan)

                    Dim Xtempo(.Nb_Khi - 1) As Single
                    Dim Ytempo(.Nb_Khi - 1) As Single
                    Dim kk As Int32 = -1

                    For i = 0 To .Nb_Khi - 1
                        If .Khi(i, view_set_index) > lo_PROF.Les_Strains.Alpha_deb AndAlso .Khi(i, view_set_index) < lo_PROF.Les_Strains.Alpha_fin Then
                            kk = kk + 1
                            Xtempo(kk) = X_scan(i)
                            Ytempo(kk) = Y_scan(i)
                        End If
                    Next

                    ReDim Preserve Xtempo(kk)
                    ReDim Preserve Ytempo(kk)

                    the_chart.Series.Add("1")
                    Chart_Serie_Clone(the_chart, 1, 0)
                    ' The in-window subset is forced to points here, whereas the sin² Epsilon mode
                    ' keeps the cloned chart type.
                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(Xtempo, Ytempo)

                    the_chart.Series(0).Name = "Epsilon"

                    the_chart.ChartAreas(0).Name = "Epsilon"
                    the_chart.Titles(0).Text = "Epsilon"

                    DataGridView1.RowCount = .Nb_Khi + 1   ' = all data + 1 row header
                    DataGridView1.ColumnCount = 2

                    With DataGridView1
                        .Rows(0).Cells(0).Value = "Psi (°)"
                        .Rows(0).Cells(1).Value = "Epsilon"

                        For kx = 0 To DataGridView1.RowCount - 2
                            .Rows(kx + 1).Cells(0).Value = Math.Round(X_scan(kx), 3)
                            ' Unlike the sin² mode, strain is written with fixed 6 decimals rather
                            ' than scientific notation, so values under 0.0000005 show as zero.
                            .Rows(kx + 1).Cells(1).Value = Y_scan(kx).ToString("#.000000")
                        Next
                    End With

                    ' Uses the scientific format for Y, so the reported extremes keep precision
                    ' that the grid column rounds away.
                    max_min_loc(Lbl_Local_Val, X_scan, Y_scan, "", "Epsilon", "°", "", "#0.00", "#0.0000E0")

            End Select

        End With

        ' Runs after every draw mode and replaces the faded colour set in each branch with the
        ' opaque button colour. Only the marker border of series 0 keeps the reduced alpha.
        the_chart.Series(0).Color = Btn_color_line.BackColor
        ' Shown only after all series, axes and the grid are set, so the user never sees a partly
        ' rebuilt chart.
        the_chart.Visible = True

    End Sub

End Class

' Rebuilds a strain-analysis chart and its companion table for the quantity named in CB_drawmode,
' using the arrays held in lo_PROF.Les_Strains. Replot_Strain first resets the chart to a single
' series, reads the line width and the alpha angle window from the form, and calls
' Calculate_Stress before any array is read. Each plotting mode then binds every point to series
' 0, drawn faded. It copies the points whose angle falls inside the window into series 1 at full
' opacity, fills DataGridView1 with a header row plus one row per point, and passes the selected
' points to max_min_loc for the value label. The Detector mode instead hides the chart and draws
' into Pic_Box_PROF_Detecteur, and the last two statements restore series 0's colour and the
' chart's visibility for every mode.
Imports HDF5DotNet
Imports PureHDF
Imports PureHDF.Filters

Partial Public Class PROF_Strain
    Inherits Form

    ''' <summary>
    ''' Everything drawn comes from controls on this form and from lo_PROF.Les_Strains, so those
    ''' arrays must already hold data: Max and Min over an empty Single array throw
    ''' InvalidOperationException.
    ''' </summary>
    Private Sub Replot_Strain(ByRef the_chart As DataVisualization.Charting.Chart)
        ' Alpha channel, out of 255, given to series 0 in every plotting mode, so the full data
        ' set is drawn at about one third opacity (85/255) under the full-opacity selected points
        ' of series 1.
        Dim zero_trait As Integer = 85
        Dim w_line As Integer
        Dim mean_a As Single
        Dim tempo1 As Single
        Dim tempo2 As Single


        'Clear existing series
        the_chart.Series.Clear()
        the_chart.Legends.Item(0).Enabled = False 'Disable Legends
        ' Series.Add takes a name, so the integer becomes the name "0". Because Clear emptied the
        ' collection, the new series sits at index 0, which every Series(0) below addresses by
        ' position; series 1 and 2 are added the same way later.
        the_chart.Series.Add(0)
        the_chart.BackColor = Color.Transparent
        the_chart.Titles(0).Visible = False
        ' The min/max labels, the detector picture and the local-value label start hidden on each
        ' redraw; only the Detector mode sets Lbl_Local_Val visible again here.
        lbl_Max.Visible = False
        lbl_min.Visible = False
        Pic_Box_PROF_Detecteur.Visible = False
        Lbl_Local_Val.Visible = False

        ' A value of 0 is replaced by 1 so the series is never given a zero width; any other
        ' NUD_linewidth value is used as is, e.g. 3 gives a 3-pixel border and PixelPointWidth
        ' "3".
        If NUD_linewidth.Value = 0 Then
            w_line = 1
        Else
            w_line = NUD_linewidth.Value
        End If

        ' The angle window, in degrees, is copied into the strain object before Calculate_Stress
        ' runs, so it is in place for that call; the same Alpha_deb and Alpha_fin then drive every
        ' selection filter below.
        lo_PROF.Les_Strains.Alpha_deb = NUD_alpha_inf.Value
        lo_PROF.Les_Strains.Alpha_fin = Nud_alpha_sup.Value

        ' Runs before anything is bound, so every mode below reads the strain arrays as they stand
        ' after this call.
        Calculate_Stress()

        ' BorderWidth gets the same width as an integer, so line thickness and point width stay
        ' equal.
        the_chart.Series(0)("PixelPointWidth") = w_line.ToString ' Must always be a string Eg "1"
        the_chart.Series(0).BorderWidth = w_line

        ' markertype is called in every style except plain "Polar". The three styles with points
        ' give markers a transparent fill and a Btn_color_Points border. "Points" sets no line
        ' colour here, so series 0's colour in that style comes only from the mode block and the
        ' final statement. Any other text leaves the chart type unchanged.
        Select Case CB_charttype.Text
            Case "Polar"
                the_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series(0).Color = Btn_color_line.BackColor
            Case "Polar + Points"
                the_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series(0).Color = Btn_color_line.BackColor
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

        ' Lets the user drag a selection on both axes of the first chart area.
        the_chart.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        the_chart.ChartAreas(0).CursorY.IsUserSelectionEnabled = True

        With lo_PROF.Les_Strains
            ' Each plotting mode binds its quantity to series 0, copies the in-window points into
            ' series 1, fills the table and sets the value label; only Epsilon_1 also draws a fit
            ' line as series 2. Text matching no case leaves the chart with only the settings made
            ' above.
            Select Case CB_drawmode.Text
                Case "Epsilon_1"
                    ' Tooltip keywords show the Y value in scientific notation and the X value,
                    ' cos alpha, with three decimals.
                    the_chart.Series(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.000}"

                    ' Line and marker colours keep their RGB but take alpha zero_trait, so all
                    ' points look faded; series 1 later reuses the same button colours at full
                    ' opacity on top of them.
                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    ' Fixed X axis from 0 to 1 in steps of 0.1 for cos(alpha).
                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Interval = 0.1
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
                    the_chart.ChartAreas(0).AxisX.Maximum = 1
                    the_chart.ChartAreas(0).AxisX.Title = "Cos(Alpha)"

                    ' The Y range is widened by 10% away from zero, with the factor chosen by
                    ' sign: a minimum of -2.0E-3 becomes -2.2E-3, a minimum of 1.0E-3 becomes
                    ' 0.9E-3, and a maximum of -1.0E-3 becomes -0.9E-3.
                    tempo1 = .epsilon_1.Max
                    tempo2 = .epsilon_1.Min
                    If tempo2 < 0 Then the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 1.1 Else the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 0.9
                    If tempo1 < 0 Then the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 0.9 Else the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 1.1
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "0.000E0"
                    the_chart.ChartAreas(0).AxisY.Title = "Epsilon_1"

                    ' DataBindXY pairs cos_alpha(i) with epsilon_1(i), so the two arrays are
                    ' expected to have the same length.
                    the_chart.Series(0).Points.DataBindXY(.cos_alpha, .epsilon_1)

                    ' Linear Fit in Epsilon_1
                    Dim x1(.cos_alpha.GetLength(0) - 1) As Single
                    Dim y1(.cos_alpha.GetLength(0) - 1) As Single
                    ' counter is the index of the last kept point. It stays -1 when nothing is
                    ' kept, and the ReDim below then leaves zero-length arrays.
                    Dim counter As Integer = -1

                    ' Keeps points with cos(Alpha_fin) < |cos alpha| < cos(Alpha_deb), both limits
                    ' excluded. With Alpha_deb = 10 and Alpha_fin = 60 the band is 0.5 to about
                    ' 0.985: cos alpha = 0.866 (30°) and -0.866 (150°) are kept, 0.996 (5°) is
                    ' not. If Alpha_deb is not below Alpha_fin within 0–90°, no point passes.
                    For cpt = 0 To .cos_alpha.GetLength(0) - 1
                        If Math.Abs(.cos_alpha(cpt)) < Math.Cos(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(.cos_alpha(cpt)) > Math.Cos(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter += 1
                            x1(counter) = .cos_alpha(cpt)
                            y1(counter) = .epsilon_1(cpt)
                        End If
                    Next
                    ' Shrinks the buffers to the counter + 1 kept points; Preserve keeps the
                    ' values already written.
                    ReDim Preserve x1(counter)
                    ReDim Preserve y1(counter)
                    ' Series 1 holds the selected points. Chart_Serie_Clone is called with 1 as
                    ' target and 0 as source, and then series 1's colours are overwritten with the
                    ' undimmed button colours.
                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor
                    the_chart.Series(1).Points.DataBindXY(x1, y1)

                    ' Trace la droite de raffinement Linéaire de Epsilon_1
                    the_chart.Series.Add(2)
                    ' The fit is drawn as the segment from (0, Regress_Lin_Eps1_b) to (1,
                    ' Regress_Lin_Eps1_a), spanning the whole fixed X axis.
                    Dim x2(1) As Single
                    Dim y2(1) As Single
                    x2(0) = 0
                    y2(0) = .Regress_Lin_Eps1_b
                    x2(1) = 1
                    y2(1) = .Regress_Lin_Eps1_a
                    ' Series 2 follows the chart style, but all three non-polar styles draw it as
                    ' FastLine, so the fit stays a line even in "Points". Only "Polar + Points"
                    ' uses the line colour; the others use the points colour.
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
                    the_chart.Series(2).Points.DataBindXY(x2, y2)

                    the_chart.Series(0).Name = "Epsilon_1"
                    the_chart.Series(2).Name = "Linear Fit"
                    ' Only the first chart area's name changes; later code reaches it through
                    ' index 0, so the new name does not affect those calls.
                    the_chart.ChartAreas(0).Name = "Epsilon_1"
                    the_chart.Titles(0).Text = "Epsilon_1"

                    ' Row 0 holds the column titles, so the table has one more row than epsilon_1
                    ' has points, and the loop fills rows 1..n from indices 0..n-1. For example,
                    ' 181 points give 182 rows and w runs from 0 to 180. The table lists every
                    ' point, not only the selected window.
                    DataGridView1.RowCount = .epsilon_1.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Cos(alpha)"
                    DataGridView1.Rows(0).Cells(1).Value = "Epsilon_1"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(.cos_alpha(w), 4)
                        ' The Y cell is stored as text in 0.000E0 form, while the X cell is a
                        ' number rounded to four decimals.
                        DataGridView1.Rows(w + 1).Cells(1).Value = .epsilon_1(w).ToString("0.000E0")
                    Next

                    ' The label is computed from the selected window (x1, y1), not from all
                    ' points; the last two arguments are the number formats for X and Y.
                    max_min_loc(Lbl_Local_Val, x1, y1, "", "Eps_1", "", "", "#0.000", "#0.0000E0")

                ' Same layout as Epsilon_1 but against sin(alpha). No fit line is added, so only
                ' series 0 and 1 exist in this mode.
                Case "Epsilon_2"
                    the_chart.Series(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.000}"

                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Interval = 0.1
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
                    the_chart.ChartAreas(0).AxisX.Maximum = 1
                    the_chart.ChartAreas(0).AxisX.Title = "sin(Alpha)"

                    ' Same sign-dependent 10% widening as Epsilon_1, written as block Ifs; e.g. a
                    ' maximum of 4.0E-3 gives an axis maximum of 4.4E-3.
                    tempo1 = .epsilon_2.Max
                    If tempo1 < 0 Then
                        the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 0.9
                    Else
                        the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 1.1
                    End If
                    tempo2 = .epsilon_2.Min
                    If tempo2 < 0 Then
                        the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 1.1
                    Else
                        the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 0.9
                    End If
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "0.000E0"
                    the_chart.ChartAreas(0).AxisY.Title = "Epsilon_2"

                    the_chart.Series(0).Points.DataBindXY(.sin_alpha, .epsilon_2)

                    'Linear fit in epsilon_2
                    Dim x3(.sin_alpha.GetLength(0) - 1) As Single
                    Dim y3(.sin_alpha.GetLength(0) - 1) As Single
                    Dim counter2 As Integer = -1

                    ' Window written in sines: sin(Alpha_deb) < |sin alpha| < sin(Alpha_fin),
                    ' limits excluded. With 10 and 60 the band is about 0.174 to 0.866, so sin
                    ' alpha = 0.5 (30°) is kept and 0.1 is not. If Alpha_deb is not below
                    ' Alpha_fin within 0–90°, nothing is kept.
                    For cpt = 0 To .sin_alpha.GetLength(0) - 1 'Replot only selected Angle Range
                        If Math.Abs(.sin_alpha(cpt)) > Math.Sin(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(.sin_alpha(cpt)) < Math.Sin(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter2 += 1
                            x3(counter2) = .sin_alpha(cpt)
                            y3(counter2) = .epsilon_2(cpt)
                        End If
                    Next

                    ' As in Epsilon_1, counter2 = -1 leaves empty arrays for series 1 and for
                    ' max_min_loc.
                    ReDim Preserve x3(counter2) 'resize arrays
                    ReDim Preserve y3(counter2)

                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor

                    the_chart.Series(1).Points.DataBindXY(x3, y3)

                    the_chart.Series(0).Name = "Epsilon_2"

                    the_chart.ChartAreas(0).Name = "Epsilon_2"
                    the_chart.Titles(0).Text = "Epsilon_2"

                    ' Same header-plus-data layout as Epsilon_1, listing every epsilon_2 value.
                    DataGridView1.RowCount = .epsilon_2.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Sin(alpha)"
                    DataGridView1.Rows(0).Cells(1).Value = "Epsilon_2"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(.sin_alpha(w), 4)
                        DataGridView1.Rows(w + 1).Cells(1).Value = .epsilon_2(w).ToString("0.000E0")
                    Next

                    ' The label again uses only the selected window x3, y3.
                    max_min_loc(Lbl_Local_Val, x3, y3, "", "Eps_2", "", "", "#0.000", "#0.0000E0")

                Case "d(alpha)"
                    ' tempo_alpha converts each stored alpha from radians to degrees (e.g. 1.5708
                    ' gives 90.0). It is reused for the X data, the window copy and the table.
                    Dim tempo_alpha(.alpha.GetLength(0) - 1) As Single
                    For cpt = 0 To .alpha.GetLength(0) - 1
                        tempo_alpha(cpt) = .alpha(cpt) * 180 / Math.PI
                    Next

                    ' Tooltip prints the value in nm and alpha in degrees.
                    the_chart.Series(0).ToolTip = "#VALY{0.00000} nm | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    ' The angle-based modes share a fixed 0–360° X axis with labels every 60°.
                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 360
                    the_chart.ChartAreas(0).AxisX.Interval = 60
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"

                    tempo1 = .Dtheta.Max
                    tempo2 = .Dtheta.Min
                    ' The Y range is padded by one tenth of the data span on each side: min
                    ' 0.40500 and max 0.40600 give an axis from 0.40490 to 0.40610. If all values
                    ' are equal, the span is 0 and Minimum equals Maximum.
                    the_chart.ChartAreas(0).AxisY.Minimum = tempo2 - (tempo1 - tempo2) / 10
                    the_chart.ChartAreas(0).AxisY.Maximum = tempo1 + (tempo1 - tempo2) / 10
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.00000"
                    the_chart.ChartAreas(0).AxisY.Title = "a cell"

                    ' All points go to series 0 against alpha in degrees; Dtheta is read at the
                    ' same indices as alpha.
                    the_chart.Series(0).Points.DataBindXY(tempo_alpha, .Dtheta)
                    'Replot only selected Angle Range
                    Dim tempo_alpha_2(.alpha.GetLength(0) - 1) As Single
                    Dim tempo_theta_2(.alpha.GetLength(0) - 1) As Single
                    Dim counter2 As Integer = -1

                    For cpt = 0 To .alpha.GetLength(0) - 1
                        ' Window test on the cosine of each alpha in radians: cos(Alpha_fin) <
                        ' |cos alpha| < cos(Alpha_deb). With bounds 10 and 60, alpha = 45° (|cos|
                        ' ≈ 0.707) and 225° are kept, while 0° and 90° are not. The window
                        ' therefore selects matching bands in all four quadrants of 0–360°.
                        If Math.Abs(Math.Cos(.alpha(cpt))) < Math.Cos(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso
                            Math.Abs(Math.Cos(.alpha(cpt))) > Math.Cos(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter2 += 1
                            ' The degree value is copied so that series 1 lines up with series 0
                            ' on the same axis.
                            tempo_alpha_2(counter2) = tempo_alpha(cpt)
                            tempo_theta_2(counter2) = .Dtheta(cpt)
                        End If
                    Next

                    ' An empty window leaves zero-length arrays, which then reach series 1,
                    ' max_min_loc and the mean below.
                    ReDim Preserve tempo_alpha_2(counter2) 'resize arrays
                    ReDim Preserve tempo_theta_2(counter2)

                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    ' In this mode the selected points are always drawn as FastPoint, whatever
                    ' CB_charttype says, over the faded series 0.
                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor

                    the_chart.Series(1).Points.DataBindXY(tempo_alpha_2, tempo_theta_2)

                    the_chart.Series(0).Name = "Cell parameter a"
                    the_chart.ChartAreas(0).Name = "Cell_a"
                    the_chart.Titles(0).Text = "Cell parameter a"

                    ' The table lists every Dtheta value, with alpha rounded to three decimals and
                    ' the value as text with six decimals.
                    DataGridView1.RowCount = .Dtheta.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                    DataGridView1.Rows(0).Cells(1).Value = "a cell (nm)"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(tempo_alpha(w), 3)
                        DataGridView1.Rows(w + 1).Cells(1).Value = .Dtheta(w).ToString("#.000000")
                    Next

                    ' The min/max text comes from the selected window. The mean text below is
                    ' appended to whatever Lbl_Local_Val holds after this call.
                    max_min_loc(Lbl_Local_Val, tempo_alpha_2, tempo_theta_2, "", "a cell", "°", " nm", "#0.000", "#0.00000")

                    'Affichage de la moyenne
                    For i = 0 To tempo_theta_2.Length - 1
                        mean_a = mean_a + tempo_theta_2(i)
                    Next
                    ' Mean of the selected values only, e.g. 0.4050, 0.4052 and 0.4054 give
                    ' 0.4052. mean_a starts at 0 on each call; with no selected point the division
                    ' is 0/0 and the Single result is NaN.
                    mean_a = mean_a / tempo_theta_2.Length
                    Lbl_Local_Val.Text &= " _ Mean = " & mean_a.ToString("#0.00000") & " nm"

                ' Repeats the d(alpha) scheme for theta: the same degree conversion, 10%-of-span Y
                ' padding and cosine window, with FastPoint for the selection and no mean line.
                Case "Theta(alpha)"
                    the_chart.Series(0).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    Dim tempo_alpha(.alpha.GetLength(0) - 1) As Single
                    For cpt = 0 To .alpha.GetLength(0) - 1
                        tempo_alpha(cpt) = .alpha(cpt) * 180 / Math.PI
                    Next

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 360
                    the_chart.ChartAreas(0).AxisX.Interval = 60
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"

                    tempo1 = .theta.Max
                    tempo2 = .theta.Min
                    the_chart.ChartAreas(0).AxisY.Minimum = tempo2 - (tempo1 - tempo2) / 10
                    the_chart.ChartAreas(0).AxisY.Maximum = tempo1 + (tempo1 - tempo2) / 10
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.0000"
                    the_chart.ChartAreas(0).AxisY.Title = "Theta (°)"

                    ' All theta values are bound against alpha in degrees; theta is read at the
                    ' same indices as alpha.
                    the_chart.Series(0).Points.DataBindXY(tempo_alpha, .theta)

                    'Replot only selected Angle Range
                    Dim tempo_alpha_2(.alpha.GetLength(0) - 1) As Single
                    Dim tempo_theta_2(.alpha.GetLength(0) - 1) As Single
                    Dim counter2 As Integer = -1

                    For cpt = 0 To .alpha.GetLength(0) - 1
                        ' Same cosine window as d(alpha), so the selected points lie in the same
                        ' four angular bands.
                        If Math.Abs(Math.Cos(.alpha(cpt))) < Math.Cos(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso
                            Math.Abs(Math.Cos(.alpha(cpt))) > Math.Cos(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter2 += 1
                            tempo_alpha_2(counter2) = tempo_alpha(cpt)
                            tempo_theta_2(counter2) = .theta(cpt)
                        End If
                    Next

                    ReDim Preserve tempo_alpha_2(counter2) 'resize arrays
                    ReDim Preserve tempo_theta_2(counter2)

                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor

                    the_chart.Series(1).Points.DataBindXY(tempo_alpha_2, tempo_theta_2)


                    the_chart.Series(0).Name = "Theta diffraction angle"
                    the_chart.ChartAreas(0).Name = "Theta_Angle"
                    the_chart.Titles(0).Text = "Theta diffraction angle"

                    ' The table lists every theta value as text with five decimals.
                    DataGridView1.RowCount = .theta.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                    DataGridView1.Rows(0).Cells(1).Value = "Theta (°)"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(tempo_alpha(w), 3)
                        DataGridView1.Rows(w + 1).Cells(1).Value = .theta(w).ToString("#.00000")
                    Next

                    ' The label uses the selected window, with two decimals for alpha and three
                    ' for theta.
                    max_min_loc(Lbl_Local_Val, tempo_alpha_2, tempo_theta_2, "", "Theta", "°", "°", "#0.00", "#0.000")

                ' Follows the same angle scheme as Theta(alpha), but its Y range is scaled without
                ' any sign test.
                Case "FWHM(alpha)"
                    the_chart.Series(0).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"

                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    Dim tempo_alpha(.alpha.GetLength(0) - 1) As Single
                    For cpt = 0 To .alpha.GetLength(0) - 1
                        tempo_alpha(cpt) = .alpha(cpt) * 180 / Math.PI
                    Next
                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 360
                    the_chart.ChartAreas(0).AxisX.Interval = 60
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"

                    tempo1 = .FWHM.Max
                    tempo2 = .FWHM.Min
                    ' For example, FWHM from 0.120 to 0.300 gives an axis from 0.108 to 0.330;
                    ' unlike the Epsilon modes, the factors 0.9 and 1.1 do not depend on sign.
                    the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 0.9
                    the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 1.1
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.000"
                    the_chart.ChartAreas(0).AxisY.Title = "FWHM (°)"

                    the_chart.Series(0).Points.DataBindXY(tempo_alpha, .FWHM)

                    'Replot only selected Angle Range
                    Dim tempo_alpha_2(.alpha.GetLength(0) - 1) As Single
                    Dim tempo_FWHM_2(.alpha.GetLength(0) - 1) As Single
                    Dim counter2 As Integer = -1

                    For cpt = 0 To .alpha.GetLength(0) - 1
                        ' Same cosine window as the other angle modes; the kept FWHM values feed
                        ' series 1 and the label.
                        If Math.Abs(Math.Cos(.alpha(cpt))) < Math.Cos(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso
                            Math.Abs(Math.Cos(.alpha(cpt))) > Math.Cos(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter2 += 1
                            tempo_alpha_2(counter2) = tempo_alpha(cpt)
                            tempo_FWHM_2(counter2) = .FWHM(cpt)
                        End If
                    Next
                    ReDim Preserve tempo_alpha_2(counter2) 'resize arrays
                    ReDim Preserve tempo_FWHM_2(counter2)

                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor

                    the_chart.Series(1).Points.DataBindXY(tempo_alpha_2, tempo_FWHM_2)


                    the_chart.Series(0).Name = "Peak FWHM"
                    the_chart.ChartAreas(0).Name = "Peak_FWHM"
                    the_chart.Titles(0).Text = "Peak FWHM"

                    DataGridView1.RowCount = .FWHM.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                    DataGridView1.Rows(0).Cells(1).Value = "FWHM (°)"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(tempo_alpha(w), 3)
                        DataGridView1.Rows(w + 1).Cells(1).Value = .FWHM(w).ToString("#.000000")
                    Next

                    max_min_loc(Lbl_Local_Val, tempo_alpha_2, tempo_FWHM_2, "", "FWHM", "°", "°", "#0.00", "#0.000")

                ' Plots Intens on the same 0–360° angle axis, with the Y limits snapped to
                ' multiples of 10.
                Case "Strength(alpha)"
                    the_chart.Series(0).ToolTip = "#VALY{0.} | #VALX{0.00}°"

                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    Dim tempo_alpha(.alpha.GetLength(0) - 1) As Single
                    For cpt = 0 To .alpha.GetLength(0) - 1
                        tempo_alpha(cpt) = .alpha(cpt) * 180 / Math.PI
                    Next

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 360
                    the_chart.ChartAreas(0).AxisX.Interval = 60
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"

                    tempo1 = .Intens.Max
                    tempo2 = .Intens.Min
                    ' Int rounds down, so the minimum drops to the multiple of 10 at or below the
                    ' smallest value (123 → 120). The maximum rises to the next multiple strictly
                    ' above the largest (987 → 990, 990 → 1000).
                    the_chart.ChartAreas(0).AxisY.Minimum = Int(tempo2 / 10) * 10
                    the_chart.ChartAreas(0).AxisY.Maximum = Int(tempo1 / 10 + 1) * 10
                    the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisY.Title = "Strength"

                    the_chart.Series(0).Points.DataBindXY(tempo_alpha, .Intens)

                    'Replot only selected Angle Range
                    Dim tempo_alpha_2(.alpha.GetLength(0) - 1) As Single
                    Dim tempo_Intens_2(.alpha.GetLength(0) - 1) As Single
                    Dim counter2 As Integer = -1

                    For cpt = 0 To .alpha.GetLength(0) - 1
                        ' Same cosine window as the other angle modes.
                        If Math.Abs(Math.Cos(.alpha(cpt))) < Math.Cos(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso
                            Math.Abs(Math.Cos(.alpha(cpt))) > Math.Cos(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter2 += 1
                            tempo_alpha_2(counter2) = tempo_alpha(cpt)
                            tempo_Intens_2(counter2) = .Intens(cpt)
                        End If
                    Next
                    ReDim Preserve tempo_alpha_2(counter2) 'resize arrays
                    ReDim Preserve tempo_Intens_2(counter2)

                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor

                    the_chart.Series(1).Points.DataBindXY(tempo_alpha_2, tempo_Intens_2)


                    the_chart.Series(0).Name = "Peak Strength"
                    the_chart.ChartAreas(0).Name = "Peak_Strength"
                    the_chart.Titles(0).Text = "Peak Strength"

                    DataGridView1.RowCount = .Intens.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                    DataGridView1.Rows(0).Cells(1).Value = "Strength"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(tempo_alpha(w), 3)
                        ' Format "#." writes the value with no decimal digits.
                        DataGridView1.Rows(w + 1).Cells(1).Value = .Intens(w).ToString("#.")
                    Next

                    max_min_loc(Lbl_Local_Val, tempo_alpha_2, tempo_Intens_2, "", "Strength", "°", "", "#0.00", "#0.")

                ' Same angle scheme. The Y minimum uses the sign test while the maximum is always
                ' 1.1 times the largest value. No Y label format is set, so the axis keeps the
                ' format left by an earlier mode on this chart area.
                Case "Rwp(alpha)"
                    the_chart.Series(0).ToolTip = "#VALY{0.00000} | #VALX{0.00}°"

                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    Dim tempo_alpha(.alpha.GetLength(0) - 1) As Single
                    For cpt = 0 To .alpha.GetLength(0) - 1
                        tempo_alpha(cpt) = .alpha(cpt) * 180 / Math.PI
                    Next

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 360
                    the_chart.ChartAreas(0).AxisX.Interval = 60
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"

                    tempo1 = .Rwp.Max
                    tempo2 = .Rwp.Min
                    ' E.g. Rwp from 0.05 to 0.20 gives an axis from 0.045 to 0.22.
                    If tempo2 < 0 Then the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 1.1 Else the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 0.9
                    the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 1.1
                    the_chart.ChartAreas(0).AxisY.Title = "Rwp"

                    the_chart.Series(0).Points.DataBindXY(tempo_alpha, .Rwp)

                    'Replot only selected Angle Range
                    Dim tempo_alpha_2(.alpha.GetLength(0) - 1) As Single
                    Dim tempo_Rwp_2(.alpha.GetLength(0) - 1) As Single
                    Dim counter2 As Integer = -1

                    For cpt = 0 To .alpha.GetLength(0) - 1
                        ' Same cosine window as the other angle modes.
                        If Math.Abs(Math.Cos(.alpha(cpt))) < Math.Cos(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso
                            Math.Abs(Math.Cos(.alpha(cpt))) > Math.Cos(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter2 += 1
                            tempo_alpha_2(counter2) = tempo_alpha(cpt)
                            tempo_Rwp_2(counter2) = .Rwp(cpt)
                        End If
                    Next
                    ReDim Preserve tempo_alpha_2(counter2) 'resize arrays
                    ReDim Preserve tempo_Rwp_2(counter2)

                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor

                    the_chart.Series(1).Points.DataBindXY(tempo_alpha_2, tempo_Rwp_2)

                    the_chart.Series(0).Name = "Rwp"
                    the_chart.ChartAreas(0).Name = "Rwp"
                    the_chart.Titles(0).Text = "Rwp"

                    ' The row count comes from epsilon_alpha while the cells read Rwp, so the loop
                    ' needs Rwp to hold at least as many values as epsilon_alpha.
                    DataGridView1.RowCount = .epsilon_alpha.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                    DataGridView1.Rows(0).Cells(1).Value = "Rwp"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(tempo_alpha(w), 3)
                        DataGridView1.Rows(w + 1).Cells(1).Value = .Rwp(w).ToString("#.000000")
                    Next

                    ' The label shows Rwp with four decimals for the selected window only.
                    max_min_loc(Lbl_Local_Val, tempo_alpha_2, tempo_Rwp_2, "", "Rwp", "°", "", "#0.00", "#0.0000")

                ' Same angle scheme for epsilon_alpha, with the sign-dependent 10% widening on
                ' both Y limits and, as with Rwp, no Y label format set.
                Case "Epsilon(alpha)"
                    the_chart.Series(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.00}°"
                    the_chart.Series(0).Color = Color.FromArgb(zero_trait, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                    the_chart.Series(0).MarkerBorderColor = Color.FromArgb(zero_trait, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                    Dim tempo_alpha(.alpha.GetLength(0) - 1) As Single
                    For cpt = 0 To .alpha.GetLength(0) - 1
                        tempo_alpha(cpt) = .alpha(cpt) * 180 / Math.PI
                    Next

                    the_chart.ChartAreas(0).AxisX.Minimum = 0
                    the_chart.ChartAreas(0).AxisX.Maximum = 360
                    the_chart.ChartAreas(0).AxisX.Interval = 60
                    the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                    the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"

                    tempo1 = .epsilon_alpha.Max
                    tempo2 = .epsilon_alpha.Min
                    If tempo2 < 0 Then the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 1.1 Else the_chart.ChartAreas(0).AxisY.Minimum = tempo2 * 0.9
                    If tempo1 < 0 Then the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 0.9 Else the_chart.ChartAreas(0).AxisY.Maximum = tempo1 * 1.1
                    the_chart.ChartAreas(0).AxisY.Title = "Epsilon"

                    the_chart.Series(0).Points.DataBindXY(tempo_alpha, .epsilon_alpha)

                    'Replot only selected Angle Range
                    Dim tempo_alpha_2(.alpha.GetLength(0) - 1) As Single
                    Dim tempo_epsilon_2(.alpha.GetLength(0) - 1) As Single
                    Dim counter2 As Integer = -1

                    For cpt = 0 To .alpha.GetLength(0) - 1
                        ' Same cosine window as the other angle modes.
                        If Math.Abs(Math.Cos(.alpha(cpt))) < Math.Cos(lo_PROF.Les_Strains.Alpha_deb * Math.PI / 180) AndAlso
                            Math.Abs(Math.Cos(.alpha(cpt))) > Math.Cos(lo_PROF.Les_Strains.Alpha_fin * Math.PI / 180) Then
                            counter2 += 1
                            tempo_alpha_2(counter2) = tempo_alpha(cpt)
                            tempo_epsilon_2(counter2) = .epsilon_alpha(cpt)
                        End If
                    Next
                    ReDim Preserve tempo_alpha_2(counter2) 'resize arrays
                    ReDim Preserve tempo_epsilon_2(counter2)

                    the_chart.Series.Add(1)
                    Chart_Serie_Clone(the_chart, 1, 0)

                    the_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    the_chart.Series(1).Color = Btn_color_line.BackColor
                    the_chart.Series(1).MarkerBorderColor = Btn_color_Points.BackColor

                    the_chart.Series(1).Points.DataBindXY(tempo_alpha_2, tempo_epsilon_2)

                    the_chart.Series(0).Name = "Epsilon"
                    the_chart.ChartAreas(0).Name = "Epsilon"
                    the_chart.Titles(0).Text = "Epsilon"

                    ' The table lists every epsilon_alpha value as text with six fixed decimals,
                    ' while the label formats the selected values as 0.0000E0.
                    DataGridView1.RowCount = .epsilon_alpha.GetLength(0) + 1
                    DataGridView1.ColumnCount = 2
                    DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                    DataGridView1.Rows(0).Cells(1).Value = "Epsilon"
                    For w = 0 To DataGridView1.RowCount - 2
                        DataGridView1.Rows(w + 1).Cells(0).Value = Math.Round(tempo_alpha(w), 3)
                        DataGridView1.Rows(w + 1).Cells(1).Value = .epsilon_alpha(w).ToString("#.000000")
                    Next

                    max_min_loc(Lbl_Local_Val, tempo_alpha_2, tempo_epsilon_2, "", "Epsilon", "°", "", "#0.00", "#0.0000E0")

                ' Hides the chart and gives Pic_Box_PROF_Detecteur a fixed position (293, 38) and
                ' size of 897 × 593 before Trace_Detecteur draws into it. No data is bound and the
                ' table is left as it was.
                Case "Detector"
                    the_chart.Visible = False
                    Pic_Box_PROF_Detecteur.Location = New System.Drawing.Point(293, 38)
                    Pic_Box_PROF_Detecteur.Width = 897
                    Pic_Box_PROF_Detecteur.Height = 593
                    Pic_Box_PROF_Detecteur.Anchor = AnchorStyles.Top
                    Lbl_Local_Val.Visible = True
                    Trace_Detecteur(Pic_Box_PROF_Detecteur)
            End Select
        End With

        ' Runs after every mode: series 0 takes the line colour again, keeping the zero_trait
        ' alpha that the case set.
        the_chart.Series(0).Color = Color.FromArgb(the_chart.Series(0).Color.A, Btn_color_line.BackColor)
        ' Shows the chart again for every mode except Detector, which undoes the Detector mode's
        ' hiding when another mode is chosen on a later redraw.
        the_chart.Visible = (CB_drawmode.Text <> "Detector")
    End Sub

End Class

' Redraws the form's two-curve comparison chart. It first recomputes the data through
' Calculate_Austenite, then styles two series from the form's colour, marker and width controls.
' It then binds one of several per-angle quantities against the tilt angle in degrees and copies
' the same numbers into DataGridView1. Series 0 always takes the ferrite, raw or Rwp values and
' series 1 the austenite, fitted or Rp values, so the style blocks and the draw-mode block rely on
' that split. The austenite style block runs before the ferrite one because it can rewrite the
' ferrite chart-type text that the ferrite block then reads. Annotation colours picked while
' styling are kept in form fields and used later when annotations are placed.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PROF_Austenite
    Inherits Form

    ''' <summary>
    ''' Rebuilds the given chart from scratch on every call. The chart is passed ByRef, but the code
    ''' here only changes its members and never reassigns the reference itself.
    ''' </summary>
    Private Sub Replot_Austenite(ByRef the_chart As Chart)
        ' Reset chart and variables
        the_chart.Series.Clear()
        ' Assumes the chart already has at least one legend; it is shown only while the legend
        ' checkbox is ticked.
        the_chart.Legends(0).Enabled = CB_Legende.Checked
        ' Exactly two series are recreated, and everything below addresses them by index 0 and 1.
        the_chart.Series.Add(0)
        the_chart.Series.Add(1)
        the_chart.BackColor = Color.Transparent
        ' The title stays hidden even though each draw mode below still writes its text.
        the_chart.Titles(0).Visible = False
        ' These two labels are hidden on every replot and are not shown again anywhere in this
        ' method.
        lbl_Moyenne_Intens_Fit.Visible = False
        lbl_Moyenne_Intens_Raw.Visible = False
        Lbl_status_1.Visible = False


        'Plot austenite values : 
        Dim x_values As Single()
        ' Reused within each draw mode: first for the primary Y axis range, then for the secondary
        ' one.
        Dim Tmp_max, Tmp_min As Single
        'Line / marker width
        Dim W1 As Integer = Convert.ToInt32(Math.Max(NUD_linewidth_Ferrite.Value, 1))
        Dim W2 As Integer = Convert.ToInt32(Math.Max(NUD_linewidth_Austenite.Value, 1))

        ' Must run before anything below reads the strain and ratio arrays; its success or failure
        ' is reported through Calculate_Austenite_OK.
        Calculate_Austenite()
        ' On failure the form is disposed and closed, and the method returns before any styling or
        ' binding, so the chart is left with only the two empty series added above.
        If Not Calculate_Austenite_OK Then
            MyBase.Dispose()
            Me.Close()
            Exit Sub
        End If

        ' Line / Marker width has to be the same for the 2 extremes of the line (start / stop) 
        the_chart.Series.Item(0)("PixelPointWidth") = W1.ToString
        the_chart.Series.Item(0).BorderWidth = W1
        the_chart.Series.Item(1)("PixelPointWidth") = W2.ToString
        the_chart.Series.Item(1).BorderWidth = W2
        ' Sized from the ferrite alpha array. Every draw mode indexes x_values with the same j as
        ' its data array, so the data arrays must not be longer than alpha.
        ReDim x_values(Le_strain_Ferr.alpha.GetLength(0) - 1)
        Dim i2 As Integer
        For i2 = 0 To Le_strain_Ferr.alpha.GetLength(0) - 1
            ' Converts radians to degrees for the X axis, e.g. alpha = PI/4 gives 45.
            x_values(i2) = Le_strain_Ferr.alpha(i2) * 180 / Math.PI
        Next


        ' Data treatment by "mode" : 
        Select Case CB_charttype_Austenite.Text
            ' Only these five exact texts are handled. Any other text leaves series 1 at the
            ' default type and colour of a newly added series.
            Case "Polar"
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series.Item(1).Color = Btn_color_line_Austenite.BackColor
                Annotation_Austenite_color = Btn_color_line_Austenite.BackColor

                ' Any non-polar ferrite choice is rewritten to "Polar" here. The ferrite Select
                ' below reads this rewritten text, which is why the two Select blocks must stay in
                ' this order. For example, austenite "Polar" with ferrite "Line" ends with both
                ' series polar.
                If CB_charttype_Ferrite.Text <> "Polar" And CB_charttype_Ferrite.Text <> "Polar + Points" Then
                    ' Keep only the second part of the plot (the 1st one is usefull only 
                    'because of a bug that prevent a useful chart to be plotted if the 1st 
                    'series type to be plotted is "polar", but the 1st actually let you 
                    'choose the color of the line for the 2nd series)
                    CB_charttype_Ferrite.Text = "Polar"
                End If
            ' Markers are drawn hollow: a transparent fill with a border in the points colour.
            Case "Polar + Points"
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series.Item(1).Color = Btn_color_line_Austenite.BackColor
                ' Index 1 makes markertype act on the austenite series.
                markertype(1, CB_markertype_Austenite.Text, the_chart)
                the_chart.Series.Item(1).MarkerColor = Color.Transparent
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points_Austenite.BackColor
                the_chart.Series.Item(1).MarkerSize = Convert.ToInt32(NUD_markersize_Austenite.Value)
                Annotation_Austenite_color = Btn_color_line_Austenite.BackColor

                ' A ferrite choice of plain "Polar" is kept as it is; only non-polar ferrite
                ' choices are turned into "Polar + Points".
                If CB_charttype_Ferrite.Text <> "Polar" And CB_charttype_Ferrite.Text <> "Polar + Points" Then
                    ' Trick to allow to plotting of more than one line in "Polar + 
                    'Point" ; the 1st is the only one with the option choosen by the 
                    'user... So we cannot put the 2nd one as a "Polar" and the 1st one 
                    'as a "Polar + points"
                    CB_charttype_Ferrite.Text = "Polar + Points"
                End If
            Case "Line"
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                the_chart.Series.Item(1).Color = Btn_color_line_Austenite.BackColor
                ' markertype is called here too, but no marker size or marker colours are set in
                ' this case.
                markertype(1, CB_markertype_Austenite.Text, the_chart)
                Annotation_Austenite_color = Btn_color_line_Austenite.BackColor
            ' No line colour is set in this case, and the annotation colour comes from the points
            ' button because only points are drawn.
            Case "Points"
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                markertype(1, CB_markertype_Austenite.Text, the_chart)
                the_chart.Series.Item(1).MarkerColor = Color.Transparent
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points_Austenite.BackColor
                the_chart.Series.Item(1).MarkerSize = Convert.ToInt32(NUD_markersize_Austenite.Value)
                Annotation_Austenite_color = Btn_color_Points_Austenite.BackColor
            Case "Line + Points"
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                the_chart.Series.Item(1).Color = Btn_color_line_Austenite.BackColor
                markertype(1, CB_markertype_Austenite.Text, the_chart)
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points_Austenite.BackColor
                the_chart.Series.Item(1).MarkerSize = Convert.ToInt32(NUD_markersize_Austenite.Value)
                the_chart.Series.Item(1).MarkerColor = Color.Transparent
                Annotation_Austenite_color = Btn_color_line_Austenite.BackColor
        End Select

        ' Reads the ferrite text after the austenite block may have changed it.
        Select Case CB_charttype_Ferrite.Text
            Case "Polar"
                ' Choosing polar for ferrite also forces series 1 to polar and reapplies the
                ' austenite line colour. This overrides the austenite choice: for example,
                ' austenite "Line + Points" with ferrite "Polar" ends with both series as plain
                ' polar lines.
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                ' There is a bug that prevent the programm to plot a chart when the 
                'first series to be plotted is a "polar", so in order to avoid this bug, 
                'we just will plot the "austenite"(if it us choosen) with the "polar 
                'option" and then the ferrite values (if they ask for)
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series.Item(0).Color = Btn_color_line_Ferrite.BackColor
                Annotation_Ferrite_color = Btn_color_line_Ferrite.BackColor
                the_chart.Series.Item(1).Color = Btn_color_line_Austenite.BackColor
                Annotation_Austenite_color = Btn_color_line_Austenite.BackColor
            ' Series 1 is forced to polar here too, but it keeps whatever colour and markers the
            ' austenite block gave it.
            Case "Polar + Points"
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series.Item(0).Color = Btn_color_line_Ferrite.BackColor
                markertype(0, CB_markertype_Ferrite.Text, the_chart)
                the_chart.Series.Item(0).MarkerColor = Color.Transparent
                the_chart.Series.Item(0).MarkerBorderColor = Btn_color_Points_Ferrite.BackColor
                the_chart.Series.Item(0).MarkerSize = Convert.ToInt32(NUD_markersize_Ferrite.Value)
                Annotation_Ferrite_color = Btn_color_line_Ferrite.BackColor
            Case "Line"
                the_chart.Series.Item(0).Color = Btn_color_line_Ferrite.BackColor
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                markertype(0, CB_markertype_Ferrite.Text, the_chart)
                Annotation_Ferrite_color = Btn_color_line_Ferrite.BackColor
            ' As with austenite, a points-only style takes its annotation colour from the points
            ' button.
            Case "Points"
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                markertype(0, CB_markertype_Ferrite.Text, the_chart)
                the_chart.Series.Item(0).MarkerColor = Color.Transparent
                the_chart.Series.Item(0).MarkerBorderColor = Btn_color_Points_Ferrite.BackColor
                the_chart.Series.Item(0).MarkerSize = Convert.ToInt32(NUD_markersize_Ferrite.Value)
                Annotation_Ferrite_color = Btn_color_Points_Ferrite.BackColor
            Case "Line + Points"
                the_chart.Series.Item(0).Color = Btn_color_line_Ferrite.BackColor
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                markertype(0, CB_markertype_Ferrite.Text, the_chart)
                the_chart.Series.Item(0).MarkerBorderColor = Btn_color_Points_Ferrite.BackColor
                the_chart.Series.Item(0).MarkerSize = Convert.ToInt32(NUD_markersize_Ferrite.Value)
                the_chart.Series.Item(0).MarkerColor = Color.Transparent
                Annotation_Ferrite_color = Btn_color_line_Ferrite.BackColor
        End Select

        ' Chart area setup 
        the_chart.ChartAreas.Item(0).CursorX.IsUserSelectionEnabled = True
        ' Together with the X cursor line above, this lets the user drag-select a range on either
        ' axis.
        the_chart.ChartAreas.Item(0).CursorY.IsUserSelectionEnabled = True
        ' The X axis always spans 0 to 360 degrees, whatever range alpha actually covers.
        the_chart.ChartAreas.Item(0).AxisX.Minimum = 0
        the_chart.ChartAreas.Item(0).AxisX.Maximum = 360
        ' Only series 0 decides the tick spacing: 30° spokes when polar, 60° otherwise. A polar
        ' ferrite always forces series 1 polar as well.
        If (the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar) Then
            the_chart.ChartAreas.Item(0).AxisX.Interval = 30
        Else
            the_chart.ChartAreas.Item(0).AxisX.Interval = 60
        End If
        ' Axis labels are formatted as whole degrees.
        the_chart.ChartAreas.Item(0).AxisX.LabelStyle.Format = "#."
        the_chart.ChartAreas.Item(0).AxisX.Title = "Alpha (°)"
        ' Data treatment by "draw mode" : 
        Select Case CB_drawmode.Text
            ' In both ratio modes the two series share the primary Y axis, because new series
            ' default to it and YAxisType is not set here.
            Case "Austenite Int"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.00} % | #VALX{0.00}°"
                the_chart.Series.Item(1).ToolTip = "#VALY{0.00} % | #VALX{0.00}°"
                ' The range is taken over both arrays so that both curves fit on the shared axis.
                Tmp_max = Math.Max(Ratio_Int_Simple.Max, Ratio_Int_Fit.Max)
                Tmp_min = Math.Min(Ratio_Int_Simple.Min, Ratio_Int_Fit.Min)
                ' The padding depends on sign so the axis always widens outward. For example, a
                ' minimum of -5 becomes -5.5 and a minimum of 20 becomes 18.
                If Tmp_min < 0 Then
                    the_chart.ChartAreas.Item(0).AxisY.Minimum = Tmp_min * 1.1
                Else
                    the_chart.ChartAreas.Item(0).AxisY.Minimum = Tmp_min * 0.9
                End If
                ' A maximum of 80 becomes 88, and a maximum of -2 becomes -1.8.
                If Tmp_max < 0 Then
                    the_chart.ChartAreas.Item(0).AxisY.Maximum = Tmp_max * 0.9
                Else
                    the_chart.ChartAreas.Item(0).AxisY.Maximum = Tmp_max * 1.1
                End If
                the_chart.ChartAreas.Item(0).AxisY.LabelStyle.Format = "#0.00"
                the_chart.ChartAreas.Item(0).AxisY.Title = "Intensity ratio (%)"


                ' DataBindXY pairs each x_values(i) with the ratio at the same index.
                the_chart.Series.Item(0).Points.DataBindXY(x_values, Ratio_Int_Simple)
                the_chart.Series.Item(1).Points.DataBindXY(x_values, Ratio_Int_Fit)
                the_chart.Series.Item(0).Name = "Raw Intensity"
                the_chart.Series.Item(1).Name = "Fitted Intensity"
                the_chart.ChartAreas.Item(0).Name = "Integrated_Intensity_Ratio"
                the_chart.Titles(0).Text = "Integrated Intensity Ratio"
                ' Row 0 holds column headers, so the grid has one more row than there are data
                ' points. For example, 361 values give 362 rows, and the loop with j from 0 to 360
                ' fills rows 1 to 361.
                DataGridView1.RowCount = Ratio_Int_Simple.GetLength(0) + 1
                DataGridView1.ColumnCount = 3
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Int. ratio (%)"
                DataGridView1.Rows(0).Cells(2).Value = "Int. ratio fit (%)"
                For j = 0 To DataGridView1.RowCount - 2

                    ' X is rounded to 4 decimals in the two ratio modes and to 3 in the other
                    ' modes.
                    DataGridView1.Rows(j + 1).Cells(0).Value = Math.Round(x_values(j), 4)
                    DataGridView1.Rows(j + 1).Cells(1).Value = Ratio_Int_Simple(j).ToString("#0.00")
                    DataGridView1.Rows(j + 1).Cells(2).Value = Ratio_Int_Fit(j).ToString("#0.00")

                Next
                ' Status label 1 reports on the raw array and status label 2 on the fitted one,
                ' using the given units and number formats.
                max_min_loc(Lbl_status_1, x_values, Ratio_Int_Simple, "", "Raw Intensity Ratio", "°", "%", "#0.00", "#0.00")
                max_min_loc(Lbl_Status_2, x_values, Ratio_Int_Fit, "", "Fitted Intensity Ratio", "°", "%", "#0.00", "#0.00")

                ' Annotations are cleared on every pass, so unticking the box removes the old
                ' annotations.
                the_chart.Annotations.Clear()
                If CB_Annotations.Checked = True Then
                    ' Annotations sit at fixed sample indices 80 and 200, not at fixed angles, so
                    ' the arrays need at least 201 entries while the box is ticked. For example,
                    ' with alpha in 1° steps from 0 they land at 80° and 200°.
                    Mets_Une_Annotation("Integrated Raw Intens", x_values(80), Ratio_Int_Simple(80), 80, Me.Annotation_Ferrite_color, 10, 0, the_chart)
                    Mets_Une_Annotation("Integrated Fit Intens", x_values(200), Ratio_Int_Fit(200), 200, Me.Annotation_Austenite_color, 10, 1, the_chart)
                End If

                ' The style-control captions are renamed so they refer to raw and fitted curves
                ' rather than ferrite and austenite.
                Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Raw Intens"
                Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Fitted Intens"
            ' Same layout as the intensity mode, but using the volume arrays. Here the maximum is
            ' padded before the minimum, and the order makes no difference to the result.
            Case "Austenite Vol"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.00} % | #VALX{0.00}°"
                the_chart.Series.Item(1).ToolTip = "#VALY{0.00} % | #VALX{0.00}°"
                Tmp_max = Math.Max(Ratio_Vol_Simple.Max, Ratio_Vol_Fit.Max)
                Tmp_min = Math.Min(Ratio_Vol_Simple.Min, Ratio_Vol_Fit.Min)
                If Tmp_max < 0 Then
                    the_chart.ChartAreas.Item(0).AxisY.Maximum = Tmp_max * 0.9
                Else
                    the_chart.ChartAreas.Item(0).AxisY.Maximum = Tmp_max * 1.1
                End If
                If Tmp_min < 0 Then
                    the_chart.ChartAreas.Item(0).AxisY.Minimum = Tmp_min * 1.1
                Else
                    the_chart.ChartAreas.Item(0).AxisY.Minimum = Tmp_min * 0.9
                End If
                the_chart.ChartAreas.Item(0).AxisY.LabelStyle.Format = "#0.00"
                the_chart.ChartAreas.Item(0).AxisY.Title = "Volume ratio (%)"

                ' Both volume series stay on the shared primary axis.
                the_chart.Series.Item(0).Points.DataBindXY(x_values, Ratio_Vol_Simple)
                the_chart.Series.Item(1).Points.DataBindXY(x_values, Ratio_Vol_Fit)
                the_chart.Series.Item(0).Name = "Raw Volume"
                the_chart.Series.Item(1).Name = "Fitted Volume"
                the_chart.ChartAreas.Item(0).Name = "Volume_Ratio"
                the_chart.Titles(0).Text = "Volume Ratio"
                DataGridView1.RowCount = Ratio_Vol_Simple.GetLength(0) + 1
                DataGridView1.ColumnCount = 3
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Volume ratio (%)"
                DataGridView1.Rows(0).Cells(2).Value = "Volume ratio fit (%)"
                For j = 0 To DataGridView1.RowCount - 2

                    DataGridView1.Rows(j + 1).Cells(0).Value = Math.Round(x_values(j), 4)
                    DataGridView1.Rows(j + 1).Cells(1).Value = Ratio_Vol_Simple(j).ToString("#0.00")
                    DataGridView1.Rows(j + 1).Cells(2).Value = Ratio_Vol_Fit(j).ToString("#0.00")

                Next
                max_min_loc(Lbl_status_1, x_values, Ratio_Vol_Simple, "", "Raw Volume Ratio", "°", "%", "#0.00", "#0.00")
                max_min_loc(Lbl_Status_2, x_values, Ratio_Vol_Fit, "", "Fitted Volume Ratio", "°", "%", "#0.00", "#0.00")

                the_chart.Annotations.Clear()
                If CB_Annotations.Checked = True Then
                    ' The raw curve's annotation uses the ferrite colour and the fitted curve's
                    ' annotation uses the austenite colour.
                    Mets_Une_Annotation("Volume Intens", x_values(80), Ratio_Vol_Simple(80), 80, Me.Annotation_Ferrite_color, 10, 0, the_chart)
                    Mets_Une_Annotation("Volume Fit Intens", x_values(200), Ratio_Vol_Fit(200), 200, Me.Annotation_Austenite_color, 10, 1, the_chart)
                End If

                ' The captions are the same "Intens" texts as in the intensity mode.
                Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Raw Intens"
                Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Fitted Intens"
            ' Ferrite and austenite values get separate Y axes from here on. Series 1 is moved to
            ' the secondary axis so each curve has its own scale.
            Case "d(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.00000} nm | #VALX{0.00}°"
                the_chart.Series.Item(1).ToolTip = "#VALY{0.00000} nm | #VALX{0.00}°"
                Tmp_max = Le_strain_Ferr.Dtheta.Max
                Tmp_min = Le_strain_Ferr.Dtheta.Min
                ' Asymmetric padding sets the ferrite curve high on its axis. For example, a range
                ' of 0.2860 to 0.2870 nm gives an axis from 0.2855 to about 0.28733, with the
                ' curve about 27% above the bottom and 18% below the top.
                the_chart.ChartAreas.Item(0).AxisY.Minimum = (Tmp_min - (Tmp_max - Tmp_min) / 2)
                the_chart.ChartAreas.Item(0).AxisY.Maximum = (Tmp_max + (Tmp_max - Tmp_min) / 3)
                the_chart.ChartAreas.Item(0).AxisY.LabelStyle.Format = "#.00000"
                the_chart.ChartAreas.Item(0).AxisY.Title = "a Ferrite (nm)"

                Tmp_max = le_strain_Aust.Dtheta.Max
                Tmp_min = le_strain_Aust.Dtheta.Min
                ' The fractions are swapped for austenite (a third below, a half above), so its
                ' curve sits low on its axis and the two curves overlap less.
                the_chart.ChartAreas.Item(0).AxisY2.Minimum = (Tmp_min - (Tmp_max - Tmp_min) / 3)
                the_chart.ChartAreas.Item(0).AxisY2.Maximum = (Tmp_max + (Tmp_max - Tmp_min) / 2)
                the_chart.ChartAreas.Item(0).AxisY2.LabelStyle.Format = "#.00000"
                the_chart.ChartAreas.Item(0).AxisY2.Title = "a Austenite (nm)"

                the_chart.Series.Item(0).Points.DataBindXY(x_values, Le_strain_Ferr.Dtheta)
                ' This must be set for series 1, or it would be drawn against the primary ferrite
                ' range instead of the AxisY2 limits set above.
                the_chart.Series.Item(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
                the_chart.Series.Item(1).Points.DataBindXY(x_values, le_strain_Aust.Dtheta)
                the_chart.Series.Item(0).Name = "Ferrite"
                the_chart.Series.Item(1).Name = "Austenite"
                the_chart.ChartAreas.Item(0).Name = "Lattice_parameter"
                the_chart.Titles(0).Text = "Lattice parameter"
                DataGridView1.RowCount = Le_strain_Ferr.Dtheta.GetLength(0) + 1
                DataGridView1.ColumnCount = 3
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "a Ferrite (nm)"
                DataGridView1.Rows(0).Cells(2).Value = "a Austenite (nm)"
                For j = 0 To DataGridView1.RowCount - 2

                    DataGridView1.Rows(j + 1).Cells(0).Value = Math.Round(x_values(j), 3)
                    ' The grid shows 6 decimals while the axis labels show 5.
                    DataGridView1.Rows(j + 1).Cells(1).Value = Le_strain_Ferr.Dtheta(j).ToString("#.000000")
                    DataGridView1.Rows(j + 1).Cells(2).Value = le_strain_Aust.Dtheta(j).ToString("#.000000")

                Next
                the_chart.Annotations.Clear()
                If CB_Annotations.Checked = True Then
                    Mets_Une_Annotation("a ferrite", x_values(80), Le_strain_Ferr.Dtheta(80), 80, Me.Annotation_Ferrite_color, 10, 0, the_chart)
                    Mets_Une_Annotation("a austenite", x_values(200), le_strain_Aust.Dtheta(200), 200, Me.Annotation_Austenite_color, 10, 1, the_chart)
                End If
                ' Status labels report the ferrite and austenite values with 4 decimals and a "
                ' nm" suffix.
                max_min_loc(Lbl_status_1, x_values, Le_strain_Ferr.Dtheta, "", "a(Ferrite)", "°", " nm", "#0.00", "#0.0000")
                max_min_loc(Lbl_Status_2, x_values, le_strain_Aust.Dtheta, "", "a(Austenite)", "°", " nm", "#0.00", "#0.0000")

                Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Ferrite"
                Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Austenite"
            ' Uses the same offset idea as the d(alpha) mode with smaller margins. For example,
            ' ferrite theta from 40 to 44 gives an axis from 39 to 44.8.
            Case "Theta(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"
                the_chart.Series.Item(1).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"
                Tmp_max = Le_strain_Ferr.theta.Max
                Tmp_min = Le_strain_Ferr.theta.Min
                the_chart.ChartAreas.Item(0).AxisY.Minimum = (Tmp_min - (Tmp_max - Tmp_min) / 4)
                the_chart.ChartAreas.Item(0).AxisY.Maximum = (Tmp_max + (Tmp_max - Tmp_min) / 5)
                the_chart.ChartAreas.Item(0).AxisY.LabelStyle.Format = "#.000"
                the_chart.ChartAreas.Item(0).AxisY.Title = "Theta Ferrite (°)"

                Tmp_max = le_strain_Aust.theta.Max
                Tmp_min = le_strain_Aust.theta.Min
                ' Austenite gets a fifth of its range below and a quarter above, which is the
                ' mirror of the ferrite margins.
                the_chart.ChartAreas.Item(0).AxisY2.Minimum = (Tmp_min - (Tmp_max - Tmp_min) / 5)
                the_chart.ChartAreas.Item(0).AxisY2.Maximum = (Tmp_max + (Tmp_max - Tmp_min) / 4)
                the_chart.ChartAreas.Item(0).AxisY2.LabelStyle.Format = "#.000"
                the_chart.ChartAreas.Item(0).AxisY2.Title = "Theta Austenite (°)"

                ' Theta values are bound against the same degree X values; series 1 again uses the
                ' secondary axis.
                the_chart.Series.Item(0).Points.DataBindXY(x_values, Le_strain_Ferr.theta)
                the_chart.Series.Item(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
                the_chart.Series.Item(1).Points.DataBindXY(x_values, le_strain_Aust.theta)
                the_chart.Series.Item(0).Name = "Ferrite"
                the_chart.Series.Item(1).Name = "Austenite"
                the_chart.ChartAreas.Item(0).Name = "Theta_angle"
                the_chart.Titles(0).Text = "Theta diffraction angle"
                DataGridView1.RowCount = Le_strain_Ferr.theta.GetLength(0) + 1
                DataGridView1.ColumnCount = 3
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Theta Ferrite (°)"
                DataGridView1.Rows(0).Cells(2).Value = "Theta Austenite (°)"
                For j = 0 To DataGridView1.RowCount - 2

                    DataGridView1.Rows(j + 1).Cells(0).Value = Math.Round(x_values(j), 3)
                    DataGridView1.Rows(j + 1).Cells(1).Value = Le_strain_Ferr.theta(j).ToString("#.00000")
                    DataGridView1.Rows(j + 1).Cells(2).Value = le_strain_Aust.theta(j).ToString("#.00000")

                Next
                the_chart.Annotations.Clear()
                If CB_Annotations.Checked = True Then
                    Mets_Une_Annotation("Theta ferrite", x_values(80), Le_strain_Ferr.theta(80), 80, Me.Annotation_Ferrite_color, 10, 0, the_chart)
                    Mets_Une_Annotation("Theta austenite", x_values(200), le_strain_Aust.theta(200), 200, Me.Annotation_Austenite_color, 10, 1, the_chart)
                End If
                max_min_loc(Lbl_status_1, x_values, Le_strain_Ferr.theta, "", "Theta Ferrite", "°", "°", "#0.00", "#0.000")
                max_min_loc(Lbl_Status_2, x_values, le_strain_Aust.theta, "", "Theta Austenite", "°", "°", "#0.00", "#0.000")

                Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Ferrite"
                Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Austenite"
            ' Uses multiplicative padding instead of range-based padding. For example, ferrite
            ' FWHM from 0.5 to 1.0 gives an axis from 0.4 to 1.1, while austenite uses factors of
            ' 0.9 and 1.2.
            Case "FWHM(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.00}° | #VALX{0.00}°"
                the_chart.Series.Item(1).ToolTip = "#VALY{0.00}° | #VALX{0.00}°"
                Tmp_max = Le_strain_Ferr.FWHM.Max
                Tmp_min = Le_strain_Ferr.FWHM.Min
                the_chart.ChartAreas.Item(0).AxisY.Minimum = Tmp_min * 0.8
                the_chart.ChartAreas.Item(0).AxisY.Maximum = Tmp_max * 1.1
                the_chart.ChartAreas.Item(0).AxisY.LabelStyle.Format = "#.000"
                the_chart.ChartAreas.Item(0).AxisY.Title = "FWHM Ferrite (°)"

                Tmp_max = le_strain_Aust.FWHM.Max
                Tmp_min = le_strain_Aust.FWHM.Min
                the_chart.ChartAreas.Item(0).AxisY2.Minimum = Tmp_min * 0.9
                the_chart.ChartAreas.Item(0).AxisY2.Maximum = Tmp_max * 1.2
                the_chart.ChartAreas.Item(0).AxisY2.LabelStyle.Format = "#.000"
                the_chart.ChartAreas.Item(0).AxisY2.Title = "FWHM Austenite (°)"

                the_chart.Series.Item(0).Points.DataBindXY(x_values, Le_strain_Ferr.FWHM)
                the_chart.Series.Item(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
                the_chart.Series.Item(1).Points.DataBindXY(x_values, le_strain_Aust.FWHM)
                the_chart.Series.Item(0).Name = "Ferrite"
                the_chart.Series.Item(1).Name = "Austenite"
                the_chart.ChartAreas.Item(0).Name = "Peak_FWHM"
                the_chart.Titles(0).Text = "Peak FWHM"
                DataGridView1.RowCount = Le_strain_Ferr.FWHM.GetLength(0) + 1
                DataGridView1.ColumnCount = 3
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "FWHM alpha (°)"
                DataGridView1.Rows(0).Cells(2).Value = "FWHM gamma (°)"
                For j = 0 To DataGridView1.RowCount - 2

                    DataGridView1.Rows(j + 1).Cells(0).Value = Math.Round(x_values(j), 3)
                    DataGridView1.Rows(j + 1).Cells(1).Value = Le_strain_Ferr.FWHM(j).ToString("#.000000")
                    DataGridView1.Rows(j + 1).Cells(2).Value = le_strain_Aust.FWHM(j).ToString("#.000000")

                Next
                the_chart.Annotations.Clear()
                If CB_Annotations.Checked = True Then
                    Mets_Une_Annotation("FWHM Ferrite", x_values(80), Le_strain_Ferr.FWHM(80), 80, Me.Annotation_Ferrite_color, 10, 0, the_chart)
                    Mets_Une_Annotation("FWHM Austenite", x_values(200), le_strain_Aust.FWHM(200), 200, Me.Annotation_Austenite_color, 10, 1, the_chart)
                End If
                max_min_loc(Lbl_status_1, x_values, Le_strain_Ferr.FWHM, "", "FWHM Ferrite", "°", "°", "#0.00", "#0.000")
                max_min_loc(Lbl_Status_2, x_values, le_strain_Aust.FWHM, "", "FWHM Austenite", "°", "°", "#0.00", "#0.000")

                Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Ferrite"
                Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Austenite"
            ' Axis limits are snapped to multiples of ten. For example, a minimum of 123 gives
            ' Int(12.3)*10 = 120. Because Int rounds down, -5 gives -10.
            Case "Strength(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.} | #VALX{0.00}°"
                the_chart.Series.Item(1).ToolTip = "#VALY{0.} | #VALX{0.00}°"
                Tmp_max = Le_strain_Ferr.Intens.Max
                Tmp_min = Le_strain_Ferr.Intens.Min
                the_chart.ChartAreas.Item(0).AxisY.Minimum = Int(Tmp_min / 10) * 10
                ' Adding 1 before truncating always puts the maximum strictly above the data: 456
                ' gives 460, and exactly 450 also gives 460.
                the_chart.ChartAreas.Item(0).AxisY.Maximum = Int((Tmp_max / 10) + 1) * 10
                the_chart.ChartAreas.Item(0).AxisY.LabelStyle.Format = "#."
                the_chart.ChartAreas.Item(0).AxisY.Title = "Strength Ferrite"

                Tmp_max = le_strain_Aust.Intens.Max
                Tmp_min = le_strain_Aust.Intens.Min
                the_chart.ChartAreas.Item(0).AxisY2.Minimum = Int(Tmp_min / 10) * 10
                the_chart.ChartAreas.Item(0).AxisY2.Maximum = Int((Tmp_max / 10) + 1) * 10
                the_chart.ChartAreas.Item(0).AxisY2.LabelStyle.Format = "#."
                the_chart.ChartAreas.Item(0).AxisY2.Title = "Strength Austenite"

                the_chart.Series.Item(0).Points.DataBindXY(x_values, Le_strain_Ferr.Intens)
                the_chart.Series.Item(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
                the_chart.Series.Item(1).Points.DataBindXY(x_values, le_strain_Aust.Intens)
                the_chart.Series.Item(0).Name = "Ferrite"
                the_chart.Series.Item(1).Name = "Austenite"
                the_chart.ChartAreas.Item(0).Name = "Peak_Strength"
                the_chart.Titles(0).Text = "Peak Strength"
                DataGridView1.RowCount = Le_strain_Ferr.Intens.GetLength(0) + 1
                DataGridView1.ColumnCount = 3
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Strength alpha"
                DataGridView1.Rows(0).Cells(2).Value = "Strength gamma"
                For j = 0 To DataGridView1.RowCount - 2

                    DataGridView1.Rows(j + 1).Cells(0).Value = Math.Round(x_values(j), 3)
                    ' The "#." format writes strengths as whole numbers.
                    DataGridView1.Rows(j + 1).Cells(1).Value = Le_strain_Ferr.Intens(j).ToString("#.")
                    DataGridView1.Rows(j + 1).Cells(2).Value = le_strain_Aust.Intens(j).ToString("#.")

                Next
                the_chart.Annotations.Clear()
                If CB_Annotations.Checked = True Then
                    Mets_Une_Annotation("Strength ferrite", x_values(80), Le_strain_Ferr.Intens(80), 80, Me.Annotation_Ferrite_color, 10, 0, the_chart)
                    Mets_Une_Annotation("Strength austenite", x_values(200), le_strain_Aust.Intens(200), 200, Me.Annotation_Austenite_color, 10, 1, the_chart)
                End If
                max_min_loc(Lbl_status_1, x_values, Le_strain_Ferr.Intens, "", "Strength Ferrite", "°", "", "#0.00", "#0.")
                max_min_loc(Lbl_Status_2, x_values, le_strain_Aust.Intens, "", "Strength Austenite", "°", "", "#0.00", "#0.")

                Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Ferrite"
                Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Austenite"
            ' Both curves come from the ferrite strain object, with Rwp on the primary axis and Rp
            ' on the secondary axis; no austenite array is used in this mode.
            Case "Rwp(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.0000} | #VALX{0.00}°"
                the_chart.Series.Item(1).ToolTip = "#VALY{0.0000} | #VALX{0.00}°"
                Tmp_max = Le_strain_Ferr.Rwp.Max
                Tmp_min = Le_strain_Ferr.Rwp.Min
                the_chart.ChartAreas.Item(0).AxisY.Minimum = Tmp_min * 0.9
                the_chart.ChartAreas.Item(0).AxisY.Maximum = Tmp_max * 1.1
                the_chart.ChartAreas.Item(0).AxisY.LabelStyle.Format = "#.0000"
                the_chart.ChartAreas.Item(0).AxisY.Title = "Rwp"

                Tmp_max = Le_strain_Ferr.Rp.Max
                Tmp_min = Le_strain_Ferr.Rp.Min
                the_chart.ChartAreas.Item(0).AxisY2.Minimum = Tmp_min * 0.9
                the_chart.ChartAreas.Item(0).AxisY2.Maximum = Tmp_max * 1.1
                the_chart.ChartAreas.Item(0).AxisY2.LabelStyle.Format = "#.0000"
                the_chart.ChartAreas.Item(0).AxisY2.Title = "Rp"

                the_chart.Series.Item(0).Points.DataBindXY(x_values, Le_strain_Ferr.Rwp)
                the_chart.Series.Item(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
                the_chart.Series.Item(1).Points.DataBindXY(x_values, Le_strain_Ferr.Rp)
                the_chart.Series.Item(0).Name = "Rwp"
                the_chart.Series.Item(1).Name = "Rp"
                the_chart.ChartAreas.Item(0).Name = "Rwp"
                the_chart.Titles(0).Text = "Rwp"
                DataGridView1.RowCount = Le_strain_Ferr.Rwp.GetLength(0) + 1
                DataGridView1.ColumnCount = 3
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Rwp"
                DataGridView1.Rows(0).Cells(2).Value = "Rp"
                For j = 0 To DataGridView1.RowCount - 2

                    DataGridView1.Rows(j + 1).Cells(0).Value = Math.Round(x_values(j), 3)
                    DataGridView1.Rows(j + 1).Cells(1).Value = Le_strain_Ferr.Rwp(j).ToString("#.000000")
                    DataGridView1.Rows(j + 1).Cells(2).Value = Le_strain_Ferr.Rp(j).ToString("#.000000")

                Next
                the_chart.Annotations.Clear()
                If CB_Annotations.Checked = True Then
                    ' The ferrite and austenite annotation colours are applied to the Rwp and Rp
                    ' curves respectively.
                    Mets_Une_Annotation("Rwp", x_values(80), Le_strain_Ferr.Rwp(80), 80, Me.Annotation_Ferrite_color, 10, 0, the_chart)
                    Mets_Une_Annotation("Rp", x_values(200), Le_strain_Ferr.Rp(200), 200, Me.Annotation_Austenite_color, 10, 1, the_chart)
                End If
                ' Status labels 1 and 2 report on Rwp and Rp with 4 decimals and no unit.
                max_min_loc(Lbl_status_1, x_values, Le_strain_Ferr.Rwp, "", "Rwp", "°", "", "#0.00", "#0.0000")
                max_min_loc(Lbl_Status_2, x_values, Le_strain_Ferr.Rp, "", "Rp", "°", "", "#0.00", "#0.0000")
                Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Rwp"
                Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Rp"
        End Select

        ' The chart is made visible only after all styling and binding are done; the failure exit
        ' above never gets here.
        the_chart.Visible = True
    End Sub
End Class

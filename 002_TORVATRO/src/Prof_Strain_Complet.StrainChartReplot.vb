' Redraws the strain chart for the profile set picked with the RB_View_set radio buttons, using
' the plot options set on the form. Replot_Strain first writes the two alpha spinner values into
' that profile's Les_Strains and runs Calculate_Stress on the profile. It then has the profile
' Clone into a local Strain, and all plotting reads only that local object. In every chart mode,
' series 0 holds all points in a faded colour and series 1 holds, in full colour, the points whose
' angle lies strictly between Alpha_deb and Alpha_fin; Epsilon_1 also adds a linear fit as series
' 2. Each chart mode fills DataGridView1 with a header row plus one row per point, while the
' Detector mode hides the chart and draws into a picture box instead.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D

Partial Public Class Prof_Strain_Complet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every setting from form controls and leaves its results in the_chart, DataGridView1
    ''' and the labels; it returns nothing and does not replace the chart object passed to it.
    ''' </summary>
    Private Sub Replot_Strain(ByRef the_chart As DataVisualization.Charting.Chart)

        ' Alpha converted from radians to degrees, filled by each angle-based mode; the same array
        ' feeds the X values of series 0, the window filter and the grid's first column, so all
        ' three stay index-aligned with the data arrays.
        Dim Values() As Single
        ' Largest and smallest value of the plotted quantity in the current mode, used only to pad
        ' the Y axis limits.
        Dim max_corr As Single
        Dim min_corr As Single
        ' Alpha channel (out of 255) for series 0, so the full data set is drawn faded and the
        ' selected points of series 1, drawn fully opaque, stand out on top of it.
        Dim transp_val As Integer = 85

        ' The only Strain object that is plotted; it starts empty and receives the selected
        ' profile's data through the Clone call below.
        Dim Strain_local As New Strain

        ' Only the series are cleared here; axes, titles and chart areas keep whatever the
        ' previous call set, so each draw mode below sets the axis properties it depends on.
        the_chart.Series.Clear()
        the_chart.Legends.Item(0).Enabled = False
        ' Series indices 0, 1 and 2 follow the order of Add calls: this is series 0, each chart
        ' mode adds series 1, and only Epsilon_1 adds series 2.
        the_chart.Series.Add(0)
        the_chart.BackColor = Color.Transparent
        the_chart.Titles.Item(0).Visible = False
        ' These labels and the picture box start hidden on every redraw; within this method only
        ' the Detector branch sets Lbl_Local_Val visible again.
        lbl_Max.Visible = False
        lbl_min.Visible = False
        Pic_Box_PROF_Detecteur.Visible = False
        Lbl_Local_Val.Visible = False

        Dim line_width As Integer
        ' A spinner value of 0 is replaced by 1, so a width of 0 is never applied (0 gives 1, 3
        ' stays 3); any fraction is rounded by the implicit conversion to Integer.
        If NUD_linewidth.Value = 0 Then
            line_width = 1
        Else
            line_width = NUD_linewidth.Value
        End If

        ' The bounds go only into the profile of the checked set. The window filters below read
        ' Alpha_deb and Alpha_fin from the cloned object rather than from the spinners, so these
        ' assignments must come before Clone.
        If RB_View_set_1.Checked = True Then
            le_prof_1.Les_Strains.Alpha_deb = NUD_alpha_inf.Value
        End If

        If RB_View_set_1.Checked = True Then
            le_prof_1.Les_Strains.Alpha_fin = Nud_alpha_sup.Value
        End If

        If RB_View_set_2.Checked = True Then
            le_prof_2.Les_Strains.Alpha_deb = NUD_alpha_inf.Value
        End If

        If RB_View_set_2.Checked = True Then
            le_prof_2.Les_Strains.Alpha_fin = Nud_alpha_sup.Value
        End If

        If RB_View_set_3.Checked = True Then
            le_prof_3.Les_Strains.Alpha_deb = NUD_alpha_inf.Value
        End If

        If RB_View_set_3.Checked = True Then
            le_prof_3.Les_Strains.Alpha_fin = Nud_alpha_sup.Value
        End If

        ' Calculate_Stress runs on the selected profile after its bounds are updated and before
        ' the clone, so the plotted object is taken from the profile after that call.
        If RB_View_set_1.Checked = True Then
            Calculate_Stress(le_prof_1)
        End If
        If RB_View_set_2.Checked = True Then
            Calculate_Stress(le_prof_2)
        End If
        If RB_View_set_3.Checked = True Then
            Calculate_Stress(le_prof_3)
        End If

        ' Strain_local is passed as the target; nothing below reads le_prof_1, le_prof_2 or
        ' le_prof_3 again.
        If RB_View_set_1.Checked = True Then
            le_prof_1.Les_Strains.Clone(Strain_local)
        End If
        If RB_View_set_2.Checked = True Then
            le_prof_2.Les_Strains.Clone(Strain_local)
        End If
        If RB_View_set_3.Checked = True Then
            le_prof_3.Les_Strains.Clone(Strain_local)
        End If

        ' The same width drives both the PixelPointWidth custom property and the border width of
        ' series 0.
        the_chart.Series.Item(0)("PixelPointWidth") = line_width.ToString
        the_chart.Series.Item(0).BorderWidth = line_width

        ' Picks the rendering of series 0 from the chart-type combo box; text matching no case
        ' leaves the default chart type. markertype is called in every case except plain "Polar",
        ' and where a marker colour is set the fill is transparent so only the outline in the
        ' points colour shows.
        Dim Model As String = CB_charttype.Text
        Select Case Model
            Case "Polar"
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series.Item(0).Color = Btn_color_line.BackColor
            Case "Polar + Points"
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                the_chart.Series.Item(0).Color = Btn_color_line.BackColor
                markertype()
                the_chart.Series.Item(0).MarkerColor = Color.Transparent
                the_chart.Series.Item(0).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(0).MarkerSize = NUD_markersize.Value
            Case "Line"
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                the_chart.Series.Item(0).Color = Btn_color_line.BackColor
                markertype()
            Case "Points"
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                markertype()
                the_chart.Series.Item(0).MarkerColor = Color.Transparent
                the_chart.Series.Item(0).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(0).MarkerSize = NUD_markersize.Value
            Case "Line + Points"
                the_chart.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                the_chart.Series.Item(0).Color = Btn_color_line.BackColor
                markertype()
                the_chart.Series.Item(0).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(0).MarkerSize = NUD_markersize.Value
                the_chart.Series.Item(0).MarkerColor = Color.Transparent
        End Select

        ' Lets the user drag a selection along both axes of the first chart area.
        the_chart.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        the_chart.ChartAreas(0).CursorY.IsUserSelectionEnabled = True

        ' StrainPlot refers to the same object as Strain_local; every mode reads its arrays and
        ' bounds through this name.
        Dim StrainPlot = Strain_local

        ' Each case configures series 0 and the axes, binds the full data, builds the windowed
        ' series 1, names things and fills the grid. Text matching no case leaves series 0 empty
        ' and the chart visible.
        Select Case CB_drawmode.Text
            Case "Epsilon_1"
                ' #VALY and #VALX are chart keywords replaced by the point's Y and X values,
                ' formatted as given in braces.
                the_chart.Series.Item(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.000}"
                ' Same RGB as the line and points buttons, but with alpha transp_val, so this
                ' full-data series is drawn faded.
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)
                ' The X range is fixed to 0..1 instead of following the data.
                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.IntervalAutoMode = -1
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
                the_chart.ChartAreas(0).AxisX.Maximum = 1
                the_chart.ChartAreas(0).AxisX.Title = "Cos(Alpha)"
                max_corr = StrainPlot.epsilon_1.Max
                min_corr = StrainPlot.epsilon_1.Min
                ' Pads the lower limit by 10% away from zero: a minimum of -2.0E-3 gives -2.2E-3,
                ' and 1.0E-3 gives 9.0E-4.
                If min_corr < 0 Then
                    the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 1.1
                Else : the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 0.9
                End If
                ' Adds 10% of the maximum's magnitude whatever its sign: 2.0E-3 gives 2.2E-3, and
                ' -1.0E-3 gives -9.0E-4.
                the_chart.ChartAreas(0).AxisY.Maximum = max_corr + Math.Abs(max_corr) * 0.1
                the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "0.000E0"
                the_chart.ChartAreas(0).AxisY.Title = "Epsilon_1"
                ' Series 0 gets every point; the windowed subset goes to series 1 below.
                the_chart.Series.Item(0).Points.DataBindXY(StrainPlot.cos_alpha, StrainPlot.epsilon_1)

                Dim epsiL() As Single
                Dim epsiLp() As Single
                ' Buffers sized for the worst case where every point passes; compteur stays -1
                ' until the first point passes, then always holds the index of the last kept
                ' point.
                ReDim epsiL(StrainPlot.cos_alpha.GetLength(0) - 1)
                ReDim epsiLp(StrainPlot.cos_alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                For i = 0 To StrainPlot.cos_alpha.GetLength(0) - 1
                    ' Keeps a point when |cos alpha| lies strictly between cos(Alpha_fin) and
                    ' cos(Alpha_deb). With Alpha_deb 10 and Alpha_fin 80 that is 0.174 < |cos
                    ' alpha| < 0.985, so 45° (0.707) is kept and 5° (0.996) is not. If Alpha_deb
                    ' is not below Alpha_fin, no point passes.
                    If Math.Abs(StrainPlot.cos_alpha(i)) < Math.Cos(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(StrainPlot.cos_alpha(i)) > Math.Cos(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        epsiL(compteur) = StrainPlot.cos_alpha(i)
                        epsiLp(compteur) = StrainPlot.epsilon_1(i)
                    End If
                Next
                ' Trims the buffers to compteur+1 elements; when nothing passed, compteur is -1
                ' and ReDim yields zero-length arrays, so series 1 is bound empty.
                ReDim Preserve epsiL(compteur)
                ReDim Preserve epsiLp(compteur)

                the_chart.Series.Add(1)
                ' Whatever Chart_Serie_Clone sets on series 1, the next two lines then give it the
                ' opaque line and points colours in place of the faded ones of series 0.
                Chart_Serie_Clone(the_chart, 1, 0)
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(epsiL, epsiLp)

                the_chart.Series.Add(2)

                ' Element 0 of both arrays keeps its default of 0, so the fit is the segment from
                ' (0, 0) to (1, Regress_Lin_Eps1_a); for a slope of 3.0E-3 it ends at (1, 3.0E-3).
                Dim x(1), y(1) As Single
                x(1) = 1
                y(1) = StrainPlot.Regress_Lin_Eps1_a

                Dim Model_fit As String = CB_charttype.Text
                ' The fit series follows the chart-type choice: both polar choices give a polar
                ' fit and the other three give a FastLine, even for "Points". Only "Polar +
                ' Points" draws it in the line colour; the others use the points colour.
                Select Case Model_fit
                    Case "Polar"
                        the_chart.Series.Item(2).Color = Btn_color_Points.BackColor
                        the_chart.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                    Case "Polar + Points"
                        the_chart.Series.Item(2).Color = Btn_color_line.BackColor
                        the_chart.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.Polar
                    Case "Line"
                        the_chart.Series.Item(2).Color = Btn_color_Points.BackColor
                        the_chart.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                    Case "Points"
                        the_chart.Series.Item(2).Color = Btn_color_Points.BackColor
                        the_chart.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                    Case "Line + Points"
                        the_chart.Series.Item(2).Color = Btn_color_Points.BackColor
                        the_chart.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                End Select

                the_chart.Series.Item(2).Points.DataBindXY(x, y)

                ' Series 1 keeps its default name; only series 0 and the fit get explicit names.
                the_chart.Series.Item(0).Name = "Epsilon_1"
                the_chart.Series.Item(2).Name = "Linear Fit"

                ' The chart area is renamed per mode; the code keeps reaching it through index 0,
                ' so the name change does not break later access.
                the_chart.ChartAreas(0).Name = "Epsilon_1"
                the_chart.Titles.Item(0).Text = "Epsilon_1"

                ' One extra row holds the column headers in row 0; data point i goes to row i+1.
                DataGridView1.RowCount = StrainPlot.epsilon_1.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Cos(alpha)"
                DataGridView1.Rows(0).Cells(1).Value = "Epsilon_1"
                ' The loop runs from 0 to RowCount-2, that is over the n data points, since
                ' RowCount was set to n+1.
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(StrainPlot.cos_alpha(i), 4)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.epsilon_1(i).ToString("0.000E0")
                Next

                ' Passes the label together with the same X and Y arrays bound to series 0, a
                ' caption and formatting strings.
                max_min_loc(Lbl_Local_Val, StrainPlot.cos_alpha, StrainPlot.epsilon_1, "", "Eps_1", "", "", "#0.000", "#0.0000E0")
            Case "Epsilon_2"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.000}"
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)
                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.IntervalAutoMode = -1
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
                the_chart.ChartAreas(0).AxisX.Maximum = 1
                the_chart.ChartAreas(0).AxisX.Title = "sin(Alpha)"
                ' Both limits are padded outward according to sign: a maximum of -1.0E-3 gives
                ' -9.0E-4 and 2.0E-3 gives 2.2E-3; a minimum of -2.0E-3 gives -2.2E-3.
                max_corr = StrainPlot.epsilon_2.Max
                If max_corr < 0 Then
                    the_chart.ChartAreas(0).AxisY.Maximum = max_corr * 0.9
                Else
                    the_chart.ChartAreas(0).AxisY.Maximum = max_corr * 1.1
                End If
                min_corr = StrainPlot.epsilon_2.Min
                If min_corr < 0 Then
                    the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 1.1
                Else
                    the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 0.9
                End If
                the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "0.000E0"
                the_chart.ChartAreas(0).AxisY.Title = "Epsilon_2"
                the_chart.Series.Item(0).Points.DataBindXY(StrainPlot.sin_alpha, StrainPlot.epsilon_2)

                Dim epsiL() As Single
                Dim epsiLp() As Single
                ReDim epsiL(StrainPlot.sin_alpha.GetLength(0) - 1)
                ReDim epsiLp(StrainPlot.sin_alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                For i = 0 To StrainPlot.sin_alpha.GetLength(0) - 1
                    ' Same angular window as the cosine test but written with sines: with
                    ' Alpha_deb 10 and Alpha_fin 80 it keeps 0.174 < |sin alpha| < 0.985. Both
                    ' bounds are strict, so points exactly at either angle are dropped.
                    If Math.Abs(StrainPlot.sin_alpha(i)) > Math.Sin(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(StrainPlot.sin_alpha(i)) < Math.Sin(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        epsiL(compteur) = StrainPlot.sin_alpha(i)
                        epsiLp(compteur) = StrainPlot.epsilon_2(i)
                    End If
                Next
                ReDim Preserve epsiL(compteur)
                ReDim Preserve epsiLp(compteur)

                ' Unlike Epsilon_1, this mode adds no fit series, so the chart ends with two
                ' series.
                the_chart.Series.Add(1)
                Chart_Serie_Clone(the_chart, 1, 0)
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(epsiL, epsiLp)

                the_chart.Series.Item(0).Name = "Epsilon_2"

                the_chart.ChartAreas(0).Name = "Epsilon_2"
                the_chart.Titles.Item(0).Text = "Epsilon_2"

                DataGridView1.RowCount = StrainPlot.epsilon_2.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Sin(alpha)"
                DataGridView1.Rows(0).Cells(1).Value = "Epsilon_2"
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(StrainPlot.sin_alpha(i), 4)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.epsilon_2(i).ToString("0.000E0")
                Next

                max_min_loc(Lbl_Local_Val, StrainPlot.sin_alpha, StrainPlot.epsilon_2, "", "Eps_2", "", "", "#0.000", "#0.0000E0")
            Case "d(alpha)"
                ' alpha is held in radians; for example pi/2 becomes 90 for the axis and the grid.
                ReDim Values(StrainPlot.alpha.GetLength(0) - 1)
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    Values(i) = StrainPlot.alpha(i) * 180 / Math.PI
                Next

                the_chart.Series.Item(0).ToolTip = "#VALY{0.00000} nm | #VALX{0.00}°"
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)
                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.Maximum = 360
                the_chart.ChartAreas(0).AxisX.Interval = 60
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"
                max_corr = StrainPlot.Dtheta.Max
                min_corr = StrainPlot.Dtheta.Min
                ' Pads each side by a tenth of the data range: min 0.4050 and max 0.4070 give a
                ' range of 0.0020 and axis limits 0.4048 to 0.4072.
                the_chart.ChartAreas(0).AxisY.Minimum = min_corr - (max_corr - min_corr) / 10
                the_chart.ChartAreas(0).AxisY.Maximum = max_corr + (max_corr - min_corr) / 10
                the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.00000"
                the_chart.ChartAreas(0).AxisY.Title = "a cell"
                the_chart.Series.Item(0).Points.DataBindXY(Values, StrainPlot.Dtheta)

                Dim AlphaX() As Single
                Dim D() As Single

                ReDim AlphaX(StrainPlot.alpha.GetLength(0) - 1)
                ReDim D(StrainPlot.alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                ' The window test applies Math.Cos directly to alpha in radians, so it selects the
                ' same angles as the cos_alpha test in Epsilon_1; alpha of 45° gives |cos| 0.707,
                ' inside a 10 to 80 window.
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    If Math.Abs(Math.Cos(StrainPlot.alpha(i))) < Math.Cos(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(Math.Cos(StrainPlot.alpha(i))) > Math.Cos(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        AlphaX(compteur) = Values(i)
                        D(compteur) = StrainPlot.Dtheta(i)
                    End If
                Next

                ReDim Preserve AlphaX(compteur)
                ReDim Preserve D(compteur)

                the_chart.Series.Add(1)
                Chart_Serie_Clone(the_chart, 1, 0)
                ' Series 1 is forced to FastPoint whatever chart type was chosen, so the kept
                ' points always show as points over series 0.
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(AlphaX, D)

                the_chart.Series.Item(0).Name = "Cell parameter a"

                the_chart.ChartAreas(0).Name = "Cell_a"
                the_chart.Titles.Item(0).Text = "Cell parameter a"

                ' Angles are rounded to 3 decimals in the grid, while the values are written as
                ' text with six decimals.
                DataGridView1.RowCount = StrainPlot.Dtheta.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "a cell (nm)"
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(Values(i), 3)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.Dtheta(i).ToString("#.000000")
                Next

                max_min_loc(Lbl_Local_Val, Values, StrainPlot.Dtheta, "", "a cell", "°", " nm", "#0.000", "#0.00000")
            Case "Theta(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                ReDim Values(StrainPlot.alpha.GetLength(0) - 1)
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    Values(i) = StrainPlot.alpha(i) * 180 / Math.PI
                Next

                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.Maximum = 360
                the_chart.ChartAreas(0).AxisX.Interval = 60
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"
                ' Same tenth-of-range padding as the d(alpha) mode, applied to theta.
                max_corr = StrainPlot.theta.Max
                min_corr = StrainPlot.theta.Min
                the_chart.ChartAreas(0).AxisY.Minimum = min_corr - (max_corr - min_corr) / 10
                the_chart.ChartAreas(0).AxisY.Maximum = max_corr + (max_corr - min_corr) / 10
                the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.0000"
                the_chart.ChartAreas(0).AxisY.Title = "Theta (°)"
                the_chart.Series.Item(0).Points.DataBindXY(Values, StrainPlot.theta)

                Dim AlphaX() As Single
                Dim Theta() As Single

                ReDim AlphaX(StrainPlot.alpha.GetLength(0) - 1)
                ReDim Theta(StrainPlot.alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                ' Same cosine window as the other angle modes, pairing each kept degree value with
                ' its theta.
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    If Math.Abs(Math.Cos(StrainPlot.alpha(i))) < Math.Cos(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(Math.Cos(StrainPlot.alpha(i))) > Math.Cos(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        AlphaX(compteur) = Values(i)
                        Theta(compteur) = StrainPlot.theta(i)
                    End If
                Next
                ReDim Preserve AlphaX(compteur)
                ReDim Preserve Theta(compteur)

                the_chart.Series.Add(1)
                Chart_Serie_Clone(the_chart, 1, 0)
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(AlphaX, Theta)

                the_chart.Series.Item(0).Name = "Theta diffraction angle"

                the_chart.ChartAreas(0).Name = "Theta_Angle"
                the_chart.Titles.Item(0).Text = "Theta diffraction angle"

                DataGridView1.RowCount = StrainPlot.theta.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Theta (°)"
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(Values(i), 3)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.theta(i).ToString("#.00000")
                Next
                max_min_loc(Lbl_Local_Val, Values, StrainPlot.theta, "", "Theta", "°", "°", "#0.00", "#0.000")
            Case "FWHM(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.000}° | #VALX{0.00}°"
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                ReDim Values(StrainPlot.alpha.GetLength(0) - 1)
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    Values(i) = StrainPlot.alpha(i) * 180 / Math.PI
                Next

                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.Maximum = 360
                the_chart.ChartAreas(0).AxisX.Interval = 60
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"
                max_corr = StrainPlot.FWHM.Max
                min_corr = StrainPlot.FWHM.Min
                ' Scales instead of using the range: min 0.20 and max 0.50 give axis limits 0.18
                ' to 0.55.
                the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 0.9
                the_chart.ChartAreas(0).AxisY.Maximum = max_corr * 1.1
                the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#.000"
                the_chart.ChartAreas(0).AxisY.Title = "FWHM (°)"
                the_chart.Series.Item(0).Points.DataBindXY(Values, StrainPlot.FWHM)

                Dim AlphaX() As Single
                Dim FWHM() As Single
                ReDim AlphaX(StrainPlot.alpha.GetLength(0) - 1)
                ReDim FWHM(StrainPlot.alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    If Math.Abs(Math.Cos(StrainPlot.alpha(i))) < Math.Cos(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(Math.Cos(StrainPlot.alpha(i))) > Math.Cos(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        AlphaX(compteur) = Values(i)
                        FWHM(compteur) = StrainPlot.FWHM(i)
                    End If
                Next

                ReDim Preserve AlphaX(compteur)
                ReDim Preserve FWHM(compteur)

                the_chart.Series.Add(1)
                Chart_Serie_Clone(the_chart, 1, 0)
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(AlphaX, FWHM)
                the_chart.Series.Item(0).Name = "Peak FWHM"

                the_chart.ChartAreas(0).Name = "Peak_FWHM"
                the_chart.Titles.Item(0).Text = "Peak FWHM"

                DataGridView1.RowCount = StrainPlot.FWHM.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "FWHM (°)"
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(Values(i), 3)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.FWHM(i).ToString("#.000000")
                Next

                max_min_loc(Lbl_Local_Val, Values, StrainPlot.FWHM, "", "FWHM", "°", "°", "#0.00", "#0.000")
            Case "Strength(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.} | #VALX{0.00}°"
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                ReDim Values(StrainPlot.alpha.GetLength(0) - 1)
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    Values(i) = StrainPlot.alpha(i) * 180 / Math.PI
                Next

                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.Maximum = 360
                the_chart.ChartAreas(0).AxisX.Interval = 60
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"
                max_corr = StrainPlot.Intens.Max
                min_corr = StrainPlot.Intens.Min
                ' Int floors, so the minimum drops to a multiple of 10 at or below it and the
                ' maximum rises to the next multiple of 10 strictly above it: min 1234 gives 1230,
                ' and max 5678 or 5670 both give 5680.
                the_chart.ChartAreas(0).AxisY.Minimum = Int(min_corr / 10) * 10
                the_chart.ChartAreas(0).AxisY.Maximum = Int(max_corr / 10 + 1) * 10
                the_chart.ChartAreas(0).AxisY.LabelStyle.Format = "#."
                the_chart.ChartAreas(0).AxisY.Title = "Strength"
                the_chart.Series.Item(0).Points.DataBindXY(Values, StrainPlot.Intens)

                Dim AlphaX() As Single
                ' Despite its name, this buffer holds Intens values in this mode.
                Dim FWHM() As Single
                ReDim AlphaX(StrainPlot.alpha.GetLength(0) - 1)
                ReDim FWHM(StrainPlot.alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    If Math.Abs(Math.Cos(StrainPlot.alpha(i))) < Math.Cos(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(Math.Cos(StrainPlot.alpha(i))) > Math.Cos(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        AlphaX(compteur) = Values(i)
                        FWHM(compteur) = StrainPlot.Intens(i)
                    End If
                Next

                ReDim Preserve AlphaX(compteur)
                ReDim Preserve FWHM(compteur)

                the_chart.Series.Add(1)
                Chart_Serie_Clone(the_chart, 1, 0)
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(AlphaX, FWHM)
                the_chart.Series.Item(0).Name = "Peak Strength"

                the_chart.ChartAreas(0).Name = "Peak_Strength"
                the_chart.Titles.Item(0).Text = "Peak Strength"

                DataGridView1.RowCount = StrainPlot.Intens.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Strength"
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(Values(i), 3)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.Intens(i).ToString("#.")
                Next
                max_min_loc(Lbl_Local_Val, Values, StrainPlot.Intens, "", "Strength", "°", "", "#0.00", "#0.")
            Case "Rwp(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.00000} | #VALX{0.00}°"
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                ReDim Values(StrainPlot.alpha.GetLength(0) - 1)
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    Values(i) = StrainPlot.alpha(i) * 180 / Math.PI
                Next

                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.Maximum = 360
                the_chart.ChartAreas(0).AxisX.Interval = 60
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"
                max_corr = StrainPlot.Rwp.Max
                min_corr = StrainPlot.Rwp.Min
                ' Lower limit padded by 10% away from zero as in Epsilon_1; the upper limit is max
                ' times 1.1. No Y label format is set in this mode.
                If min_corr < 0 Then
                    the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 1.1
                Else : the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 0.9
                End If
                the_chart.ChartAreas(0).AxisY.Maximum = max_corr * 1.1
                the_chart.ChartAreas(0).AxisY.Title = "Rwp"
                the_chart.Series.Item(0).Points.DataBindXY(Values, StrainPlot.Rwp)

                Dim AlphaX() As Single
                Dim Rwp() As Single

                ReDim AlphaX(StrainPlot.alpha.GetLength(0) - 1)
                ReDim Rwp(StrainPlot.alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    If Math.Abs(Math.Cos(StrainPlot.alpha(i))) < Math.Cos(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(Math.Cos(StrainPlot.alpha(i))) > Math.Cos(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        AlphaX(compteur) = Values(i)
                        Rwp(compteur) = StrainPlot.Rwp(i)
                    End If
                Next

                ReDim Preserve AlphaX(compteur)
                ReDim Preserve Rwp(compteur)

                the_chart.Series.Add(1)
                Chart_Serie_Clone(the_chart, 1, 0)
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(AlphaX, Rwp)

                the_chart.Series.Item(0).Name = "Rwp"

                the_chart.ChartAreas(0).Name = "Rwp"
                the_chart.Titles.Item(0).Text = "Rwp"

                ' Header row, then one row per point with the angle rounded to 3 decimals and Rwp
                ' written with six decimals.
                DataGridView1.RowCount = StrainPlot.epsilon_alpha.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Rwp"
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(Values(i), 3)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.Rwp(i).ToString("#.000000")
                Next

                max_min_loc(Lbl_Local_Val, Values, StrainPlot.Rwp, "", "Rwp", "°", "", "#0.00", "#0.0000")
            Case "Epsilon(alpha)"
                the_chart.Series.Item(0).ToolTip = "#VALY{0.0000E0} | #VALX{0.00}°"
                the_chart.Series.Item(0).Color = Color.FromArgb(transp_val, Btn_color_line.BackColor.R, Btn_color_line.BackColor.G, Btn_color_line.BackColor.B)
                the_chart.Series.Item(0).MarkerBorderColor = Color.FromArgb(transp_val, Btn_color_Points.BackColor.R, Btn_color_Points.BackColor.G, Btn_color_Points.BackColor.B)

                ReDim Values(StrainPlot.alpha.GetLength(0) - 1)
                For i = 0 To StrainPlot.alpha.GetLength(0) - 1
                    Values(i) = StrainPlot.alpha(i) * 180 / Math.PI
                Next

                the_chart.ChartAreas(0).AxisX.Minimum = 0
                the_chart.ChartAreas(0).AxisX.Maximum = 360
                the_chart.ChartAreas(0).AxisX.Interval = 60
                the_chart.ChartAreas(0).AxisX.LabelStyle.Format = "#."
                the_chart.ChartAreas(0).AxisX.Title = "Alpha (°)"
                max_corr = StrainPlot.epsilon_alpha.Max
                min_corr = StrainPlot.epsilon_alpha.Min
                ' Same outward padding as Epsilon_1: the lower limit is scaled by 1.1 or 0.9 by
                ' sign, and the upper limit adds 10% of the maximum's magnitude.
                If min_corr < 0 Then
                    the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 1.1
                Else : the_chart.ChartAreas(0).AxisY.Minimum = min_corr * 0.9
                End If
                the_chart.ChartAreas(0).AxisY.Maximum = max_corr + Math.Abs(max_corr) * 0.1
                the_chart.ChartAreas(0).AxisY.Title = "Epsilon"
                the_chart.Series.Item(0).Points.DataBindXY(Values, StrainPlot.epsilon_alpha)

                Dim AlphaX() As Single
                Dim epsilon_a() As Single

                ReDim AlphaX(StrainPlot.alpha.GetLength(0) - 1)
                ReDim epsilon_a(StrainPlot.alpha.GetLength(0) - 1)

                Dim compteur As Integer = -1

                ' Same cosine window as the other angle modes; the loop variable is qq here but
                ' the logic is identical.
                For qq = 0 To StrainPlot.alpha.GetLength(0) - 1
                    If Math.Abs(Math.Cos(StrainPlot.alpha(qq))) < Math.Cos(StrainPlot.Alpha_deb * Math.PI / 180) AndAlso Math.Abs(Math.Cos(StrainPlot.alpha(qq))) > Math.Cos(StrainPlot.Alpha_fin * Math.PI / 180) Then
                        compteur = compteur + 1
                        AlphaX(compteur) = Values(qq)
                        epsilon_a(compteur) = StrainPlot.epsilon_alpha(qq)
                    End If
                Next

                ReDim Preserve AlphaX(compteur)
                ReDim Preserve epsilon_a(compteur)

                the_chart.Series.Add(1)
                Chart_Serie_Clone(the_chart, 1, 0)
                the_chart.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                the_chart.Series.Item(1).Color = Btn_color_line.BackColor
                the_chart.Series.Item(1).MarkerBorderColor = Btn_color_Points.BackColor
                the_chart.Series.Item(1).Points.DataBindXY(AlphaX, epsilon_a)

                the_chart.Series.Item(0).Name = "Epsilon"

                the_chart.ChartAreas(0).Name = "Epsilon"
                the_chart.Titles.Item(0).Text = "Epsilon"

                DataGridView1.RowCount = StrainPlot.epsilon_alpha.GetLength(0) + 1
                DataGridView1.ColumnCount = 2
                DataGridView1.Rows(0).Cells(0).Value = "Alpha (°)"
                DataGridView1.Rows(0).Cells(1).Value = "Epsilon"
                For i = 0 To DataGridView1.RowCount - 2
                    DataGridView1.Rows(i + 1).Cells(0).Value = Math.Round(Values(i), 3)
                    DataGridView1.Rows(i + 1).Cells(1).Value = StrainPlot.epsilon_alpha(i).ToString("#.000000")
                Next

                ' Same call pattern as the other modes, with degrees as X and epsilon_alpha as Y.
                max_min_loc(Lbl_Local_Val, Values, StrainPlot.epsilon_alpha, "", "Epsilon", "°", "", "#0.00", "#0.0000E0")
            ' The detector view hides the chart, places the picture box at a fixed position and
            ' size, and draws into it with Trace_Detecteur. The chart stays hidden in this mode.
            Case "Detector"
                the_chart.Visible = False
                Pic_Box_PROF_Detecteur.Location = New Point(293, 38)
                Pic_Box_PROF_Detecteur.Width = 897
                Pic_Box_PROF_Detecteur.Height = 593
                Pic_Box_PROF_Detecteur.Anchor = AnchorStyles.Top
                ' Lbl_Local_Val was hidden at the top of the method; this branch is the only one
                ' here that sets it visible directly.
                Lbl_Local_Val.Visible = True
                Trace_Detecteur(Pic_Box_PROF_Detecteur)
        End Select
        ' Drops only this alias; Strain_local still refers to the same object until the method
        ' returns.
        StrainPlot = Nothing
        ' Recomputed after the Select, so the chart stays hidden for Detector and is shown again
        ' for every other mode, including unmatched text, undoing the hiding done by a previous
        ' Detector redraw.
        the_chart.Visible = (CB_drawmode.Text <> "Detector")
    End Sub
End Class

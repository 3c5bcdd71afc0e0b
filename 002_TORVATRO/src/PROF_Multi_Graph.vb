' Plots a chosen set of scans from lo_PROF, each a run of Deux_theta positions with X_intensTOUT
' intensities, either as one Chart_prof series per scan or as a colour-mapped bitmap in which each
' kept scan becomes one or more pixel rows. On load, init_control sizes the range controls from
' the data, minmax fills the axis limits from the selected window, and redraw builds the series.
' When the chart type is "2D Image", redraw hands off to Redraw_2D_Image, which fills a flat
' buffer and passes it to Faitunecarto for palette mapping. The NumericUpDown controls for scan
' range, step and point window are the state every path reads, and colorbar_prof_multigraph
' supplies the colours for both the series and the bitmap. Changing a setting does not redraw by
' itself: redraw runs on load, from the Redraw button and after a PNG export. The export routines
' save what the chart or picture box currently holds, as PNG or as semicolon-separated CSV.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Public Class PROF_Multi_Graph

    ''' <summary>
    ''' The order matters: init_control must set the scan and point ranges before minmax reads them
    ''' to compute axis limits. redraw calls minmax again unless custom scaling is checked.
    ''' </summary>
    Private Sub PROF_Multi_Graph_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        init_control()
        minmax()
        redraw()



    End Sub
    ''' <summary>
    ''' Sets every control's defaults from lo_PROF. The point-range limits come from the length of
    ''' the first scan's Deux_theta, so there must be at least one scan, and the later loops index
    ''' every scan over that same point window.
    ''' </summary>
    Private Sub init_control()
        ' Picks the eighth entry of the chart-type list. When this changes the selected index,
        ' CB_charttype_SelectedIndexChanged runs and sets which controls are enabled.
        CB_charttype.SelectedItem = CB_charttype.Items(7)

        ' redraw rebuilds this label in the same way whenever custom scaling is off, so edits to
        ' it last only while CB_custom_scale is checked.
        TB_Axis_X_label.Text = "2" + _theta.ToString + " (°)"
        TB_Axis_Y_label.Text = "Intensity"
        CB_custom_scale.Checked = False
        CB_show_X.Checked = True
        CB_show_Y.Checked = True
        ' Builds the initial colour bar from the current state of the Colorbars form (reverse flag
        ' and its three colour buttons) with a linear progression. The horizontal image of that
        ' bar is shown on the button that opens the colour-bar dialog.
        colorbar_prof_multigraph = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_Prof_multigraph_colorbar.BackgroundImage = colorbar_prof_multigraph.Image_Colorbar_H
        btn_Prof_multigraph_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        NUD_Size_font.Value = 14
        lbl_maxscans.Text = lo_PROF.Nb_Scans.ToString + vbNewLine + "Scans"
        lbl_maxpoints.Text = lo_PROF.les_scans(0).Deux_theta.Length.ToString + vbNewLine + "Points"
        NUD_Scan_START.Minimum = 1
        NUD_Scan_START.Maximum = lo_PROF.Nb_Scans
        NUD_Scan_START.Value = 1
        NUD_Scan_END.Minimum = 1
        NUD_Scan_END.Maximum = lo_PROF.Nb_Scans
        NUD_Scan_END.Value = lo_PROF.Nb_Scans
        NUD_line_thickness.Value = 1
        NUD_marker_thickness.Value = 3

        ' The step maximum is set before the value so that a step equal to the scan count is
        ' accepted.
        NUD_step_scans.Maximum = lo_PROF.Nb_Scans
        ' Default step is about one twenty-fifth of the scan count, at least 1. For example, 500
        ' scans give CInt(20) = 20, and 10 scans give CInt(0.4) = 0, which is raised to 1.
        Dim byteDummy = Math.Max(1, CInt(lo_PROF.Nb_Scans / 25))
        NUD_step_scans.Value = byteDummy
        ' The minimum is set after the value. Since Nb_Scans/120 never exceeds Nb_Scans/25, the
        ' value just set already satisfies it; for 500 scans the minimum is CInt(4.17) = 4.
        NUD_step_scans.Minimum = Math.Max(1, CInt(lo_PROF.Nb_Scans / 120))

        NUD_debut.Minimum = 1
        NUD_debut.Maximum = lo_PROF.les_scans(0).Deux_theta.Length
        NUD_debut.Value = 1
        NUD_fin.Minimum = 1
        NUD_fin.Maximum = lo_PROF.les_scans(0).Deux_theta.Length
        NUD_fin.Value = lo_PROF.les_scans(0).Deux_theta.Length

        Panel3D.Visible = True
        Panel_2D.Visible = False
        ' Offset in intensity units added per scan position in the stacked 2D line plot; see the
        ' vertical-shift loops in redraw.
        NUD_Vertical_Shift.Value = 1000

        ' The picture box takes the chart's place, size and anchoring, so switching between chart
        ' and "2D Image" only toggles which of the two is visible.
        PictureBox_2D_Image.Visible = False
        PictureBox_2D_Image.Location = Chart_prof.Location
        PictureBox_2D_Image.Size = Chart_prof.Size
        PictureBox_2D_Image.Anchor = Chart_prof.Anchor

        ' These controls only act on the 2D image and stay hidden or disabled until that chart
        ' type is chosen.
        CheckBox_Time_Scaled.Visible = False
        RB_scale_lin.Enabled = False
        RB_scale_log.Enabled = False
        RB_scale_rac.Enabled = False


    End Sub
    ''' <summary>
    ''' Scans the selected scans and point window for the smallest and largest 2θ and intensity,
    ''' then writes them into the axis limit controls with tick spacing at one tenth of each span.
    ''' Intensities are floored at 0.001 here as in redraw, so the Y minimum rounds to 0 for data at
    ''' or below zero.
    ''' </summary>
    Private Sub minmax()

        Dim nombredescan As Integer = lo_PROF.Nb_Scans
        Dim minabs As Single = Single.MaxValue
        Dim maxabs As Single = Single.MinValue
        Dim miniInt As Single = Single.MaxValue
        Dim maxiInt As Single = Single.MinValue


        ' Converts the 1-based point controls to 0-based indices, and clamps the end to the last
        ' point of the first scan.
        Dim debut As Integer = Convert.ToInt32(Math.Max(0, NUD_debut.Value - 1))
        Dim fin As Integer = Math.Min(lo_PROF.les_scans(0).Deux_theta.Length - 1, NUD_fin.Value - 1)


        ' The scan loop uses Decimal bounds straight from the controls. For example, START 1, END
        ' 10 and step 4 visit scan indices 0, 4 and 8.
        Dim startscan As Decimal = Math.Max(0, NUD_Scan_START.Value - 1)
        Dim endscan As Decimal = Math.Min(NUD_Scan_END.Value, lo_PROF.Nb_Scans) - 1
        Dim stepscans As Decimal = NUD_step_scans.Value

        For k As Decimal = startscan To endscan Step stepscans
            ' These per-scan arrays are only staging for the comparisons below; only the four
            ' running extremes survive the loop.
            Dim array_deuxtheta(fin - debut) As Single
            Dim array_intensite(fin - debut) As Single

            For i As Integer = debut To fin

                array_deuxtheta(i - debut) = lo_PROF.les_scans(k).Deux_theta(i)
                array_intensite(i - debut) = Math.Max(0.001, lo_PROF.les_scans(k).X_intensTOUT(i))

                If array_deuxtheta(i - debut) < minabs Then minabs = array_deuxtheta(i - debut)
                If array_deuxtheta(i - debut) > maxabs Then maxabs = array_deuxtheta(i - debut)

                If array_intensite(i - debut) < miniInt Then miniInt = array_intensite(i - debut)
                If array_intensite(i - debut) > maxiInt Then maxiInt = array_intensite(i - debut)

            Next
        Next

        ' Limits are set before the values because a NumericUpDown raises an
        ' ArgumentOutOfRangeException when Value is assigned outside Minimum..Maximum. X is
        ' bounded to 0–360 degrees, while Y is left open upward.
        NUD_Axis_X_min.Minimum = 0
        NUD_Axis_X_max.Minimum = 0
        NUD_Axis_Y_min.Minimum = 0
        NUD_Axis_Y_max.Minimum = 0
        NUD_Axis_X_min.Maximum = 360
        NUD_Axis_X_max.Maximum = 360
        NUD_Axis_Y_min.Maximum = Decimal.MaxValue
        NUD_Axis_Y_max.Maximum = Decimal.MaxValue


        NUD_Axis_X_min.Value = minabs
        NUD_Axis_X_max.Value = maxabs
        ' Math.Round with 0 digits rounds halves to even, so a minimum of 0.5 becomes 0 and a
        ' maximum of 2.5 becomes 2.
        NUD_Axis_Y_min.Value = Math.Round(miniInt, 0)
        NUD_Axis_Y_max.Value = Math.Round(maxiInt, 0)


        NUD_Axis_X_tick1.Minimum = 0
        NUD_Axis_X_tick2.Minimum = 0
        NUD_Axis_Y_tick1.Minimum = 0
        NUD_Axis_Y_tick2.Minimum = 0
        NUD_Axis_X_tick1.Maximum = 360
        NUD_Axis_X_tick2.Maximum = 360
        NUD_Axis_Y_tick1.Maximum = Decimal.MaxValue
        NUD_Axis_Y_tick2.Maximum = Decimal.MaxValue

        ' Ticks are one tenth of the span, rounded. A 2θ range of 20 to 80 gives 6, and a span of
        ' 4 gives 0.
        NUD_Axis_X_tick1.Value = Math.Round((maxabs - minabs) / 10, 0)
        NUD_Axis_X_tick2.Value = Math.Round((maxabs - minabs) / 10, 0)
        NUD_Axis_Y_tick1.Value = Math.Round((maxiInt - miniInt) / 10, 0)
        NUD_Axis_Y_tick2.Value = Math.Round((maxiInt - miniInt) / 10, 0)

    End Sub
    ''' <summary>
    ''' Rebuilds Chart_prof from scratch: it reads every setting into locals, clears the series,
    ''' adds one series per selected scan, colours them along the colour bar and sets their type. It
    ''' then either switches to the bitmap view or styles both axes.
    ''' </summary>
    Private Sub redraw()
        ' With custom scaling checked, the user's axis limits and labels are left as typed.
        ' Otherwise they are recomputed from the data on every redraw.
        If CB_custom_scale.Checked = False Then minmax()

        If CB_custom_scale.Checked = False Then TB_Axis_X_label.Text = "2" + _theta.ToString + " (°)"
        If CB_custom_scale.Checked = False Then TB_Axis_Y_label.Text = "Intensity"

        Dim stepscan As Integer = NUD_step_scans.Value

        ' Point window as 0-based indices. Each series array below has fin - debut + 1 elements.
        Dim debut As Integer = NUD_debut.Value - 1
        Dim fin As Integer = NUD_fin.Value - 1
        Dim type As String = CB_charttype.Text
        Dim is3D As Boolean = CheckBox_3D.Checked
        Dim axis_x_min As Single = NUD_Axis_X_min.Value
        Dim axis_x_max As Single = NUD_Axis_X_max.Value
        Dim axis_y_min As Single = NUD_Axis_Y_min.Value
        Dim axis_y_max As Single = NUD_Axis_Y_max.Value
        Dim axis_x_tick1 As Single = NUD_Axis_X_tick1.Value
        Dim axis_x_tick2 As Single = NUD_Axis_X_tick2.Value
        Dim axis_y_tick1 As Single = NUD_Axis_Y_tick1.Value
        Dim axis_y_tick2 As Single = NUD_Axis_Y_tick2.Value
        Dim label_axis_x As String = TB_Axis_X_label.Text
        Dim label_axis_y As String = TB_Axis_Y_label.Text
        Dim fontsize As Single = NUD_Size_font.Value
        Dim angle_inc As Integer = NUD_Inclinaison.Value
        Dim angle_rot As Integer = NUD_Rotation.Value
        Dim gap_depth As Integer = NUD_GAP.Value
        Dim depth As Integer = NUD_Point.Value

        ' Series and legends are cleared first, so any early exit below leaves an empty chart.
        Chart_prof.Series.Clear()
        Chart_prof.Legends.Clear()
        Dim byte_scan_number As Integer
        Dim miniInt As Single = Single.MaxValue
        Dim maxiInt As Single = Single.MinValue
        ' Counts the series added so far; -1 means none. Each series is named after its count
        ' ("0", "1", …), and the CSV export prints these names.
        Dim ngroup As Integer = -1

        Dim list_of_series As New List(Of Integer)

        ' Custom range syntax: entries separated by ";", each either a 1-based number or an
        ' inclusive "a-b" range. For example, "1-3;7" keeps indices 0, 1, 2 and 6. Numbers outside
        ' 1..Nb_Scans are dropped without notice, and a repeated number is plotted again as
        ' another series.
        If CB_custom_range.Checked Then
            Try
                list_of_series.Clear()

                Dim monstring() As String = TB_custom_range.Text.Split(";")
                For i As Integer = 0 To monstring.Length - 1
                    ' IndexOf must be above 0, so a leading minus such as "-2" is read as a single
                    ' value. It becomes index -3 and is dropped.
                    If monstring(i).IndexOf("-") > 0 Then
                        Dim sub_monstring() As String = monstring(i).Split("-")

                        Dim first_scan As Integer = CInt(sub_monstring(0))
                        Dim last_scan As Integer = sub_monstring(1)
                        For j As Integer = first_scan To last_scan
                            If j - 1 >= 0 And j - 1 < lo_PROF.Nb_Scans Then
                                list_of_series.Add(j - 1)
                            End If
                        Next
                    Else
                        Dim value_scan As Integer = monstring(i) - 1
                        If value_scan >= 0 And value_scan < lo_PROF.Nb_Scans Then
                            list_of_series.Add(value_scan)
                        End If
                    End If
                Next

            Catch ex As Exception
                ' Non-numeric text makes a conversion throw and lands here. Every answer of this
                ' dialog ends the method, leaving the chart empty.
                Dim mondial As New MessageBox("Please check the syntaxe of the custom list of profiles", False, False, "echec")
                Dim rep As DialogResult = mondial.ShowDialog()
                Select Case rep
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                        Exit Sub
                End Select
                Exit Sub
            End Try

            ' Here byte_scan_number is the position in the custom list, not the scan index. The
            ' vertical offset therefore follows list order: "7;3" with a shift of 1000 puts scan 7
            ' at 0 and scan 3 at +1000.
            For byte_scan_number = 0 To list_of_series.Count - 1
                Dim numero_de_scan As Integer = list_of_series(byte_scan_number)


                ngroup += 1
                Chart_prof.Series.Add(ngroup)
                Dim intensite(fin - debut) As Single
                Dim deuxtheta(fin - debut) As Single
                ' In 3D each series keeps raw intensities, because the chart separates series by
                ' depth. The 2D branch stacks them with the vertical shift instead.
                If is3D Then
                    For i As Integer = debut To fin
                        deuxtheta(i - debut) = lo_PROF.les_scans(numero_de_scan).Deux_theta(i)
                        intensite(i - debut) = Math.Max(0.001, lo_PROF.les_scans(numero_de_scan).X_intensTOUT(i))
                    Next
                Else
                    For i As Integer = debut To fin
                        deuxtheta(i - debut) = lo_PROF.les_scans(numero_de_scan).Deux_theta(i)
                        intensite(i - debut) = Math.Max(0.001, lo_PROF.les_scans(numero_de_scan).X_intensTOUT(i))
                    Next

                    Dim maxinteninsty As Single = intensite.Max

                    ' Each intensity is floored at 0.001 and then lifted by its series position
                    ' times NUD_Vertical_Shift. The extremes gathered here span all series stacked
                    ' so far.
                    For i As Integer = debut To fin
                        deuxtheta(i - debut) = lo_PROF.les_scans(numero_de_scan).Deux_theta(i)
                        intensite(i - debut) = byte_scan_number * Convert.ToSingle(NUD_Vertical_Shift.Value) + Math.Max(0.001, lo_PROF.les_scans(numero_de_scan).X_intensTOUT(i))

                        If intensite(i - debut) < miniInt Then miniInt = intensite(i - debut)
                        If intensite(i - debut) > maxiInt Then maxiInt = intensite(i - debut)

                    Next

                    ' Under automatic scaling, the Y maximum and major tick are rewritten after
                    ' each series, so the final values cover the whole stack. With three series of
                    ' peak 500 and a shift of 1000, the maximum ends near 2500.
                    If CB_custom_scale.Checked = False Then
                        NUD_Axis_Y_tick1.Value = Math.Round((maxiInt - miniInt) / 10, 0)
                        NUD_Axis_Y_max.Value = Math.Round((maxiInt), 0)
                    End If
                End If

                ' Binds the arrays as point X (2θ) and Y (intensity) values of this series.
                Chart_prof.Series(ngroup).Points.DataBindXY(deuxtheta, intensite)
            Next

        Else

            ' Range mode: converts the 1-based START to 0-based, and clamps END to the number of
            ' scans.
            Dim startscan As Integer = Convert.ToInt32(Math.Max(0, NUD_Scan_START.Value - 1))
            Dim endscan As Integer = Convert.ToInt32(Math.Min(NUD_Scan_END.Value, lo_PROF.Nb_Scans) - 1)


            Dim stepscans As Integer = NUD_step_scans.Value
            ' Steps through scan indices. START 1, END 10 and step 3 give 0, 3, 6 and 9. Because
            ' the loop variable is the real scan index here, the vertical offset grows with the
            ' scan number, not with the series count.
            For byte_scan_number = startscan To endscan Step stepscans

                ngroup += 1
                Chart_prof.Series.Add(ngroup)
                Dim intensite(fin - debut) As Single
                Dim deuxtheta(fin - debut) As Single

                If is3D Then
                    For i As Integer = debut To fin
                        deuxtheta(i - debut) = lo_PROF.les_scans(byte_scan_number).Deux_theta(i)
                        intensite(i - debut) = Math.Max(0.001, lo_PROF.les_scans(byte_scan_number).X_intensTOUT(i))
                    Next
                Else
                    For i As Integer = debut To fin
                        deuxtheta(i - debut) = lo_PROF.les_scans(byte_scan_number).Deux_theta(i)
                        intensite(i - debut) = Math.Max(0.001, lo_PROF.les_scans(byte_scan_number).X_intensTOUT(i))
                    Next

                    Dim maxinteninsty As Single = intensite.Max

                    For i As Integer = debut To fin
                        deuxtheta(i - debut) = lo_PROF.les_scans(byte_scan_number).Deux_theta(i)
                        intensite(i - debut) = byte_scan_number * Convert.ToSingle(NUD_Vertical_Shift.Value) + Math.Max(0.001, lo_PROF.les_scans(byte_scan_number).X_intensTOUT(i))

                        If intensite(i - debut) < miniInt Then miniInt = intensite(i - debut)
                        If intensite(i - debut) > maxiInt Then maxiInt = intensite(i - debut)

                    Next

                    ' Same automatic Y-limit update as in the custom-list branch, so the axis
                    ' covers the highest shifted profile.
                    If CB_custom_scale.Checked = False Then
                        NUD_Axis_Y_tick1.Value = Math.Round((maxiInt - miniInt) / 10, 0)
                        NUD_Axis_Y_max.Value = Math.Round((maxiInt), 0)
                    End If
                End If


                Chart_prof.Series(ngroup).Points.DataBindXY(deuxtheta, intensite)

            Next

        End If
        ' Each series n is coloured by its place between 0 and ngroup on the colour bar. With five
        ' series, n = 0 takes the first colour and n = 4 the last. The colour and interval tables
        ' are rebuilt from the current colour-bar settings for every series.
        For n As Integer = 0 To ngroup


            With colorbar_prof_multigraph
                Dim couleurs As Color() = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                Dim intervals As Single() = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals

                Chart_prof.Series(n).Color = Map_colorbar(0, ngroup, n, couleurs, intervals, colorbar_prof_multigraph.progression_type)
            End With

            ' The chart type is chosen by the combo box text. "2D Image" matches no case, so its
            ' series keep the default type and are never shown.
            Select Case type
                Case "Histogram"
                    Chart_prof.Series(n).ChartType = SeriesChartType.Column

                Case "Histogram + Points"
                    Chart_prof.Series(n).ChartType = SeriesChartType.Column
                    Chart_prof.Series(n).MarkerSize = NUD_marker_thickness.Value
                    Chart_prof.Series(n).MarkerStyle = MarkerStyle.Circle

                Case "Line"
                    Chart_prof.Series(n).ChartType = SeriesChartType.FastLine

                Case "Points"
                    Chart_prof.Series(n).ChartType = SeriesChartType.FastPoint
                    Chart_prof.Series(n).MarkerSize = NUD_marker_thickness.Value
                    Chart_prof.Series(n).MarkerStyle = MarkerStyle.Circle

                Case "Line + Points"
                    Chart_prof.Series(n).ChartType = SeriesChartType.Line
                    Chart_prof.Series(n).MarkerSize = NUD_marker_thickness.Value
                    Chart_prof.Series(n).MarkerStyle = MarkerStyle.Circle

                Case "Area"
                    Chart_prof.Series(n).ChartType = SeriesChartType.Area

                Case "Spline"
                    Chart_prof.Series(n).ChartType = SeriesChartType.Spline

                Case "Spline Area"
                    Chart_prof.Series(n).ChartType = SeriesChartType.SplineArea

            End Select
            ' Line thickness is applied to every series whatever its type.
            Chart_prof.Series(n).BorderWidth = NUD_line_thickness.Value


        Next
        ' In "2D Image" mode the picture box replaces the chart, and Redraw_2D_Image paints it.
        ' The Exit Sub skips the axis styling below, which only concerns the chart.
        If type = "2D Image" Then
            Chart_prof.Visible = False
            PictureBox_2D_Image.Visible = True
            CheckBox_3D.Enabled = False
            Label27.Enabled = False
            Label29.Enabled = False
            NUD_line_thickness.Enabled = False
            NUD_marker_thickness.Enabled = False
            CheckBox_Time_Scaled.Visible = True
            RB_scale_lin.Enabled = True
            RB_scale_log.Enabled = True
            RB_scale_rac.Enabled = True
            Redraw_2D_Image()
            Exit Sub
        Else
            Chart_prof.Visible = True
            PictureBox_2D_Image.Visible = False
            CheckBox_3D.Enabled = True
            Label27.Enabled = True
            Label29.Enabled = True
            NUD_line_thickness.Enabled = True
            NUD_marker_thickness.Enabled = True
            CheckBox_Time_Scaled.Visible = False
            RB_scale_lin.Enabled = False
            RB_scale_log.Enabled = False
            RB_scale_rac.Enabled = False
        End If




        ' The limits are read again from the controls because the automatic-scaling steps above
        ' may have rewritten the Y maximum and tick. The Y minimum is kept at or above the 0.001
        ' intensity floor.
        axis_x_min = NUD_Axis_X_min.Value
        axis_x_max = NUD_Axis_X_max.Value
        axis_y_min = Math.Max(0.001, NUD_Axis_Y_min.Value)

        axis_y_max = NUD_Axis_Y_max.Value
        axis_x_tick1 = NUD_Axis_X_tick1.Value
        axis_y_tick1 = NUD_Axis_Y_tick1.Value
        axis_x_tick2 = NUD_Axis_X_tick2.Value
        axis_y_tick2 = NUD_Axis_Y_tick2.Value


        ' Rotation, inclination and depth settings are only pushed to the chart area in 3D. In 2D
        ' only the minor grids are switched off.
        Chart_prof.ChartAreas(0).Area3DStyle.Enable3D = is3D
        Chart_prof.ChartAreas(0).BackColor = Color.Transparent

        Dim couleur_ticks As Color
        If Not is3D Then
            Chart_prof.ChartAreas(0).AxisX.MinorGrid.Enabled = False
            Chart_prof.ChartAreas(0).AxisY.MinorGrid.Enabled = False
            couleur_ticks = Color.DimGray
        Else
            couleur_ticks = Color.DimGray
            Chart_prof.ChartAreas(0).AxisX.MinorGrid.Enabled = True
            Chart_prof.ChartAreas(0).AxisY.MinorGrid.Enabled = True
            Chart_prof.ChartAreas(0).Area3DStyle.Inclination = angle_inc

            Chart_prof.ChartAreas(0).Area3DStyle.Rotation = angle_rot

            Chart_prof.ChartAreas(0).Area3DStyle.PointGapDepth = gap_depth

            Chart_prof.ChartAreas(0).Area3DStyle.PointDepth = depth

        End If



        Chart_prof.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        ' Axis labels use three quarters of the title size, through CInt. A size of 14 gives
        ' CInt(10.5) = 10, since halves round to even.
        Chart_prof.ChartAreas(0).AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", CInt(fontsize * 0.75), FontStyle.Bold)
        Chart_prof.ChartAreas(0).AxisX.Title = label_axis_x
        Chart_prof.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Arial", fontsize, FontStyle.Bold)
        Chart_prof.ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
        ' Limits and intervals are passed rounded to one decimal. The major interval comes from
        ' tick1 and the minor tick interval from tick2.
        Chart_prof.ChartAreas(0).AxisX.Minimum = Math.Round(axis_x_min, 1)
        Chart_prof.ChartAreas(0).AxisX.Maximum = Math.Round(axis_x_max, 1)
        Chart_prof.ChartAreas(0).AxisX.Interval = Math.Round(axis_x_tick1, 1)
        Chart_prof.ChartAreas(0).AxisX.MajorGrid.LineColor = couleur_ticks
        Chart_prof.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        Chart_prof.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas(0).AxisX.MinorGrid.LineColor = couleur_ticks
        Chart_prof.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas(0).AxisX.MinorTickMark.Interval = Math.Round(axis_x_tick2, 1)
        Chart_prof.ChartAreas(0).AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Chart_prof.ChartAreas(0).AxisX.LineColor = couleur_ticks


        Chart_prof.ChartAreas(0).AxisY.MajorGrid.LineColor = couleur_ticks
        Chart_prof.ChartAreas(0).AxisY.MajorGrid.LineWidth = 1
        Chart_prof.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas(0).AxisY.MinorGrid.LineColor = couleur_ticks
        Chart_prof.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas(0).AxisY.MinorTickMark.Interval = Math.Round(axis_y_tick2, 1)
        Chart_prof.ChartAreas(0).AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        Chart_prof.ChartAreas(0).AxisY.LineColor = couleur_ticks
        Chart_prof.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        Chart_prof.ChartAreas(0).AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", CInt(fontsize * 0.75), FontStyle.Bold)
        Chart_prof.ChartAreas(0).AxisY.Title = label_axis_y
        Chart_prof.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Arial", fontsize, FontStyle.Bold)
        Chart_prof.ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
        Chart_prof.ChartAreas(0).AxisY.Minimum = Math.Round(axis_y_min, 1)
        Chart_prof.ChartAreas(0).AxisY.Maximum = Math.Round(axis_y_max, 1)
        Chart_prof.ChartAreas(0).AxisY.Interval = Math.Round(axis_y_tick1, 1)

        ' Hides or shows each axis from its checkbox. The 3D toggle also sets CB_show_Y.
        If CB_show_X.Checked Then
            Chart_prof.ChartAreas(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
        Else
            Chart_prof.ChartAreas(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.False
        End If
        If CB_show_Y.Checked Then
            Chart_prof.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
        Else
            Chart_prof.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.False
        End If


        ' Both the chart and its area are transparent, so the form's own background shows behind
        ' the plot. save_as_png switches to a white background while it exports.
        Chart_prof.ChartAreas(0).BorderWidth = 0
        Chart_prof.ChartAreas(0).BorderColor = Color.GhostWhite
        Chart_prof.ChartAreas(0).BackSecondaryColor = Color.Red

        Chart_prof.BackColor = Color.Transparent

    End Sub

    ''' <summary>
    ''' Builds a colour map with one column per point of the window and one or more rows per kept
    ''' scan. Values are stored linear, log or square-root as chosen, then mapped between the
    ''' buffer's own minimum and maximum. The result replaces the picture box background.
    ''' </summary>
    Public Sub Redraw_2D_Image()
        Dim couleur_pas_meas_2D As Color = Color.White
        Dim image_globale() As Single
        Dim maxinteninsty As Single
        Dim miniInt As Single

        Dim nom_image As String = DirName_TORVATRO + "\all_scans.bmp"
        Dim image As Bitmap


        Dim PixelType_Variation = 1

        Dim nombrePixelsX As Integer
        Dim ZoomC As Integer
        Dim indexscan As Integer

        Dim time_origine As Double
        Dim time_Scale_Vertical As Single
        Dim listscankeep As New List(Of Integer)

        ' Despite their names, startscan and endscan here are point indices from
        ' NUD_debut/NUD_fin. For example, points 101 to 400 give totalpointplot = 300 columns.
        Dim startscan As Integer = NUD_debut.Value
        Dim endscan As Integer = NUD_fin.Value
        Dim minipoints As Integer = startscan - 1
        Dim maxipoints As Integer = endscan - 1
        Dim totalpointplot As Integer = maxipoints - minipoints + 1


        ' Same custom-range syntax as in redraw. A parse error leaves the current image untouched.
        If CB_custom_range.Checked Then
            Try
                listscankeep.Clear()

                Dim monstring() As String = TB_custom_range.Text.Split(";")
                For i As Integer = 0 To monstring.Length - 1
                    If monstring(i).IndexOf("-") > 0 Then
                        Dim sub_monstring() As String = monstring(i).Split("-")

                        Dim first_scan As Integer = CInt(sub_monstring(0))
                        Dim last_scan As Integer = sub_monstring(1)
                        For j As Integer = first_scan To last_scan
                            If j - 1 >= 0 And j - 1 < lo_PROF.Nb_Scans Then
                                listscankeep.Add(j - 1)
                            End If
                        Next
                    Else
                        Dim value_scan As Integer = monstring(i) - 1
                        If value_scan >= 0 And value_scan < lo_PROF.Nb_Scans Then
                            listscankeep.Add(value_scan)
                        End If
                    End If
                Next

            Catch ex As Exception
                Dim mondial As New MessageBox("Please check the syntaxe of the custom list of profiles", False, False, "echec")
                Dim rep As DialogResult = mondial.ShowDialog()
                Select Case rep
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                        Exit Sub
                End Select
                Exit Sub
            End Try
            indexscan = listscankeep.Count

        Else
            ' Without a custom list, every scan from START to END is kept. NUD_step_scans plays no
            ' part here, and the 2D mode disables it.
            listscankeep.Clear()
            Dim startscan_2D As Decimal = (NUD_Scan_START.Value - 1)
            Dim endscan_2D As Decimal = (NUD_Scan_END.Value - 1)
            For scancounter_2D As Decimal = startscan_2D To endscan_2D
                listscankeep.Add(scancounter_2D)
            Next
            indexscan = listscankeep.Count

        End If

        ' Holds one time increment per kept scan. Each scan is later drawn as increment /
        ' time_origine rows.
        Dim tempincrement(indexscan - 1) As Double

        ' Time scaling applies only when the first scan carries a positive TimeStamp and the box
        ' is checked.
        If lo_PROF.les_scans(0).TimeStamp > 0 And CheckBox_Time_Scaled.Checked Then


            For i As Integer = 0 To indexscan - 1 - 1
                ' The interval is measured to the next scan in the data (listscankeep(i) + 1), not
                ' to the next kept scan. The last kept scan reuses the previous interval; a single
                ' kept scan gets an interval of 1.
                tempincrement(i) = lo_PROF.les_scans(listscankeep(i) + 1).TimeStamp - lo_PROF.les_scans(listscankeep(i)).TimeStamp
            Next
            If indexscan > 1 Then
                tempincrement(indexscan - 1) = tempincrement(indexscan - 1 - 1)
            Else
                tempincrement(indexscan - 1) = 1
            End If


            ' The smallest increment becomes one row. Intervals of 2, 2 and 6 give 1, 1 and 3
            ' rows, 5 rows in total. The loop bound is rounded to Integer, halves to even, so a
            ' ratio of 1.5 gives 2 rows.
            time_origine = tempincrement.Min
            time_Scale_Vertical = tempincrement.Max

            ' The total row count becomes the bitmap height (the tailleY and nbPixY arguments of
            ' Faitunecarto), although the name says X.
            nombrePixelsX = 0
            For scancounter As Integer = 0 To indexscan - 1
                For scancounter_values_array As Integer = 1 To tempincrement(scancounter) / time_origine
                    nombrePixelsX += 1
                Next
            Next

            ReDim image_globale(nombrePixelsX * totalpointplot - 1)
        Else
            ' Without time scaling, the buffer has one row per scan in the whole data set, or one
            ' per kept entry when more are kept. If fewer scans are kept, the rows past them stay
            ' at zero and count in the min and max below.
            nombrePixelsX = Math.Max(lo_PROF.Nb_Scans, indexscan)
            ReDim image_globale(nombrePixelsX * totalpointplot - 1)

            ' Every kept scan gets exactly one row when time scaling is off.
            For scancounter As Integer = 0 To indexscan - 1
                tempincrement(scancounter) = 1
            Next

            time_origine = tempincrement.Min
            time_Scale_Vertical = tempincrement.Max
        End If

        ' ZoomC walks the buffer row by row, with points advancing fastest. This matches the x + y
        ' * width indexing in Faitunecarto. The first row of the marked scan (le_scan_marque,
        ' 1-based) is filled with its first-point intensity, so that row shows one uniform colour.
        If RB_scale_lin.Checked Then
            ZoomC = -1

            For scancounter As Integer = 0 To indexscan - 1
                For scancounter_values_array As Integer = 1 To tempincrement(scancounter) / time_origine
                    For i As Integer = startscan - 1 To endscan - 1
                        ZoomC += 1
                        If listscankeep(scancounter) = lo_PROF.le_scan_marque - 1 And scancounter_values_array = 1 Then
                            image_globale(ZoomC) = lo_PROF.les_scans(listscankeep(scancounter)).X_intensTOUT(startscan - 1)
                        Else
                            image_globale(ZoomC) = lo_PROF.les_scans(listscankeep(scancounter)).X_intensTOUT(i)

                        End If

                    Next

                Next
            Next
        End If
        ' Log scale: intensities below 1 are clamped to 1, so every value is at least 0; 1000
        ' becomes about 6.91. The marked-scan row gets no special treatment in this mode or in the
        ' square-root mode.
        If RB_scale_log.Checked Then
            ZoomC = -1

            For scancounter As Integer = 0 To indexscan - 1
                For scancounter_values_array As Integer = 1 To tempincrement(scancounter) / time_origine
                    For i As Integer = startscan - 1 To endscan - 1
                        ZoomC += 1
                        image_globale(ZoomC) = Math.Log(Math.Max(1, lo_PROF.les_scans(listscankeep(scancounter)).X_intensTOUT(i)))

                    Next

                Next
            Next

        End If

        ' Square-root scale: negative intensities are clamped to 0 before Math.Sqrt.
        If RB_scale_rac.Checked Then
            ZoomC = -1

            For scancounter As Integer = 0 To indexscan - 1
                For scancounter_values_array As Integer = 1 To tempincrement(scancounter) / time_origine
                    For i As Integer = startscan - 1 To endscan - 1
                        ZoomC += 1
                        image_globale(ZoomC) = Math.Sqrt(Math.Max(0, lo_PROF.les_scans(listscankeep(scancounter)).X_intensTOUT(i)))


                    Next

                Next
            Next
        End If


        ' The colour range runs from the buffer's own minimum to its maximum, so the full palette
        ' is stretched over whatever the kept rows contain.
        maxinteninsty = image_globale.AsParallel.Max
        miniInt = image_globale.AsParallel.Min


        lo_PROF.type_gonio = 501


        ' An empty name makes Faitunecarto return the bitmap without writing it to disk.
        nom_image = ""
        image = Faitunecarto(image_globale, totalpointplot, nombrePixelsX, totalpointplot, nombrePixelsX, PixelType_Variation, colorbar_prof_multigraph, miniInt, maxinteninsty, nom_image)
        ' The old background is disposed only after the new one is assigned, so the picture box
        ' never holds a disposed image.
        Dim ancienne_image As System.Drawing.Image = PictureBox_2D_Image.BackgroundImage
        PictureBox_2D_Image.BackgroundImage = image
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()

        ' Shrinking the buffer to one element drops the reference to the large array once the
        ' bitmap is built.
        ReDim image_globale(0)

        If Not (nom_image = "") Then
            Dim mondial As New MessageBox("The 'all_scans.bmp' image has been created in your working directory.", False, False, "succes")
            Dim rep As DialogResult = mondial.ShowDialog()
            Select Case rep
                Case Windows.Forms.DialogResult.Yes
                Case Windows.Forms.DialogResult.No
                    Exit Sub
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Turns a flat row-major array of nbPixX × nbPixY values into an 8-bit indexed bitmap whose
    ''' 256 palette entries follow the colour bar. It then copies that bitmap to a 32-bit ARGB
    ''' bitmap of tailleX × tailleY and returns it. Any exception yields a blank bitmap of the
    ''' target size instead.
    ''' </summary>
    Private Function Faitunecarto(ByRef array As Single(), ByRef tailleX As Integer, ByRef tailleY As Integer,
                                  ByRef nbPixX As Integer, ByRef nbPixY As Integer,
        ByRef scaletype As Integer, lacouleurbar As une_colorbar,
                                  ByRef minscale As Single, ByRef maxscale As Single, ByRef nomcarto As String) As Bitmap
        Try
            Dim rectangle As Rectangle = New Rectangle(0, 0, nbPixX, nbPixY)
            Dim bmpsource As Bitmap = New Bitmap(nbPixX, nbPixY, System.Drawing.Imaging.PixelFormat.Format8bppIndexed)
            ' The pixel bytes are copied out whole, edited in a managed array, then copied back.
            ' Rows are Stride bytes apart, padded to a multiple of 4, so a width of 301 gives a
            ' stride of 304.
            Dim bmpData As System.Drawing.Imaging.BitmapData = bmpsource.LockBits(rectangle, System.Drawing.Imaging.ImageLockMode.ReadWrite, bmpsource.PixelFormat)

            Dim ptr As IntPtr = bmpData.Scan0
            Dim bytes As Byte() = New Byte(bmpData.Stride * bmpsource.Height - 1) {}
            Dim hautsource As Integer = bmpsource.Size.Height
            Dim largsource As Integer = bmpsource.Size.Width

            Runtime.InteropServices.Marshal.Copy(ptr, bytes, 0, bytes.Length)

            Dim palette As System.Drawing.Imaging.ColorPalette = bmpsource.Palette
            Dim couleurs As Color() = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).couleurs
            Dim intervals As Single() = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).intervals


            ' Palette entry i is placed at i/255 along the colour bar, so byte 0 draws in the
            ' first colour and byte 255 in the last.
            For i As Integer = 0 To palette.Entries.Count() - 1
                palette.Entries(i) = Map_colorbar(0, 255, i, couleurs, intervals, lacouleurbar.progression_type)
            Next
            ' Bitmap.Palette returns a copy, so the edited palette takes effect only when it is
            ' assigned back.
            bmpsource.Palette = palette

            For x As Integer = 0 To nbPixX - 1
                For y As Integer = 0 To nbPixY - 1
                    ' Linear normalisation clamped to 0..255. With min 0 and max 1000, a value of
                    ' 500 gives 127.4995, stored as 127. Values below min give 0, and the top
                    ' value maps to 254.999, which rounds to 255.
                    Dim la_valeur As Single = Math.Max(array((x) + (y) * nbPixX) - minscale, 0)
                    la_valeur = Math.Min(la_valeur * 254.999 / (maxscale - minscale), 255)
                    bytes(x + y * bmpData.Stride) = la_valeur
                Next
            Next

            Runtime.InteropServices.Marshal.Copy(bytes, 0, ptr, bytes.Length)
            bmpsource.UnlockBits(bmpData)
            bmpData = Nothing

            bytes = Nothing
            ptr = IntPtr.Zero
            ' The 600 dpi resolution is copied to the output bitmap on the next lines.
            bmpsource.SetResolution(600, 600)
            Dim Bmp As New Bitmap(tailleX, tailleY, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Bmp.SetResolution(bmpsource.HorizontalResolution, bmpsource.VerticalResolution)
            Dim g As Graphics = Graphics.FromImage(Bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor

            ' Nearest-neighbour drawing keeps each source pixel as a hard-edged block whenever the
            ' target size differs from the source.
            g.DrawImage(bmpsource, New Rectangle(0, 0, tailleX, tailleY), 0, 0, bmpsource.Width, bmpsource.Height, GraphicsUnit.Pixel)
            g.Dispose()

            bmpsource.Dispose()

            ' With no file name, the scaled bitmap is returned and nothing is written.
            If nomcarto = "" Then
                Return Bmp
            End If
            If System.IO.File.Exists(nomcarto) = True Then
                Dim fichier As System.IO.FileInfo = New System.IO.FileInfo(nomcarto)
                fichier.Delete()
            End If
            bmpsource.Save(nomcarto, System.Drawing.Imaging.ImageFormat.Bmp)

            Return Bmp


        Catch ex As Exception
            ' Assigning to the function name returns a blank bitmap of the requested size when any
            ' step above throws.
            Faitunecarto = New Bitmap(tailleX, tailleY, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        End Try

    End Function
    ''' <summary>
    ''' Exports the chart as PNG on a light theme: white background, dark labels, light-grey grid.
    ''' DoEvents lets the chart repaint in those colours before DrawToBitmap captures it. The
    ''' closing redraw puts back the dark-theme colours that redraw sets.
    ''' </summary>
    Private Sub save_as_png()


        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.InitialDirectory = DirName_TORVATRO

        SaveFileDialog1.FileName = "Graph_profile.png"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then


            Dim sFileName = Path.GetFullPath(SaveFileDialog1.FileName)


            Chart_prof.BackColor = Color.White
            Dim Dark As Color = Color.FromArgb(255, 38, 46, 54)
            Dim Ltgray As Color = Color.LightGray

            Chart_prof.ChartAreas(0).AxisX.LabelStyle.ForeColor = Dark
            Chart_prof.ChartAreas(0).AxisX.TitleForeColor = Dark
            Chart_prof.ChartAreas(0).AxisX.MajorGrid.LineColor = Ltgray
            Chart_prof.ChartAreas(0).AxisX.MajorTickMark.LineColor = Dark
            Chart_prof.ChartAreas(0).AxisX.MinorGrid.LineColor = Ltgray
            Chart_prof.ChartAreas(0).AxisX.MajorTickMark.LineColor = Dark
            Chart_prof.ChartAreas(0).AxisX.LineColor = Ltgray


            Chart_prof.ChartAreas(0).AxisY.MajorGrid.LineColor = Ltgray
            Chart_prof.ChartAreas(0).AxisY.MajorTickMark.LineColor = Dark
            Chart_prof.ChartAreas(0).AxisY.MinorGrid.LineColor = Ltgray
            Chart_prof.ChartAreas(0).AxisY.MajorTickMark.LineColor = Dark
            Chart_prof.ChartAreas(0).AxisY.LineColor = Ltgray
            Chart_prof.ChartAreas(0).AxisY.LabelStyle.ForeColor = Dark
            Chart_prof.ChartAreas(0).AxisY.TitleForeColor = Dark

            Chart_prof.ChartAreas(0).BorderColor = Dark
            Chart_prof.ChartAreas(0).BackColor = Color.Transparent

            ' The chart must repaint with the export colours before it is captured; otherwise the
            ' bitmap could show the previous styling.
            Application.DoEvents()
            Dim ExportBmp As Bitmap = New Bitmap(Chart_prof.Width, Chart_prof.Height, Imaging.PixelFormat.Format32bppArgb)
            Chart_prof.DrawToBitmap(ExportBmp, New Rectangle(0, 0, Chart_prof.Width, Chart_prof.Height))
            ' Save the bmp object to the click event file name + .png
            ExportBmp.Save(sFileName)
            ExportBmp.Dispose()
            Chart_prof.BackColor = Color.Transparent
            Application.DoEvents()


            Dim mondial As New MessageBox("The graphic has been saved", False, False, "info")
            Dim rep As DialogResult = mondial.ShowDialog()
            Select Case rep
                Case Windows.Forms.DialogResult.Yes
                Case Windows.Forms.DialogResult.No
            End Select

            ' Restores the GhostWhite/DimGray styling, because only the background colour was
            ' reset above.
            redraw()

        End If
    End Sub
    ''' <summary>
    ''' Saves the bitmap currently in the picture box as it is, at its own pixel size and without
    ''' re-rendering.
    ''' </summary>
    Private Sub save_2D_Image_as_png()


        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.InitialDirectory = DirName_TORVATRO

        SaveFileDialog1.FileName = "All_Scans.png"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then


            Dim sFileName = Path.GetFullPath(SaveFileDialog1.FileName)


            PictureBox_2D_Image.BackgroundImage.Save(sFileName)

            Dim mondial As New MessageBox("The graphic has been saved", False, False, "info")
            Dim rep As DialogResult = mondial.ShowDialog()
            Select Case rep
                Case Windows.Forms.DialogResult.Yes
                Case Windows.Forms.DialogResult.No
                    Exit Sub
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Writes every chart series as an X;Y column pair. Row i holds point i of each series, with "-
    ''' ; -" where a series is shorter. The number of rows comes from the first series.
    ''' </summary>
    Private Sub ExportProfileValueToTXTFile()
        SaveFileDialog1.Filter = "txt files (*.csv)|*.csv"
        SaveFileDialog1.InitialDirectory = DirName_TORVATRO

        SaveFileDialog1.FileName = "Graph_profile.csv"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim sFileName As String = Path.GetFullPath(SaveFileDialog1.FileName)

            Dim objWriter As New System.IO.StreamWriter(sFileName)
            Try
            Dim stringtoprint As String


            objWriter.WriteLine("File generated by TORVATRO-software")

            ' i goes up twice per series, so the headers read "Column 1 and 2", then "Column 3 and
            ' 4", and so on.
            Dim i As Integer = 0
            For Each serie As System.Windows.Forms.DataVisualization.Charting.Series In Chart_prof.Series
                i += 1
                objWriter.WriteLine("Column " + i.ToString + " and " + (i + 1).ToString + ": [X/Y] " + serie.Name)
                i += 1
            Next

            Dim nbscan As Integer = Chart_prof.Series(0).Points.Count
            debut_PGB("Writing csv file")
            ' i is reused here as the row index.
            For i = 0 To nbscan - 1
                active_PGB(i, nbscan)
                stringtoprint = ""
                For Each serie As System.Windows.Forms.DataVisualization.Charting.Series In Chart_prof.Series
                    If i < serie.Points.Count Then

                        ' Values are rounded to five decimals and formatted with the current
                        ' culture. A comma decimal separator does not clash with the " ; " field
                        ' separator.
                        stringtoprint += Math.Round(serie.Points(i).XValue, 5).ToString + " ; " + Math.Round(serie.Points(i).YValues(0), 5).ToString + " ; "
                    Else
                        stringtoprint += "- ; - ; "
                    End If
                Next
                objWriter.WriteLine(stringtoprint)
            Next
            Finally
            ' The Finally clause closes the file even when writing throws. The progress end and
            ' the success message are only reached when writing succeeds.
            objWriter.Close()
            End Try
            fin_PGB()

            Dim mondial As New MessageBox("The file has been saved", False, False, "succes")
            Dim rep As DialogResult = mondial.ShowDialog()
            Select Case rep
                Case Windows.Forms.DialogResult.Yes

                Case Windows.Forms.DialogResult.No
                    Exit Sub
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Passes the current colour bar through lacolorbaractuelle, opens the Colorbars dialog
    ''' modally, then adopts lacolorbar as the new bar once the dialog returns. The chart takes the
    ''' new colours on the next redraw.
    ''' </summary>
    Private Sub btn_Prof_multigraph_colorbar_Click(sender As Object, e As EventArgs) Handles btn_Prof_multigraph_colorbar.Click
        lacolorbaractuelle = colorbar_prof_multigraph
        Colorbars.ShowDialog()
        colorbar_prof_multigraph = lacolorbar
        btn_Prof_multigraph_colorbar.BackgroundImage = colorbar_prof_multigraph.Image_Colorbar_H

    End Sub

    ''' <summary>
    ''' Keeps the number of series near 120 or fewer. A span of 600 scans raises the step minimum to
    ''' 5. Raising Minimum above the current Value pulls the value up with it. For spans under 60
    ''' scans the step is reset to 1, so every scan is drawn.
    ''' </summary>
    Private Sub NUD_Scan_END_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Scan_END.ValueChanged
        NUD_step_scans.Minimum = Math.Max(1, CInt((NUD_Scan_END.Value - NUD_Scan_START.Value) / 120))
        Dim dummy As Integer = NUD_step_scans.Value
        NUD_step_scans.Value = Math.Min(NUD_Scan_END.Value, dummy)
        If CInt(NUD_Scan_END.Value - NUD_Scan_START.Value) < 60 Then
            NUD_step_scans.Value = 1
        End If
    End Sub
    ''' <summary>
    ''' Same step rules as for the END control, computed from the new START.
    ''' </summary>
    Private Sub NUD_Scan_START_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Scan_START.ValueChanged
        NUD_step_scans.Minimum = Math.Max(1, CInt((NUD_Scan_END.Value - NUD_Scan_START.Value) / 120))
        If CInt(NUD_Scan_END.Value - NUD_Scan_START.Value) < 60 Then
            NUD_step_scans.Value = 1
        End If
    End Sub


    ''' <summary>
    ''' Toggling 3D switches the chart type to the third list entry, which fires
    ''' CB_charttype_SelectedIndexChanged. It also swaps the 2D and 3D option panels, and shows the
    ''' Y axis only in 3D.
    ''' </summary>
    Private Sub CheckBox_3D_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_3D.CheckedChanged
        CB_charttype.SelectedItem = CB_charttype.Items(2)

        If CheckBox_3D.Checked Then
            CB_show_Y.Checked = True
            Panel_2D.Visible = False
            Panel3D.Visible = True
        Else
            CB_show_Y.Checked = False
            Panel_2D.Visible = True
            Panel3D.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Also wired to the show-X and show-Y boxes, but only the custom-scale state decides whether
    ''' the axis panel can be edited.
    ''' </summary>
    Private Sub CB_custom_scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_scale.CheckedChanged, CB_show_Y.CheckedChanged, CB_show_X.CheckedChanged
        If CB_custom_scale.Checked Then
            Panel_axis.Enabled = True
        Else
            Panel_axis.Enabled = False
        End If
    End Sub

    Private Sub Btn_Redraw_Click(sender As Object, e As EventArgs) Handles Btn_Redraw.Click
        redraw()
    End Sub

    ''' <summary>
    ''' Chooses the PNG export that matches what is on screen: the picture box bitmap for "2D
    ''' Image", the chart otherwise.
    ''' </summary>
    Private Sub btn_savegraphinstantplot_Click(sender As Object, e As EventArgs) Handles btn_savegraphinstantplot.Click
        If CB_charttype.Text = "2D Image" Then
            save_2D_Image_as_png()
            Exit Sub
        End If
        save_as_png()
    End Sub

    Private Sub btn_Export_Series_Click(sender As Object, e As EventArgs) Handles btn_Export_Series.Click
        ExportProfileValueToTXTFile()
    End Sub

    ''' <summary>
    ''' The custom range text box can only be edited while the custom range is in use.
    ''' </summary>
    Private Sub CB_cutom_range_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_range.CheckedChanged
        If CB_custom_range.Checked Then
            TB_custom_range.Enabled = True
        Else
            TB_custom_range.Enabled = False
        End If
    End Sub
#Region "Déplacer la fenetre"
    ''' <summary>
    ''' Window dragging by Label4: MouseDown records the cursor's offset from the form corner. For
    ''' example, a cursor at x = 500 over a form at x = 420 gives an offset of 80.
    ''' </summary>
    Private leX As Integer
    Private leY As Integer
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private newpoint As New Point
    ''' <summary>
    ''' While the left button is held, the form is moved so the cursor keeps the offset recorded at
    ''' MouseDown.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
#End Region
#Region "exit minimiser"
    ''' <summary>
    ''' Closes the form, then disposes it.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region
#Region "resize form"
    Private newsize As New Size
    Private leW As Integer
    Private leH As Integer
    ''' <summary>
    ''' Sets the form size to the cursor position minus the form location, so the bottom-right
    ''' corner follows the cursor while the left button is held.
    ''' </summary>
    Private Sub btn_resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition

            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' First re-enables everything and shows the chart. For "2D Image" it then disables the
    ''' controls that affect only chart series and enables the 2D scale options. No redraw happens
    ''' here; the change shows on the next redraw.
    ''' </summary>
    Private Sub CB_charttype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_charttype.SelectedIndexChanged

        Chart_prof.Visible = True
        PictureBox_2D_Image.Visible = False
        CheckBox_3D.Enabled = True
        Label27.Enabled = True
        Label29.Enabled = True
        NUD_line_thickness.Enabled = True
        NUD_marker_thickness.Enabled = True
        Panel_2D.Enabled = True
        Panel3D.Enabled = True
        CB_show_X.Enabled = True
        CB_show_Y.Enabled = True
        NUD_step_scans.Enabled = True
        Label13.Enabled = True
        NUD_Size_font.Enabled = True
        Label25.Enabled = True
        btn_Export_Series.Enabled = True
        Label178.Enabled = True
        CheckBox_Time_Scaled.Visible = False
        RB_scale_lin.Enabled = False
        RB_scale_log.Enabled = False
        RB_scale_rac.Enabled = False
        Select Case CB_charttype.Text
            Case "Histogram"


            Case "Histogram + Points"

            Case "Line"

            Case "Points"

            Case "Line + Points"

            Case "Area"

            Case "Spline"

            Case "Spline Area"

            Case "2D Image"

                Chart_prof.Visible = False
                PictureBox_2D_Image.Visible = True
                CheckBox_3D.Enabled = False
                Label27.Enabled = False
                Label29.Enabled = False
                NUD_line_thickness.Enabled = False
                NUD_marker_thickness.Enabled = False
                Panel_2D.Enabled = False
                Panel3D.Enabled = False
                CB_show_X.Enabled = False
                CB_show_Y.Enabled = False
                NUD_step_scans.Enabled = False
                Label13.Enabled = False
                NUD_Size_font.Enabled = False
                Label25.Enabled = False
                btn_Export_Series.Enabled = False
                Label178.Enabled = False
                CheckBox_Time_Scaled.Visible = True
                RB_scale_lin.Enabled = True
                RB_scale_log.Enabled = True
                RB_scale_rac.Enabled = True


        End Select


    End Sub

    ''' <summary>
    ''' Maximise toggle driven by leresize. The first click fills the primary screen's working area
    ''' from (0,0). The second click shrinks the form by 100 px and shifts it 40 px, but only if its
    ''' height is within 80 px of the height of the screen it is on. For example, 1040 on a 1080
    ''' screen becomes 940. Either way the second click clears the flag.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim largeur_ecran As Integer
        Dim hauteur_ecran As Integer

        If Not leresize Then
            largeur_ecran = Screen.PrimaryScreen.WorkingArea.Width
            hauteur_ecran = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = hauteur_ecran
            Me.Width = largeur_ecran
            leresize = True

        Else
            Dim hauteur_ecran1 As Integer = Screen.FromControl(Me).Bounds.Size.Height
            Dim largeur_ecran1 As Integer = Screen.FromControl(Me).Bounds.Size.Width


            If Math.Abs(Me.Height - hauteur_ecran1) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If

            leresize = False
        End If

    End Sub
    ''' <summary>
    ''' False until Btn_Small_maxi_Click has filled the screen, and false again after its next
    ''' click.
    ''' </summary>
    Private leresize As Boolean

End Class

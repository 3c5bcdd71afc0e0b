' Shows many spectral profiles from lo_RAMA on one chart, each coloured point by point from a
' colour bar, and exports the plot as a PNG image or a text table. On load, Init_control fills the
' controls from lo_RAMA sizes and lemask, MinMax widens the axis boxes, and redraw builds the
' chart. redraw picks profile indices from either a typed list or a start/end/step scan range, and
' keeps only those whose lemask entry is 1. For each kept index it sets
' lo_RAMA.indice_profile_courant, calls Raman_Form.Correction and reads y_profile_Cor. The export
' handlers read the series back from Chart_prof, so they reflect the last redraw.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Raman_Multigraph

    ''' <summary>
    ''' One entry per profile index (0 to Nbpix-1); redraw plots a profile only when its entry is 1,
    ''' and the sum of the array is the profile count shown in the label and used to choose the
    ''' default step.
    ''' </summary>
    Public lemask(0 To lo_RAMA.Nbpix - 1) As Integer


    Private Sub PROF_Multi_Graph_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Controls are filled before the axis boxes are widened and before the first redraw,
        ' because redraw reads every control value.
        Init_control()
        MinMax()
        redraw()
    End Sub

    Private Sub Init_control()
        CB_charttype.SelectedItem = CB_charttype.Items(2)
        TB_Axis_X_label.Text = "Wavenumber (cm" + _minus_sup + _1_sup + ")"
        TB_Axis_Y_label.Text = "Intensity"
        CB_custom_scale.Checked = False
        CB_show_X.Checked = True
        CB_show_Y.Checked = True

        ' The colour bar starts from the jet preset with a linear progression, taking reverse and
        ' custom colours from the Colorbars form; redraw rebuilds its colour and interval tables
        ' from this shared structure.
        colorbar_prof_multigraph = Get_Colorbars_Structure(300, 100, "MATLABJET", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_Prof_multigraph_colorbar.BackgroundImage = colorbar_prof_multigraph.Image_Colorbar_H
        btn_Prof_multigraph_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        NUD_Size_font.Value = 14

        lbl_maxpoints.Text = lo_RAMA.Nb_schift.ToString + vbCrLf + "Points"
        NUD_Scan_START.Minimum = 1
        NUD_Scan_START.Maximum = lo_RAMA.Nbpix
        NUD_Scan_START.Value = 1
        ' Scan start and end are 1-based profile numbers; setting NUD_Scan_END.Value here raises
        ' its ValueChanged handler, which can change the step minimum.
        NUD_Scan_END.Minimum = 1
        NUD_Scan_END.Maximum = lo_RAMA.Nbpix
        NUD_Scan_END.Value = lo_RAMA.Nbpix

        NUD_line_thickness.Value = 1
        NUD_marker_thickness.Value = 3
        ' Minimum is set back to 1 here after the scan-range handlers have run, so the step box
        ' accepts any value from 1 to Nbpix.
        NUD_step_scans.Maximum = lo_RAMA.Nbpix
        NUD_step_scans.Minimum = 1
        Dim total_values_to_be_ploted = lemask.Sum()
        ' With many masked profiles the default step keeps the count near 50 plotted curves: 1000
        ' masked profiles give a step of Int(1000/50) = 20.
        If total_values_to_be_ploted > 300 Then NUD_step_scans.Value = Int(total_values_to_be_ploted / 50)

        ' These boxes pick the 1-based window of x points (1 to Nb_schift) plotted for every
        ' profile; redraw converts them to 0-based inclusive indices.
        NUD_debut.Minimum = 1
        NUD_debut.Maximum = lo_RAMA.Nb_schift
        NUD_debut.Value = 1
        NUD_fin.Minimum = 1
        NUD_fin.Maximum = lo_RAMA.Nb_schift
        NUD_fin.Value = lo_RAMA.Nb_schift

    End Sub

    ''' <summary>
    ''' Opens the axis boxes to the full Decimal range so that any computed value written into them,
    ''' such as the Y maximum set in redraw, stays within Minimum and Maximum and does not throw.
    ''' </summary>
    Private Sub MinMax()
        NUD_Axis_X_min.Minimum = Decimal.MinValue
        NUD_Axis_X_max.Minimum = Decimal.MinValue
        NUD_Axis_Y_min.Minimum = Decimal.MinValue
        NUD_Axis_Y_max.Minimum = Decimal.MinValue
        NUD_Axis_X_min.Maximum = Decimal.MaxValue
        NUD_Axis_X_max.Maximum = Decimal.MaxValue
        NUD_Axis_Y_min.Maximum = Decimal.MaxValue
        NUD_Axis_Y_max.Maximum = Decimal.MaxValue
    End Sub
    Sub redraw()
        ' The chart stays hidden while its series are rebuilt, and it is shown again both at the
        ' end and on the custom-list error path.
        Chart_prof.Visible = False
        If CB_custom_scale.Checked = False Then MinMax()
        Dim max_value_Y As Single
        Dim min_value_Y As Single
        ' Overall Y bounds start inverted so the first value read replaces both; they end up
        ' spanning every plotted point and drive the final recolouring.
        Dim All_min_value_Y As Single = Single.MaxValue
        Dim All_max_value_Y As Single = Single.MinValue
        Dim Pas As Integer
        Dim i, j As Integer
        Dim S_deb, S_fin As Integer

        Pas = NUD_step_scans.Value
        ' The 1-based window becomes 0-based inclusive bounds: debut 1 and fin 1024 give S_deb 0
        ' and S_fin 1023, so each profile array gets 1024 elements.
        S_deb = NUD_debut.Value - 1
        S_fin = NUD_fin.Value - 1

        Dim charttype As String = CB_charttype.Text
        Dim diag3D As Boolean = CheckBox_3D.Checked
        Dim Titreaxe_x = TB_Axis_X_label.Text
        Dim Titreaxe_y = TB_Axis_Y_label.Text
        Dim font_size As Single = NUD_Size_font.Value
        Dim Rotation3D As Integer = NUD_Inclinaison.Value
        Dim Inclinaison3D As Integer = NUD_Rotation.Value
        Dim Gap3D As Integer = NUD_GAP.Value
        Dim Point3D As Integer = NUD_Point.Value

        Chart_prof.Series.Clear()
        Chart_prof.Legends.Clear()

        Dim num_profile As Integer = -1
        Dim liste_prof As New List(Of Integer)
        ' Two calls with identical arguments yield the colour table and its matching interval
        ' bounds; Map_colorbar takes both together to turn a value into a colour.
        Dim tb_colorbar As Color() = Get_Colorbars_Structure(300, 100, colorbar_prof_multigraph.name, colorbar_prof_multigraph.Reverse, colorbar_prof_multigraph.custom_color1, colorbar_prof_multigraph.custom_color2, colorbar_prof_multigraph.mono_color, colorbar_prof_multigraph.progression_type).couleurs
        Dim tb_intervals As Single() = Get_Colorbars_Structure(300, 100, colorbar_prof_multigraph.name, colorbar_prof_multigraph.Reverse, colorbar_prof_multigraph.custom_color1, colorbar_prof_multigraph.custom_color2, colorbar_prof_multigraph.mono_color, colorbar_prof_multigraph.progression_type).intervals
        Dim total_values_to_be_ploted = lemask.Sum()
        lbl_maxscans.Text = total_values_to_be_ploted.ToString + " Profiles"
        If CB_custom_range.Checked Then ' ------------------------------------------------- PROFILES CUSTOMIZE -------------------------------------------------
            Try
                liste_prof.Clear()
                Dim arr As String()
                ' The list holds entries separated by ";" with each entry either a single 1-based
                ' profile number or an inclusive range "a-b": "1-3;7" gives indices 0, 1, 2 and 6.
                ' Indices outside 0 to Nbpix-1 are dropped, and duplicates are kept, so the same
                ' profile can be plotted twice.
                arr = TB_custom_range.Text.Split(";")
                Dim i_compt As Integer
                For i_compt = 0 To arr.Length - 1
                    ' Only a "-" after the first character marks a range; an entry like "-5" goes
                    ' to the single-number branch, becomes -6 and is dropped.
                    If arr(i_compt).IndexOf("-") > 0 Then
                        Dim ar1 As String() = arr(i_compt).Split("-")
                        Dim a As Integer = ar1(0)
                        Dim b As Integer = ar1(1)
                        Dim i2 As Integer
                        For i2 = a To b
                            If (i2 - 1) >= 0 And (i2 - 1) < lo_RAMA.Nbpix Then
                                liste_prof.Add(i2 - 1)
                            End If
                        Next
                    Else
                        If CInt(arr(i_compt) - 1) >= 0 And CInt(arr(i_compt) - 1) < lo_RAMA.Nbpix Then
                            liste_prof.Add(arr(i_compt) - 1)
                        End If
                    End If
                Next
            Catch ex As Exception
                Dim box = New MessageBox("Please check the syntaxe of the custom list of profiles", False, False, "echec")
                Dim resulti = box.ShowDialog()
                If resulti = DialogResult.Yes Then
                ElseIf resulti = DialogResult.No Then
                End If
                Chart_prof.Visible = True
                Exit Sub
            End Try


            debut_PGB("Profiles Plotting", 0, 0)
            For j = 0 To liste_prof.Count - 1
                ' The progress bar is refreshed once every 100 listed profiles.
                If j Mod 100 = 0 Then active_PGB(j, liste_prof.Count - 1, 0, 0)
                i = liste_prof(j)
                ' Masked-out indices are skipped without using a series number, so num_profile
                ' counts only plotted profiles and matches each series' position in
                ' Chart_prof.Series.
                If lemask(i) = 1 Then
                    num_profile += 1
                    Chart_prof.Series.Add(num_profile)

                    Dim tb_y_values_bis(S_fin - S_deb) As Single
                    Dim tb_x_values_bis(S_fin - S_deb) As Single

                    If diag3D = True Then
                        For k = S_deb To S_fin
                            tb_x_values_bis(k - S_deb) = lo_RAMA.x_profile(k)
                            ' The current profile index is set before Correction is called, and
                            ' y_profile_Cor is read only after that call, for each x point of this
                            ' profile.
                            lo_RAMA.indice_profile_courant = i
                            My.Forms.Raman_Form.Correction()
                            tb_y_values_bis(k - S_deb) = lo_RAMA.y_profile_Cor(k)
                        Next
                        ' In 3D the profiles are drawn side by side in depth, so raw values are
                        ' kept with no vertical offset and only the overall bounds are widened.
                        min_value_Y = tb_y_values_bis.Min
                        max_value_Y = tb_y_values_bis.Max
                        All_min_value_Y = Math.Min(tb_y_values_bis.Min, All_min_value_Y)
                        All_max_value_Y = Math.Max(tb_y_values_bis.Max, All_max_value_Y)
                    Else
                        For k = S_deb To S_fin
                            tb_x_values_bis(k - S_deb) = lo_RAMA.x_profile(k)
                            lo_RAMA.indice_profile_courant = i
                            My.Forms.Raman_Form.Correction()
                            tb_y_values_bis(k - S_deb) = lo_RAMA.y_profile_Cor(k)
                        Next
                        min_value_Y = tb_y_values_bis.Min
                        max_value_Y = tb_y_values_bis.Max
                        ' The first pass only measures this profile's maximum; the second pass
                        ' reads the data again and lifts it by num_profile times that maximum over
                        ' 5 to stack the curves. For example, the third plotted profile
                        ' (num_profile 2) with a maximum of 1000 is lifted by 400.
                        Dim max_y_profile As Single = tb_y_values_bis.Max

                        For k = S_deb To S_fin
                            tb_x_values_bis(k - S_deb) = lo_RAMA.x_profile(k)
                            lo_RAMA.indice_profile_courant = i
                            My.Forms.Raman_Form.Correction()
                            tb_y_values_bis(k - S_deb) = lo_RAMA.y_profile_Cor(k) + (num_profile * max_value_Y) / 5
                            ' Overall bounds are taken from the offset values, so they cover the
                            ' whole stacked plot.
                            If tb_y_values_bis(k - S_deb) < All_min_value_Y Then All_min_value_Y = tb_y_values_bis(k - S_deb)
                            If tb_y_values_bis(k - S_deb) > All_max_value_Y Then All_max_value_Y = tb_y_values_bis(k - S_deb)
                        Next


                        min_value_Y = tb_y_values_bis.Min
                        max_value_Y = tb_y_values_bis.Max

                        ' Sets the Y tick step to one tenth of the overall range and the Y maximum
                        ' to its top: a range of 0 to 5000 gives a tick of 500 and a maximum of
                        ' 5000. These assignments rely on MinMax having widened the boxes.
                        NUD_Axis_Y_tick1.Value = Math.Round((All_max_value_Y - All_min_value_Y) / 10, 0)
                        NUD_Axis_Y_max.Value = Math.Round(All_max_value_Y, 0)
                    End If


                    ' X and Y arrays have the same length, so every point gets an x value from
                    ' x_profile and is coloured from this profile's own minimum and maximum.
                    Chart_prof.Series.Item(num_profile).Points.DataBindXY(tb_x_values_bis, tb_y_values_bis)
                    For a = 0 To tb_y_values_bis.Length - 1
                        Dim la_couleur = Map_colorbar(min_value_Y, max_value_Y, tb_y_values_bis(a), tb_colorbar, tb_intervals, colorbar_prof_multigraph.progression_type)
                        Chart_prof.Series.Item(num_profile).Points(a).Color = la_couleur
                    Next
                End If
            Next

        Else ' ------------------------------------------------- PROFILES ALL -------------------------------------------------

            debut_PGB("Profiles Plotting", 0, 0)
            ' The 1-based scan boxes are clamped to 0 to Nbpix-1; start 1, end 500 and step 5
            ' visit indices 0, 5, 10 and so on up to 495.
            Dim S_deb_co = CInt(Math.Max(0, NUD_Scan_START.Value - 1))
            Dim S_fin_co = CInt(Math.Min(NUD_Scan_END.Value, lo_RAMA.Nbpix) - 1)
            Dim step_scan = CInt(NUD_step_scans.Value)
            For i = S_deb_co To S_fin_co Step step_scan
                ' A Dim with no initializer inside a loop body is not reset on each pass in VB, so
                ' count goes on increasing and the progress bar is refreshed every 100 visited
                ' indices.
                Dim count As Integer
                count += 1
                ' Progress is given as the distance from the scan start over the length of the
                ' scan range.
                If count Mod 100 = 0 Then active_PGB(CSng(i - Math.Max(0, NUD_Scan_START.Value - 1)), CSng(Math.Min(NUD_Scan_END.Value, lo_RAMA.Nbpix) - Math.Max(0, NUD_Scan_START.Value - 1)), 0, 0)
                If lemask(i) = 1 Then
                    num_profile += 1
                    Chart_prof.Series.Add(num_profile)

                    Dim tb_y_values_bis(S_fin - S_deb) As Single
                    Dim tb_x_values_bis(S_fin - S_deb) As Single

                    If diag3D = True Then
                        For j = S_deb To S_fin
                            tb_x_values_bis(j - S_deb) = lo_RAMA.x_profile(j)
                            lo_RAMA.indice_profile_courant = i
                            My.Forms.Raman_Form.Correction()
                            tb_y_values_bis(j - S_deb) = lo_RAMA.y_profile_Cor(j)
                        Next
                        min_value_Y = tb_y_values_bis.Min
                        max_value_Y = tb_y_values_bis.Max
                        All_min_value_Y = Math.Min(tb_y_values_bis.Min, All_min_value_Y)
                        All_max_value_Y = Math.Max(tb_y_values_bis.Max, All_max_value_Y)
                    Else
                        For j = S_deb To S_fin
                            tb_x_values_bis(j - S_deb) = lo_RAMA.x_profile(j)
                            lo_RAMA.indice_profile_courant = i
                            My.Forms.Raman_Form.Correction()
                            tb_y_values_bis(j - S_deb) = lo_RAMA.y_profile_Cor(j)
                        Next
                        min_value_Y = tb_y_values_bis.Min
                        max_value_Y = tb_y_values_bis.Max
                        Dim max_y_profile As Single = tb_y_values_bis.Max

                        For j = S_deb To S_fin
                            tb_x_values_bis(j - S_deb) = lo_RAMA.x_profile(j)
                            lo_RAMA.indice_profile_courant = i
                            My.Forms.Raman_Form.Correction()
                            tb_y_values_bis(j - S_deb) = lo_RAMA.y_profile_Cor(j) + (num_profile * max_value_Y) / 5
                            If tb_y_values_bis(j - S_deb) < All_min_value_Y Then All_min_value_Y = tb_y_values_bis(j - S_deb)
                            If tb_y_values_bis(j - S_deb) > All_max_value_Y Then All_max_value_Y = tb_y_values_bis(j - S_deb)
                        Next

                        min_value_Y = tb_y_values_bis.Min
                        max_value_Y = tb_y_values_bis.Max
                    End If

                    Chart_prof.Series.Item(num_profile).Points.DataBindXY(tb_x_values_bis, tb_y_values_bis)
                    For j = 0 To tb_y_values_bis.Length - 1
                        Dim la_couleur = Map_colorbar(min_value_Y, max_value_Y, tb_y_values_bis(j), tb_colorbar, tb_intervals, colorbar_prof_multigraph.progression_type)
                        Chart_prof.Series.Item(num_profile).Points(j).Color = la_couleur
                    Next
                End If
            Next
        End If

        ' Every point of every series is coloured again against the overall Y bounds, so a given
        ' colour means the same value on all curves.
        For i = 0 To Chart_prof.Series.Count - 1
            For k = 0 To Chart_prof.Series(i).Points.Count - 1
                Dim la_couleur = Map_colorbar(All_min_value_Y, All_max_value_Y, CType(Chart_prof.Series(i).Points(k).YValues(0), Single), tb_colorbar, tb_intervals, colorbar_prof_multigraph.progression_type)
                Chart_prof.Series(i).Points(k).Color = la_couleur
            Next
        Next

        fin_PGB()


        ' num_profile ends at Series.Count minus 1; when nothing was plotted it is -1 and this
        ' loop does not run.
        For i = 0 To num_profile
            Select Case charttype
                Case "Histogram"
                    Chart_prof.Series(i).ChartType = SeriesChartType.Column
                Case "Histogram + Points"
                    Chart_prof.Series(i).ChartType = SeriesChartType.Column
                    ' Markers are set only for the types that include points, using the marker
                    ' thickness box.
                    Chart_prof.Series(i).MarkerSize = NUD_marker_thickness.Value
                    Chart_prof.Series(i).MarkerStyle = MarkerStyle.Circle
                Case "Line"
                    Chart_prof.Series(i).ChartType = SeriesChartType.Line
                Case "Points"
                    Chart_prof.Series(i).ChartType = SeriesChartType.Point
                    Chart_prof.Series(i).MarkerSize = NUD_marker_thickness.Value
                    Chart_prof.Series(i).MarkerStyle = MarkerStyle.Circle
                Case "Line + Points"
                    Chart_prof.Series(i).ChartType = SeriesChartType.Line
                    Chart_prof.Series(i).MarkerSize = NUD_marker_thickness.Value
                    Chart_prof.Series(i).MarkerStyle = MarkerStyle.Circle
                Case "Area"
                    Chart_prof.Series(i).ChartType = SeriesChartType.Area
                Case "Spline"
                    Chart_prof.Series(i).ChartType = SeriesChartType.Spline
                Case "Spline Area"
                    Chart_prof.Series(i).ChartType = SeriesChartType.SplineArea
            End Select

            Chart_prof.Series(i).BorderWidth = NUD_line_thickness.Value
        Next

        Chart_prof.ChartAreas.Item(0).Area3DStyle.Enable3D = diag3D
        Chart_prof.ChartAreas.Item(0).BackColor = Color.Transparent
        Dim couleurgrid As Color
        If diag3D = False Then
            Chart_prof.ChartAreas.Item(0).AxisX.MinorGrid.Enabled = True
            Chart_prof.ChartAreas.Item(0).AxisY.MinorGrid.Enabled = True
            couleurgrid = Color.DimGray
        Else
            couleurgrid = Color.DimGray
            Chart_prof.ChartAreas.Item(0).AxisX.MinorGrid.Enabled = True
            Chart_prof.ChartAreas.Item(0).AxisY.MinorGrid.Enabled = True

            ' The value of NUD_Inclinaison ends up as the 3D inclination and NUD_Rotation as the
            ' 3D rotation, going through the swapped local names.
            Chart_prof.ChartAreas.Item(0).Area3DStyle.Inclination = Rotation3D
            Chart_prof.ChartAreas.Item(0).Area3DStyle.Rotation = Inclinaison3D
            Chart_prof.ChartAreas.Item(0).Area3DStyle.PointGapDepth = Gap3D
            Chart_prof.ChartAreas.Item(0).Area3DStyle.PointDepth = Point3D
        End If
        Chart_prof.ChartAreas.Item(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        ' Axis labels use three quarters of the title size, rounded by CInt to the nearest even
        ' number on a tie: a size of 14 gives 10.5, which becomes 10.
        Chart_prof.ChartAreas.Item(0).AxisX.LabelStyle.Font = New Font("Arial", CInt(font_size * 0.75), FontStyle.Bold)
        Chart_prof.ChartAreas.Item(0).AxisX.Title = Titreaxe_x
        Chart_prof.ChartAreas.Item(0).AxisX.TitleFont = New Font("Arial", font_size, FontStyle.Bold)
        Chart_prof.ChartAreas.Item(0).AxisX.TitleForeColor = Color.GhostWhite
        Chart_prof.ChartAreas.Item(0).AxisX.LabelStyle.Format = "F1"

        Chart_prof.ChartAreas.Item(0).AxisX.MajorGrid.LineColor = couleurgrid
        Chart_prof.ChartAreas.Item(0).AxisX.MajorGrid.LineWidth = 1
        Chart_prof.ChartAreas.Item(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas.Item(0).AxisX.MinorGrid.LineColor = couleurgrid
        Chart_prof.ChartAreas.Item(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas.Item(0).AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        Chart_prof.ChartAreas.Item(0).AxisX.LineColor = couleurgrid

        Chart_prof.ChartAreas.Item(0).AxisY.MajorGrid.LineColor = couleurgrid
        Chart_prof.ChartAreas.Item(0).AxisY.MajorGrid.LineWidth = 1
        Chart_prof.ChartAreas.Item(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas.Item(0).AxisY.MinorGrid.LineColor = couleurgrid
        Chart_prof.ChartAreas.Item(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
        Chart_prof.ChartAreas.Item(0).AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        Chart_prof.ChartAreas.Item(0).AxisY.LineColor = couleurgrid
        Chart_prof.ChartAreas.Item(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        Chart_prof.ChartAreas.Item(0).AxisY.LabelStyle.Font = New Font("Arial", CInt(font_size * 0.75), FontStyle.Bold)
        Chart_prof.ChartAreas.Item(0).AxisY.Title = Titreaxe_y
        Chart_prof.ChartAreas.Item(0).AxisY.TitleFont = New Font("Arial", font_size, FontStyle.Bold)
        Chart_prof.ChartAreas.Item(0).AxisY.TitleForeColor = Color.GhostWhite
        ' Each axis can be hidden on its own through its checkbox.
        If CB_show_X.Checked = True Then
            Chart_prof.ChartAreas.Item(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
        Else
            Chart_prof.ChartAreas.Item(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.False
        End If
        If CB_show_Y.Checked = True Then
            Chart_prof.ChartAreas.Item(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
        Else
            Chart_prof.ChartAreas.Item(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.False
        End If

        Chart_prof.ChartAreas.Item(0).BorderWidth = 0
        Chart_prof.ChartAreas.Item(0).BorderColor = Color.GhostWhite
        Chart_prof.ChartAreas.Item(0).BackSecondaryColor = Color.Red
        Chart_prof.BackColor = Color.Transparent
        Chart_prof.Visible = True
    End Sub

    ''' <summary>
    ''' Saves the chart as an image with light colours for print, then gives the screen colours
    ''' back.
    ''' </summary>
    Private Sub save_as_png()

        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.InitialDirectory = DirName_TORVATRO
        SaveFileDialog1.FileName = "Graph_profile.png"

        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim fileName As String = System.IO.Path.GetFullPath(SaveFileDialog1.FileName)
            ' The screen theme uses light text on a transparent background; a white background
            ' with dark axis text and light grey grid lines is set for the saved picture.
            Chart_prof.BackColor = Color.White
            Dim coulo_axis As Color
            coulo_axis = Color.FromArgb(255, 38, 46, 54)
            Dim coulo_grid As Color
            coulo_grid = Color.LightGray
            Chart_prof.ChartAreas.Item(0).AxisX.LabelStyle.ForeColor = coulo_axis
            Chart_prof.ChartAreas.Item(0).AxisX.TitleForeColor = coulo_axis

            Chart_prof.ChartAreas.Item(0).AxisX.MajorGrid.LineColor = coulo_grid
            Chart_prof.ChartAreas.Item(0).AxisX.MajorTickMark.LineColor = coulo_axis
            Chart_prof.ChartAreas.Item(0).AxisX.MinorGrid.LineColor = coulo_grid
            Chart_prof.ChartAreas.Item(0).AxisX.MajorTickMark.LineColor = coulo_axis
            Chart_prof.ChartAreas.Item(0).AxisX.LineColor = coulo_grid

            Chart_prof.ChartAreas.Item(0).AxisY.MajorGrid.LineColor = coulo_grid
            Chart_prof.ChartAreas.Item(0).AxisY.MajorTickMark.LineColor = coulo_axis
            Chart_prof.ChartAreas.Item(0).AxisY.MinorGrid.LineColor = coulo_grid
            Chart_prof.ChartAreas.Item(0).AxisY.MajorTickMark.LineColor = coulo_axis
            Chart_prof.ChartAreas.Item(0).AxisY.LineColor = coulo_grid
            Chart_prof.ChartAreas.Item(0).AxisY.LabelStyle.ForeColor = coulo_axis
            Chart_prof.ChartAreas.Item(0).AxisY.TitleForeColor = coulo_axis

            Chart_prof.ChartAreas.Item(0).BorderColor = coulo_axis
            Chart_prof.ChartAreas.Item(0).BackColor = Color.Transparent

            ' Pending paint messages are processed so the chart shows the export colours before it
            ' is copied to the bitmap.
            Application.DoEvents()

            Using bm As New Bitmap(Chart_prof.Width, Chart_prof.Height, Imaging.PixelFormat.Format32bppArgb)
                Chart_prof.DrawToBitmap(bm, New Rectangle(0, 0, Chart_prof.Width, Chart_prof.Height))
                ' Save with no format argument uses the PNG encoder, since a bitmap made in memory
                ' has no encoder of its own.
                bm.Save(fileName)
            End Using
            Chart_prof.BackColor = Color.Transparent
            Application.DoEvents()

            Dim i = New MessageBox("The graphic has been saved", False, False, "info")
            Dim resulti = i.ShowDialog()
            If resulti = DialogResult.Yes Then
            ElseIf resulti = DialogResult.No Then
            End If

            ' redraw rebuilds the chart and sets back the light-on-dark axis and grid colours that
            ' were changed for the export.
            redraw()
        End If
    End Sub
    ''' <summary>
    ''' Passes the current colour bar to the Colorbars dialog through lacolorbaractuelle and reads
    ''' the result from lacolorbar once the modal dialog closes; only the button image is updated
    ''' here, and the chart takes on the new colours at the next redraw.
    ''' </summary>
    Private Sub btn_Prof_multigraph_colorbar_Click(sender As Object, e As EventArgs) Handles btn_Prof_multigraph_colorbar.Click
        lacolorbaractuelle = colorbar_prof_multigraph
        Colorbars.ShowDialog()
        colorbar_prof_multigraph = lacolorbar  ' je remonte lacolorbar dans la colorbar actuellement utilisée
        btn_Prof_multigraph_colorbar.BackgroundImage = colorbar_prof_multigraph.Image_Colorbar_H
    End Sub

    Private Sub NUD_Scan_END_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NUD_Scan_END.ValueChanged
        ' The minimum step keeps the plot near 120 profiles at most: start 1 and end 601 give
        ' 600/120 = 5. Convert.ToInt32 rounds a Decimal to the nearest even number on a tie, so
        ' 2.5 gives 2.
        NUD_step_scans.Minimum = Math.Max(1, Convert.ToInt32(((NUD_Scan_END.Value - NUD_Scan_START.Value) / 120)))
        Dim Truc = Convert.ToInt32(NUD_step_scans.Value)
        NUD_step_scans.Value = Math.Min(NUD_Scan_END.Value, Truc)
        ' For a range under 60 the minimum step works out to 1, so the step can be set back to 1
        ' without going below Minimum.
        If CInt(NUD_Scan_END.Value - NUD_Scan_START.Value) < 60 Then
            NUD_step_scans.Value = 1
        End If
    End Sub

    Private Sub NUD_Scan_START_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NUD_Scan_START.ValueChanged
        ' Same minimum-step rule as for the end box, so changing either end of the range keeps the
        ' step limit current.
        NUD_step_scans.Minimum = Math.Max(1, Convert.ToInt32(((NUD_Scan_END.Value - NUD_Scan_START.Value) / 120)))
        If CInt(NUD_Scan_END.Value - NUD_Scan_START.Value) < 60 Then
            NUD_step_scans.Value = 1
        End If
    End Sub

    Private Sub CheckBox_3D_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_3D.CheckedChanged
        ' Turning 3D on or off sets the chart type back to the third entry and links Y axis
        ' visibility to the 3D state.
        CB_charttype.SelectedItem = CB_charttype.Items(2)
        If CheckBox_3D.Checked Then
            CB_show_Y.Checked = True
        Else
            CB_show_Y.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The three checkboxes share this handler, and the axis panel is enabled only when the custom
    ''' scale is checked.
    ''' </summary>
    Private Sub CB_custom_scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_scale.CheckedChanged, CB_show_X.CheckedChanged, CB_show_Y.CheckedChanged
        If CB_custom_scale.Checked Then
            Panel_axis.Enabled = True
        Else
            Panel_axis.Enabled = False
        End If
    End Sub
    Private Sub Btn_Redraw_Click(sender As Object, e As EventArgs) Handles Btn_Redraw.Click
        redraw()
    End Sub


    Private Sub btn_savegraphinstantplot_Click(sender As Object, e As EventArgs) Handles btn_savegraphinstantplot.Click
        save_as_png()
    End Sub

    ''' <summary>
    ''' The custom list box can be edited only while the custom range option is checked.
    ''' </summary>
    Private Sub CB_cutom_range_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_range.CheckedChanged
        If CB_custom_range.Checked Then
            TB_custom_range.Enabled = True
        Else
            TB_custom_range.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the plotted series as a space-separated text table: a header with X and one "Prof.N"
    ''' column per series, then one row per point. X values come from the first series, which
    ''' matches the others because redraw gives every series the same x window. Values are rounded
    ''' to 5 decimals and formatted in the current culture.
    ''' </summary>
    Private Sub btn_EXport_Several_Maps_Values_Click(sender As Object, e As EventArgs) Handles btn_EXport_Several_Maps_Values.Click
        SaveFileDialog1.Filter = "txt files (*.txt)|*.txt"
        SaveFileDialog1.InitialDirectory = DirName_TORVATRO
        SaveFileDialog1.FileName = "Graph_profile.txt"
        Dim fileName As String
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            fileName = System.IO.Path.GetFullPath(SaveFileDialog1.FileName)
            Using sw As New IO.StreamWriter(fileName)
            sw.WriteLine("File generated by TORVATRO-software")
            Dim break As String
            break = "X "

            For i = 0 To Chart_prof.Series.Count - 1
                break += "Prof." + (i + 1).ToString + " "
            Next
            sw.WriteLine(break)
            Dim vlong_of_file As Integer = Chart_prof.Series(0).Points.Count
            debut_PGB("Writing txt file", 0, 0)
            For i_points = 0 To vlong_of_file - 1
                ' The progress bar is refreshed for every written row.
                active_PGB(i_points, vlong_of_file, 0, 0)
                Dim newline As String
                newline = ""
                newline += Math.Round(Chart_prof.Series(0).Points(i_points).XValue, 5).ToString + " "
                ' Y values go into columns in series order, which is the order the profiles were
                ' plotted.
                For Each serie In Chart_prof.Series
                    newline += Math.Round(serie.Points(i_points).YValues(0), 5).ToString + " "
                Next
                sw.WriteLine(newline)
            Next
            End Using
            fin_PGB()
            Dim box = New MessageBox("The file has been saved", False, False, "succes")
            Dim resulti = box.ShowDialog()
            If resulti = DialogResult.Yes Then
            ElseIf resulti = DialogResult.No Then
            End If

        End If
    End Sub


End Class

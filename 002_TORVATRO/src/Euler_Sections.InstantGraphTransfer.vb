' Lets the user pick a line or circle on an Euler section figure with mouse clicks, then sends the
' intensities sampled along it to the instantgraph form's chart, grid and statistic labels. The
' two handlers share the fields nbclick, ix1, iy1, ix2 and iy2. The click handler runs a two-click
' cycle: the first click stores the start point, and the second fixes the end point, samples the
' section through Get_Status_Info, drops repeated samples, and plots the kept intensities with
' mean and standard deviation lines. Between the two clicks, the mouse-move handler draws a
' preview from the stored start point; resetting ix1 and iy1 to 0 after the second click stops
' that preview.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one click at figure position (xx, yy) on figure num_fig. nbclick decides whether
    ''' this click starts a selection or completes it, and only a completing click fills the chart
    ''' and grid. Outside the Select, the axis and grid styling runs after Case 1 and Case 2 but not
    ''' after Case 0.
    ''' </summary>
    Private Sub transfert_to_instantgraph(xx As Single, yy As Single, num_fig As Integer)

        ' The mode is compared as plain text against "Free Line", "Horizontal Line", "Vertical
        ' Line" and "Free Circle"; any other item makes the click do nothing.
        Dim drawmode As String = instantgraph.CB_drawmode.SelectedItem
        Dim Val_Ang0_ref As Single
        Dim Val_Ang1_ref As Single
        Dim Val_Ang2_ref As Single
        Dim Val_Ang3_ref As Single
        Dim Val_Ang0_ref_old As Single
        Dim Val_Ang1_ref_old As Single
        Dim Val_Ang2_ref_old As Single
        Dim Measure_old As Single = Single.NaN
        Dim Nbreal As Integer
        Dim sens As Integer
        ' These start values lie outside the usual intensity range, so the first sample read in
        ' the loop replaces both of them.
        Dim maxint As Single = -1000
        Dim minint As Single = 100000
        Dim CI_adapted_color As Color
        Dim somme As Single = 0
        Dim Measure As Single
        Dim ixx As Single
        Dim iyy As Single
        Dim firstlevelintensity As Single
        Dim lastlevelintensity As Single
        ' This 3-point font draws the small "o" marker at every ordinary sample; its text size is
        ' also used to centre every label.
        Using Drawing_FontL As New Font(lo_ODF_Sections.Les_Sections(num_fig).Ecriture_FontName, 3, FontStyle.Regular)
        Using Drawing_Font As New Font(lo_ODF_Sections.Les_Sections(num_fig).Ecriture_FontName, 8, FontStyle.Regular) ' we initialize the font to write the number of the discret point
        ' Pas is the angular tolerance used below to decide that two consecutive samples fall in
        ' the same cell.
        Dim Pas As Single = lo_ODF_Sections.Les_Sections(num_fig).Pas_Ang1
        Dim Type As Integer = lo_ODF_Sections.Type

        Dim location As PointF
        location.X = xx
        location.Y = yy

        ' The first and last contour levels bound the colour scale that jetcolorbar uses for
        ' points and labels.
        firstlevelintensity = lo_ODF_Sections.Les_Sections(num_fig).Levels(0)
        lastlevelintensity = lo_ODF_Sections.Les_Sections(num_fig).Levels(lo_ODF_Sections.Les_Sections(num_fig).Nb_Niveaux - 1)


        With instantgraph
            ' nbclick is a field, so it remembers the click count between calls. A call that
            ' leaves early through one of the j = 0 checks keeps nbclick at 2, so the next click
            ' wraps it to 0 and is absorbed by Case 0.
            nbclick = nbclick + 1
            If nbclick > 2 Then
                nbclick = 0
            End If

            Select Case nbclick
                Case 1
                    ix1 = xx
                    iy1 = yy
                    ' A first click counts only in one of the four known modes; otherwise the
                    ' counter goes back to 0 so the next click starts over.
                    If drawmode = "Free Line" Or drawmode = "Horizontal Line" Or drawmode = "Vertical Line" Or drawmode = "Free Circle" Then
                        ix1 = xx
                        iy1 = yy
                    Else
                        nbclick = 0
                        Exit Sub
                    End If

                    ' Each new selection clears the previous plot and leaves one empty series,
                    ' Series(0), for the samples.
                    .Chart1.Series.Clear()
                    .Chart1.Legends.Clear()
                    .Chart1.Series.Add(0)
                Case 2
                    '----------------drawing lines------------------------------------------------
                    If drawmode = "Free Line" Then
                        ix2 = xx
                        iy2 = yy
                    ElseIf drawmode = "Horizontal Line" Then
                        ix2 = xx
                        iy2 = iy1
                    ElseIf drawmode = "Vertical Line" Then
                        ix2 = ix1
                        iy2 = yy
                    ElseIf drawmode = "Free Circle" Then
                        ix2 = xx
                        iy2 = yy
                    Else
                        nbclick = 0
                        Exit Sub
                    End If

                    ' let's make the section file
                    Using g1 As Graphics = FlowLayoutPanel1.Controls(num_fig).CreateGraphics()
                    ' Refresh erases the preview line drawn by the mouse-move handler before the
                    ' sample markers are drawn over the figure.
                    FlowLayoutPanel1.Controls(num_fig).Refresh()

                    ' to replace points in the good way
                    Dim Dx As Single = 1
                    ' With Dx, Dy and Dz all 1, the divisions and products below leave coordinates
                    ' in figure pixels, so one step is one pixel along the longer axis.
                    Dim Dy As Single = 1
                    Dim Dz As Single = 1

                    Dx = 1

                    ' The pixel spans in x and y. For a line, the longer span sets the sample
                    ' count; for example, from (10, 50) to (40, 35) gives 30 and 15, so Nbreal is
                    ' 30.
                    Dim Nbrea1 As Integer = Abs(ix2 - ix1) / Dx / Dy
                    Dim Nbrea2 As Integer = Abs(iy2 - iy1) / Dx / Dz
                    If instantgraph.RB_Online.Checked = True Then Nbreal = Math.Max(Nbrea1, Nbrea2)
                    ' A circle is always sampled at 360 points, one per degree.
                    If instantgraph.RB_OnCircle.Checked = True Then Nbreal = 360

                    Dim i As Integer

                    ' The tests run in order and the last true one wins. For a vertical upward
                    ' line (equal x, smaller y), sens ends as 4, and the zero x span keeps ixx
                    ' fixed. When both clicks coincide in line mode, Nbreal is 0, so the loop does
                    ' not run and the j = 0 check after it ends the call.
                    If ix2 >= ix1 And iy2 <= iy1 Then sens = 1
                    If ix2 >= ix1 And iy2 >= iy1 Then sens = 2
                    If ix2 <= ix1 And iy2 >= iy1 Then sens = 3
                    If ix2 <= ix1 And iy2 <= iy1 Then sens = 4
                    If ix2 = ix1 And iy2 = iy1 Then sens = 5

                    If instantgraph.RB_OnCircle.Checked = True Then sens = 6

                    '----------------drawing number-------------------------------------------------
                    Dim Values(Nbreal - 1) As Single
                    Dim Abscisse(Nbreal - 1) As Single

                    Dim textSize As New SizeF

                    ' The text size of "o" is subtracted from each point so that the marker is
                    ' centred on the sample position.
                    textSize = g1.MeasureString("o", Drawing_FontL)

                    Dim j As Integer = 0
                    .DataGridView1.RowCount = Nbreal
                    .DataGridView1.ColumnCount = 3
                    For i = 0 To Nbreal - 1
                        Abscisse(i) = i


                        ' The longer axis advances one pixel per step, and the other advances by
                        ' the ratio of the spans. In the 30-by-15 example with sens 1, i = 4 gives
                        ' ixx = 14 and iyy = 50 - 0.5 * 4 = 48. The loop stops at i = Nbreal - 1,
                        ' so the sample at the end point itself is not taken.
                        Select Case sens

                            Case 1 'sens ix2>ix1 et iy2<iy1
                                If Nbrea1 >= Nbrea2 Then
                                    ixx = ix1 / Dx + (Dy * i)
                                    iyy = iy1 / Dx - (Dz * Nbrea2 / Nbrea1 * i)
                                Else
                                    ixx = ix1 / Dx + (Dy * Nbrea1 / Nbrea2 * i)
                                    iyy = iy1 / Dx - (Dz * i)
                                End If
                            Case 2
                                If Nbrea1 >= Nbrea2 Then
                                    ixx = ix1 / Dx + (Dy * i)
                                    iyy = iy1 / Dx + (Dz * Nbrea2 / Nbrea1 * i)
                                Else
                                    ixx = ix1 / Dx + (Dy * Nbrea1 / Nbrea2 * i)
                                    iyy = iy1 / Dx + (Dz * i)
                                End If
                            Case 3
                                If Nbrea1 >= Nbrea2 Then
                                    ixx = ix1 / Dx - (Dy * i)
                                    iyy = iy1 / Dx + (Dz * Nbrea2 / Nbrea1 * i)
                                Else
                                    ixx = ix1 / Dx - (Dy * Nbrea1 / Nbrea2 * i)
                                    iyy = iy1 / Dx + (Dz * i)
                                End If
                            Case 4
                                If Nbrea1 >= Nbrea2 Then
                                    ixx = ix1 / Dx - (Dy * i)
                                    iyy = iy1 / Dx - (Dz * Nbrea2 / Nbrea1 * i)
                                Else
                                    ixx = ix1 / Dx - (Dy * Nbrea1 / Nbrea2 * i)
                                    iyy = iy1 / Dx - (Dz * i)
                                End If

                            Case 6 ' circle

                                If drawmode = "Free Circle" Then
                                    Dim a As Single
                                    Dim b As Single
                                    a = ix1
                                    b = iy1
                                    Dim R As Single
                                    R = Math.Sqrt(((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2)) / Dx
                                    ' Points go counterclockwise in maths terms around the first
                                    ' click at (a, b), with the radius set by the second click.
                                    ' For example, a centre at (100, 100) and a second click at
                                    ' (130, 140) give R = 50.
                                    ixx = R * Math.Cos((2 * Math.PI / Nbreal) * i) + a / Dx
                                    iyy = R * Math.Sin((2 * Math.PI / Nbreal) * i) + b / Dx
                                End If


                        End Select

                        ' Labels 1, 2 and 3 mark the start, one third and two thirds of the path.
                        ' With Nbreal = 30, these are i = 0, CInt(29 / 3) = 10 and CInt(58 / 3) =
                        ' 19; with 360 points, they are 0, 120 and 239.
                        If i = 0 Then
                            g1.DrawString("1", Drawing_Font, New SolidBrush(Color.OrangeRed), New Point(CInt(ixx * Dx - textSize.Width / 2.0F), CInt(iyy * Dx - textSize.Height / 2.0F)))
                        ElseIf i = CInt((Nbreal - 1) / 3) Then
                            g1.DrawString("2", Drawing_Font, New SolidBrush(Color.OrangeRed), New Point(CInt(ixx * Dx - textSize.Width / 2.0F), CInt(iyy * Dx - textSize.Height / 2.0F)))
                        ElseIf i = CInt((Nbreal - 1) * 2 / 3) Then
                            g1.DrawString("3", Drawing_Font, New SolidBrush(Color.OrangeRed), New Point(CInt(ixx * Dx - textSize.Width / 2.0F), CInt(iyy * Dx - textSize.Height / 2.0F)))
                        Else
                            g1.DrawString("o", Drawing_FontL, Brushes.GhostWhite, New Point(CInt(ixx * Dx - textSize.Width / 2.0F), CInt(iyy * Dx - textSize.Height / 2.0F)))
                        End If

                        .Chart1.Legends.Clear()
                        .Chart1.Series(0).Item("PixelPointWidth") = "20"
                        ' The two angles and the intensity (Val_Ang1_ref) tested and plotted below
                        ' are read through this call for the current sample position.
                        lo_ODF_Sections.Les_Sections(num_fig).Get_Status_Info(CB_Cylindrical_Sections.Checked, ixx, iyy, Val_Ang2_ref, Val_Ang0_ref, Val_Ang1_ref)

                        ' A tested angle of -0.9 or lower sends the sample to the Else branch,
                        ' where it is plotted as a black zero.
                        If Val_Ang2_ref > -0.9 And Val_Ang0_ref > -0.9 And Val_Ang3_ref > -0.9 Then

                            ' Type selects which Euler angle is fixed for the section; this sets
                            ' the column order in the grid and the old-value slots used for the
                            ' repeat test.
                            Select Case Type

                                Case 0

                                    ' A sample is dropped when both angles stay within Pas of the
                                    ' last kept sample and the intensity matches to two decimals.
                                    ' For example, with Pas = 5, a kept sample at angles 10 and 20
                                    ' with intensity 1.23 makes a sample at 12 and 22 with
                                    ' intensity 1.234 a repeat. This stops one grid cell from
                                    ' being plotted once per pixel.
                                    If Abs(Val_Ang2_ref_old - Val_Ang0_ref) < Pas And Abs(Val_Ang0_ref_old - Val_Ang2_ref) < Pas And Math.Round(Measure_old, 2) = Math.Round(Val_Ang1_ref, 2) Then

                                    Else
                                        ' j counts plotted points. Each branch that adds a chart
                                        ' point also increments j, so the chart's point count
                                        ' equals j and ElementAt(j - 1) is the point just added.
                                        j = j + 1
                                        Measure = Val_Ang1_ref
                                        Values(j - 1) = Val_Ang1_ref ' around 0 the values intensities

                                        CI_adapted_color = jetcolorbar(firstlevelintensity, lastlevelintensity, Val_Ang1_ref)

                                        .Chart1.Series(0).Points.AddY(Measure)
                                        .Chart1.Series(0).Points.ElementAt(j - 1).Color = CI_adapted_color
                                        .DataGridView1.Rows(j - 1).Cells(0).Value = Math.Round(Val_Ang2_ref, 1)
                                        .DataGridView1.Rows(j - 1).Cells(1).Value = Math.Round(Val_Ang0_ref, 1)
                                        .DataGridView1.Rows(j - 1).Cells(2).Value = Math.Round(Measure, 2)

                                        ' The rounded angles of the kept sample become the
                                        ' reference for the next repeat test. Each slot is
                                        ' compared against the same angle it was stored from.
                                        Val_Ang0_ref_old = Math.Round(Val_Ang2_ref, 0)
                                        Val_Ang1_ref_old = Math.Round(lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0, 0)
                                        Val_Ang2_ref_old = Math.Round(Val_Ang0_ref, 0)
                                        Measure_old = Measure
                                    End If

                                Case 1

                                    ' Same repeat test as for Type 0, but the two angles are held
                                    ' in the slots Val_Ang1_ref_old and Val_Ang2_ref_old.
                                    If Abs(Val_Ang1_ref_old - Val_Ang0_ref) < Pas And Abs(Val_Ang2_ref_old - Val_Ang2_ref) < Pas And Math.Round(Measure_old, 2) = Math.Round(Val_Ang1_ref, 2) Then

                                    Else
                                        j = j + 1
                                        Measure = Val_Ang1_ref
                                        Values(j - 1) = Val_Ang1_ref ' around 0 the values intensities

                                        CI_adapted_color = jetcolorbar(firstlevelintensity, lastlevelintensity, Val_Ang1_ref)

                                        .Chart1.Series(0).Points.AddY(Measure)
                                        .Chart1.Series(0).Points.ElementAt(j - 1).Color = CI_adapted_color
                                        .DataGridView1.Rows(j - 1).Cells(0).Value = Math.Round(Val_Ang0_ref, 1)
                                        .DataGridView1.Rows(j - 1).Cells(1).Value = Math.Round(Val_Ang2_ref, 1)
                                        .DataGridView1.Rows(j - 1).Cells(2).Value = Math.Round(Measure, 2)

                                        Val_Ang0_ref_old = Math.Round(lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0, 0)
                                        Val_Ang1_ref_old = Math.Round(Val_Ang0_ref, 0)
                                        Val_Ang2_ref_old = Math.Round(Val_Ang2_ref, 0)
                                        Measure_old = Measure
                                    End If

                                Case 2

                                    ' Same repeat test, with the angles held in Val_Ang1_ref_old
                                    ' and Val_Ang0_ref_old.
                                    If Abs(Val_Ang1_ref_old - Val_Ang0_ref) < Pas And Abs(Val_Ang0_ref_old - Val_Ang2_ref) < Pas And Math.Round(Measure_old, 2) = Math.Round(Val_Ang1_ref, 2) Then

                                    Else
                                        j = j + 1
                                        Measure = Val_Ang1_ref
                                        Values(j - 1) = Val_Ang1_ref ' around 0 the values intensities

                                        CI_adapted_color = jetcolorbar(firstlevelintensity, lastlevelintensity, Val_Ang1_ref)
                                        .Chart1.Series(0).Points.AddY(Measure)
                                        .Chart1.Series(0).Points.ElementAt(j - 1).Color = CI_adapted_color
                                        .DataGridView1.Rows(j - 1).Cells(0).Value = Math.Round(Val_Ang2_ref, 1)
                                        .DataGridView1.Rows(j - 1).Cells(1).Value = Math.Round(Val_Ang0_ref, 1)
                                        .DataGridView1.Rows(j - 1).Cells(2).Value = Math.Round(Measure, 2)

                                        Val_Ang0_ref_old = Math.Round(Val_Ang2_ref, 0)
                                        Val_Ang1_ref_old = Math.Round(Val_Ang0_ref, 0)
                                        Val_Ang2_ref_old = Math.Round(lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0, 0)
                                        Measure_old = Measure
                                    End If
                            End Select

                            ' we write the intensities of each point.	

                        Else

                            ' The sample is still counted and plotted, so the point indices stay
                            ' aligned with j, but its grid row is left blank.
                            Measure = 0
                            j = j + 1
                            Values(j - 1) = 0 ' around 0 the values intensities
                            .Chart1.Series(0).Points.AddY(Measure)
                            .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = Color.Black
                        End If

                        ' Measure_old starts as NaN, so the first sample is always kept and j is
                        ' at least 1 here.
                        If j = 0 Then
                            Exit Sub
                        End If

                        ' The extremes and the sum read Val_Ang1_ref on every pass, so they
                        ' include dropped repeats and black-zero samples, not only the kept
                        ' values.
                        If maxint < Val_Ang1_ref Then
                            maxint = Val_Ang1_ref
                        End If

                        If minint > Val_Ang1_ref Then
                            minint = Val_Ang1_ref
                        End If
                        somme += Val_Ang1_ref

                    Next
                    ' The headers follow the column order written in the loop, and the label names
                    ' the angle that Type holds fixed.
                    Select Case Type

                        Case 0

                            .DataGridView1.Columns.Item(0).HeaderText = "Phi1"
                            .DataGridView1.Columns.Item(1).HeaderText = "Phi2"
                            .DataGridView1.Columns.Item(2).HeaderText = "Int."
                            .Lbl_hkl_section.Text = "Euler section : Phi = " & lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0.ToString

                        Case 1

                            .DataGridView1.Columns.Item(0).HeaderText = "Phi"
                            .DataGridView1.Columns.Item(1).HeaderText = "Phi2"
                            .DataGridView1.Columns.Item(2).HeaderText = "Int."
                            .Lbl_hkl_section.Text = "Euler section : Phi1 = " & lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0.ToString

                        Case 2

                            .DataGridView1.Columns.Item(0).HeaderText = "Phi1"
                            .DataGridView1.Columns.Item(1).HeaderText = "Phi"
                            .DataGridView1.Columns.Item(2).HeaderText = "Int."
                            .Lbl_hkl_section.Text = "Euler section : Phi2 = " & lo_ODF_Sections.Les_Sections(num_fig).Val_Ang0.ToString

                    End Select


                    If j = 0 Then
                        Exit Sub
                    End If

                    ' The grid shrinks from Nbreal rows to the j rows that were actually written.
                    .DataGridView1.RowCount = j

                    ' we draw the Max Min 
                    Dim result As statis
                    ' Passes the kept values together with j - 1, the index of the last filled
                    ' entry; the returned Moyenne and Ecartype feed the labels and the reference
                    ' lines.
                    result = calcecartype(Values, j - 1)

                    .Chart1.ChartAreas(0).AxisX.Title = "Points"
                    .Chart1.ChartAreas(0).AxisY.Title = "Intensity"
                    .Chart1.ChartAreas(0).AxisX.Maximum = j
                    .Chart1.ChartAreas(0).AxisX.Minimum = 1


                    ' The top of the Y axis is 10 % above the peak, rounded to two decimals; for
                    ' example, a maxint of 3.456 gives 3.8. A peak of 0.01 or less falls back to
                    ' 1.
                    If maxint > 0.01 Then
                        .Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(maxint * 1.1, 2)
                    Else
                        .Chart1.ChartAreas(0).AxisY.Maximum = 1
                    End If

                    .Chart1.ChartAreas(0).AxisY.Minimum = 0
                    Dim moy As Double
                    moy = somme / Nbreal
                    .lbl_Max.Text = "Maximum Value = " & Math.Round(maxint, 2).ToString
                    .lbl_min.Text = "Minimum Value = " & Math.Round(minint, 2).ToString
                    .lbl_total.Text = "Standard Deviation = " & Math.Round(result.Ecartype, 2).ToString
                    .lbl_average.Text = "Average Value = " & Math.Round(result.Moyenne, 2).ToString

                    ' About fifteen X-axis intervals across the points; for example, j = 30 gives
                    ' Round(29 / 15) = 2.
                    .Chart1.ChartAreas(0).AxisX.Interval = Math.Round(((j - 1) / 15), 0)
                    .Chart1.ChartAreas(0).AxisY.Interval = Math.Round(maxint / 15, 2)

                    .lbl_Max.Visible = True
                    .lbl_min.Visible = True
                    .lbl_total.Visible = True
                    .lbl_average.Visible = True
                    .lbl_Max.ForeColor = jetcolorbar(firstlevelintensity, lastlevelintensity, maxint)
                    Dim couleurmin As Color
                    ' The minimum label uses its jet colour lightened by 30 on each channel,
                    ' capped at 255, so dark colours stay readable.
                    couleurmin = Color.FromArgb(255, Math.Min(jetcolorbar(firstlevelintensity, lastlevelintensity, minint).R + 30, 255), Math.Min(jetcolorbar(firstlevelintensity, lastlevelintensity, minint).G + 30, 255), Math.Min(jetcolorbar(firstlevelintensity, lastlevelintensity, minint).B + 30, 255))
                    instantgraph.lbl_min.ForeColor = couleurmin
                    .lbl_total.ForeColor = Color.GhostWhite
                    .lbl_average.ForeColor = Color.GreenYellow
                    ' Series 1 and 2 are horizontal lines at the mean minus and plus one standard
                    ' deviation, and Series 3 is the mean. All three span x = 0 to j.
                    .Chart1.Series.Add(1)
                    .Chart1.Series.Add(2)
                    .Chart1.Series.Add(3)
                    .Chart1.Series(1).Points.AddXY(0, result.Moyenne - result.Ecartype)
                    .Chart1.Series(1).Points.AddXY(j, result.Moyenne - result.Ecartype)
                    .Chart1.Series(2).Points.AddXY(0, result.Moyenne + result.Ecartype)
                    .Chart1.Series(2).Points.AddXY(j, result.Moyenne + result.Ecartype)
                    .Chart1.Series(3).Points.AddXY(0, result.Moyenne)
                    .Chart1.Series(3).Points.AddXY(j, result.Moyenne)
                    .Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(1).Color = Color.GhostWhite
                    .Chart1.Series(2).Color = Color.GhostWhite
                    .Chart1.Series(3).Color = Color.GreenYellow
                    .Chart1.Series(1).BorderWidth = 2
                    .Chart1.Series(2).BorderWidth = 2
                    .Chart1.Series(3).BorderWidth = 4

                    ' Resetting the counter and the start point ends the cycle; with ix1 and iy1
                    ' at 0, the mouse-move preview stops until the next first click.
                    nbclick = 0

                    ix1 = 0
                    iy1 = 0
                    ' The samples are shown as separate circle markers, each coloured by its own
                    ' intensity.
                    .Chart1.Series(0).ChartType = SeriesChartType.Point
                    .Chart1.Series(0).MarkerStyle = MarkerStyle.Circle
                    .Chart1.Series(0).MarkerBorderColor = Color.Black
                    .Chart1.Series(0).MarkerSize = 7
                    .DataGridView1.Columns(0).Width = 50
                    .DataGridView1.Columns(1).Width = 50
                    .DataGridView1.Columns(2).Width = 50
                    instantgraph.Focus()
                    End Using
                ' Reached only when the count wrapped from 3 to 0, so this click is consumed
                ' without starting a new selection.
                Case 0
                    Exit Sub
            End Select
            ' The same light colour is applied to labels, ticks, titles, axis lines and the X grid
            ' after every first or second click.
            .Chart1.Series(0).SmartLabelStyle.CalloutLineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
            .DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Visible = True
            .Chart1.Visible = True

        End With
        End Using
        End Using
    End Sub
    ''' <summary>
    ''' Draws the preview of the current selection while the mouse moves. A start point counts as
    ''' set only when both ix1 and iy1 are positive, so a first click on row 0 or column 0 shows no
    ''' preview. ix2 and iy2 are overwritten here but are set again on the second click.
    ''' </summary>
    Private Sub transfert_to_instantgraph_mouse_move(xx As Single, yy As Single, num_fig As Integer)
        If ix1 > 0 And iy1 > 0 Then
            ix2 = xx
            iy2 = yy
            Using g1 As Graphics = FlowLayoutPanel1.Controls(num_fig).CreateGraphics()
            ' Refresh clears the previous preview, so only one line or circle is visible at a
            ' time; the drawing does not persist across later repaints.
            FlowLayoutPanel1.Controls(num_fig).Refresh()

            Dim Rect As Rectangle
            Dim drawmode As String = instantgraph.CB_drawmode.SelectedItem
            ' Horizontal and vertical modes draw along the axis through the start point, matching
            ' the end point that the second click will use.
            If instantgraph.RB_Online.Checked = True Then
                If drawmode = "Free Line" Then
                    g1.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)
                ElseIf drawmode = "Horizontal Line" Then
                    g1.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy1)
                ElseIf drawmode = "Vertical Line" Then
                    g1.DrawLine(Pens.GhostWhite, ix1, iy1, ix1, iy2)
                End If
            End If

            If instantgraph.RB_OnCircle.Checked = True Then
                If drawmode = "Free Circle" Then
                    g1.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)
                    ' The circle is centred on the first click, and the line to the cursor is its
                    ' radius. For example, a start at (100, 100) and a cursor at (130, 140) give a
                    ' width of 100 and a bounding box starting at (50, 50).
                    Rect.Width = 2.0 * Math.Sqrt(((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2))
                    Rect.Height = Rect.Width
                    Rect.X = CInt(ix1 - Rect.Width / 2.0)
                    Rect.Y = CInt(iy1 - Rect.Width / 2.0)
                    g1.DrawEllipse(Pens.GhostWhite, Rect)
                End If
            End If
            End Using
        End If
    End Sub

End Class

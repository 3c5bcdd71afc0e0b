' Turns two mouse clicks on a pole figure into an intensity profile shown in the instantgraph
' form. The first click fixes a start point, or the figure centre in the centre-based modes, and
' resets the chart. The second click fixes the end point and samples the figure along a line or a
' 360-step circle. It marks the samples on the figure panel and reads Phi, Psi and intensity for
' each through Get_Status_Info. Kept samples fill the grid and a coloured point series, and the
' statistics from calcecartype add mean and mean ± standard deviation lines plus summary labels.
' The shared fields nbclick, ix1, iy1, ix2 and iy2 carry the state from one call to the next.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Properties_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' xx and yy are the click position in the panel's pixel coordinates, and num_fig selects both
    ''' the pole figure in Les_figure_pole and the matching control in FlowLayoutPanel1. Each call
    ''' advances nbclick, so the method must be called once per click, in order.
    ''' </summary>
    Private Sub transfert_to_instantgraph(ByVal xx As Single, ByVal yy As Single, ByVal num_fig As Integer)

        Dim Drawing_Mode As String = instantgraph.CB_drawmode.SelectedItem
        Dim Increment_X As Single
        Dim Increment_Y As Single
        ' Sentinels for the running extremes: any intensity above -1000 or below 100000 replaces
        ' them on the first sample.
        Dim Imax As Single = -1000
        Dim Imin As Single = 100000
        Dim IntensityMean As Single = 0
        Dim IplotMin, IplotMax As Single
        Dim Imax_section As Single = -1000
        Dim Imin_section As Single = 100000
        Dim Phi_Max As Single = -1000
        Dim Phi_min As Single = 100000

        Dim direction_sect(2, 2) As Single

        Dim directionmax_sect(2, 2) As Single
        Dim Phi, Psi, Int As Single
        Dim x0, y0, z0, d, Int0 As Single
        ' The tiny 3-point font draws the unlabeled sample markers and also sets the size used to
        ' centre every marker, including the 8-point numbered ones.
        Dim myFont_Lit As New System.Drawing.Font(Lo_XIPF_Properties.Les_figure_pole(num_fig).Ecriture_FontName, 3, FontStyle.Regular)
        Dim myfont As New System.Drawing.Font(Lo_XIPF_Properties.Les_figure_pole(num_fig).Ecriture_FontName, 8, FontStyle.Regular)
        Dim Px As New System.Drawing.PointF
        Px.X = xx
        Px.Y = yy
        Dim xPole = Lo_XIPF_Properties.Les_figure_pole(num_fig).xm
        Dim yPole = Lo_XIPF_Properties.Les_figure_pole(num_fig).ym
        Dim rayon = Lo_XIPF_Properties.Les_figure_pole(num_fig).rayon

        ' PasKhi is used below as the angular threshold for dropping a sample that repeats the
        ' previous one.
        Dim KhiMax = Lo_XIPF_Properties.Les_figure_pole(num_fig).PasKhi
        ' The colour scale runs from the second contour level to the last one, so jetcolorbar maps
        ' intensities against the same limits as the figure's levels.
        Dim IPF_Min As Single = Lo_XIPF_Properties.Les_figure_pole(num_fig).Levels(1)
        Dim IPF_Max As Single = Lo_XIPF_Properties.Les_figure_pole(num_fig).Levels(Lo_XIPF_Properties.Les_figure_pole(num_fig).Nb_Niveaux - 1)

        With instantgraph

            ' nbclick cycles 1, then 2, and a value of 3 wraps to 0. A completed second click
            ' resets it to 0 itself, so case 0 is reached when nbclick was still 2, as after an
            ' early exit from case 2; that click then only disposes the fonts and restarts the
            ' cycle.
            nbclick += 1
            If nbclick > 2 Then nbclick = 0
            Select Case nbclick
                Case 1

                    ix1 = xx
                    iy1 = yy

                    ' Modes tied to the figure centre ignore where the first click landed and
                    ' anchor the start at the pole centre instead.
                    Select Case Drawing_Mode
                        Case "Free Line", "Horizontal Line", "Vertical Line", "Crossing PF. Centre"
                            ix1 = xx
                            iy1 = yy
                        Case "From PF. Centre"
                            ix1 = xPole
                            iy1 = yPole
                        Case "Free Circle"
                            ix1 = xx
                            iy1 = yy
                        Case "Centre on PF Centre"
                            ix1 = xPole
                            iy1 = yPole
                    End Select
                    ' Clearing here means the old profile disappears as soon as a new section is
                    ' started, before the end point exists.
                    .Chart1.Series.Clear()
                    .Chart1.Legends.Clear()
                    .Chart1.Series.Add(0)
                Case 2
                    Select Case Drawing_Mode
                        Case "Free Line"
                            ix2 = xx
                            iy2 = yy
                        Case "Horizontal Line"
                            ix2 = xx
                            iy2 = iy1
                        Case "Vertical Line"
                            ix2 = ix1
                            iy2 = yy
                        ' This mode discards the first click: the second click becomes the start
                        ' and the end is its mirror image through the centre. With centre
                        ' (100,100) and a click at (80,120), the end is (120,80), so the line
                        ' passes through the centre.
                        Case "Crossing PF. Centre"
                            ix1 = xx
                            iy1 = yy

                            If ix1 < xPole And iy1 > yPole Then
                                ix2 = ix1 + 2 * Math.Abs(ix1 - xPole)
                                iy2 = iy1 - 2 * Math.Abs(iy1 - yPole)
                            End If
                            If ix1 > xPole And iy1 > yPole Then
                                ix2 = ix1 - 2 * Math.Abs(ix1 - xPole)
                                iy2 = iy1 - 2 * Math.Abs(iy1 - yPole)
                            End If
                            If ix1 < xPole And iy1 < yPole Then
                                ix2 = ix1 + 2 * Math.Abs(ix1 - xPole)
                                iy2 = iy1 + 2 * Math.Abs(iy1 - yPole)
                            End If
                            If ix1 > xPole And iy1 < yPole Then
                                ix2 = ix1 - 2 * Math.Abs(ix1 - xPole)
                                iy2 = iy1 + 2 * Math.Abs(iy1 - yPole)
                            End If

                        Case "From PF. Centre"
                            ix2 = xx
                            iy2 = yy
                        Case "Free Circle"
                            ix2 = xx
                            iy2 = yy
                        Case "Centre on PF Centre"
                            ix2 = xx
                            iy2 = yy
                    End Select

                    ' Refresh repaints the panel first, wiping markers from a previous section;
                    ' markers drawn below through this Graphics are not kept by the control, so a
                    ' later repaint removes them.
                    Dim s As System.Drawing.Graphics = FlowLayoutPanel1.Controls(num_fig).CreateGraphics
                    FlowLayoutPanel1.Controls(num_fig).Refresh()
                    Dim IncrementPx As Single = 1
                    Dim IncrementPy As Single = 1
                    Dim IncrementDegree As Single = 1
                    Increment_X = 1
                    Dim direction(2) As Single
                    Dim Longueur_S As Integer
                    ' Both increments are 1, so the lengths are the pixel distances along each
                    ' axis, converted to Integer by rounding.
                    Dim Longueur_SX As Integer = Math.Abs(ix2 - ix1) / Increment_X / IncrementPx
                    Dim Longueur_SY As Integer = Math.Abs(iy2 - iy1) / Increment_X / IncrementPy
                    ' A line uses one sample per pixel along its longer axis; a circle uses 360
                    ' samples, one per degree. If both clicks land on the same pixel in line mode
                    ' the length is 0, the loop never runs and the Npoints check below ends the
                    ' call.
                    If instantgraph.RB_Online.Checked Then
                        Longueur_S = Math.Max(Longueur_SX, Longueur_SY)
                    End If
                    If instantgraph.RB_OnCircle.Checked Then
                        Longueur_S = 360
                    End If
                    Increment_Y = 1
                    Dim direction_case As Integer
                    ' Later tests override earlier ones, so ties on an axis go to the last
                    ' matching quadrant, equal points become case 5, and circle mode forces case 6
                    ' whatever the click positions.
                    If ix2 >= ix1 And iy2 <= iy1 Then direction_case = 1
                    If ix2 >= ix1 And iy2 >= iy1 Then direction_case = 2
                    If ix2 <= ix1 And iy2 >= iy1 Then direction_case = 3
                    If ix2 <= ix1 And iy2 <= iy1 Then direction_case = 4
                    If ix2 = ix1 And iy2 = iy1 Then direction_case = 5
                    If instantgraph.RB_OnCircle.Checked Then
                        direction_case = 6
                    End If
                    ' Table_of_X_position holds the intensities of stored samples, not positions,
                    ' and is what calcecartype receives; Table_of_Y_position is only filled with
                    ' the sample index.
                    Dim Table_of_X_position(Longueur_S - 1) As Single
                    Dim Table_of_Y_position(Longueur_S - 1) As Single
                    Dim dim1 As New SizeF
                    dim1 = s.MeasureString("o", myFont_Lit)
                    Dim Npoints As Integer = 0
                    ' The grid is sized for every possible sample and shrunk to the stored count
                    ' after the loop.
                    .DataGridView1.RowCount = Longueur_S
                    .DataGridView1.ColumnCount = 3
                    For i As Integer = 0 To Longueur_S - 1
                        Dim xpos, ypos As Single
                        Table_of_Y_position(i) = i

                        ' The position of the reference color for the interpolation is calculated
                        Select Case direction_case
                            ' Lines step one pixel per sample on the longer axis and a fraction on
                            ' the other. From a start (50,80) to (80,70), SX=30 and SY=10, case 1
                            ' applies, and sample i lies at (50+i, 80-i/3).
                            Case 1
                                If Longueur_SX >= Longueur_SY Then
                                    xpos = ix1 / IncrementPx + Increment_X * i
                                    ypos = iy1 / IncrementPy - Increment_Y * Longueur_SY / Longueur_SX * i
                                Else
                                    xpos = ix1 / IncrementPx + Increment_X * Longueur_SX / Longueur_SY * i
                                    ypos = iy1 / IncrementPy - Increment_Y * i
                                End If
                            Case 2
                                If Longueur_SX >= Longueur_SY Then
                                    xpos = ix1 / IncrementPx + Increment_X * i
                                    ypos = iy1 / IncrementPy + Increment_Y * Longueur_SY / Longueur_SX * i
                                Else
                                    xpos = ix1 / IncrementPx + Increment_X * Longueur_SX / Longueur_SY * i
                                    ypos = iy1 / IncrementPy + Increment_Y * i
                                End If
                            Case 3
                                If Longueur_SX >= Longueur_SY Then
                                    xpos = ix1 / IncrementPx - Increment_X * i
                                    ypos = iy1 / IncrementPy + Increment_Y * Longueur_SY / Longueur_SX * i
                                Else
                                    xpos = ix1 / IncrementPx - Increment_X * Longueur_SX / Longueur_SY * i
                                    ypos = iy1 / IncrementPy + Increment_Y * i
                                End If
                            Case 4
                                If Longueur_SX >= Longueur_SY Then
                                    xpos = ix1 / IncrementPx - Increment_X * i
                                    ypos = iy1 / IncrementPy - Increment_Y * Longueur_SY / Longueur_SX * i
                                Else
                                    xpos = ix1 / IncrementPx - Increment_X * Longueur_SX / Longueur_SY * i
                                    ypos = iy1 / IncrementPy - Increment_Y * i
                                End If
                            ' The circle's radius is the distance from its centre to the second
                            ' click, and sample i sits at i steps of a full turn divided by 360
                            ' from the centre's right-hand side; because screen y grows downward,
                            ' increasing angle moves clockwise on screen.
                            Case 6
                                Dim xpole_section, ypole_section, Rayon_section As Single
                                If Drawing_Mode = "Centre on PF Centre" Then
                                    xpole_section = xPole
                                    ypole_section = yPole
                                    Rayon_section = Math.Sqrt((ix2 - xPole) ^ 2 + (iy2 - yPole) ^ 2) / IncrementPx
                                Else
                                    xpole_section = ix1
                                    ypole_section = iy1
                                    Rayon_section = Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2) / IncrementPx
                                End If
                                xpos = Rayon_section * Math.Cos(2 * Math.PI / Longueur_S * i) + xpole_section / IncrementPx
                                ypos = Rayon_section * Math.Sin(2 * Math.PI / Longueur_S * i) + ypole_section / IncrementPx
                        End Select

                        ' Samples 0, round((L-1)/3) and round(2(L-1)/3) get numbered labels so the
                        ' chart's order can be matched to the figure; with L=360 these are 0, 120
                        ' and 239.
                        If i = 0 Then
                            s.DrawString("1", myfont, System.Drawing.Brushes.OrangeRed, New Point(xpos * IncrementPx - dim1.Width / 2, ypos * IncrementPx - dim1.Height / 2))
                        ElseIf i = Math.Round((Longueur_S - 1) / 3) Then
                            s.DrawString("2", myfont, System.Drawing.Brushes.OrangeRed, New Point(xpos * IncrementPx - dim1.Width / 2, ypos * IncrementPx - dim1.Height / 2))
                        ElseIf i = Math.Round(2 * (Longueur_S - 1) / 3) Then
                            s.DrawString("3", myfont, System.Drawing.Brushes.OrangeRed, New Point(xpos * IncrementPx - dim1.Width / 2, ypos * IncrementPx - dim1.Height / 2))
                        Else
                            s.DrawString("o", myFont_Lit, System.Drawing.Brushes.GhostWhite, New Point(xpos * IncrementPx - dim1.Width / 2, ypos * IncrementPx - dim1.Height / 2))
                        End If
                        ' Here the information are taken in order to produce section
                        .Chart1.Legends.Clear()
                        .Chart1.Series(0)("PixelPointWidth") = "20"
                        ' Get_Status_Info writes Phi, Psi and Int for the pixel through its
                        ' arguments; values at or below -0.9 are treated below as a pixel outside
                        ' the figure.
                        Lo_XIPF_Properties.Les_figure_pole(num_fig).Get_Status_Info(xpos, ypos, Phi, Psi, Int)

                        If Psi > -0.9 And Phi > -0.9 And Int > -0.9 Then
                            ' Phi and Psi are turned into a direction vector so that consecutive
                            ' samples can be compared by the angle between them.
                            Dim x1 As Single = Math.Cos(Phi * rad)
                            Dim y1 As Single = Math.Sin(Phi * rad)
                            Dim z1 As Single = Math.Cos(Psi * rad)
                            Dim d1 As Single = Math.Sqrt(x1 * x1 + y1 * y1 + z1 * z1)
                            ' d is 0 only before any sample has been stored, since the stored
                            ' vector always has x0²+y0²=1; x0, y0 and z0 are then also 0, the dot
                            ' product is 0 and the angle is that of perpendicular vectors, so the
                            ' first valid sample is kept unless KhiMax exceeds it and Int rounds
                            ' to 0.
                            If d = 0 Then
                                d = 1
                            End If

                            If Imax_section < Psi Then Imax_section = Psi
                            If Phi_Max < Phi Then Phi_Max = Phi
                            If Imin_section > Psi Then Imin_section = Psi
                            If Phi_min > Phi Then Phi_min = Phi
                            Dim ang As Double = Math.Acos((x1 * x0 + y1 * y0 + z1 * z0) / d1 / d) / rad

                            ' A sample is dropped only when it is both within KhiMax of the last
                            ' stored direction and has the same intensity to two decimals, so
                            ' consecutive pixels returning the same reading add a single point.
                            If Not (ang < KhiMax And Math.Round(Int0, 2) = Math.Round(Int, 2)) Then
                                Npoints += 1
                                Table_of_X_position(Npoints - 1) = Int
                                Dim Inten As Single = Int
                                Dim ColorPoly3 As Color = jetcolorbar(IPF_Min, IPF_Max, Int)
                                Dim Phi_int, Psi_int As Single
                                ' The stored reference swaps names but not roles: x0 and y0 come
                                ' from Phi and z0 from Psi, matching how x1, y1 and z1 are built
                                ' above, and both angles are rounded to whole values first.
                                Psi_int = Math.Round(Phi, 0)
                                Phi_int = Math.Round(Psi, 0)

                                Int0 = Math.Round(Int, 2)
                                x0 = Math.Cos(Psi_int * rad)
                                y0 = Math.Sin(Psi_int * rad)
                                z0 = Math.Cos(Phi_int * rad)
                                d = Math.Sqrt(x0 * x0 + y0 * y0 + z0 * z0)

                                .DataGridView1.Rows(Npoints - 1).Cells(0).Value = Math.Round(Phi, 1)
                                .DataGridView1.Rows(Npoints - 1).Cells(1).Value = Math.Round(Psi, 1)
                                .DataGridView1.Rows(Npoints - 1).Cells(2).Value = Math.Round(Inten, 2)
                                .Chart1.Series(0).Points.AddY(Inten)
                                .Chart1.Series(0).Points.Item(.Chart1.Series(0).Points.Count - 1).Color = ColorPoly3
                            End If
                        Else
                            ' Outside the figure a zero point is plotted in black and a zero
                            ' intensity stored, so the point count and the statistics still
                            ' include it; no grid cell is written for it.
                            Dim Inten As Single = 0.0
                            Npoints += 1
                            Table_of_X_position(Npoints - 1) = 0
                            .Chart1.Series(0).Points.AddY(Inten)
                            .Chart1.Series(0).Points.Item(.Chart1.Series(0).Points.Count - 1).Color = Color.Black

                        End If

                        ' Ends the call if the very first sample was dropped, before the labels
                        ' and axes are touched; nbclick is left at 2 here.
                        If Npoints = 0 Then
                            s.Dispose()
                            myfont.Dispose()
                            myFont_Lit.Dispose()
                            Exit Sub
                        End If
                        ' Extremes and the running sum use every sample's Int, including dropped
                        ' and out-of-figure ones, while the mean and deviation shown come from the
                        ' stored values.
                        If Imax < Int Then Imax = Int
                        If Imin > Int Then Imin = Int
                        IntensityMean = IntensityMean + Int

                    Next
                    .DataGridView1.Columns(0).HeaderText = "Phi"
                    .DataGridView1.Columns(1).HeaderText = "Khi"
                    .DataGridView1.Columns(2).HeaderText = "Int."

                    If Npoints = 0 Then
                        s.Dispose()
                        myfont.Dispose()
                        myFont_Lit.Dispose()
                        Exit Sub
                    End If
                    .DataGridView1.RowCount = Npoints

                    ' calcecartype receives the last used index, Npoints - 1, rather than a count.
                    Dim Intensity_section As statis = calcecartype(Table_of_X_position, Npoints - 1)

                    .Chart1.ChartAreas(0).AxisX.Title = "Points"
                    .Chart1.ChartAreas(0).AxisY.Title = "Intensity"
                    .Chart1.ChartAreas(0).AxisX.Maximum = Npoints - 1
                    .Chart1.ChartAreas(0).AxisX.Minimum = 1

                    ' The y axis gets 10% headroom over the maximum, rounded to two decimals:
                    ' Imax=2.345 gives 2.58. A maximum of 0.01 or less uses 1 instead, so the axis
                    ' never collapses to an empty range.
                    If Imax > 0.01 Then
                        .Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(Imax * 1.1, 2)
                    Else
                        .Chart1.ChartAreas(0).AxisY.Maximum = 1.0
                    End If

                    .Chart1.ChartAreas(0).AxisY.Minimum = 0.0
                    Dim i_mean = IntensityMean / Longueur_S

                    instantgraph.lbl_Max.Text = "Maximum Value = " + Math.Round(Imax, 2).ToString
                    instantgraph.lbl_min.Text = "Minimum Value = " + Math.Round(Imin, 2).ToString
                    instantgraph.lbl_total.Text = "Standard Deviation = " + Math.Round(Intensity_section.Ecartype, 2).ToString
                    instantgraph.lbl_average.Text = "Average Value = " + Math.Round(Intensity_section.Moyenne, 2).ToString
                    ' The label joins hkl elements 0, 1 and 3, skipping element 2.
                    instantgraph.Lbl_hkl_section.Text = "Pole figure : (" + CStr(Lo_XIPF_Properties.Les_figure_pole(num_fig).hkl(0)) + CStr(Lo_XIPF_Properties.Les_figure_pole(num_fig).hkl(1)) + CStr(Lo_XIPF_Properties.Les_figure_pole(num_fig).hkl(3)) + ")"

                    ' Aims at about 15 tick intervals: 100 stored points give round(99/15) = 7.
                    .Chart1.ChartAreas(0).AxisX.Interval = Math.Round((Npoints - 1) / 15, 0)
                    .Chart1.ChartAreas(0).AxisY.Interval = Math.Round(Imax / 15, 2)
                    instantgraph.lbl_Max.Visible = True
                    instantgraph.lbl_min.Visible = True
                    instantgraph.lbl_total.Visible = True
                    instantgraph.lbl_average.Visible = True
                    ' Label colours reuse the figure's colour scale; the minimum's colour is
                    ' lightened by 30 per channel, capped at 255, so (0,0,143) becomes
                    ' (30,30,173).
                    instantgraph.lbl_Max.ForeColor = jetcolorbar(IPF_Min, IPF_Max, Imax)
                    Dim Couleur_ecart As System.Drawing.Color
                    Couleur_ecart = Color.FromArgb(255, Math.Min(jetcolorbar(IPF_Min, IPF_Max, Imin).R + 30, 255), Math.Min(jetcolorbar(IPF_Min, IPF_Max, Imin).G + 30, 255), Math.Min(jetcolorbar(IPF_Min, IPF_Max, Imin).B + 30, 255))
                    instantgraph.lbl_min.ForeColor = Couleur_ecart
                    instantgraph.lbl_total.ForeColor = System.Drawing.Color.GhostWhite
                    instantgraph.lbl_average.ForeColor = System.Drawing.Color.GreenYellow
                    ' Series 1 and 2 are horizontal lines at mean minus and plus one standard
                    ' deviation and series 3 the mean, each spanning x from 0 to Npoints over the
                    ' point series.
                    .Chart1.Series.Add(1)
                    .Chart1.Series.Add(2)
                    .Chart1.Series.Add(3)
                    .Chart1.Series(1).Points.AddXY(0, Intensity_section.Moyenne - Intensity_section.Ecartype)
                    .Chart1.Series(1).Points.AddXY(Npoints, Intensity_section.Moyenne - Intensity_section.Ecartype)
                    .Chart1.Series(2).Points.AddXY(0, Intensity_section.Moyenne + Intensity_section.Ecartype)
                    .Chart1.Series(2).Points.AddXY(Npoints, Intensity_section.Moyenne + Intensity_section.Ecartype)
                    .Chart1.Series(3).Points.AddXY(0, Intensity_section.Moyenne)
                    .Chart1.Series(3).Points.AddXY(Npoints, Intensity_section.Moyenne)

                    .Chart1.Series(1).ChartType = SeriesChartType.Line
                    .Chart1.Series(2).ChartType = SeriesChartType.Line
                    .Chart1.Series(3).ChartType = SeriesChartType.Line
                    .Chart1.Series(1).Color = Color.GhostWhite
                    .Chart1.Series(2).Color = Color.GhostWhite
                    .Chart1.Series(3).Color = Color.GreenYellow
                    .Chart1.Series(1).BorderWidth = 2
                    .Chart1.Series(2).BorderWidth = 2
                    .Chart1.Series(3).BorderWidth = 4
                    ' Resetting the click state here makes the next click start a new section
                    ' rather than extend this one.
                    nbclick = 0
                    ix1 = 0
                    iy1 = 0
                    s.Dispose()

                    ' Series 0 is drawn as markers, one per stored sample, each keeping the colour
                    ' set when it was added.
                    .Chart1.Series(0).ChartType = SeriesChartType.Point
                    .Chart1.Series(0).MarkerStyle = MarkerStyle.Circle
                    .Chart1.Series(0).MarkerBorderColor = Color.Black
                    .Chart1.Series(0).MarkerSize = 7
                    .DataGridView1.Columns(0).Width = 50
                    .DataGridView1.Columns(1).Width = 50
                    .DataGridView1.Columns(2).Width = 50
                    instantgraph.Focus()
                ' Reached when nbclick was still 2 on entry; this click does nothing but release
                ' the fonts.
                Case 0
                    myfont.Dispose()
                    myFont_Lit.Dispose()
                    Exit Sub
            End Select
            ' This styling runs after both the first and the second click, but not after case 0 or
            ' an early exit.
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
        ' The fonts are created on every call, so each path out of the method disposes them.
        myfont.Dispose()
        myFont_Lit.Dispose()
    End Sub

End Class

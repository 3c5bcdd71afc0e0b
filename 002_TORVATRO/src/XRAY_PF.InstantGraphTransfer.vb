' Turns two clicks on an interactive pole figure into an intensity profile shown in the
' instantgraph window. The shared nbclick counter drives the sequence: the first click fixes a
' start point (or the figure centre) and resets the chart. The second click fixes the end point
' according to the draw mode, samples pixels along a line or points around a circle, marks them on
' the figure panel, and asks the pole figure for phi, khi and intensity at each sample.
' Consecutive samples close in angle with equal intensity are merged, each kept sample fills the
' grid and the point chart, and mean and standard deviation lines are added at the end. The start
' point ix1, iy1 and end point ix2, iy2 are not declared in the method, so they keep their values
' between clicks.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Video.FFMPEG
Imports Accord.Math

Imports Accord.Controls
Imports Accord.Video.DirectShow
Imports Flee.PublicTypes


Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

#Region "fonction de tracé dans le Pole figure interactive"

    ''' <summary>
    ''' Une manière interactive de tracé est ici mise en oeuve pour chaque point pour le tableau de données allocation dynamique
    ''' </summary>
    ''' <param name="xx"></param>
    ''' <param name="yy"></param>
    ''' <param name="num_fig"></param>
    ''' <remarks></remarks>
    Private Sub transfert_to_instantgraph(xx As Single, yy As Single, num_fig As Integer)

        ' The graphics object and both fonts are declared outside the Try so the Finally block can
        ' dispose whichever of them were created, including on the early Exit Sub paths.
        Dim g2 As Graphics = Nothing
        Dim Police1 As System.Drawing.Font = Nothing
        Dim Police2 As System.Drawing.Font = Nothing
        Try


            ' Draw mode text chosen in the instantgraph combo box; it decides where the start and
            ' end points come from on each click.
            Dim choix As String = instantgraph.CB_drawmode.SelectedItem

            ' Min starts very low and is raised to each larger intensity, and Max starts very high
            ' and is lowered to each smaller one, so after the loop Min holds the largest
            ' intensity and Max the smallest; the labels at the end rely on this.
            Dim Min As Single = -1000
            Dim Max As Single = 100000
            Dim averagevalue As Single = 0

            Dim vecteur(2, 2) As Single
            Dim vg_khi_phi1_phi2(2, 2) As Single

            Dim NiveauMinimal As Single
            Dim NiveauMaximal As Single

            Dim Scattervalue As Single


            Dim int_c As Single
            Dim phi_f As Single
            Dim khi_f As Single

            Dim xm As Single
            Dim ym As Single
            Dim rayon As Single
            Dim PasKhi As Single

            Dim KhiMin As Single = -1000
            Dim KhiMax As Single = 100000
            Dim PhiMin As Single = -1000
            Dim PhiMax As Single = 100000

            Dim nb_points As Integer
            Dim nb As Integer
            Dim num_segment As Integer

            Dim Element_de_surface As Single
            Dim x1 As Single
            Dim x2 As Single
            Dim y1 As Single
            Dim y2 As Single

            Dim phi As Integer
            Dim khi As Integer
            Dim i As Integer
            Dim abscisse As Single
            Dim ordonnéé As Single

            Dim xaster As Single
            Dim yaster As Single

            Dim punkt As PointF
            punkt.X = xx
            punkt.Y = yy

            ' Police1 (size 3) draws the small sample markers and Police2 (size 8) the 1, 2, 3
            ' progress labels, both in the figure's own font family.
            Police1 = New System.Drawing.Font(lo_XIPF.Les_figure_pole(num_fig).Ecriture_FontName, 3, FontStyle.Regular)
            Police2 = New System.Drawing.Font(lo_XIPF.Les_figure_pole(num_fig).Ecriture_FontName, 8, FontStyle.Regular)

            'translation en coordonnee du repère de la figure inverse 
            xm = lo_XIPF.Les_figure_pole(num_fig).xm
            ym = lo_XIPF.Les_figure_pole(num_fig).ym
            rayon = lo_XIPF.Les_figure_pole(num_fig).rayon

            'Pas le tracé 
            PasKhi = lo_XIPF.Les_figure_pole(num_fig).PasKhi
            ' Colour scale bounds passed to jetcolorbar: the level at index 1 and the last level,
            ' at index Nb_Niveaux - 1.
            NiveauMinimal = lo_XIPF.Les_figure_pole(num_fig).Levels(1)
            NiveauMaximal = lo_XIPF.Les_figure_pole(num_fig).Levels(lo_XIPF.Les_figure_pole(num_fig).Nb_Niveaux - 1)
            With instantgraph

                ' nbclick cycles 1, 2, then back to 0: a value above 2 wraps to 0, which is
                ' handled as an idle click.
                nbclick += 1

                If nbclick > 2 Then
                    nbclick = 0
                End If

                Select Case nbclick

                    Case 0
                        ' Reached when the previous click left the counter at 2, as happens after
                        ' an early exit or an exception in the second-click branch; this click
                        ' only resets the cycle and the next one starts a new selection.
                        Exit Sub
                    Case 1


                        ' First click: the clicked point is stored as the start, then replaced by
                        ' the pole figure centre for the two centre-based modes.
                        ix1 = xx
                        iy1 = yy

                        Select Case choix

                            Case "Free Line", "Horizontal Line", "Vertical Line", "Crossing PF. Centre"
                                ix1 = xx
                                iy1 = yy
                            Case "From PF. Centre"
                                ix1 = xm
                                iy1 = ym
                            Case "Free Circle"
                                ix1 = xx
                                iy1 = yy

                            Case "Centre on PF Centre"
                                ix1 = xm
                                iy1 = ym
                        End Select

                        ' A new selection wipes the previous profile; series 0 (added under the
                        ' name "0") receives the intensity points on the second click.
                        .Chart1.Series.Clear()
                        .Chart1.Legends.Clear()
                        .Chart1.Series.Add(0)


                    Case 2

                        ' Second click: the end point is the clicked point, except that horizontal
                        ' and vertical lines keep the start's y or x respectively.
                        Select Case choix

                            Case "Free Line"
                                ix2 = xx
                                iy2 = yy
                            Case "Horizontal Line"
                                ix2 = xx
                                iy2 = iy1
                            Case "Vertical Line"
                                ix2 = ix1
                                iy2 = yy

                            ' The start is reloaded from the stored ix2, iy2 and the end becomes
                            ' its mirror image through the centre (xm, ym), that is 2*xm - ix1 and
                            ' 2*ym - iy1; with centre (100, 100) and start (80, 130) the end is
                            ' (120, 70). A start exactly on the centre's row or column matches
                            ' none of the four tests and the end point is left unchanged.
                            Case "Crossing PF. Centre"
                                ix1 = ix2
                                iy1 = iy2

                                If ix1 < xm And iy1 > ym Then
                                    ix2 = ix1 + 2 * Abs(ix1 - xm)
                                    iy2 = iy1 - 2 * Abs(iy1 - ym)
                                End If

                                If ix1 > xm And iy1 > ym Then
                                    ix2 = ix1 - 2 * Abs(ix1 - xm)
                                    iy2 = iy1 - 2 * Abs(iy1 - ym)
                                End If

                                If ix1 < xm And iy1 < ym Then
                                    ix2 = ix1 + 2 * Abs(ix1 - xm)
                                    iy2 = iy1 + 2 * Abs(iy1 - ym)
                                End If

                                If ix1 > xm And iy1 < ym Then
                                    ix2 = ix1 - 2 * Abs(ix1 - xm)
                                    iy2 = iy1 + 2 * Abs(iy1 - ym)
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


                        ' Drawing goes straight onto the panel's control; Refresh first repaints
                        ' it to erase marks from an earlier profile, and the new marks last only
                        ' until the next repaint.
                        g2 = FlowPanel_XIPF.Controls(num_fig).CreateGraphics()
                        FlowPanel_XIPF.Controls(num_fig).Refresh()


                        Dim precisionx As Single = 1
                        Dim precisionz As Single = 1
                        Dim precisiony As Single = 1

                        Dim deltax As Integer
                        Dim deltay As Integer
                        Dim deltaz As Single


                        precisionx = 1

                        Dim prodscalaire As Single

                        Dim norme_i_i As Single
                        Dim norme_i_j As Single

                        Dim vecteur_to_grid(2) As Single

                        Dim vect_j_x As Single
                        Dim vect_j_y As Single
                        Dim vect_j_z As Single
                        Dim norme_j_j As Single

                        Dim vecteur_to_grid_x As Single
                        Dim vecteur_to_grid_y As Single
                        Dim vecteur_to_grid_z As Single


                        Dim chemin1 As Integer
                        Dim chemin2 As Integer
                        Dim choix_alignement As Integer


                        ' With all precision factors equal to 1 these are the rounded pixel spans
                        ' of the segment on each axis.
                        deltax = CInt(Abs(ix2 - ix1) / precisionx / precisionz)
                        deltay = CInt(Abs(iy2 - iy1) / precisionx / precisiony)

                        ' Line mode takes one sample per pixel along the longer axis and circle
                        ' mode takes 360 samples; if neither radio button is checked nb_points
                        ' stays 0 and the sampling loop does not run.
                        If .RB_Online.Checked = True Then
                            nb_points = Math.Max(deltax, deltay)
                        End If

                        If .RB_OnCircle.Checked = True Then
                            nb_points = 360
                        End If


                        ' Direction of the segment in panel coordinates, where y grows downward: 1
                        ' right-up, 2 right-down, 3 left-down, 4 left-up. The tests run in order,
                        ' so on a tie such as ix2 = ix1 the later case wins, identical points give
                        ' 5 (no branch below, and line mode then has no samples), and circle mode
                        ' overrides everything with 6.
                        If ix2 >= ix1 And iy2 <= iy1 Then
                            choix_alignement = 1
                        End If


                        If ix2 >= ix1 And iy2 >= iy1 Then
                            choix_alignement = 2
                        End If

                        If ix2 <= ix1 And iy2 >= iy1 Then
                            choix_alignement = 3
                        End If


                        If ix2 <= ix1 And iy2 <= iy1 Then
                            choix_alignement = 4
                        End If

                        If ix2 = ix1 And iy2 = iy1 Then
                            choix_alignement = 5
                        End If

                        If .RB_OnCircle.Checked = True Then
                            choix_alignement = 6
                        End If


                        ' Tab_int holds one intensity per kept segment; since num_segment rises at
                        ' most once per sample it never exceeds nb_points. Tab_num_point just
                        ' numbers the samples.
                        Dim Tab_int(nb_points - 1) As Single

                        Dim Tab_num_point(nb_points - 1) As Single

                        Dim int_c_i As Single
                        Dim int_c_current As Single

                        Dim x_j As Single
                        Dim y_j As Single
                        Dim x_j_last As Single
                        Dim y_j_last As Single

                        Dim num_point As Integer
                        Dim disaster As SizeF

                        disaster = New SizeF
                        ' Size of the small "o" marker, used to centre every drawn label on its
                        ' sample point.
                        disaster = g2.MeasureString("o", Police1)

                        num_segment = 0
                        ' The grid is sized for the worst case of one row per sample and trimmed
                        ' to num_segment after the loop.
                        .DataGridView1.RowCount = nb_points
                        .DataGridView1.ColumnCount = 3

                        For i = 0 To nb_points - 1

                            Tab_num_point(i) = i


                            Select Case choix_alignement

                                ' Steps along the dominant axis by one pixel per sample and along
                                ' the other by the slope ratio. Example: start (10, 50) and end
                                ' (40, 35) give case 1 with deltax 30 and deltay 15, so nb_points
                                ' is 30, x_j = 10 + i and y_j = 50 - 0.5*i; the last sample, i =
                                ' 29, lies at (39, 35.5).
                                Case 1
                                    If deltax >= deltay Then
                                        x_j = ix1 / precisionx + precisionz * i
                                        y_j = iy1 / precisionx - precisiony * deltay / deltax * i
                                    Else
                                        x_j = ix1 / precisionx + precisionz * deltax / deltay * i
                                        y_j = iy1 / precisionx - precisiony * i
                                    End If

                                Case 2
                                    If deltax >= deltay Then
                                        x_j = ix1 / precisionx + precisionz * i
                                        y_j = iy1 / precisionx + precisiony * deltay / deltax * i
                                    Else
                                        x_j = ix1 / precisionx + precisionz * deltax / deltay * i
                                        y_j = iy1 / precisionx + precisiony * i
                                    End If


                                Case 3
                                    If deltax >= deltay Then
                                        x_j = ix1 / precisionx - precisionz * i
                                        y_j = iy1 / precisionx + precisiony * deltay / deltax * i
                                    Else
                                        x_j = ix1 / precisionx - precisionz * deltax / deltay * i
                                        y_j = iy1 / precisionx + precisiony * i
                                    End If


                                Case 4
                                    If deltax >= deltay Then
                                        x_j = ix1 / precisionx - precisionz * i
                                        y_j = iy1 / precisionx - precisiony * deltay / deltax * i
                                    Else
                                        x_j = ix1 / precisionx - precisionz * deltax / deltay * i
                                        y_j = iy1 / precisionx - precisiony * i
                                    End If

                                ' Circle mode: nb_points points spread around the circle, the
                                ' index i setting the angle, with the first point to the right of
                                ' the centre.
                                Case 6
                                    Dim pt_center_x As Single
                                    Dim pt_center_y As Single
                                    Dim rayon_cercle As Single

                                    If choix = "Centre on PF Centre" Then
                                        pt_center_x = xm
                                        pt_center_y = ym
                                        ' In the centred mode the circle is around the pole figure
                                        ' centre and passes through the second click; otherwise it
                                        ' is centred on the first click with the second click on
                                        ' its rim.
                                        rayon_cercle = Math.Sqrt((ix2 - xm) ^ 2 + (iy2 - ym) ^ 2) / precisionx

                                        x_j = rayon_cercle * Cos(2 * pi / nb_points * i) + pt_center_x / precisionx
                                        y_j = rayon_cercle * Sin(2 * pi / nb_points * i) + pt_center_y / precisionx

                                    Else
                                        pt_center_x = ix1
                                        pt_center_y = iy1
                                        rayon_cercle = Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2) / precisionx

                                        x_j = rayon_cercle * Cos(2 * pi / nb_points * i) + pt_center_x / precisionx
                                        y_j = rayon_cercle * Sin(2 * pi / nb_points * i) + pt_center_y / precisionx

                                    End If

                            End Select

                            ' Labels 1, 2 and 3 mark the start and the points about one and two
                            ' thirds along; for 360 samples they fall at i = 0, 120 and 239. All
                            ' other samples get a small white "o".
                            If (i) = 0 Then


                                g2.DrawString("1", Police2, Brushes.OrangeRed, New Point(x_j * precisionx - disaster.Width / 2, y_j * precisionx - disaster.Height / 2))

                            ElseIf (i) = CInt((nb_points - 1) / 3) Then
                                g2.DrawString("2", Police2, Brushes.OrangeRed, New Point(x_j * precisionx - disaster.Width / 2, y_j * precisionx - disaster.Height / 2))
                            ElseIf (i) = CInt((nb_points - 1) * 2 / 3) Then
                                g2.DrawString("3", Police2, Brushes.OrangeRed, New Point(x_j * precisionx - disaster.Width / 2, y_j * precisionx - disaster.Height / 2))

                            Else
                                g2.DrawString("o", Police1, Brushes.GhostWhite, New Point(x_j * precisionx - disaster.Width / 2, y_j * precisionx - disaster.Height / 2))
                            End If

                            With instantgraph

                                .Chart1.Legends.Clear()
                                .Chart1.Series(0)("PixelPointWidth") = "20"

                                ' Reads phi, khi and intensity of the pole figure at the sample
                                ' position into phi_f, khi_f and int_c.
                                lo_XIPF.Les_figure_pole(num_fig).Get_Status_Info(x_j, y_j, phi_f, khi_f, int_c)


                                ' A sample is used only if all three values exceed -0.9; otherwise
                                ' it is recorded below as a black point of intensity 0.
                                If khi_f > -0.9 And phi_f > -0.9 And int_c > -0.9 Then

                                    Dim xp As Single
                                    Dim yp As Single
                                    Dim zp As Single

                                    ' Vector built from phi and khi as (cos phi, sin phi, cos khi)
                                    ' and normalised below; it is compared with the same vector
                                    ' built from the rounded angles of the last kept segment.
                                    xp = Cos(phi_f * rad)
                                    yp = Sin(phi_f * rad)
                                    zp = Cos(khi_f * rad)


                                    Dim normep As Single

                                    normep = Sqrt(xp * xp + yp * yp + zp * zp)

                                    ' Before any segment exists the reference vector is all zero,
                                    ' so its norm is forced to 1 to avoid dividing by zero; the
                                    ' dot product is then 0 and Acos gives a right angle, so the
                                    ' first valid sample normally starts a segment.
                                    If norme_j_j = 0 Then
                                        norme_j_j = 1
                                    End If

                                    If KhiMin < khi_f Then KhiMin = khi_f
                                    If PhiMin < phi_f Then PhiMin = phi_f
                                    If KhiMax > khi_f Then KhiMax = khi_f
                                    If PhiMax > phi_f Then PhiMax = phi_f

                                    ' Merge rule: the sample is folded into the current segment
                                    ' when its angle to the reference direction is below PasKhi
                                    ' and its intensity equals the segment's to two decimals. If
                                    ' rounding pushes the cosine ratio past 1, Acos returns NaN,
                                    ' the comparison is false and a new segment starts.
                                    If Acos((xp * vect_j_x + yp * vect_j_y + zp * vect_j_z) / normep / norme_j_j) / rad < PasKhi And Round(int_c_current, 2) = Round(int_c, 2) Then


                                    Else
                                        ' New segment: its intensity goes into Tab_int, into the
                                        ' grid row and into a chart point coloured by the level
                                        ' scale, and it becomes the reference for the following
                                        ' samples.
                                        num_segment += 1

                                        int_c_i = int_c


                                        Tab_int(num_segment - 1) = int_c
                                        Dim mycolor As Color
                                        mycolor = Public_Functions.jetcolorbar(NiveauMinimal, NiveauMaximal, int_c)


                                        Dim azimuth_i As Single
                                        Dim khi_i As Single
                                        Dim int_c_j As Single

                                        ' The reference uses phi and khi rounded to whole values
                                        ' and the intensity rounded to two decimals, so later
                                        ' samples are measured against these rounded values.
                                        azimuth_i = Round(phi_f, 0)
                                        khi_i = Round(khi_f, 0)
                                        int_c_current = Round(int_c, 2)


                                        vect_j_x = Cos(azimuth_i * rad)
                                        vect_j_y = Sin(azimuth_i * rad)
                                        vect_j_z = Cos(khi_i * rad)
                                        norme_j_j = Sqrt(vect_j_x * vect_j_x + vect_j_y * vect_j_y + vect_j_z * vect_j_z)


                                        ' Grid row num_segment - 1 gets phi and khi to one decimal
                                        ' and the intensity to two.
                                        .DataGridView1.Rows(num_segment - 1).Cells(0).Value = Round(phi_f, 1)
                                        .DataGridView1.Rows(num_segment - 1).Cells(1).Value = Round(khi_f, 1)
                                        .DataGridView1.Rows(num_segment - 1).Cells(2).Value = Round(int_c_i, 2)


                                        ' Points are added with AddY only, so the chart's x axis
                                        ' counts segments, and the new point is recoloured through
                                        ' the last element of the collection.
                                        .Chart1.Series(0).Points.AddY(int_c_i)
                                        .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = mycolor

                                    End If
                                Else
                                    ' An invalid sample always counts as its own segment of
                                    ' intensity 0, shown black; it leaves the reference vector and
                                    ' int_c_current untouched, so the next valid sample is
                                    ' compared with the last valid segment, and it writes no grid
                                    ' cells.
                                    int_c_i = 0

                                    num_segment = num_segment + 1
                                    Tab_int(num_segment - 1) = 0
                                    .Chart1.Series(0).Points.AddY(int_c_i)
                                    .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = Color.Black


                                End If

                                ' Exits without statistics while no segment exists yet; nbclick
                                ' then stays 2, so the next click only resets the cycle.
                                If num_segment = 0 Then Exit Sub
                                ' Min, Max and the running sum take int_c from every sample,
                                ' merged and invalid ones included, not only the kept segments.
                                If Min < int_c Then Min = int_c
                                If Max > int_c Then Max = int_c

                                averagevalue = averagevalue + int_c

                            End With

                        Next


                        instantgraph.DataGridView1.Columns(0).HeaderText = "Phi"
                        instantgraph.DataGridView1.Columns(1).HeaderText = "Khi"
                        instantgraph.DataGridView1.Columns(2).HeaderText = "Int."


                        ' With no segment the statistics are skipped; otherwise the grid is cut
                        ' down to one row per kept segment.
                        If num_segment = 0 Then Exit Sub
                        instantgraph.DataGridView1.RowCount = num_segment

                        Dim vc As statis

                        ' Statistics over the kept segment intensities; the second argument is the
                        ' index of the last filled element of Tab_int, and the returned Moyenne
                        ' and Ecartype feed the labels and the reference lines.
                        vc = calcecartype(Tab_int, num_segment - 1)


                        .Chart1.ChartAreas(0).AxisX.Title = "Points"
                        .Chart1.ChartAreas(0).AxisY.Title = "Intensity"


                        Dim moyenne As Single
                        moyenne = averagevalue / nb_points


                        ' Because of how Min and Max were tracked, the maximum label shows Min and
                        ' the minimum label shows Max.
                        instantgraph.lbl_Max.Text = "Maximum Value = " & Round(Min, 2).ToString
                        instantgraph.lbl_min.Text = "Minimum Value = " & Round(Max, 2).ToString
                        instantgraph.lbl_total.Text = "Standard Deviation = " & Round(vc.Ecartype, 2).ToString
                        instantgraph.lbl_average.Text = "Average Value = " & Round(vc.Moyenne, 2).ToString
                        instantgraph.Lbl_hkl_section.Text = "Pole figure : (" & CStr(lo_XIPF.Les_figure_pole(num_fig).hkl(0)) & CStr(lo_XIPF.Les_figure_pole(num_fig).hkl(1)) & CStr(lo_XIPF.Les_figure_pole(num_fig).hkl(3)) & ")"
                        instantgraph.lbl_Max.Visible = True
                        instantgraph.lbl_min.Visible = True
                        instantgraph.lbl_total.Visible = True
                        instantgraph.lbl_average.Visible = True
                        ' The maximum label takes the colour the level scale gives its value; the
                        ' minimum label's colour is lightened by 30 on each channel, capped at
                        ' 255, so (10, 200, 250) becomes (40, 230, 255).
                        instantgraph.lbl_Max.ForeColor = Public_Functions.jetcolorbar(NiveauMinimal, NiveauMaximal, Min)

                        Dim mytextcolor As Color
                        mytextcolor = Color.FromArgb(255, Math.Min(Public_Functions.jetcolorbar(NiveauMinimal, NiveauMaximal, Max).R + 30, 255), Math.Min(Public_Functions.jetcolorbar(NiveauMinimal, NiveauMaximal, Max).G + 30, 255), Math.Min(Public_Functions.jetcolorbar(NiveauMinimal, NiveauMaximal, Max).B + 30, 255))

                        instantgraph.lbl_min.ForeColor = mytextcolor
                        instantgraph.lbl_total.ForeColor = Color.GhostWhite
                        instantgraph.lbl_average.ForeColor = Color.GreenYellow

                        ' Series 1, 2 and 3 are two-point horizontal lines from x = 0 to
                        ' num_segment, at the mean minus one standard deviation, the mean plus
                        ' one, and the mean itself.
                        .Chart1.Series.Add(1)
                        .Chart1.Series.Add(2)
                        .Chart1.Series.Add(3)


                        .Chart1.Series(1).Points.AddXY(0, vc.Moyenne - vc.Ecartype)
                        .Chart1.Series(1).Points.AddXY(num_segment, vc.Moyenne - vc.Ecartype)

                        .Chart1.Series(2).Points.AddXY(0, vc.Moyenne + vc.Ecartype)
                        .Chart1.Series(2).Points.AddXY(num_segment, vc.Moyenne + vc.Ecartype)

                        .Chart1.Series(3).Points.AddXY(0, vc.Moyenne)
                        .Chart1.Series(3).Points.AddXY(num_segment, vc.Moyenne)


                        .Chart1.Series(1).ChartType = SeriesChartType.Line
                        .Chart1.Series(2).ChartType = SeriesChartType.Line
                        .Chart1.Series(3).ChartType = SeriesChartType.Line

                        .Chart1.Series(1).Color = Color.GhostWhite
                        .Chart1.Series(2).Color = Color.GhostWhite
                        .Chart1.Series(3).Color = Color.GreenYellow

                        .Chart1.Series(1).BorderWidth = 2
                        .Chart1.Series(2).BorderWidth = 2
                        .Chart1.Series(3).BorderWidth = 4

                        ' Resetting here makes the next click start a new selection as click 1;
                        ' the start point is cleared as well.
                        nbclick = 0 'Cela est fait exprès de faire ça pour effacer les choix par défaut.

                        ix1 = 0
                        iy1 = 0

                        ' Series 0 is switched to circle markers only once all its points are in.
                        .Chart1.Series(0).ChartType = SeriesChartType.Point
                        .Chart1.Series(0).MarkerStyle = MarkerStyle.Circle
                        .Chart1.Series(0).MarkerBorderColor = Color.Black
                        .Chart1.Series(0).MarkerSize = 7

                        .DataGridView1.Columns(0).Width = 50
                        .DataGridView1.Columns(1).Width = 50
                        .DataGridView1.Columns(2).Width = 50

                        instantgraph.Focus()


                End Select

                ' This styling runs after both the first and the second click, keeping axes,
                ' labels and grid in one pale colour.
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

                ' Cursor settings let the user select a range on either axis, with the view
                ' scrolling while selecting.
                .Chart1.ChartAreas(0).CursorX.AutoScroll = True
                .Chart1.ChartAreas(0).CursorY.AutoScroll = True

                .Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
                .Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True

                .Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
                .Chart1.ChartAreas(0).CursorY.IsUserEnabled = True


            End With

        Catch ex As Exception
            ' Any error is reported in a message box and nbclick keeps its value, so after a
            ' failure in the second click the next click only resets the cycle.
            MsgBox(ex.Message)
        Finally
            ' Runs on every path, the Exit Sub statements included, so the panel graphics and both
            ' fonts are released whichever way the method leaves.
            If g2 IsNot Nothing Then g2.Dispose()
            If Police1 IsNot Nothing Then Police1.Dispose()
            If Police2 IsNot Nothing Then Police2.Dispose()
        End Try


    End Sub


#End Region

End Class

' Draws a sampling path on a displayed pole figure from two mouse clicks and plots the intensity
' found along it in the instantgraph window. The first call stores a start point and empties the
' chart. The second call works out the end point from the drawing mode and walks a straight line
' or a circle one pixel step at a time. For each step it reads angles and intensity through
' Get_Status_Info and fills the chart, the data grid and the statistic labels. The form fields
' nbclick, ix1, iy1, ix2 and iy2 carry the state between the two calls, and the path markers are
' painted straight onto the figure control as a temporary overlay.
Imports Accord.Math
Imports NationalInstruments
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' xx and yy are pixel coordinates inside the figure control. num_fig indexes both
    ''' Lo_xipf_trace.Les_figure_pole and FlowLayoutPanel1.Controls, so the two collections must
    ''' list the figures in the same order.
    ''' </summary>
    Private Sub transfert_to_instantgraph(xx As Single, yy As Single, num_fig As Integer)

        Dim pt As PointF

        pt.X = xx
        pt.Y = yy
        Dim xm, ym, rayon As Single
        Dim PasKhi As Single


        ' xm and ym give the figure centre in the same pixel space as the clicks. PasKhi is used
        ' further down as the angular tolerance for dropping repeated samples.
        xm = Lo_xipf_trace.Les_figure_pole(num_fig).xm
        ym = Lo_xipf_trace.Les_figure_pole(num_fig).ym
        rayon = Lo_xipf_trace.Les_figure_pole(num_fig).rayon
        PasKhi = Lo_xipf_trace.Les_figure_pole(num_fig).PasKhi

        Dim Niveau_min, Niveau_max As Single

        ' Levels(1) and Levels(Nb_Niveaux - 1) bound the jet colour scale used for the markers and
        ' the labels, so the figure needs at least two levels.
        Niveau_min = Lo_xipf_trace.Les_figure_pole(num_fig).Levels(1)
        Niveau_max = Lo_xipf_trace.Les_figure_pole(num_fig).Levels(Lo_xipf_trace.Les_figure_pole(num_fig).Nb_Niveaux - 1)
        With instantgraph
            Dim Dimy_menos, Dimx_menos, DimX_plus, DimY_plus As Single
            ' The selected text must match one of the Case labels exactly. With any other text the
            ' start point stays at the first click, and on the second click ix2 and iy2 keep
            ' whatever they held before.
            Dim Mode As String = instantgraph.CB_drawmode.SelectedItem

            Dim Rotation_echantillon(2, 2) As Single
            Dim TRansformation_REf_Cristaline(2, 2) As Single

            ' Starting values that the first real sample replaces, as long as intensities lie
            ' between these limits.
            Dim Intens_max As Single = -1000
            Dim Intens_min As Single = 100000
            Dim Intens_Total As Single = 0
            Dim Nbr_plot As Integer
            Dim Pole_max As Single = -1000
            Dim Pole_min As Single = 100000
            Dim Khi_max As Single = -1000
            Dim Khi_min As Single = 100000

            Dim ix1_temp, iy1_temp As Integer
            Dim scale, scale_init As Single

            Dim police_titre As Font
            Dim police_legend As Font
            Dim Pole_pt As PointF
            Dim Pole_Central_Intensity, Average_Int_Circle, rugo_surface, Intens_Current As Single
            Dim Pole_Ang_Khi, Pole_Ang_Phi As Single
            Dim Rugosite_Surface, cosTETH0, sinPHI0, cosKHI0 As Single
            Dim ImagedLabel_width, ImagedLabel_height As Single
            Dim point_number, Central_Point As Integer
            Dim Color_code As Color

            ' The 3-point font draws the small path dots and the 8-point font draws the 1, 2 and 3
            ' labels. Both fonts are disposed on every way out of the method.
            police_titre = New Font(Lo_xipf_trace.Les_figure_pole(num_fig).Ecriture_FontName, 3, FontStyle.Regular)

            police_legend = New Font(Lo_xipf_trace.Les_figure_pole(num_fig).Ecriture_FontName, 8, FontStyle.Regular)

            ' nbclick runs 1 on the first click, 2 on the second, and is reset to 0 after a
            ' finished profile. If a second click leaves early, nbclick stays at 2, so the next
            ' click wraps to 0 and only resets, and the click after that starts a new path.
            nbclick += 1
            If nbclick > 2 Then
                nbclick = 0
            End If
            Select Case nbclick
                Case 1
                    ' The click is taken as the start point by default. The modes that start from
                    ' the centre then override it.
                    ix1 = xx
                    iy1 = yy

                    Select Case Mode
                        Case "Free Line"
                            ix1 = xx
                            iy1 = yy
                        Case "Horizontal Line"
                            ix1 = xx
                            iy1 = yy
                        Case "Vertical Line"
                            ix1 = xx
                            iy1 = yy
                        Case "Crossing PF. Centre"
                            ix1 = xx
                            iy1 = yy
                        Case "From PF. Centre"
                            ' The start point is the figure centre whatever the user clicked, so
                            ' only the second click chooses the end.
                            ix1 = xm
                            iy1 = ym
                        Case "Free Circle"
                            ix1 = xx
                            iy1 = yy
                        Case "Centre on PF Centre"
                            ix1 = xm
                            iy1 = ym
                    End Select
                    ' Clears the previous profile. Series 0 is created again and receives one
                    ' intensity point per kept sample.
                    .Chart1.Series.Clear()
                    .Chart1.Legends.Clear()
                    .Chart1.Series.Add(0)
                Case 2
                    Select Case Mode
                        Case "Free Line"
                            ix2 = xx
                            iy2 = yy
                        Case "Horizontal Line"
                            ' Horizontal and vertical modes lock one coordinate of the end point
                            ' to the start point.
                            ix2 = xx
                            iy2 = iy1
                        Case "Vertical Line"
                            ix2 = ix1
                            iy2 = yy
                        Case "Crossing PF. Centre"
                            ' The second click becomes the start point and the end point is its
                            ' reflection through the centre. Example: centre (200,200) and click
                            ' (150,230) give the end point (250,170). A click exactly on a centre
                            ' axis matches none of the four tests.
                            ix1 = xx
                            iy1 = yy
                            If ix1 < xm And iy1 > ym Then
                                ix2 = ix1 + 2 * Math.Abs(ix1 - xm)
                                iy2 = iy1 - 2 * Math.Abs(iy1 - ym)
                            End If
                            If ix1 > xm And iy1 > ym Then
                                ix2 = ix1 - 2 * Math.Abs(ix1 - xm)
                                iy2 = iy1 - 2 * Math.Abs(iy1 - ym)
                            End If
                            If ix1 < xm And iy1 < ym Then
                                ix2 = ix1 + 2 * Math.Abs(ix1 - xm)
                                iy2 = iy1 + 2 * Math.Abs(iy1 - ym)
                            End If
                            If ix1 > xm And iy1 < ym Then
                                ix2 = ix1 - 2 * Math.Abs(ix1 - xm)
                                iy2 = iy1 + 2 * Math.Abs(iy1 - ym)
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
                    ' Refresh repaints the figure before drawing, which wipes the markers of an
                    ' earlier path. The new markers last until the control next repaints.
                    Dim G As Graphics = FlowLayoutPanel1.Controls(num_fig).CreateGraphics()
                    FlowLayoutPanel1.Controls(num_fig).Refresh()
                    scale_init = 1
                    scale = 1
                    Dim scale_pixel As Single = 1
                    Dim X_init_image, Y_init_image As Single
                    scale_init = 1
                    Dim Point_ij_xy_temp1(2) As Single
                    Dim nbr_pt_x, nbr_pty, Orientation_x, Orientation_y As Integer
                    Dim Rotation_Image_sample_intruments(,) As Single

                    Dim ImagedLabel_width_temp, ImagedLabel_height_temp As Integer
                    Dim W_X, W_Y As Single
                    Dim matrice_Transf_ref_cristalline(,) As Single
                    Dim Theta As Single

                    Dim Npt As Integer

                    ' All scale factors are 1, so these are the horizontal and vertical pixel
                    ' spans of the segment, rounded on assignment to Integer.
                    ImagedLabel_width_temp = Math.Abs(ix2 - ix1) / scale_init / scale
                    ImagedLabel_height_temp = Math.Abs(iy2 - iy1) / scale_init / scale_pixel

                    If instantgraph.RB_Online.Checked = True Then
                        ' A line gets one sample per pixel along its longer span. For example,
                        ' from (100,100) to (160,140) it gets 60 samples. A circle always gets
                        ' 360, one per degree.
                        Npt = Math.Max(ImagedLabel_width_temp, ImagedLabel_height_temp)
                    End If

                    If instantgraph.RB_OnCircle.Checked = True Then
                        Npt = 360
                    End If

                    ' Later tests override earlier ones when a span is zero. A horizontal line to
                    ' the right ends as 2 and a vertical line upward ends as 4. Identical points
                    ' end as 5, and circle mode replaces all of these with 6.
                    If ix2 >= ix1 And iy2 <= iy1 Then
                        Orientation_x = 1
                    End If

                    If ix2 >= ix1 And iy2 >= iy1 Then
                        Orientation_x = 2
                    End If

                    If ix2 <= ix1 And iy2 >= iy1 Then
                        Orientation_x = 3
                    End If
                    If ix2 <= ix1 And iy2 <= iy1 Then
                        Orientation_x = 4
                    End If
                    If ix2 = ix1 And iy2 = iy1 Then
                        Orientation_x = 5
                    End If
                    If instantgraph.RB_OnCircle.Checked = True Then
                        Orientation_x = 6
                    End If
                    ' Array_Intens is sized for every sample, but it is filled only up to
                    ' Nb_Points_plot, which is all the statistics read.
                    Dim Array_Intens(Npt - 1) As Single
                    Dim Array_Intens2(Npt - 1) As Single

                    Dim X_init_imagelabel, Y_init_imagelabel As Single

                    Dim Intens_Pole_max As Single
                    Dim Nb_point, Nb_Points_plot As Integer
                    Dim Rayon_pole_circle, X_Center_Pole, Y_Center_pole As Single

                    Dim largeur_legend, hauteur_legend As Single
                    Dim message_legend As SizeF
                    message_legend = New SizeF()
                    ' The size of "o" in the small font is used to centre every mark and label on
                    ' its sample pixel.
                    message_legend = G.MeasureString("o", police_titre)
                    Nb_Points_plot = 0
                    ' The grid is pre-sized to Npt rows so that every index below Npt exists while
                    ' filling. It is cut down to the kept count after the loop.
                    .DataGridView1.RowCount = Npt
                    .DataGridView1.ColumnCount = 3
                    For point_number = 0 To Npt - 1
                        Array_Intens2(point_number) = point_number
                        'distance from begining of line    ' xx' axis scan for the line
                        Select Case Orientation_x
                            ' Each direction steps one pixel per sample along the longer span and
                            ' a proportional fraction along the shorter one. Case 1 moves right
                            ' and up, since screen Y grows downward.
                            Case 1 ' Orientation_x
                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    X_init_imagelabel = ix1 / scale_init + scale * (point_number)
                                Else
                                    X_init_imagelabel = ix1 / scale_init + scale * ImagedLabel_width_temp / ImagedLabel_height_temp * (point_number)
                                End If

                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    Y_init_imagelabel = iy1 / scale_init - scale_pixel * ImagedLabel_height_temp / ImagedLabel_width_temp * point_number
                                Else
                                    Y_init_imagelabel = iy1 / scale_init - scale_pixel * (point_number)
                                End If

                            ' Right and down. Example: from (100,100) with width 60 and height 40,
                            ' sample 30 lands on (130,120).
                            Case 2
                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    X_init_imagelabel = ix1 / scale_init + scale * (point_number)
                                Else
                                    X_init_imagelabel = ix1 / scale_init + scale * ImagedLabel_width_temp / ImagedLabel_height_temp * (point_number)
                                End If
                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    Y_init_imagelabel = iy1 / scale_init + scale_pixel * ImagedLabel_height_temp / ImagedLabel_width_temp * point_number
                                Else
                                    Y_init_imagelabel = iy1 / scale_init + scale_pixel * (point_number)
                                End If
                            ' Left and down. The X step is negated and the Y step is the same as
                            ' in case 2.
                            Case 3
                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    X_init_imagelabel = ix1 / scale_init - scale * point_number
                                Else
                                    X_init_imagelabel = ix1 / scale_init - scale * ImagedLabel_width_temp / ImagedLabel_height_temp * (point_number)
                                End If
                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    Y_init_imagelabel = iy1 / scale_init + scale_pixel * ImagedLabel_height_temp / ImagedLabel_width_temp * point_number
                                Else
                                    Y_init_imagelabel = iy1 / scale_init + scale_pixel * (point_number)
                                End If
                            ' Left and up. Both steps are negated.
                            Case 4
                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    X_init_imagelabel = ix1 / scale_init - scale * (point_number)
                                Else
                                    X_init_imagelabel = ix1 / scale_init - scale * ImagedLabel_width_temp / ImagedLabel_height_temp * (point_number)
                                End If
                                If ImagedLabel_width_temp >= ImagedLabel_height_temp Then
                                    Y_init_imagelabel = iy1 / scale_init - scale_pixel * ImagedLabel_height_temp / ImagedLabel_width_temp * (point_number)
                                Else
                                    Y_init_imagelabel = iy1 / scale_init - scale_pixel * (point_number)
                                End If
                            ' The circle passes through the second click. It is centred on the
                            ' figure centre or on the first click. Example: centre (200,200) and
                            ' second click (260,280) give radius 100, and sample 90 falls at
                            ' (200,300), below the centre.
                            Case 6
                                Dim X_Centre_Circle, Y_centre_circle As Single
                                If Mode = "Centre on PF Centre" Then
                                    X_Centre_Circle = xm
                                    Y_centre_circle = ym
                                    Dim distance_circle As Single
                                    distance_circle = Math.Sqrt((ix2 - xm) ^ 2 + (iy2 - ym) ^ 2) / scale_init
                                    X_init_imagelabel = distance_circle * Math.Cos(2 * Math.PI / Npt * point_number) + X_Centre_Circle / scale_init
                                    Y_init_imagelabel = distance_circle * Math.Sin(2 * Math.PI / Npt * point_number) + Y_centre_circle / scale_init
                                Else
                                    X_Centre_Circle = ix1
                                    Y_centre_circle = iy1
                                    Dim distance_circle As Single
                                    distance_circle = Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2) / scale_init
                                    X_init_imagelabel = distance_circle * Math.Cos(2 * Math.PI / Npt * point_number) + X_Centre_Circle / scale_init
                                    Y_init_imagelabel = distance_circle * Math.Sin(2 * Math.PI / Npt * point_number) + Y_centre_circle / scale_init
                                End If
                        End Select


                        ' The labels 1, 2 and 3 mark the start and the thirds of the path. With
                        ' 360 samples they fall on samples 0, 120 and 239, and with 60 samples on
                        ' 0, 20 and 39. All other samples get a small dot.
                        If point_number = 0 Then
                            G.DrawString("1", police_legend, System.Drawing.Brushes.OrangeRed,
New Point(X_init_imagelabel * scale_init - message_legend.Width / 2, Y_init_imagelabel * scale_init - message_legend.Height / 2))
                        ElseIf point_number = CInt((Npt - 1) / 3) Then
                            G.DrawString("2", police_legend, System.Drawing.Brushes.OrangeRed,
New Point(X_init_imagelabel * scale_init - message_legend.Width / 2, Y_init_imagelabel * scale_init - message_legend.Height / 2))

                        ElseIf point_number = CInt((Npt - 1) * 2 / 3) Then
                            G.DrawString("3", police_legend, System.Drawing.Brushes.OrangeRed,
New Point(X_init_imagelabel * scale_init - message_legend.Width / 2, Y_init_imagelabel * scale_init - message_legend.Height / 2))
                        Else
                            G.DrawString("o", police_titre, System.Drawing.Brushes.GhostWhite, New Point(X_init_imagelabel * scale_init - message_legend.Width / 2, Y_init_imagelabel * scale_init - message_legend.Height / 2))
                        End If

                        ' These settings are applied again on every pass. They do not depend on
                        ' the sample.
                        .Chart1.Legends.Clear()

                        .Chart1.Series(0)("PixelPointWidth") = "20"

                        ' Reads phi, chi and intensity at the sampled pixel into Pole_Ang_Phi,
                        ' Pole_Ang_Khi and Intens_Current.
                        Lo_xipf_trace.Les_figure_pole(num_fig).Get_Status_Info(X_init_imagelabel, Y_init_imagelabel, Pole_Ang_Phi, Pole_Ang_Khi, Intens_Current)

                        ' A value of -0.9 or less in any of the three outputs counts as no data.
                        ' Such a sample goes to the Else branch and is plotted as a black zero
                        ' with no grid row.
                        If Pole_Ang_Khi > -0.9 And Pole_Ang_Phi > -0.9 And Intens_Current > (-0.9) Then
                            Dim cosTETH1, cosPHI1, sinPHI1, cosKHI1, sinKHI1 As Single
                            ' Builds the comparison vector (cos phi, sin phi, cos chi) and its
                            ' length for the current sample.
                            cosTETH1 = Math.Cos(Pole_Ang_Phi * rad)

                            sinPHI1 = Math.Sin(Pole_Ang_Phi * rad)
                            cosKHI1 = Math.Cos(Pole_Ang_Khi * rad)
                            Dim NORME_OP, NORME_OP1 As Single
                            NORME_OP1 = Math.Sqrt(cosTETH1 * cosTETH1 + sinPHI1 * sinPHI1 + cosKHI1 * cosKHI1)
                            ' NORME_OP is declared inside the loop with no initializer, so in VB
                            ' it keeps its value from the previous pass. It is zero only before
                            ' the first kept sample, and setting it to 1 then avoids a division by
                            ' zero.
                            If NORME_OP = 0 Then
                                NORME_OP = 1
                            End If
                            'create Data Grid view
                            If Pole_max < Pole_Ang_Khi Then
                                Pole_max = Pole_Ang_Khi
                            End If
                            If Khi_max < Pole_Ang_Phi Then
                                Khi_max = Pole_Ang_Phi
                            End If
                            If Pole_min > Pole_Ang_Khi Then
                                Pole_min = Pole_Ang_Khi
                            End If
                            If Khi_min > Pole_Ang_Phi Then
                                Khi_min = Pole_Ang_Phi
                            End If
                            Dim acosangle_pole As Single
                            ' Normalised dot product with the vector of the last kept sample. On
                            ' the first pass the reference components are still 0, so the result
                            ' is 0, which is 90 degrees, and the first sample with data is kept
                            ' unless PasKhi exceeds 90.
                            acosangle_pole = (cosTETH1 * cosTETH0 + sinPHI1 * sinPHI0 + cosKHI1 * cosKHI0) / NORME_OP1 / NORME_OP

                            ' A sample is dropped when it lies within PasKhi degrees of the last
                            ' kept sample and has the same intensity to two decimals. This removes
                            ' the repeats produced when neighbouring pixels fall in the same cell
                            ' of the figure.
                            If Math.Acos(acosangle_pole) / rad < PasKhi And Math.Round(Rugosite_Surface, 2) = Math.Round(Intens_Current, 2) Then
                            Else
                                Nb_Points_plot += 1
                                Intens_Pole_max = Intens_Current

                                Array_Intens(Nb_Points_plot - 1) = Intens_Current

                                ' The marker colour follows the figure's own level range.
                                Color_code = Public_Functions.jetcolorbar(Niveau_min, Niveau_max, Intens_Current)
                                Dim KhiFinal, PhiFinal As Single
                                ' The new reference is built from angles rounded to whole degrees,
                                ' and Rugosite_Surface holds its intensity rounded to two decimals
                                ' for the next comparison.
                                KhiFinal = Math.Round(Pole_Ang_Phi, 0)
                                PhiFinal = Math.Round(Pole_Ang_Khi, 0)

                                Rugosite_Surface = Math.Round(Intens_Current, 2)

                                cosTETH0 = Math.Cos(KhiFinal * rad)
                                sinPHI0 = Math.Sin(KhiFinal * rad)

                                cosKHI0 = Math.Cos(PhiFinal * rad)

                                NORME_OP = Math.Sqrt(cosTETH0 * cosTETH0 + sinPHI0 * sinPHI0 + cosKHI0 * cosKHI0)

                                ' One grid row per kept sample: phi and chi to one decimal and
                                ' intensity to two decimals.
                                .DataGridView1.Rows.Item(Nb_Points_plot - 1).Cells(0).Value = Math.Round(Pole_Ang_Phi, 1)
                                .DataGridView1.Rows(Nb_Points_plot - 1).Cells(1).Value = Math.Round(Pole_Ang_Khi, 1)
                                .DataGridView1.Rows(Nb_Points_plot - 1).Cells(2).Value = Math.Round(Intens_Pole_max, 2)
                                .Chart1.Series(0).Points.AddY(Intens_Pole_max)
                                .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = Color_code

                            End If
                        Else
                            ' A no-data sample still counts as a plotted point, so the X positions
                            ' keep following the path.
                            Intens_Pole_max = 0
                            Nb_Points_plot += 1
                            Array_Intens(Nb_Points_plot - 1) = 0
                            .Chart1.Series(0).Points.AddY(Intens_Pole_max)
                            .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = System.Drawing.Color.Black
                        End If

                        ' If no sample has been recorded yet, releases the drawing surface and
                        ' fonts and leaves before building any statistics.
                        If Nb_Points_plot = 0 Then
                            G.Dispose()
                            police_titre.Dispose()
                            police_legend.Dispose()
                            Exit Sub
                        End If
                        ' Maximum, minimum and total are taken over every sample, including
                        ' dropped repeats and no-data samples.
                        If Intens_max < Intens_Current Then
                            Intens_max = Intens_Current
                        End If
                        If Intens_min > Intens_Current Then
                            Intens_min = Intens_Current
                        End If
                        Intens_Total += Intens_Current
                    Next
                    .DataGridView1.Columns(0).HeaderText = "Phi" 'donne un titre à la premiere colonne
                    .DataGridView1.Columns(1).HeaderText = "Khi"   'donne un titre à la deuxieme colonne
                    .DataGridView1.Columns(2).HeaderText = "Int."   'donne un titre à la troisieme colonne
                    If Nb_Points_plot = 0 Then
                        G.Dispose()
                        police_titre.Dispose()
                        police_legend.Dispose()
                        Exit Sub
                    End If
                    ' Drops the unused rows that were pre-allocated for Npt samples.
                    .DataGridView1.RowCount = Nb_Points_plot
                    Dim Statistiq As Pole_Figures.statis
                    ' Passes the last filled index. The Moyenne and Ecartype fields of the result
                    ' are shown below as the average and the standard deviation.
                    Statistiq = calcecartype(Array_Intens, Nb_Points_plot - 1)
                    .Chart1.ChartAreas(0).AxisX.Title = "Points"
                    .Chart1.ChartAreas(0).AxisY.Title = "Intensity"


                    .Chart1.ChartAreas(0).AxisX.Maximum = Nb_Points_plot
                    .Chart1.ChartAreas(0).AxisX.Minimum = 1
                    ' The Y axis gets 10 percent headroom, so a maximum of 3.2 gives a top of
                    ' 3.52. A maximum of 0.01 or less gives a fixed top of 1.
                    If Intens_max > 0.01 Then
                        .Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(Intens_max * 1.10, 2)
                    Else
                        .Chart1.ChartAreas(0).AxisY.Maximum = 1
                    End If
                    .Chart1.ChartAreas(0).AxisY.Minimum = 0


                    Average_Int_Circle = Intens_Total / Npt
                    instantgraph.lbl_Max.Text = "Maximum Value = " + Math.Round(Intens_max, 2).ToString
                    instantgraph.lbl_min.Text = "Minimum Value = " + Math.Round(Intens_min, 2).ToString
                    instantgraph.lbl_total.Text = "Standard Deviation = " + Math.Round(Statistiq.Ecartype, 2).ToString
                    instantgraph.lbl_average.Text = "Average Value = " + Math.Round(Statistiq.Moyenne, 2).ToString
                    instantgraph.Lbl_hkl_section.Text = "Pole figure : (" & Lo_xipf_trace.Les_figure_pole(num_fig).hkl(0) & Lo_xipf_trace.Les_figure_pole(num_fig).hkl(1) & Lo_xipf_trace.Les_figure_pole(num_fig).hkl(3) & ")"
                    ' Aims at about 15 axis steps. For example, 100 points give an X interval of
                    ' round(99 / 15) = 7.
                    .Chart1.ChartAreas(0).AxisX.Interval = Math.Round((Nb_Points_plot - 1) / 15, 0)
                    .Chart1.ChartAreas(0).AxisY.Interval = Math.Round(Intens_max / 15, 2)

                    instantgraph.lbl_Max.Visible = True
                    instantgraph.lbl_min.Visible = True
                    instantgraph.lbl_total.Visible = True
                    instantgraph.lbl_average.Visible = True
                    instantgraph.lbl_Max.ForeColor = Public_Functions.jetcolorbar(Niveau_min, Niveau_max, Intens_max)

                    ' The minimum label uses the colour of the minimum, lightened by 30 in each
                    ' channel and capped at 255.
                    Dim Cumulative_color As Color = Color.FromArgb(255, Math.Min(Public_Functions.jetcolorbar(Niveau_min, Niveau_max, Intens_min).R + 30, 255), Math.Min(Public_Functions.jetcolorbar(Niveau_min, Niveau_max, Intens_min).G + 30, 255), Math.Min(Public_Functions.jetcolorbar(Niveau_min, Niveau_max, Intens_min).B + 30, 255)) 'Affectation des couleurs de la colormap

                    instantgraph.lbl_min.ForeColor = Cumulative_color
                    instantgraph.lbl_total.ForeColor = System.Drawing.Color.GhostWhite
                    instantgraph.lbl_average.ForeColor = System.Drawing.Color.GreenYellow
                    .Chart1.Series.Add(1)
                    .Chart1.Series.Add(2)
                    .Chart1.Series.Add(3)
                    ' Series 1 and 2 draw horizontal lines at the mean minus and plus one standard
                    ' deviation, and series 3 draws the mean, each across the whole X range.
                    .Chart1.Series(1).Points.AddXY(0, Statistiq.Moyenne - Statistiq.Ecartype)
                    .Chart1.Series(1).Points.AddXY(Nb_Points_plot, Statistiq.Moyenne - Statistiq.Ecartype)
                    .Chart1.Series(2).Points.AddXY(0, Statistiq.Moyenne + Statistiq.Ecartype)
                    .Chart1.Series(2).Points.AddXY(Nb_Points_plot, Statistiq.Moyenne + Statistiq.Ecartype)
                    .Chart1.Series(3).Points.AddXY(0, Statistiq.Moyenne)
                    .Chart1.Series(3).Points.AddXY(Nb_Points_plot, Statistiq.Moyenne)
                    .Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(1).Color = System.Drawing.Color.GhostWhite
                    .Chart1.Series(2).Color = System.Drawing.Color.GhostWhite
                    .Chart1.Series(3).Color = System.Drawing.Color.GreenYellow
                    .Chart1.Series(1).BorderWidth = 2
                    .Chart1.Series(2).BorderWidth = 2
                    .Chart1.Series(3).BorderWidth = 4


                    ' Clears the click state so that the next click starts a new path.
                    nbclick = 0
                    ix1 = 0
                    iy1 = 0
                    .Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                    .Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    .Chart1.Series(0).MarkerBorderColor = System.Drawing.Color.Black
                    .Chart1.Series(0).MarkerSize = 7
                    .DataGridView1.Columns(0).Width = 50
                    .DataGridView1.Columns(1).Width = 50
                    .DataGridView1.Columns(2).Width = 50
                    instantgraph.Focus()
                    G.Dispose()
                ' Reached only on the click after a second click that left early. It only releases
                ' the fonts.
                Case 0
                    police_titre.Dispose()
                    police_legend.Dispose()
                    Exit Sub
            End Select
            ' Chart colours are applied after the first and the second click alike, since the
            ' reset case has already returned.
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
            ' Every path that reaches the end of the method disposes the two fonts here. The
            ' graphics object was already disposed inside the second-click case.
            police_titre.Dispose()
            police_legend.Dispose()

        End With

    End Sub
End Class

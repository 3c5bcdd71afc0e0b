' Samples pixel intensities along a line or circle picked with two clicks on the displayed image,
' and keeps a catalogue of images with thumbnails. Transfert_to_instantgraph counts clicks in the
' shared nbclick field. The first click stores a start point in ix1, iy1. The second click builds
' the sample path in image pixels, reads Array_Image at each point and fills the instantgraph
' chart, grid and statistic labels. Add_to_maps appends image_actuelle to lo_OPTI.Les_Images with
' mother and daughter identities, Remove_from_maps drops the current entry, and both then call
' CreateMyListView to rebuild the thumbnails from the catalogue. btn_load_maps_Click loads files
' one at a time and marks each as an original before cataloguing and redrawing it.
Imports System
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Lumenera.USB.Toolkit
Imports NationalInstruments.DAQmx
Imports System.Reflection.PropertyInfo

Imports System.Threading.Thread
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports System.Windows.Shapes
Imports System.Environment
Imports System.Windows.Forms
Imports Lumenera.USB.Toolkit.Interfaces

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' xx and yy are PictureBox1 coordinates; divideBy turns them into image pixels for sampling
    ''' and back into box units for the marks drawn on the picture.
    ''' </summary>
    Private Sub Transfert_to_instantgraph(xx As Single, yy As Single, num_fig As Integer)

        ' The selected draw mode decides how the second click is constrained and whether the start
        ' point is the click or the image centre.
        Dim Type_Chart As String = instantgraph.CB_drawmode.SelectedItem

        Dim Valueu As Single
        ' max_val starts at -1000 and moy_val at 100000 so the first sample replaces both; moy_val
        ' ends as the smallest sample and is shown as the minimum.
        Dim max_val As Single = -1000, moy_val As Single = 100000, sum_val As Single = 0
        Dim deltagrad As Single = 1
        Dim direction As Single = 1
        Dim x(), y() As Single

        Dim p1, p2 As New System.Drawing.PointF()

        Dim matrice_z_color(2, 2) As Single
        Dim matrice_z_brightness(2, 2) As Single
        Dim ave_brightness, veclengthmm, veclengthpix, h, D As Single
        Dim vecx1, vecy1, veclength1 As Single
        Dim vecx2, vecy2, veclength2 As Single
        Dim pt As Drawing.PointF
        Dim vectopix As Integer
        Dim p As Integer
        ' on charge les vecteurs de profil ======================================
        Dim ratio_x_profile_plot, ratio_y_profile_plot As Single
        Dim color_fig As Color
        Dim nb_pixels As Integer
        Dim pixels_line As Integer
        Dim max_dans_param_mais_pas_en_pixel As Integer
        Dim l As Integer
        Dim d_pixels_x, d_pixels_y As Single
        Dim done As Integer = 0
        Dim max_line_profile_dif As Single = 0
        Dim min_line_profile_dif As Single = 100000
        Dim sum_line_profile_dif As Single = 0
        Dim max_line_profile_ave As Single = 0
        Dim min_line_profile_ave As Single = 100000
        Dim sum_line_profile_ave As Single = 0
        Dim max_line_profile_sum As Single = 0
        Dim min_line_profile_sum As Single = 100000
        Dim sum_line_profile_sum As Single = 0
        Dim sum_dif, dif As Single
        Dim sum_ave, ave As Single
        Dim sum_sum, sum As Single
        Dim Y_val_Line_profile_single() As Single

        Dim RotationAngleMax As Single

        Dim PX_ToSearch_BigCircle_1 As Integer
        Dim PX_ToSearch_BigCircle_2 As Integer
        Dim vecx, vecy, veclength As Single
        Dim angle_ref As Single
        Dim angle_val As Single
        Dim Valeur As Single
        Dim Max_Val_from_Line As Single = -1000, Min_Val_from_Line As Single = 100000
        Dim Point_number_vectors As Integer
        Dim Count_vector_point As Integer
        Dim tabsteps(), Moy_Val_from_line, tabRotationAngle(), Red_Abc, Red_Ord, Green_Abc, Green_Ord, Blue_Abc, Blue_Ord As Single
        Dim Color_Black As Color
        Dim taby_vect(), tabx_vect() As Single
        Dim Random_Color_Vector As Integer
        Dim Color_Vector As Color
        Dim Array_color() As Color
        Dim Choose_NEW_Vec_max As Integer
        Dim Calcul_EcartType, statty As statis
        Dim step_sizeD As Single
        Dim stepsize_CD As Single
        Dim step_size As Single
        Dim Som_Val_from_Line_2 As Single
        Dim Line_width As Integer
        Dim Format_L As Boolean
        ' Both fonts take their size from NUD_Instant_plot_FontSize and are disposed in the
        ' Finally block, whichever path leaves the method.
        Dim Font1 As New Font("Arial", Convert.ToSingle(NUD_Instant_plot_FontSize.Value), FontStyle.Regular)
        Dim Font2 As New Font("Arial", Convert.ToSingle(NUD_Instant_plot_FontSize.Value), FontStyle.Regular)
        Dim text_color As Drawing.Font
        Dim Tot_val As Integer
        Dim num_point As Integer
        Dim tablinex() As Single
        Dim tabliney() As Single


        ' REM charge l'array_image à partir de l'image à traiter
        Dim toarray As New Accord.Imaging.Converters.ImageToArray(0, 255)
        ' Array_Image is refilled on every click from image_actuelle, with values mapped onto the
        ' 0 to 255 range given to the converter, so the profile reads that scale.
        toarray.Convert(image_actuelle, Array_Image)

        p1.X = xx
        p1.Y = yy


        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height


        ' The larger ratio is the scale of the zoomed picture; a 2048x1536 image in a 512x512 box
        ' gives 4 and 3, so divideBy is 4.
        divideByW = NbPiX_X / Me.PictureBox1.Width
        divideByH = NbPix_Y / Me.PictureBox1.Height
        divideBy = Max(divideByW, divideByH)

        Try
        With instantgraph
            ' Clicks cycle 1, 2, 0. Case 2 resets nbclick to 0 when it completes, so the next
            ' click starts a new profile. If case 2 returns early, nbclick stays at 2, the next
            ' click wraps to 0 and is ignored, and the one after starts again.
            nbclick = nbclick + 1
            If nbclick > 2 Then
                nbclick = 0
            End If
            .Chart1.Series.Clear()
            .Chart1.Legends.Clear()
            .Chart1.Series.Add(0)

            Select Case nbclick


                Case 1
                    ix1 = xx
                    iy1 = yy
                    Select Case Type_Chart
                        Case "Free Line"
                            ix1 = xx
                            iy1 = yy
                        Case "Horizontal Line"
                            ix1 = xx
                            iy1 = yy
                        Case "Vertical Line"
                            ix1 = xx
                            iy1 = yy
                        Case "Free Circle"
                            ix1 = xx
                            iy1 = yy
                        Case "Centered Circle"
                            ' Centered Circle ignores the click and starts at the image centre in
                            ' box units; 2048x1536 with divideBy 4 gives (256, 192).
                            ix1 = NbPiX_X / 2 / divideBy
                            iy1 = NbPix_Y / 2 / divideBy


                    End Select


                    .Chart1.Series.Clear()
                    .Chart1.Legends.Clear()
                    .Chart1.Series.Add(0)

                Case 2
                    Select Case Type_Chart
                        Case "Free Line"
                            ix2 = xx
                            iy2 = yy
                        Case "Horizontal Line"
                            ' Horizontal Line keeps the first click's y and Vertical Line keeps
                            ' its x, so only one axis varies.
                            ix2 = xx
                            iy2 = iy1
                        Case "Vertical Line"
                            ix2 = ix1
                            iy2 = yy
                        Case "Free Circle"
                            ix2 = xx
                            iy2 = yy
                        Case "Centered Circle"
                            ix2 = xx
                            iy2 = yy
                    End Select


                    ' The graphics object and both brushes are disposed at End Using; labels and
                    ' dots are painted straight onto the control surface, not into the image.
                    Using graphic As Graphics = PictureBox1.CreateGraphics, brush_label As New SolidBrush(Btn_Instant_plot_FontColor.BackColor), brush_dot As New SolidBrush(Btn_Instant_plot_Color.BackColor)
                    Dim dot_size As SizeF

                    Dim x_step_initxial_count, y_step_initial_count, tabcount(2) As Single

                    Dim stepsize_initial_count, Line_dimension_count As Integer
                    Dim DirectionChart_count As Integer
                    Dim Line_profile_count As Integer
                    Dim greyscale As Integer
                    Dim tabx_count(), taby_count() As Single

                    x_step_initxial_count = 1
                    y_step_initial_count = 1
                    stepsize_initial_count = 1
                    ' Lengths are in image pixels and rounded to Integer; 30 box units with
                    ' divideBy 4 give 120.
                    Dim Line_dx_count As Integer = Abs(ix2 - ix1) * divideBy
                    Dim Line_dy_count As Integer = Abs(iy2 - iy1) * divideBy

                    If instantgraph.RB_Online.Checked Then
                        ' Line mode takes one sample per pixel along the longer axis.
                        Line_profile_count = Max(Line_dx_count, Line_dy_count)
                    End If
                    If instantgraph.RB_OnCircle.Checked Then
                        ' Circle mode always takes 720 samples, one every half degree.
                        Line_profile_count = 720
                    End If

                    ' Codes 1 to 4 are the quadrants of the second point relative to the first,
                    ' with screen y growing downward, so 1 is right and up. Later tests override
                    ' earlier ones on shared edges. Code 5 means both points coincide; the profile
                    ' count is then 0, no sample is taken and the method returns at the
                    ' point_number check. Circle mode forces code 6.
                    If ix2 >= ix1 And iy2 <= iy1 Then
                        DirectionChart_count = 1
                    End If
                    If ix2 >= ix1 And iy2 >= iy1 Then
                        DirectionChart_count = 2
                    End If
                    If ix2 <= ix1 And iy2 >= iy1 Then
                        DirectionChart_count = 3
                    End If
                    If ix2 <= ix1 And iy2 <= iy1 Then
                        DirectionChart_count = 4
                    End If
                    If ix2 = ix1 And iy2 = iy1 Then
                        DirectionChart_count = 5
                    End If
                    If instantgraph.RB_OnCircle.Checked Then
                        DirectionChart_count = 6
                    End If

                    ' Both arrays hold one slot per planned sample; a count of 0 gives empty
                    ' arrays.
                    ReDim y(Line_profile_count - 1)
                    ReDim x(Line_profile_count - 1)

                    dot_size = New SizeF

                    dot_size = graphic.MeasureString(".", Font1)
                    Dim point_number As Integer = 0
                    ' Grid rows are allocated for every planned sample and trimmed to the recorded
                    ' count after the loop.
                    instantgraph.DataGridView1.RowCount = Line_profile_count
                    instantgraph.DataGridView1.ColumnCount = 3

                    x_step_initxial_count = 1
                    y_step_initial_count = 1
                    For p = 0 To Line_profile_count - 1
                        x(p) = p
                        Select Case DirectionChart_count
                            Case 1
                                ' The longer axis advances one pixel per step and the shorter one
                                ' by the slope. From (20,40) with dx 60 and dy 20 in code 2,
                                ' sample p lies at (20+p, 40+p/3).
                                If Line_dx_count >= Line_dy_count Then
                                    tabcount(0) = ix1 * divideBy + x_step_initxial_count * p
                                    tabcount(1) = iy1 * divideBy - y_step_initial_count * Line_dy_count / Line_dx_count * p
                                Else
                                    tabcount(0) = ix1 * divideBy + x_step_initxial_count * Line_dx_count / Line_dy_count * p
                                    tabcount(1) = iy1 * divideBy - y_step_initial_count * p
                                End If
                            Case 2
                                If Line_dx_count >= Line_dy_count Then
                                    tabcount(0) = ix1 * divideBy + x_step_initxial_count * p
                                    tabcount(1) = iy1 * divideBy + y_step_initial_count * Line_dy_count / Line_dx_count * p
                                Else
                                    tabcount(0) = ix1 * divideBy + x_step_initxial_count * Line_dx_count / Line_dy_count * p
                                    tabcount(1) = iy1 * divideBy + y_step_initial_count * p
                                End If
                            Case 3
                                If Line_dx_count >= Line_dy_count Then
                                    tabcount(0) = ix1 * divideBy - x_step_initxial_count * p
                                    tabcount(1) = iy1 * divideBy + y_step_initial_count * Line_dy_count / Line_dx_count * p
                                Else
                                    tabcount(0) = ix1 * divideBy - x_step_initxial_count * Line_dx_count / Line_dy_count * p
                                    tabcount(1) = iy1 * divideBy + y_step_initial_count * p
                                End If
                            Case 4
                                If Line_dx_count >= Line_dy_count Then
                                    tabcount(0) = ix1 * divideBy - x_step_initxial_count * p
                                    tabcount(1) = iy1 * divideBy - y_step_initial_count * Line_dy_count / Line_dx_count * p
                                Else
                                    tabcount(0) = ix1 * divideBy - x_step_initxial_count * Line_dx_count / Line_dy_count * p
                                    tabcount(1) = iy1 * divideBy - y_step_initial_count * p
                                End If

                            Case 6
                                If Type_Chart = "Free Circle" Or Type_Chart = "Centered Circle" Then
                                    Dim vecx_circle As Single = ix1
                                    Dim vecy_circle As Single = iy1
                                    ' The radius is the distance between the two points, scaled
                                    ' into image pixels, and the first point is the centre.
                                    Dim veclength_circle As Single = Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2) * divideBy

                                    ' The angle grows by 2π/720 per sample, so p = 180 sits a
                                    ' quarter turn from the start.
                                    tabcount(0) = veclength_circle * System.Math.Cos(2 * System.Math.PI / Line_profile_count * p) + vecx_circle * divideBy
                                    tabcount(1) = veclength_circle * System.Math.Sin(2 * System.Math.PI / Line_profile_count * p) + vecy_circle * divideBy

                                End If
                        End Select
                        If p = 0 Then
                            ' Labels 1, 2 and 3 mark the start, one third and two thirds of the
                            ' path; each position is divided back into box units and shifted by
                            ' half a dot so the glyph is centred.
                            graphic.DrawString("1", Font2, brush_label, New Point((tabcount(0) / divideBy - (dot_size.Width / 2)), (tabcount(1) / divideBy - (dot_size.Height / 2))))
                        ElseIf p = CInt((Line_profile_count - 1) / 3) Then
                            graphic.DrawString("2", Font2, brush_label, New Point((tabcount(0) / divideBy - (dot_size.Width / 2)), (tabcount(1) / divideBy - (dot_size.Height / 2))))
                        ElseIf p = CInt((Line_profile_count - 1) * 2 / 3) Then
                            graphic.DrawString("3", Font2, brush_label, New Point((tabcount(0) / divideBy - (dot_size.Width / 2)), (tabcount(1) / divideBy - (dot_size.Height / 2))))
                        ElseIf Type_Chart <> "Free Line" Then
                            ' Every other sample gets a dot, except in Free Line mode, where only
                            ' the three labels are drawn.
                            graphic.DrawString(".", Font1, brush_dot, New Point((tabcount(0) / divideBy - (dot_size.Width / 2)), (tabcount(1) / divideBy - (dot_size.Height / 2))))
                        End If


                        .Chart1.Legends.Clear()
                        .Chart1.Series(0)("PixelPointWidth") = "20"
                        ' x2 and y2 hold the current sample position in image pixels.
                        x2 = tabcount(0)
                        y2 = tabcount(1)

                        ' Only points strictly inside the image are read; outside it, Valeur keeps
                        ' the previous sample's value.
                        If (x2 > 0 AndAlso x2 < NbPiX_X AndAlso y2 > 0 AndAlso y2 < NbPix_Y) Then
                            ' Array_Image is indexed row by row, so pixel (100, 50) in a 640-wide
                            ' image is element 100 + 50*640 = 32100.
                            PX_ToSearch_BigCircle_1 = x2 + y2 * NbPiX_X
                            Valeur = Array_Image(PX_ToSearch_BigCircle_1)

                        End If



                        If Not (Acos((vecx * vecx1 + vecy * vecy1 + veclength * vectopix) / veclengthpix / veclengthmm) / rad < h And Round(ave_brightness, 2) = Round(Valeur, 2)) Then
                            ' point_number counts recorded samples and advances y, the grid rows
                            ' and the chart points together.
                            point_number = point_number + 1

                            Valueu = Valeur
                            y(point_number - 1) = Valeur
                            Dim Color_Black_TEMP As Color = Color.GhostWhite

                            ' ave_brightness keeps the last recorded value, rounded, for the
                            ' comparison made on the next sample.
                            ave_brightness = Round(Valeur, 2)
                            .DataGridView1.Rows(point_number - 1).Cells(0).Value = Round(x2, 1)
                            .DataGridView1.Rows(point_number - 1).Cells(1).Value = Round(y2, 1)
                            .DataGridView1.Rows(point_number - 1).Cells(2).Value = Round(Valueu, 2)
                            .Chart1.Series(0).Points.AddY(Valueu)
                            .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = Color_Black_TEMP
                        End If

                        ' The method returns at the first sample that leaves the count at zero,
                        ' before any statistics or axes are set.
                        If point_number = 0 Then
                            Exit Sub
                        End If
                        ' These running values cover every loop pass, including samples that were
                        ' not recorded.
                        If max_val < Valeur Then max_val = Valeur
                        If moy_val > Valeur Then moy_val = Valeur
                        sum_val = sum_val + Valeur


                    Next
                    .DataGridView1.Columns(0).HeaderText = "X"        'Range Value 0-100
                    .DataGridView1.Columns(1).HeaderText = "Y"        'Range Value 0-1000
                    .DataGridView1.Columns(2).HeaderText = "Int."  'Range Value 0-10000.00
                    If point_number = 0 Then Exit Sub
                    ' Trims the grid to the rows that were actually filled.
                    .DataGridView1.RowCount = point_number

                    ' calcecartype receives the profile and its last used index; its Moyenne and
                    ' Ecartype fill the average and deviation labels and the reference lines.
                    Calcul_EcartType = calcecartype(y, point_number - 1)
                    .Chart1.ChartAreas(0).AxisX.Title = "Points"
                    .Chart1.ChartAreas(0).AxisY.Title = "Intensity"
                    .Chart1.ChartAreas(0).AxisX.Maximum = point_number
                    .Chart1.ChartAreas(0).AxisX.Minimum = 1
                    ' Very low profiles get a fixed axis top of 1; otherwise the axis reaches 10%
                    ' above the peak, so a peak of 200 gives a maximum of 220.
                    If max_val > 0.01 Then
                        .Chart1.ChartAreas(0).AxisY.Maximum = Round(max_val * 1.1, 2)
                    Else
                        .Chart1.ChartAreas(0).AxisY.Maximum = 1
                    End If
                    .Chart1.ChartAreas(0).AxisY.Minimum = 0


                    Dim Lave As Single = sum_val / Line_profile_count

                    .lbl_Max.Text = "Maximum Value = " + Round(max_val, 2).ToString
                    .lbl_min.Text = "Minimum Value = " + Round(moy_val, 2).ToString

                    .lbl_total.Text = "Standard Deviation = " + Round(Calcul_EcartType.Ecartype, 2).ToString
                    .lbl_average.Text = "Average Value = " + Round(Calcul_EcartType.Moyenne, 2).ToString

                    ' Aims at about fifteen divisions; 301 points give an interval of 300/15 = 20,
                    ' and a peak of 255 gives a Y interval of 17.
                    .Chart1.ChartAreas(0).AxisX.Interval = Round((point_number - 1) / 15, 0)

                    .Chart1.ChartAreas(0).AxisY.Interval = Round((max_val / 15), 2)


                    .lbl_Max.Visible = True
                    .lbl_min.Visible = True
                    .lbl_total.Visible = True
                    .lbl_average.Visible = True

                    color_fig = Color.FromArgb(255, Min(jetcolorbar(Red_Abc, Green_Abc, moy_val).R + 30, 255), Min(jetcolorbar(Red_Abc, Green_Abc, moy_val).G + 30, 255), Min(jetcolorbar(Red_Abc, Green_Abc, moy_val).B + 30, 255))
                    color_fig = Color.GhostWhite
                    .lbl_min.ForeColor = color_fig
                    .lbl_Max.ForeColor = color_fig
                    .lbl_total.ForeColor = Color.GhostWhite
                    .lbl_average.ForeColor = Color.GreenYellow

                    ' Series 1 to 3 are horizontal lines across the whole plot at mean minus
                    ' deviation, mean plus deviation and the mean.
                    .Chart1.Series.Add(1)
                    .Chart1.Series.Add(2)
                    .Chart1.Series.Add(3)


                    .Chart1.Series(1).Points.AddXY(0, (Calcul_EcartType.Moyenne - Calcul_EcartType.Ecartype))
                    .Chart1.Series(1).Points.AddXY(point_number, (Calcul_EcartType.Moyenne - Calcul_EcartType.Ecartype))
                    .Chart1.Series(2).Points.AddXY(0, (Calcul_EcartType.Moyenne + Calcul_EcartType.Ecartype))
                    .Chart1.Series(2).Points.AddXY(point_number, (Calcul_EcartType.Moyenne + Calcul_EcartType.Ecartype))
                    .Chart1.Series(3).Points.AddXY(0, (Calcul_EcartType.Moyenne))
                    .Chart1.Series(3).Points.AddXY(point_number, (Calcul_EcartType.Moyenne))
                    .Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(1).Color = Color.GhostWhite
                    .Chart1.Series(2).Color = Color.GhostWhite
                    .Chart1.Series(3).Color = Color.GreenYellow
                    .Chart1.Series(1).BorderWidth = 2
                    .Chart1.Series(2).BorderWidth = 2
                    .Chart1.Series(3).BorderWidth = 4


                    ' The click cycle and the start point are cleared, so the next click begins a
                    ' new profile.
                    nbclick = 0

                    ix1 = 0
                    iy1 = 0
                    .Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                    .Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    .Chart1.Series(0).MarkerBorderColor = Color.Black
                    .Chart1.Series(0).MarkerSize = 7
                    .DataGridView1.Columns(0).Width = 50
                    .DataGridView1.Columns(1).Width = 50
                    .DataGridView1.Columns(2).Width = 50
                    instantgraph.Focus()
                    End Using

                ' A click that wraps nbclick to 0 does nothing and skips the styling below.
                Case 0
                    Exit Sub

            End Select


            ' This styling runs after both the first and the completed second click.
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
        Finally
            ' Runs even when a return inside the With block leaves the method.
            Font1.Dispose()
            Font2.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Appends image_actuelle to the lo_OPTI catalogue as a new original or as a derivative of the
    ''' current entry, then rebuilds the thumbnails.
    ''' </summary>
    Private Sub Add_to_maps()

        If image_actuelle Is Nothing Then Exit Sub

        ' Any exception restores the earlier catalogue and is reported to the user.
        Dim images_avant = lo_OPTI.Les_Images
        ' ReDim Preserve below creates a new array, so this saved reference still holds the
        ' earlier contents for the restore in the Catch block.
        Dim courante_avant = lo_OPTI.Current_Image
        Try
            With lo_OPTI

                Dim Identite_mere, Identite_fille, ui As Integer


                ' The first image creates the catalogue with one slot, takes author, company and
                ' sample names from the form, and is numbered mother 1, daughter 1.
                If .Les_Images Is Nothing Then
                    .Nom_Auteur = TB_User_Name.Text
                    .Compagny = TB_Company.Text
                    .Nom_Echantillon = TB_SampleName.Text
                    .Microscope.Nom = ""
                    .Repertoire_Fichier = ""
                    .Current_Image = 0
                    ReDim .Les_Images(0)
                    Identite_mere = 1
                    Identite_fille = 1

                Else

                    ui = .Current_Image

                    ' A status containing "riginal", as set by btn_load_maps_Click, starts a new
                    ' mother identity with daughter 1. The status is rewritten to the IMG_ name so
                    ' the stored treatment text carries it.
                    If InStr(ToolStripStatusPhase.Text, "riginal") >= 1 Then
                        Identite_mere = Trouve_Identite_mere()
                        Identite_fille = 1
                        ToolStripStatusPhase.Text = "IMG_" + Identite_mere.ToString + "_" + Identite_fille.ToString
                    Else

                        ' Any other status marks a derived image that keeps the current entry's
                        ' mother and gets a new daughter number.
                        Identite_mere = lo_OPTI.Les_Images(ui).Identite_mere
                        Identite_fille = Trouve_Identite_fille(ui)
                    End If

                    ' The new entry goes at the end and becomes current; with three images it
                    ' becomes index 3 of a four-slot array.
                    .Current_Image = .Les_Images.Length

                    ReDim Preserve .Les_Images(.Current_Image)

                End If


                ' -------------------------------------------------------------------------------------
                ' Transfère l'image et tous ces parametres en mémoire.
                ' conformment à la structure de donnée liée au format HDF5
                ' -------------------------------------------------------------------------------------

                Dim DS_IMAGE As New OPTI.Opti_Image
                ' The pixels are stored on a 0 to 65535 scale, the same Min and Max that
                ' CreateMyListView gives ArrayToImage, so thumbnails are rebuilt on that scale.
                Dim toarray As New Accord.Imaging.Converters.ImageToArray(0, 65535)
                toarray.Convert(image_actuelle, DS_IMAGE.L_Image)
                DS_IMAGE.Max_Val = toarray.Max
                DS_IMAGE.Min_Val = toarray.Min

                DS_IMAGE.Objectif.Grandissement = 1
                DS_IMAGE.Commentaire = ""
                ' The status text is stored as the treatment description of this entry.
                DS_IMAGE.Traitement = ToolStripStatusPhase.Text
                DS_IMAGE.Identite_mere = Identite_mere
                DS_IMAGE.Identite_fille = Identite_fille
                DS_IMAGE.Nbpix_X = image_actuelle.Width
                DS_IMAGE.Nbpix_Y = image_actuelle.Height
                DS_IMAGE.Objectif.Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
                DS_IMAGE.Objectif.Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value


                .Les_Images(.Current_Image) = DS_IMAGE

            End With


            ' The thumbnails are rebuilt only after the entry is fully stored; an exception here
            ' also triggers the restore.
            CreateMyListView()
        Catch ex As Exception
            lo_OPTI.Les_Images = images_avant
            lo_OPTI.Current_Image = courante_avant
            System.Windows.Forms.MessageBox.Show(ex.Message, "Add to maps", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the current entry by moving later entries down, then shrinks the array.
    ''' </summary>
    Private Sub Remove_from_maps()
        Dim i, nbfilm As Integer
        If image_actuelle Is Nothing Then Exit Sub

        Try

            With lo_OPTI

                ' nbfilm is the last filled index. With four images and current 1, entries 0, 2
                ' and 3 move to 0, 1 and 2, and nbfilm ends at 2.
                nbfilm = -1
                For i = 0 To .Les_Images.Length - 1
                    If i <> .Current_Image Then
                        nbfilm = nbfilm + 1
                        .Les_Images(nbfilm) = .Les_Images(i)
                    End If
                Next

                ' Removing the only image gives nbfilm -1 and an empty array, and Current_Image
                ' becomes 0.
                ReDim Preserve .Les_Images(nbfilm)
                ' A current index past the end moves to the new last entry; otherwise it now
                ' points at the entry that followed the removed one.
                If .Current_Image > nbfilm Then .Current_Image = Max(nbfilm, 0)

            End With

            CreateMyListView()

        Catch ex As Exception
            ' Any exception, including one from a catalogue that does not exist yet, is only
            ' reported in the message box.
            System.Windows.Forms.MessageBox.Show(ex.Message, "Remove from maps", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from scratch: a Video item at index 0, then one thumbnail per catalogue
    ''' entry, so Les_Images(i) appears as item i+1.
    ''' </summary>
    Private Sub CreateMyListView()
        Dim imgL As New ImageList()
        Dim nb, nbfilm As Integer
        Dim p As Integer
        Dim bmp As Bitmap
        Dim newWidth2, newheight2 As Integer
        ' Leaves measure mode and restores the normal cursor whenever the list is rebuilt.
        ToolStripMeasure.Checked = False

        Me.Cursor = Cursors.Default

        ListView1.Clear()
        ' Set the view to show large icons.
        ListView1.View = View.LargeIcon

        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)
        If NbPiX_X >= NbPix_Y Then
            ' Thumbnail size comes from the current image's pixel counts and stays under 128 on
            ' the long side; 1280x960 gives a width of 1280/11, rounded to 116, and a height of
            ' 960*116/1280 + 1 = 88.
            newWidth2 = NbPiX_X / ((NbPiX_X / 128.0F) + 1)
            newheight2 = (CSng(NbPix_Y) * newWidth2 / NbPiX_X) + 1
        Else
            newheight2 = NbPix_Y / ((NbPix_Y / 128.0F) + 1)
            newWidth2 = (CSng(NbPiX_X) * newheight2 / NbPix_Y) + 1
        End If


        ' Every thumbnail in the ImageList is shown at this one size, whatever the shape of its
        ' own image.
        imgL.ImageSize = New Size(newWidth2, newheight2)

        ' The camera icon takes image index 0, matching the Video item.
        imgL.Images.Add(My.Resources.camera_on)
        ListView1.Items.Add("Video", 0)
        ListView1.Items(0).ForeColor = Color.DodgerBlue

        nb = 0
        With lo_OPTI
            For Each opti_image In .Les_Images


                ' Each bitmap is rebuilt from the stored pixel array and the entry's own
                ' dimensions.
                Dim toimage2 As New Accord.Imaging.Converters.ArrayToImage(opti_image.Nbpix_X, opti_image.Nbpix_Y)

                toimage2.Max = 65535
                toimage2.Min = 0
                toimage2.Convert(opti_image.L_Image, bmp)


                imgL.Images.Add(bmp)

                ' nbfilm starts at 0, so the first catalogue image uses ImageList index 1 and list
                ' item 1.
                nbfilm = nbfilm + 1

                ListView1.Items.Add("IMG_" + opti_image.Identite_mere.ToString + "_" + opti_image.Identite_fille.ToString, nbfilm)
                ListView1.Items(nbfilm).ForeColor = Color.DodgerBlue

            Next
        End With

        ' The old list is detached before the new one is attached, and disposed only afterwards,
        ' so the ListView never refers to a disposed list.
        Dim ancienne_liste As ImageList = ListView1.LargeImageList
        ListView1.LargeImageList = Nothing
        ListView1.LargeImageList = imgL
        If ancienne_liste IsNot Nothing Then ancienne_liste.Dispose()


    End Sub
    ''' <summary>
    ''' Loads one or more image files and catalogues each one as a new original.
    ''' </summary>
    Private Sub btn_load_maps_Click(sender As Object, e As EventArgs) Handles btn_load_maps.Click
        Dim i As Integer

        OpenFileDialogMicroscope.Title = "Open *.TIF *.BMP files"

        OpenFileDialogMicroscope.Filter = "image files *.tif, *.bmp, *.jpg, *.png|*.tif;*.bmp;*.jpg;*.png"
        OpenFileDialogMicroscope.Multiselect = True

        If OpenFileDialogMicroscope.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' Also returns when no file name came back from the dialog.
        If OpenFileDialogMicroscope.FileName = String.Empty Then Exit Sub

        For i = 0 To OpenFileDialogMicroscope.FileNames.Count - 1

            ' The previous image is disposed only after the new one has been catalogued and drawn.
            Dim image_precedente As IDisposable = image_origine
            image_origine = System.Drawing.Image.FromFile(OpenFileDialogMicroscope.FileNames(i))

            image_actuelle = image_origine

            ' The pixel counts and the status are set before Add_to_maps, so each file is
            ' catalogued as a new original and its thumbnails are sized from its own counts.
            NbPiX_X = image_actuelle.Width
            NbPix_Y = image_actuelle.Height
            ToolStripStatusPhase.Text = "Original "
            Add_to_maps()
            redraw(image_actuelle)
            If image_precedente IsNot Nothing Then image_precedente.Dispose()

            ' Add_to_maps may have changed the status to the IMG_ name, so it is set back to
            ' Original, and the next file in the loop is also catalogued as a new original.
            ToolStripStatusPhase.Text = "Original "
            PictBox_Image_Micro.Visible = False
            PictBox_Image_Type.Visible = False

            ' Panels are enabled once an image is loaded; this repeats for each file in the loop.
            Enable_Panels(True)

        Next

    End Sub

End Class

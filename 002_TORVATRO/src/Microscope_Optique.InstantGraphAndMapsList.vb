' Samples grey levels from the displayed microscope image along a two-click line or circle and
' plots them on the instantgraph form, and keeps the array of stored maps shown as thumbnails.
' Click positions arrive in PictureBox coordinates and are scaled by divideBy into image pixels
' before image data is read. Transfert_to_instantgraph relies on the nbclick, ix1 and iy1 fields
' persisting between calls, so the first click stores the start and the second draws and plots.
' Add_to_maps and Remove_from_maps edit lo_OPTI.Les_Images around Current_Image and then call
' CreateMyListView to rebuild the thumbnails. Loading a file sets the status text to "Original ",
' which Add_to_maps reads to start a new mother identity.
Imports System.Math

Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles one click at PictureBox position (xx, yy). The first click of a pair records the
    ''' start point, or the picture centre for "Centered Circle". The second click samples
    ''' intensities along the chosen path, marks the path on the picture, fills the grid and point
    ''' series, adds mean and mean ± deviation lines, and shows the min, max, average and deviation
    ''' labels.
    ''' </summary>
    Private Sub Transfert_to_instantgraph(ByVal xx As Single, ByVal yy As Single, num_fig As Integer)
        'plot a point in instantgraph form
        Dim selected_drawing As String = instantgraph.CB_drawmode.SelectedItem
        Dim intensity As Single
        Dim max_val As Single = -1000
        Dim min_val As Single = 100000
        Dim avg_val As Single = 0
        Dim mini, maxi As Single
        Dim seuil_angle As Single
        Dim prev_intensity As Single
        Dim i_act_grad(2, 2), i_prev_grad(2, 2) As Single
        Dim cercle, rayon As Double
        Dim prec As Single = 0.000001
        Dim taille_grad_max As Single = 1000000.0
        Dim rayon_taille_grad As Single = 2.5
        Dim grad_ri_ro(2), grad_dAxB, grad_normu, grad_normv, grad_cos As Single
        Dim ii As Integer
        Dim font_instant As New System.Drawing.Font("Arial", CSng(NUD_Instant_plot_FontSize.Value), FontStyle.Regular)
        Dim font_instant_circle As New Font("Arial", CSng(NUD_Instant_plot_FontSize.Value), FontStyle.Regular)



        ' The whole current image is flattened into the shared Array_Image on every click, with
        ' intensities scaled to 0..255.
        Dim array = New Accord.Imaging.Converters.ImageToArray(0.0, 255.0)

        array.Convert(image_actuelle, Array_Image)


        Dim aa As New PointF
        aa.X = xx
        aa.Y = yy


        ' divideBy is the larger of the two image/box ratios, matching a zoomed fit. For example,
        ' a 2000x1000 image in a 500x500 box gives ratios 4 and 2, so divideBy is 4 and a click at
        ' (100,50) reads pixel (400,200).
        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height
        divideByW = NbPiX_X / PictureBox1.Width
        divideByH = NbPix_Y / PictureBox1.Height
        divideBy = Math.Max(divideByW, divideByH)

        With instantgraph
            ' nbclick cycles 0→1→2. A call that would make it 3 wraps to 0 and leaves through Case
            ' 0 without plotting.
            nbclick = nbclick + 1
            If nbclick > 2 Then nbclick = 0
            .Chart1.Series.Clear()
            .Chart1.Legends.Clear()
            .Chart1.Series.Add(0)

            Select Case nbclick
                Case 1
                    ix1 = CInt(xx)
                    iy1 = CInt(yy)
                    Select Case selected_drawing
                        Case "Free Line", "Horizontal Line", "Vertical Line"
                            ix1 = CInt(xx)
                            iy1 = CInt(yy)
                        Case "Free Circle"
                            ix1 = CInt(xx)
                            iy1 = CInt(yy)
                        Case "Centered Circle"
                            ' Centre of the image expressed in box coordinates. For a 2000-wide
                            ' image with divideBy 4, that is 1000/4 = 250.
                            ix1 = CInt(NbPiX_X / 2 / divideBy)
                            iy1 = CInt(NbPix_Y / 2 / divideBy)
                    End Select
                    .Chart1.Series.Clear()
                    .Chart1.Legends.Clear()
                    .Chart1.Series.Add(0)
                Case 2


                    Select Case selected_drawing
                        Case "Free Line"
                            ix2 = CInt(xx)
                            iy2 = CInt(yy)
                        Case "Horizontal Line"
                            ix2 = CInt(xx)
                            iy2 = iy1
                        Case "Vertical Line"
                            ix2 = ix1
                            iy2 = CInt(yy)
                        Case "Free Circle", "Centered Circle"
                            ix2 = CInt(xx)
                            iy2 = CInt(yy)
                    End Select
                    Dim picgraph As Graphics = PictureBox1.CreateGraphics
                    Dim deltax As Single = 1
                    Dim deltay As Single = 1
                    Dim i_teta(2), i_rab As Single
                    ' Extents of the segment in image pixels. A line takes one sample per pixel
                    ' along its longer extent, and a circle always takes 720 samples, which is
                    ' 0.5° apart.
                    Dim Delta_xx As Integer = CInt(Math.Abs(ix2 - ix1) * divideBy)
                    Dim Delta_yy As Integer = CInt(Math.Abs(iy2 - iy1) * divideBy)
                    Dim nb_point_draw_line As Integer
                    Dim Choix_orientation As Integer
                    If instantgraph.RB_Online.Checked Then nb_point_draw_line = Math.Max(Delta_xx, Delta_yy)
                    If instantgraph.RB_OnCircle.Checked Then nb_point_draw_line = 720
                    'determine quadrant de la droite
                    If ix2 >= ix1 And iy2 <= iy1 Then Choix_orientation = 1
                    If ix2 >= ix1 And iy2 >= iy1 Then Choix_orientation = 2
                    If ix2 <= ix1 And iy2 >= iy1 Then Choix_orientation = 3
                    If ix2 <= ix1 And iy2 <= iy1 Then Choix_orientation = 4
                    If ix2 = ix1 And iy2 = iy1 Then Choix_orientation = 5
                    If instantgraph.RB_OnCircle.Checked Then Choix_orientation = 6


                    'things used for standart deviation
                    Dim xbar As Double
                    ' Sized for the maximum number of samples. Only the first numero_valeur
                    ' entries are filled and passed on.
                    Dim Val_drawline(nb_point_draw_line - 1) As Single
                    Dim Index_drawline(nb_point_draw_line - 1) As Single


                    'measure hieght and width of "."
                    Dim string2print_Size As Drawing.SizeF
                    ' The size of "." is used to centre every drawn glyph on its sample point.
                    string2print_Size = picgraph.MeasureString(".", font_instant)
                    Dim numero_valeur As Integer = 0
                    ' The grid is preallocated to the full sample count and trimmed to the
                    ' recorded count after the loop.
                    instantgraph.DataGridView1.RowCount = nb_point_draw_line
                    instantgraph.DataGridView1.ColumnCount = 3

                    deltax = 1
                    deltay = 1

                    Dim statistics_draw, statistics_on_center_double As statis
                    Dim Color_To_be_used As Color
                    Dim brush_font As New SolidBrush(Btn_Instant_plot_FontColor.BackColor)
                    Dim brush_dot As New SolidBrush(Btn_Instant_plot_Color.BackColor)



                    For j = 0 To nb_point_draw_line - 1
                        Index_drawline(j) = j
                        Dim Couleur_Vu_pour_Graph As Color
                        Select Case Choix_orientation
                            Case 1
                                ' The step advances one pixel along the major axis and a fraction
                                ' along the minor one. For example, with Delta_xx = 40 and
                                ' Delta_yy = 10 there are 40 samples, and y moves 0.25 pixel per
                                ' step.
                                If Delta_xx >= Delta_yy Then
                                    i_teta(0) = ix1 * divideBy + deltax * j
                                    i_teta(1) = iy1 * divideBy - deltay * (Delta_yy / Delta_xx * j)
                                Else
                                    i_teta(0) = ix1 * divideBy + deltax * (Delta_xx / Delta_yy * j)
                                    i_teta(1) = iy1 * divideBy - deltay * j
                                End If

                            Case 2
                                If Delta_xx >= Delta_yy Then
                                    i_teta(0) = ix1 * divideBy + deltax * j
                                    i_teta(1) = iy1 * divideBy + deltay * (Delta_yy / Delta_xx * j)
                                Else
                                    i_teta(0) = ix1 * divideBy + deltax * (Delta_xx / Delta_yy * j)
                                    i_teta(1) = iy1 * divideBy + deltay * j
                                End If
                            Case 3
                                If Delta_xx >= Delta_yy Then
                                    i_teta(0) = ix1 * divideBy - deltax * j
                                    i_teta(1) = iy1 * divideBy + deltay * (Delta_yy / Delta_xx * j)
                                Else
                                    i_teta(0) = ix1 * divideBy - deltax * (Delta_xx / Delta_yy * j)
                                    i_teta(1) = iy1 * divideBy + deltay * j
                                End If
                            Case 4
                                If Delta_xx >= Delta_yy Then
                                    i_teta(0) = ix1 * divideBy - deltax * j
                                    i_teta(1) = iy1 * divideBy - deltay * (Delta_yy / Delta_xx * j)
                                Else
                                    i_teta(0) = ix1 * divideBy - deltax * (Delta_xx / Delta_yy * j)
                                    i_teta(1) = iy1 * divideBy - deltay * j
                                End If

                            ' The radius in image pixels is the box distance between the two
                            ' clicks times divideBy. For example, clicks (100,100) and (103,104)
                            ' are 5 apart, and with divideBy 4 that gives a radius of 20 around
                            ' ix1, iy1.
                            Case 6
                                If selected_drawing = "Free Circle" Or selected_drawing = "Centered Circle" Then
                                    Dim xx0 As Single = ix1
                                    Dim yy0 As Single = iy1
                                    Dim rayo As Single = Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2) * divideBy
                                    i_teta(0) = rayo * Cos(2 * PI / nb_point_draw_line * j) + xx0 * divideBy
                                    i_teta(1) = rayo * Sin(2 * PI / nb_point_draw_line * j) + yy0 * divideBy
                                End If



                        End Select
                        ' Labels 1, 2 and 3 mark the start and the one-third and two-third
                        ' samples. For 720 samples these are j = 0, CInt(719/3) = 240 and
                        ' CInt(1438/3) = 479. Other samples get a dot, except on "Free Line".
                        If j = 0 Then
                            picgraph.DrawString("1", font_instant_circle, brush_font, New Point((CInt(Math.Round(i_teta(0) / divideBy - string2print_Size.Width / 2))), (CInt(Math.Round(i_teta(1) / divideBy - string2print_Size.Height / 2)))))
                        ElseIf j = CInt((nb_point_draw_line - 1) / 3) Then
                            picgraph.DrawString("2", font_instant_circle, brush_font, New Point((CInt(Math.Round(i_teta(0) / divideBy - string2print_Size.Width / 2))), (CInt(Math.Round(i_teta(1) / divideBy - string2print_Size.Height / 2)))))
                        ElseIf j = CInt(((nb_point_draw_line - 1) * 2) / 3) Then
                            picgraph.DrawString("3", font_instant_circle, brush_font, New Point((CInt(Math.Round(i_teta(0) / divideBy - string2print_Size.Width / 2))), (CInt(Math.Round(i_teta(1) / divideBy - string2print_Size.Height / 2)))))
                        Else
                            Select Case selected_drawing
                                Case "Free Line"
                                Case Else
                                    picgraph.DrawString(".", font_instant, brush_dot, New Point((CInt(Math.Round(i_teta(0) / divideBy - string2print_Size.Width / 2))), (CInt(Math.Round(i_teta(1) / divideBy - string2print_Size.Height / 2)))))
                            End Select
                        End If


                        instantgraph.Chart1.Legends.Clear()

                        instantgraph.Chart1.Series(0)("PixelPointWidth") = "20"

                        ' The lookup is row-major, at x + y·width. Samples on row or column 0 or
                        ' outside the image are not read, so they reuse the previous intensity, or
                        ' 0 before any read.
                        x2 = CInt(i_teta(0))
                        y2 = CInt(i_teta(1))
                        If x2 > 0 AndAlso x2 < NbPiX_X AndAlso y2 > 0 AndAlso y2 < NbPix_Y Then
                            ii = x2 + y2 * NbPiX_X
                            intensity = Array_Image(ii)
                        End If


                        'calculating standart deviation
                        cercle = Acos((i_act_grad(0, 0) * grad_ri_ro(0) + i_act_grad(1, 0) * grad_ri_ro(1) + i_act_grad(2, 0) * grad_ri_ro(2)) / grad_dAxB / grad_normv)

                        ' A sample is dropped only when the angle test holds and its intensity,
                        ' rounded to two decimals, equals the previous recorded one. Otherwise it
                        ' becomes the next grid row and chart point.
                        If Not (cercle / rad < seuil_angle And Math.Round(prev_intensity, 2) = Math.Round(intensity, 2)) Then
                            numero_valeur += 1

                            xbar = intensity
                            Val_drawline(numero_valeur - 1) = intensity
                            Color_To_be_used = Color.GhostWhite
                            prev_intensity = Math.Round(intensity, 2)


                            instantgraph.DataGridView1.Rows(numero_valeur - 1).Cells(0).Value = Math.Round(x2, 1)
                            instantgraph.DataGridView1.Rows(numero_valeur - 1).Cells(1).Value = Math.Round(y2, 1)
                            instantgraph.DataGridView1.Rows(numero_valeur - 1).Cells(2).Value = Math.Round(xbar, 2)
                            instantgraph.Chart1.Series(0).Points.AddY(xbar)
                            instantgraph.Chart1.Series(0).Points.Item(instantgraph.Chart1.Series(0).Points.Count - 1).Color = Color_To_be_used
                        End If
                        ' If the first sample was dropped nothing is recorded, so the GDI objects
                        ' are released and the method stops before any statistics.
                        If numero_valeur = 0 Then picgraph.Dispose() : brush_font.Dispose() : brush_dot.Dispose() : Exit Sub
                        ' Min and max include every sample, even those dropped from the grid and
                        ' chart.
                        If max_val < intensity Then max_val = intensity
                        If min_val > intensity Then min_val = intensity
                        avg_val = avg_val + intensity
                    Next j
                    picgraph.Dispose()
                    brush_font.Dispose()
                    brush_dot.Dispose()
                    instantgraph.DataGridView1.Columns(0).HeaderText = "X"
                    instantgraph.DataGridView1.Columns(1).HeaderText = "Y"
                    instantgraph.DataGridView1.Columns(2).HeaderText = "Int."
                    If numero_valeur = 0 Then Exit Sub
                    instantgraph.DataGridView1.RowCount = numero_valeur
                    ' The last filled index is passed. Ecartype and Moyenne from the result drive
                    ' the deviation and average labels and the three horizontal lines.
                    statistics_on_center_double = calcecartype(Val_drawline, (numero_valeur - 1))

                    'esthetics
                    instantgraph.Chart1.ChartAreas(0).AxisX.Title = "Points"
                    instantgraph.Chart1.ChartAreas(0).AxisY.Title = "Intensity"

                    instantgraph.Chart1.ChartAreas(0).AxisX.Maximum = numero_valeur
                    instantgraph.Chart1.ChartAreas(0).AxisX.Minimum = 1
                    ' The Y axis gets 10% headroom above the maximum, or a fixed top of 1 when the
                    ' maximum is 0.01 or less.
                    If max_val > 0.01 Then
                        instantgraph.Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(max_val * 1.1, 2)
                    Else
                        instantgraph.Chart1.ChartAreas(0).AxisY.Maximum = 1
                    End If
                    instantgraph.Chart1.ChartAreas(0).AxisY.Minimum = 0


                    instantgraph.lbl_Max.Text = "Maximum Value = " + Math.Round(max_val, 2).ToString
                    instantgraph.lbl_min.Text = "Minimum Value = " + Math.Round(min_val, 2).ToString
                    instantgraph.lbl_total.Text = "Standard Deviation = " + Math.Round(statistics_on_center_double.Ecartype, 2).ToString
                    instantgraph.lbl_average.Text = "Average Value = " + Math.Round(statistics_on_center_double.Moyenne, 2).ToString
                    Dim stdev_choisi As Double
                    ' Both axes aim at roughly 15 divisions. For example, 151 recorded points give
                    ' an X interval of 10.
                    instantgraph.Chart1.ChartAreas(0).AxisX.Interval = Math.Round((numero_valeur - 1) / 15, 0)
                    instantgraph.Chart1.ChartAreas(0).AxisY.Interval = Math.Round(max_val / 15, 2)

                    instantgraph.lbl_Max.Visible = True
                    instantgraph.lbl_min.Visible = True
                    instantgraph.lbl_total.Visible = True
                    instantgraph.lbl_average.Visible = True
                    Dim originall As Color
                    originall = Color.FromArgb(255, Math.Min(jetcolorbar(mini, maxi, min_val).R + 30, 255), Math.Min(jetcolorbar(mini, maxi, min_val).G + 30, 255), Math.Min(jetcolorbar(mini, maxi, min_val).B + 30, 255))
                    originall = Color.GhostWhite
                    instantgraph.lbl_min.ForeColor = originall
                    instantgraph.lbl_Max.ForeColor = originall
                    instantgraph.lbl_total.ForeColor = Color.GhostWhite
                    instantgraph.lbl_average.ForeColor = Color.GreenYellow
                    instantgraph.Chart1.Series.Add(1)
                    instantgraph.Chart1.Series.Add(2)
                    instantgraph.Chart1.Series.Add(3)
                    ' Series 1 and 2 are horizontal lines at mean − deviation and mean +
                    ' deviation, and series 3 is at the mean. All three span X from 0 to the
                    ' recorded count.
                    instantgraph.Chart1.Series(1).Points.AddXY(0, statistics_on_center_double.Moyenne - statistics_on_center_double.Ecartype)
                    instantgraph.Chart1.Series(1).Points.AddXY(numero_valeur, statistics_on_center_double.Moyenne - statistics_on_center_double.Ecartype)
                    instantgraph.Chart1.Series(2).Points.AddXY(0, statistics_on_center_double.Moyenne + statistics_on_center_double.Ecartype)
                    instantgraph.Chart1.Series(2).Points.AddXY(numero_valeur, statistics_on_center_double.Moyenne + statistics_on_center_double.Ecartype)
                    instantgraph.Chart1.Series(3).Points.AddXY(0, statistics_on_center_double.Moyenne)
                    instantgraph.Chart1.Series(3).Points.AddXY(numero_valeur, statistics_on_center_double.Moyenne)
                    instantgraph.Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    instantgraph.Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    instantgraph.Chart1.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    instantgraph.Chart1.Series(1).Color = Color.GhostWhite
                    instantgraph.Chart1.Series(2).Color = Color.GhostWhite
                    instantgraph.Chart1.Series(3).Color = Color.GreenYellow
                    instantgraph.Chart1.Series(1).BorderWidth = 2
                    instantgraph.Chart1.Series(2).BorderWidth = 2
                    instantgraph.Chart1.Series(3).BorderWidth = 4

                    ' The click state is reset, so the next click starts a new pair instead of
                    ' extending this one.
                    nbclick = 0
                    ix1 = 0
                    iy1 = 0

                    instantgraph.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                    instantgraph.Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    instantgraph.Chart1.Series(0).MarkerBorderColor = Color.Black
                    instantgraph.Chart1.Series(0).MarkerSize = 7
                    instantgraph.DataGridView1.Columns(0).Width = 50
                    instantgraph.DataGridView1.Columns(1).Width = 50
                    instantgraph.DataGridView1.Columns(2).Width = 50

                    instantgraph.Focus()

                ' Reached only when nbclick wrapped to 0, and it skips the shared chart styling
                ' below.
                Case 0
                    Exit Sub
            End Select
            ' This styling runs after both the first and second click of a pair.
            instantgraph.Chart1.Series(0).SmartLabelStyle.CalloutLineColor = Color.FromArgb(255, 239, 236, 202)
            instantgraph.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
            instantgraph.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)

            instantgraph.Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
            instantgraph.Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)

            instantgraph.Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
            instantgraph.Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)

            instantgraph.Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
            instantgraph.Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)

            instantgraph.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
            instantgraph.DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            instantgraph.DataGridView1.Visible = True
            instantgraph.Chart1.Visible = True

        End With
    End Sub


    ''' <summary>
    ''' Appends the current image as a new map in lo_OPTI, converted to a 0..65535 array with
    ''' identity, pixel size and objective text, then rebuilds the thumbnails. Any exception is
    ''' swallowed and the list is not rebuilt.
    ''' </summary>
    Private Sub Add_to_maps()

        If image_actuelle IsNot Nothing Then
            Try
                With lo_OPTI
                    Dim identite_M, identite_f As Integer
                    ' The first stored map also takes author, company and sample name from the
                    ' text boxes. It gets identity 1/1 in a one-slot array.
                    If .Les_Images Is Nothing Then
                        .Nom_Auteur = TB_User_Name.Text
                        .Compagny = TB_Company.Text
                        .Nom_Echantillon = TB_SampleName.Text
                        .Microscope.Nom = ""
                        .Repertoire_Fichier = ""
                        .Current_Image = 0
                        ReDim .Les_Images(0)
                        identite_M = 1
                        identite_f = 1
                    Else
                        Dim i As Integer = .Current_Image
                        ' A status text containing "riginal", set when a file is loaded, starts a
                        ' new mother identity with daughter 1 and relabels the status. Otherwise
                        ' the map inherits the current image's mother and takes the next daughter
                        ' number.
                        If InStr(ToolStripStatusPhase.Text, "riginal") >= 1 Then
                            identite_M = Trouve_Identite_mere()
                            identite_f = 1
                            ToolStripStatusPhase.Text = "IMG_" & identite_M.ToString & "_1"
                        Else
                            identite_M = ModulepublicDeclarations.lo_OPTI.Les_Images(i).Identite_mere
                            identite_f = Trouve_Identite_fille(i)
                        End If
                        ' The array grows by one, and Current_Image moves to the new last slot,
                        ' which is filled at the end.
                        .Current_Image = .Les_Images.Length
                        ReDim Preserve .Les_Images(.Current_Image)

                    End If
                    Dim img As New OPTI.Opti_Image

                    ' The stored data uses the 0..65535 range, which CreateMyListView expects when
                    ' it rebuilds bitmaps.
                    Dim arrayHR = New Accord.Imaging.Converters.ImageToArray(0.0, 65535.0)
                    arrayHR.Convert(image_actuelle, img.L_Image)

                    img.Max_Val = arrayHR.Max
                    img.Min_Val = arrayHR.Min
                    img.Objectif.Grandissement = 1
                    img.Commentaire = ""
                    img.Traitement = ToolStripStatusPhase.Text
                    img.Identite_mere = identite_M
                    img.Identite_fille = identite_f
                    img.Nbpix_X = image_actuelle.Width
                    img.Nbpix_Y = image_actuelle.Height

                    img.Objectif.Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
                    img.Objectif.Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value
                    ' If several radio buttons report checked, the last one tested wins, in the
                    ' order X100, X50, X20, X10, X5, X25. Grandissement is always set to 1.
                    If RdB_Objectif_X100.Checked Then img.Objectif.Texte = RdB_Objectif_X100.Text
                    If RdB_Objectif_X50.Checked Then img.Objectif.Texte = RdB_Objectif_X50.Text
                    If RdB_Objectif_X20.Checked Then img.Objectif.Texte = RdB_Objectif_X20.Text
                    If RdB_Objectif_X10.Checked Then img.Objectif.Texte = RdB_Objectif_X10.Text
                    If RdB_Objectif_X5.Checked Then img.Objectif.Texte = RdB_Objectif_X5.Text
                    If RdB_Objectif_X25.Checked Then img.Objectif.Texte = RdB_Objectif_X25.Text


                    .Les_Images(.Current_Image) = img
                End With
                CreateMyListView()

            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes the entry at Current_Image by shifting later entries down, then shrinks the array
    ''' and rebuilds the thumbnails. Exceptions are swallowed.
    ''' </summary>
    Private Sub Remove_from_maps()

        If image_actuelle IsNot Nothing Then
            Try
                With lo_OPTI
                    Dim j As Integer = -1
                    ' j ends as the last kept index. For example, with 4 maps and Current_Image 1,
                    ' entries 0, 2 and 3 move to 0..2 and j is 2.
                    For i = 0 To .Les_Images.Length - 1
                        If Not (i = .Current_Image) Then
                            j = j + 1
                            .Les_Images(j) = .Les_Images(i)
                        End If
                    Next
                    ' With a single map, j stays −1 and the array becomes empty.
                    ReDim Preserve .Les_Images(j)
                    ' The index is clamped to the new last entry. Removing map 3 of 4 makes it 2,
                    ' and an empty array leaves it at 0.
                    If .Current_Image > j Then .Current_Image = Math.Max(j, 0)
                End With
                CreateMyListView()
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds ListView1 with a "Video" item at index 0, followed by one thumbnail per stored map,
    ''' so map k shows as item and image k+1.
    ''' </summary>
    Private Sub CreateMyListView()
        Dim nmax As Integer
        Dim myImageList As New ImageList
        Dim px As Integer
        Dim py As Integer

        ToolStripMeasure.Checked = False
        Me.Cursor = Cursors.Default
        ListView1.Clear()
        ListView1.View = View.LargeIcon
        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)
        ' Thumbnail size is taken from the current image dimensions and keeps the longer side
        ' under 128. For example, 2000x1000 gives px = CInt(2000/16.625) = 120 and py =
        ' CInt(1000·120/2000 + 1) = 61.
        If NbPiX_X >= NbPix_Y Then
            px = CInt(NbPiX_X / (NbPiX_X / 128 + 1))
            py = CInt(NbPix_Y * px / NbPiX_X + 1)
        Else
            py = CInt(NbPix_Y / (NbPix_Y / 128 + 1))
            px = CInt(NbPiX_X * py / NbPix_Y + 1)
        End If

        myImageList.ImageSize = New Size(px, py)

        myImageList.Images.Add(My.Resources.camera_on)


        ListView1.Items.Add("Video", 0)
        ListView1.Items(0).ForeColor = Color.DodgerBlue
        Dim nbimage As Integer = 0
        With lo_OPTI
            For Each tr_img In .Les_Images 'trouve te numero
                nbimage = nbimage + 1
                ' Each stored array is converted back to a bitmap with the 0..65535 range it was
                ' saved with.
                Dim brr = New Accord.Imaging.Converters.ArrayToImage(tr_img.Nbpix_X, tr_img.Nbpix_Y)
                brr.Max = 65535
                brr.Min = 0
                Dim dd As New Bitmap(10, 10)
                brr.Convert(tr_img.L_Image, dd)
                myImageList.Images.Add(dd)
                ListView1.Items.Add("IMG_" & tr_img.Identite_mere.ToString & "_" & tr_img.Identite_fille.ToString, nbimage)
                ListView1.Items(nbimage).ForeColor = Color.DodgerBlue
            Next
        End With
        ' The new list is attached before the old one is disposed, so the ListView never holds a
        ' disposed ImageList.
        Dim old_list As ImageList = ListView1.LargeImageList
        ListView1.LargeImageList = Nothing
        ListView1.LargeImageList = myImageList
        If old_list IsNot Nothing Then old_list.Dispose()

    End Sub
    ''' <summary>
    ''' Loads an image file as both the original and the current image, shows it, and enables the
    ''' panels.
    ''' </summary>
    Private Sub btn_load_maps_Click(sender As Object, e As EventArgs) Handles btn_load_maps.Click
        OpenFileDialogMicroscope.Title = "Open *.TIF *.BMP files"
        OpenFileDialogMicroscope.Filter = "image files *.tif, *.bmp, *.jpg, *.png|*.tif;*.bmp;*.jpg;*.png"

        If OpenFileDialogMicroscope.ShowDialog() = DialogResult.OK Then

            If OpenFileDialogMicroscope.FileName <> String.Empty Then
                ' The previous original is disposed only after the new image is drawn. If the
                ' current image was the same object, it has already been replaced by then.
                Dim old_image As IDisposable = image_origine
                image_origine = System.Drawing.Bitmap.FromFile(OpenFileDialogMicroscope.FileName)
                image_actuelle = image_origine

                redraw(image_actuelle)
                If old_image IsNot Nothing Then old_image.Dispose()
                NbPiX_X = image_actuelle.Width
                NbPix_Y = image_actuelle.Height
                ' The "Original " text is what Add_to_maps checks to give the next stored map a
                ' new mother identity.
                ToolStripStatusPhase.Text = "Original "
                PictBox_Image_Micro.Visible = False
                PictBox_Image_Type.Visible = False
                Enable_Panels(True)
            End If
        End If
    End Sub


End Class

' Samples grey-level intensity along a user-drawn line or circle on the displayed micrograph, then
' shows the profile and its statistics in the instantgraph window. It also saves the current
' image, optionally with a legend strip and measure bar, and switches the form between image mode
' and live-video mode. Transfert_to_instantgraph runs once per click and uses the nbclick, ix1/iy1
' and ix2/iy2 fields to remember the first point between clicks. The sampled values go to
' calcecartype for mean and standard deviation. draw_save_map builds the bitmap that save_image_as
' writes.
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports Accord.Imaging.Converters
Imports System.Drawing.Imaging
Imports Lumenera


Partial Public Class Optical_Microscopy_Interface
    Inherits System.Windows.Forms.Form

    ' Variables

    Private Sub Transfert_to_instantgraph(ByVal xx As Single, ByVal yy As Single, ByVal num_fig As Integer)
        ' Two-click state machine. The first click stores the start point or circle centre, and
        ' the second click samples the image and fills the grid, chart and labels. Click
        ' coordinates are in PictureBox1 display pixels and are converted to image pixels with
        ' ratio_image.
        Dim z As Single
        Dim vmin As Single
        Dim vmax As Single
        Dim angle_disorientation As Single
        Dim rgb As Color
        Dim N As Integer
        Dim px As Single
        Dim py As Single
        Dim zz As Single
        Dim grain_x, grain_y, grain_z As Single
        Dim dir_x, dir_y, dir_z As Single
        Dim norme_grain, norme_dir As Single

        ' The drawing mode chosen in the graph window sets how the second point is constrained and
        ' whether the path is a line or a circle.
        Dim TypeVal As String = instantgraph.CB_drawmode.SelectedItem

        ' maxt and mint start far outside the 0..255 grey range, so the first sample replaces
        ' both.
        Dim maxt As Single = -1000
        Dim mint As Single = 100000
        Dim averaget As Single = 0
        Dim m_transfm(2, 2) As Single
        Dim m_transpo(2, 2) As Single
        Dim Etape As Integer
        Dim indice As Integer
        ' Both fonts are disposed at the suite label, which the normal end and every GoTo reach.
        Dim Fontarial As New Font("Arial", 8, FontStyle.Regular)
        Dim FractionSize As New Font("Arial", 14, FontStyle.Regular)

        ' ratio_image is image pixels per displayed pixel, taking the larger axis ratio so the
        ' fitted image is covered. For example, a 2448-pixel-wide image in a 1224-pixel box gives
        ' 2.
        Dim ratio_largeur As Single = les_images(num_current_image).IMAGE_largeur / PictureBox1.Width
        Dim ratio_hauteur As Single = les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height
        Dim ratio_image As Single = Math.Max(ratio_largeur, ratio_hauteur)
        Dim nbpixlargeur As Integer = les_images(num_current_image).IMAGE_largeur
        Dim nbpixhauteur As Integer = les_images(num_current_image).IMAGE_hauteur


        ' Conversion de l'image en terme de niveau de gris dans le tableau tabimage()
        Dim c As New ImageToArray(0, 255)
        Dim tabimage() As Single
        c.Convert(les_images(num_current_image).IMAGE_L_Image, tabimage)

        Dim pix As PointF
        pix.X = xx
        pix.Y = yy


        With instantgraph
            ' The counter cycles 1, 2, then wraps from 3 back to 0. A completed profile resets it
            ' to 0 itself.
            nbclick = nbclick + 1
            If nbclick > 2 Then nbclick = 0
            .Chart1.Series.Clear()
            .Chart1.Legends.Clear()
            .Chart1.Series.Add(0)
            Select Case nbclick
                Case Is = 1
                    ix1 = xx
                    iy1 = yy

                    Select Case TypeVal
                        Case Is = "Free Line", "Horizontal Line", "Vertical Line"
                            ix1 = xx
                            iy1 = yy
                        Case Is = "Free Circle"
                            ix1 = xx
                            iy1 = yy
                        ' The centre is the image centre expressed in display coordinates, so the
                        ' click position is ignored and only the second click sets the radius.
                        Case Is = "Centered Circle"
                            ix1 = nbpixlargeur / 2 / ratio_image
                            iy1 = nbpixhauteur / 2 / ratio_image
                    End Select


                    .Chart1.Series.Clear()
                    .Chart1.Legends.Clear()
                    .Chart1.Series.Add(0)

                Case Is = 2
                    Select Case TypeVal
                        Case Is = "Free Line"
                            ix2 = xx
                            iy2 = yy
                        ' Horizontal and Vertical modes copy one coordinate from the first point,
                        ' which forces the segment onto an axis.
                        Case Is = "Horizontal Line"
                            ix2 = xx
                            iy2 = iy1
                        Case Is = "Vertical Line"
                            ix2 = ix1
                            iy2 = yy
                        Case Is = "Free Circle", "Centered Circle"
                            ix2 = xx
                            iy2 = yy
                    End Select

                    ' CreateGraphics paints directly on the control without touching its image, so
                    ' the markers vanish on the next repaint of PictureBox1.
                    Using tx As Graphics = PictureBox1.CreateGraphics
                    Dim vecx As Single = 1
                    Dim vecy As Single = 1
                    Dim coeffdir(2) As Single
                    Dim rap As Single
                    ' dx and dy are the segment extents in image pixels. On a line, N = max(dx,
                    ' dy) gives about one sample per pixel along the longer axis.
                    Dim dx As Integer = Math.Abs(ix2 - ix1) * ratio_image
                    Dim dy As Integer = Math.Abs(iy2 - iy1) * ratio_image

                    If instantgraph.RB_Online.Checked = True Then N = Math.Max(dx, dy)
                    ' A circle is sampled at 720 points, which is one every half degree.
                    If instantgraph.RB_OnCircle.Checked = True Then N = 720
                    ' The tests run in order, so the later ones win on ties. Identical points give
                    ' Etape 5, which no case handles, and the circle radio button overrides
                    ' everything with 6. If both points coincide on a line, N is 0, the loop does
                    ' nothing and the method exits through suite.
                    If ix2 >= ix1 And iy2 <= iy1 Then Etape = 1
                    If ix2 >= ix1 And iy2 >= iy1 Then Etape = 2
                    If ix2 <= ix1 And iy2 >= iy1 Then Etape = 3
                    If ix2 <= ix1 And iy2 <= iy1 Then Etape = 4
                    If ix2 = ix1 And iy2 = iy1 Then Etape = 5
                    If instantgraph.RB_OnCircle.Checked = True Then Etape = 6

                    ' Arrays and grid rows are sized for N samples. The grid is trimmed to the
                    ' actual count cpt after the loop.
                    Dim tablex(N - 1) As Single
                    Dim tabyx(N - 1) As Single

                    Dim SizeChar As New SizeF
                    SizeChar = tx.MeasureString(".", Fontarial)
                    Dim cpt As Integer = 0

                    With instantgraph
                        .DataGridView1.RowCount = N
                        .DataGridView1.ColumnCount = 3
                        vecx = 1
                        vecy = 1
                        ' Worked case with ratio_image 2 and display clicks (100,50) then
                        ' (200,80): dx=200, dy=60, Etape 2, N=200. Each step moves one pixel in x
                        ' and 0.3 in y, so px = 200 + i and py = 100 + 0.3i.
                        For i = 0 To N - 1
                            tabyx(i) = i
                            Select Case Etape
                                Case Is = 1
                                    ' The axis with the larger extent steps by one pixel per
                                    ' sample, and the other axis steps by the slope fraction, so
                                    ' neither coordinate jumps more than one pixel.
                                    If dx >= dy Then
                                        px = ix1 * ratio_image + vecx * i
                                        py = iy1 * ratio_image - vecy * dy / dx * i
                                    Else
                                        px = ix1 * ratio_image + vecx * dx / dy * i
                                        py = iy1 * ratio_image - vecy * i
                                    End If
                                Case Is = 2
                                    If dx >= dy Then
                                        px = ix1 * ratio_image + vecx * i
                                        py = iy1 * ratio_image + vecy * dy / dx * i
                                    Else
                                        px = ix1 * ratio_image + vecx * dx / dy * i
                                        py = iy1 * ratio_image + vecy * i
                                    End If
                                Case Is = 3
                                    If dx >= dy Then
                                        px = ix1 * ratio_image - vecx * i
                                        py = iy1 * ratio_image + vecy * dy / dx * i
                                    Else
                                        px = ix1 * ratio_image - vecx * dx / dy * i
                                        py = iy1 * ratio_image + vecy * i
                                    End If
                                Case Is = 4
                                    If dx >= dy Then
                                        px = ix1 * ratio_image - vecx * i
                                        py = iy1 * ratio_image - vecy * dy / dx * i
                                    Else
                                        px = ix1 * ratio_image - vecx * dx / dy * i
                                        py = iy1 * ratio_image - vecy * i
                                    End If
                                Case Is = 6
                                    If TypeVal = "Free Circle" Or TypeVal = "Centered Circle" Then
                                        Dim xcentre As Single = ix1
                                        Dim ycentre As Single = iy1

                                        ' The radius is the distance between the two clicks,
                                        ' scaled to image pixels. Samples go clockwise on screen
                                        ' from the point to the right of the centre, because y
                                        ' grows downward.
                                        Dim radius As Single = Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2) * ratio_image
                                        px = radius * Math.Cos(2 * Math.PI / N * i) + xcentre * ratio_image
                                        py = radius * Math.Sin(2 * Math.PI / N * i) + ycentre * ratio_image
                                    End If
                            End Select
                            ' Orange labels 1, 2 and 3 mark the start and the one-third and
                            ' two-thirds positions. With N=200 these are i = 0, 66 and 133 after
                            ' CInt rounding. Free Line draws no dots between them.
                            If i = 0 Then
                                ' px and py are image pixels, so they are divided back by
                                ' ratio_image to land on the displayed picture. The measured dot
                                ' size centres the label.
                                tx.DrawString("1", FractionSize, System.Drawing.Brushes.OrangeRed, New System.Drawing.Point(px / ratio_image - SizeChar.Width / 2, py / ratio_image - SizeChar.Height / 2))
                            ElseIf i = CInt((N - 1) / 3) Then
                                tx.DrawString("2", FractionSize, System.Drawing.Brushes.OrangeRed, New System.Drawing.Point(px / ratio_image - SizeChar.Width / 2, py / ratio_image - SizeChar.Height / 2))
                            ElseIf i = CInt((N - 1) * 2 / 3) Then
                                tx.DrawString("3", FractionSize, System.Drawing.Brushes.OrangeRed, New System.Drawing.Point(px / ratio_image - SizeChar.Width / 2, py / ratio_image - SizeChar.Height / 2))
                            Else
                                If TypeVal <> "Free Line" Then
                                    tx.DrawString(".", Fontarial, System.Drawing.Brushes.DodgerBlue, New System.Drawing.Point(px / ratio_image - SizeChar.Width / 2, py / ratio_image - SizeChar.Height / 2))
                                End If
                            End If

                            .Chart1.Legends.Clear()
                            .Chart1.Series(0)("PixelPointWidth") = "20"

                            x2 = px
                            y2 = py
                            ' Only strictly interior pixels are read. A sample outside the image
                            ' keeps the z of the previous sample, or 0 before any valid one.
                            If x2 > 0 AndAlso x2 < nbpixlargeur AndAlso y2 > 0 AndAlso y2 < nbpixhauteur Then
                                ' indice is an Integer, so the Single expression is rounded on
                                ' assignment. This picks the nearest pixel in the row-major array.
                                indice = x2 + y2 * nbpixlargeur
                                z = tabimage(indice)
                            End If

                            If Math.Acos((grain_x * dir_x + grain_y * dir_y + grain_z * dir_z) / norme_grain / norme_dir) / rad < angle_disorientation And Math.Round(zz, 2) = Math.Round(z, 2) Then
                            Else
                                ' cpt counts recorded samples. It is both the grid row and the
                                ' tablex slot, which is why cpt - 1 is used as the index.
                                cpt = cpt + 1
                                rap = z
                                tablex(cpt - 1) = z
                                rgb = Color.GhostWhite
                                zz = Math.Round(z, 2)
                                .DataGridView1.Rows(cpt - 1).Cells(0).Value = Math.Round(x2, 1)  'On reporte le pixel dans le tableau
                                .DataGridView1.Rows(cpt - 1).Cells(1).Value = Math.Round(y2, 1)
                                .DataGridView1.Rows(cpt - 1).Cells(2).Value = Math.Round(rap, 2)

                                ' Each recorded value is also appended to the chart, so the x
                                ' position of a chart point is its order along the path.
                                .Chart1.Series(0).Points.AddY(rap)
                                .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = rgb
                            End If

                            ' Leaves the method before updating min, max and sum if nothing has
                            ' been recorded yet.
                            If cpt = 0 Then GoTo suite
                            If maxt < z Then maxt = z
                            If mint > z Then mint = z
                            averaget = averaget + z


                        Next

                        .DataGridView1.Columns(0).HeaderText = "X"
                        .DataGridView1.Columns(1).HeaderText = "Y"
                        .DataGridView1.Columns(2).HeaderText = "Int."

                        If cpt = 0 Then GoTo suite
                        .DataGridView1.RowCount = cpt
                        Dim ecart_type As statis
                        ' calcecartype takes the last valid index, not the count, so only the
                        ' first cpt entries of tablex are used.
                        ecart_type = calcecartype(tablex, cpt - 1)

                        .Chart1.ChartAreas(0).AxisX.Title = "Points"
                        .Chart1.ChartAreas(0).AxisY.Title = "Intensity"

                        .Chart1.ChartAreas(0).AxisX.Maximum = cpt
                        .Chart1.ChartAreas(0).AxisX.Minimum = 1
                        ' labelle de l'axe
                        If maxt > 0.01 Then
                            .Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(maxt * 1.1, 2)
                        Else
                            .Chart1.ChartAreas(0).AxisY.Maximum = 1
                        End If
                        .Chart1.ChartAreas(0).AxisY.Minimum = 0
                        averaget = averaget / N
                        .lbl_Max.Text = "Maximum Value = " & Math.Round(maxt, 2).ToString
                        .lbl_min.Text = "Minimum Value = " & Math.Round(mint, 2).ToString
                        .lbl_total.Text = "Standard Deviation = " & Math.Round(ecart_type.Ecartype, 2).ToString
                        .lbl_average.Text = "Average Value = " & Math.Round(ecart_type.Moyenne, 2).ToString

                        ' Aims at about 15 x-axis labels whatever the sample count.
                        .Chart1.ChartAreas(0).AxisX.Interval = Math.Round((cpt - 1) / 15, 0)
                        .Chart1.ChartAreas(0).AxisY.Interval = Math.Round(maxt / 15, 2)
                        .lbl_Max.Visible = True
                        .lbl_min.Visible = True
                        .lbl_total.Visible = True
                        .lbl_average.Visible = True
                        Dim rgb2 As Color = Color.FromArgb(255, Math.Min(jetcolorbar(vmin, vmax, mint).R + 30, 255), Math.Min(jetcolorbar(vmin, vmax, mint).G + 30, 255), Math.Min(jetcolorbar(vmin, vmax, mint).B + 30, 255))
                        rgb2 = Color.GhostWhite
                        .lbl_min.ForeColor = rgb2
                        .lbl_Max.ForeColor = rgb2
                        .lbl_total.ForeColor = Color.GhostWhite
                        .lbl_average.ForeColor = Color.GreenYellow

                        .Chart1.Series.Add(1)
                        .Chart1.Series.Add(2)
                        .Chart1.Series.Add(3)
                        ' Series 1 and 2 are horizontal lines at mean minus and plus one standard
                        ' deviation, and series 3 is the mean. Each spans from x=0 to cpt.
                        .Chart1.Series(1).Points.AddXY(0, ecart_type.Moyenne - ecart_type.Ecartype)
                        .Chart1.Series(1).Points.AddXY(cpt, ecart_type.Moyenne - ecart_type.Ecartype)
                        .Chart1.Series(2).Points.AddXY(0, ecart_type.Moyenne + ecart_type.Ecartype)
                        .Chart1.Series(2).Points.AddXY(cpt, ecart_type.Moyenne + ecart_type.Ecartype)
                        .Chart1.Series(3).Points.AddXY(0, ecart_type.Moyenne)
                        .Chart1.Series(3).Points.AddXY(cpt, ecart_type.Moyenne)
                        .Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        .Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        .Chart1.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        .Chart1.Series(1).Color = Color.GhostWhite
                        .Chart1.Series(2).Color = Color.GhostWhite
                        .Chart1.Series(3).Color = Color.GreenYellow
                        .Chart1.Series(1).BorderWidth = 2

                        .Chart1.Series(2).BorderWidth = 2

                        .Chart1.Series(3).BorderWidth = 4

                        ' Clearing the click counter and first point makes the next click start a
                        ' new profile, so the Case 0 branch is skipped after a completed profile.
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
                    End With
                    End Using


                ' Reached only when the counter wraps, that is, after a second click that ended
                ' early through suite. The chart was already cleared above, so this click just
                ' empties the graph, and the next click starts over.
                Case Is = 0
                    GoTo suite

            End Select

            ' The axis and grid styling is applied only after a first click or a completed second
            ' click. Both GoTo exits skip it.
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
suite:
        Fontarial.Dispose()
        FractionSize.Dispose()
    End Sub
    ' end proc

    Private Function calcecartype(tab() As Single, ByVal arraysize As Integer) As statis
        ' Computes the population mean, variance and standard deviation of tab(0..arraysize),
        ' dividing by the count and not by count - 1. For example, values 2 and 4 give mean 3,
        ' variance 1 and deviation 1. An arraysize of -1 skips both loops and returns zeros.
        Dim moyenne As Single = 0
        Dim variance As Single = 0
        Dim ecartype As Single = 0
        For i = 0 To arraysize
            moyenne = moyenne + tab(i)
        Next
        If arraysize >= 0 Then moyenne = moyenne / (arraysize + 1)

        For i = 0 To arraysize
            variance = variance + (tab(i) - moyenne) ^ 2
        Next

        If arraysize >= 0 Then variance = variance / (arraysize + 1)
        ecartype = Math.Sqrt(variance)

        calcecartype.Moyenne = moyenne
        calcecartype.Variance = variance
        calcecartype.Ecartype = ecartype

    End Function

    Private Sub Btn_Measure_Color_Click(sender As Object, e As EventArgs) Handles Btn_Measure_Color.Click
        ' The chosen colour is kept only as the button's BackColor. A cancelled dialog leaves the
        ' button unchanged.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_Measure_Color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub btn_save_image_Click(sender As Object, e As EventArgs) Handles btn_save_image.Click
        save_image_as()
    End Sub

    Private Sub save_image_as()
        ' Without any captured image there is nothing to save, so the user is told and the method
        ' returns.
        If IsNothing(les_images) Then
            Dim rs As DialogResult
            rs = New MessageBox("Please take a picture first", False, False, "info").ShowDialog()
            If rs = DialogResult.Yes Then
            ElseIf rs = DialogResult.No Then
            End If
            Exit Sub
        End If
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Save your Image As...."
        SaveFileDialog1.InitialDirectory = DirName_TORVATRO
        SaveFileDialog1.FileName = les_images(num_current_image).SAMPLE_Name
        SaveFileDialog1.Filter = "Png files (*.png)|*.png|Jpeg files (*.jpg)|*.jpg|Bitmap files (*.bmp)|*.bmp"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If SaveFileDialog1.FileName = String.Empty Then Exit Sub

            ' The format comes from the typed file extension, not from the selected filter index,
            ' and JPEG is the fallback when no known extension matches.
            Dim typeSave As ImageFormat = ImageFormat.Jpeg
            If SaveFileDialog1.FileName.ToString.ToUpper.EndsWith("JPG") Then
                typeSave = ImageFormat.Jpeg
            ElseIf SaveFileDialog1.FileName.ToString.ToUpper.EndsWith("BMP") Then
                typeSave = ImageFormat.Bmp
            ElseIf SaveFileDialog1.FileName.ToString.ToUpper.EndsWith("PNG") Then
                typeSave = ImageFormat.Png
            End If
            Try
                ' draw_save_map builds a fresh bitmap for this call. Any exception while building
                ' or writing it ends in the same information message.
                draw_save_map.Save(SaveFileDialog1.FileName, typeSave)
            Catch ex As Exception
                MsgBox("The current image Is used by another application, please choose another name", MsgBoxStyle.Information, "A T E X - Info")
            End Try
        End If

    End Sub
    Public Function draw_save_map() As Image

        Try
            ' The export keeps the source aspect ratio and caps the width at 1200 pixels. For
            ' example, 2448x2048 gives a ratio of 1.195, so the export is 1200 x 1004.
            Dim ratio As Single = les_images(num_current_image).IMAGE_largeur / les_images(num_current_image).IMAGE_hauteur

            Dim new_width As Integer = Math.Min(les_images(num_current_image).IMAGE_largeur, 1200)
            Dim new_height As Integer = new_width / ratio

            Dim resizedMap As New Bitmap(new_width, new_height)


            resizedMap.SetResolution(les_images(num_current_image).IMAGE_L_Image.HorizontalResolution, les_images(num_current_image).IMAGE_L_Image.VerticalResolution)
            Dim grsave As Graphics = Graphics.FromImage(resizedMap)
            ' Nearest-neighbour scaling keeps pixel values unblended rather than smoothing them.
            grsave.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            grsave.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

            grsave.DrawImage(les_images(num_current_image).IMAGE_L_Image, New Rectangle(0, 0, new_width, new_height), 0, 0, les_images(num_current_image).IMAGE_largeur, les_images(num_current_image).IMAGE_hauteur, GraphicsUnit.Pixel)
            grsave.Dispose()

            ' When the legend checkbox is set, the output gains a strip as tall as the on-screen
            ' legend box below the image. Otherwise the strip height is 0.
            Dim height_legende As Integer = PictureBox2.Height
            If CB_export_legende.Checked = False Then height_legende = 0
            Dim New_Map As New Bitmap(new_width, new_height + height_legende, Imaging.PixelFormat.Format32bppArgb)

            Dim gr As Graphics = Graphics.FromImage(New_Map)
            gr.DrawImage(resizedMap, 0, 0, new_width, new_height)
            resizedMap.Dispose()
            If CB_export_legende.Checked = True Then
                gr.FillRectangle(New SolidBrush(Color.FromArgb(255, 38, 46, 54)), 0, new_height, new_width, height_legende)
                ' ratio_export is source pixels per exported pixel. Draw_legende receives it so
                ' that scale-dependent content matches the resized image.
                Dim ratio_export As Single = les_images(num_current_image).IMAGE_largeur / new_width
                Dim img_legende As Image = Draw_legende(color_legende, ratio_export, new_width, height_legende)
                gr.DrawImage(img_legende, 0, new_height, new_width, height_legende)
                img_legende.Dispose()
            End If
            ' The measure bar is drawn onto the already composed image at the exported size. Its
            ' fourth argument is True here.
            If ToolStripMeasure.Checked = True Then
                Dim bklbl_ContrastesClasses As Boolean = True
                Draw_Mesure_Bar(gr, new_width, new_height, bklbl_ContrastesClasses, True)
            End If
            gr.Dispose()
            ' The caller owns the returned bitmap. If any step throws, the function returns
            ' Nothing instead.
            draw_save_map = New_Map
        Catch ex As Exception

        End Try

    End Function

    Private Sub ToolStripMeasure_Click(sender As Object, e As EventArgs) Handles ToolStripMeasure.Click
        Try
            ' Resets the click counter so profile measurement always starts with a first click.
            nbclick = 0
            If IsNothing(les_images) Then
                Dim rs As DialogResult
                rs = New MessageBox("Please take a picture first", False, False, "info").ShowDialog()
                If rs = DialogResult.Yes Then
                ElseIf rs = DialogResult.No Then
                End If
                ' With no image, the measure toggle is forced off and shown with the normal
                ' toolbar colour.
                ToolStripMeasure.Checked = False
                ToolStripMeasure.BackColor = Color.FromArgb(255, 38, 46, 54)
                Exit Sub
            End If

            ' Measure mode excludes the instant-plot and magnifier tools, so those tools are
            ' switched off and the zoom view is hidden.
            ToolStripBtnInstantPlot.Checked = False
            ToolStripGlasses.Checked = False
            ToolStripBtnInstantPlot.BackColor = Color.FromArgb(255, 38, 46, 54)
            ToolStripGlasses.BackColor = Color.FromArgb(255, 38, 46, 54)
            pic_zoom.Visible = False

            If ToolStripMeasure.Checked = True Then
                ToolStripMeasure.BackColor = Color.GreenYellow
            Else
                ToolStripMeasure.BackColor = Color.FromArgb(255, 38, 46, 54)
            End If

            ' Closes an open graph window so a stale profile is not left on screen. The
            ' IsHandleCreated check avoids closing a window that has never been shown.
            If instantgraph.IsHandleCreated Then
                instantgraph.Close()
            End If
            ' Switching to measure mode also brings the still image back in place of the video
            ' view.
            active_mode_image()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the still-image boxes and hides the video player and its label. Image-dependent work
    ''' is skipped while les_images is Nothing.
    ''' </summary>
    Private Sub active_mode_image()

        PictureBox1.Visible = True
        PictureBox2.Visible = True
        VideoSourcePlayer1.Visible = False
        Btn_Start_Cam.FlatAppearance.BorderSize = 0
        lbl_mode_video.Visible = False
        If Not IsNothing(les_images) Then
            ' image_origine is pointed at the current image before the display is resized.
            image_origine = les_images(num_current_image).IMAGE_L_Image

            AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)

            ' Recomputes the display scale after autosizing, using the same rule as the profile
            ' code, so the legend matches what is shown.
            Dim ratio_largeur As Single = les_images(num_current_image).IMAGE_largeur / PictureBox1.Width
            Dim ratio_hauteur As Single = les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height
            Dim ratio_image As Single = Math.Max(ratio_largeur, ratio_hauteur)

            PictureBox2.Refresh()
            PictureBox2.Image = Draw_legende(color_legende, ratio_image, PictureBox2.Width, PictureBox2.Height)
        End If
    End Sub
    ''' <summary>
    ''' Reverses active_mode_image: hides the image and legend boxes and shows the live player, with
    ''' a border on the camera button as a mode cue.
    ''' </summary>
    Private Sub active_mode_video()

        PictureBox1.Visible = False
        PictureBox2.Visible = False
        VideoSourcePlayer1.Visible = True
        Btn_Start_Cam.FlatAppearance.BorderSize = 1
        lbl_mode_video.Visible = True

    End Sub
End Class

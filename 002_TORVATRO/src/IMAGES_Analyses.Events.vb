' Handles toolbar buttons and clicks on the image. PictureBox1_MouseDown acts on each click
' according to the checked tool: manual intercept, two-click measure, instant graph, two-click
' crop, blacking out a square of the image, or naming the grain under the cursor. These tools
' share x1, y1, x2, y2 and the nbclick counter. Clicks arrive in display pixels and are multiplied
' by divideBy to reach image pixels.
Imports Accord.Imaging.Converters

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    ' The handlers of the optical microscope window (Microscope_Optique), on this window's image.

    Private Sub ToolStripMeasure_Click(sender As Object, e As EventArgs) Handles ToolStripMeasure.Click
        ' Unchecks the crop tool, whose MouseDown branch also counts clicks in nbclick, and closes
        ' the instant plot.
        ToolStripBT_Crop.Checked = False
        ToolStripBtnSuper.Checked = False
        instantplot.Close()
        instantplot.Dispose()
        Cursor = Cursors.Default
    End Sub

    Private Sub Btn_Binning_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Binning_Apply.Click
        ' Nothing happens without a current image and an optical data object. If no method button
        ' is checked, image_origine is left as it was but is still shown.
        If image_actuelle Is Nothing Then
        ElseIf lo_OPTI Is Nothing Then
        Else
            ' The binned image also becomes image_origine, which the measure tool redraws.

            If RdB_Pre_Max.Checked Then
                image_origine = lo_OPTI.Binning_Max
                ToolStripStatusPhase.Text += "Binning_Max - "
            End If
            If RdB_Pre_Min.Checked Then
                image_origine = lo_OPTI.Binning_Min
                ToolStripStatusPhase.Text += "Binning_Min - "
            End If
            If RdB_Pre_Mean.Checked Then
                image_origine = lo_OPTI.Binning_Mean
                ToolStripStatusPhase.Text += "Binning_mean - "
            End If
            If RdB_Pre_Med.Checked Then
                image_origine = lo_OPTI.Binning_Med
                ToolStripStatusPhase.Text += "Binning_med - "
            End If

            ' image_actuelle then refers to the same image object as image_origine.
            image_actuelle = image_origine
            redraw(image_actuelle)
        End If
    End Sub

    Private Sub ToolStripBtn_Scale_Bar_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Scale_Bar.Click
        redraw(image_actuelle)
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Intercept mode marks the click with a 4 px ellipse drawn directly on the control. The
        ' empty branch below then skips the measure and instant-graph tools.
        If Intercep_Manuel Then
            Dim myPen = New Pen(System.Drawing.Color.OrangeRed, 3)
            Dim radius_m = 4
            x1 = e.Location.X
            y1 = e.Location.Y
            PictureBox1.CreateGraphics().DrawEllipse(myPen, x1, y1, radius_m, radius_m)
        End If
        If Intercep_Manuel Then
        ElseIf ToolStripMeasure.Checked Then
            Dim measurement_color As System.Drawing.Color
            measurement_color = Btn_Measure_Color.BackColor
            Dim MeasurePen As New Pen(measurement_color, NUD_Measure_Line.Value)

            ' The first click redraws the original image to clear the old overlay and keeps the
            ' start point. The second click keeps the end point and copies both points to the
            ' *_last fields, from which Draw_Mesure_Bar with Last can redraw the line.
            nbclick = nbclick + 1
            Select Case nbclick
                Case 1
                    redraw(image_origine)
                    x1 = e.Location.X
                    y1 = e.Location.Y
                Case 2
                    x2 = e.Location.X
                    y2 = e.Location.Y
                    x1_last = x1
                    x2_last = x2
                    y1_last = y1
                    y2_last = y2
                    Dim G As Graphics = PictureBox1.CreateGraphics()
                    Dim PicBox_width As Integer = image_origine.Width / divideBy
                    Dim PiCBox_heigth As Integer = image_origine.Height / divideBy
                    Draw_Mesure_Bar(G, PicBox_width, PiCBox_heigth, False)
                    ' Zeroing x1 and y1 makes Draw_Mesure_Bar skip drawing until a new start point
                    ' is clicked.
                    nbclick = 0
                    x1 = 0
                    y1 = 0
                    If ToolStripBtn_Scale_Bar.Checked Then
                        PicBox_width = image_origine.Width / divideBy
                        PiCBox_heigth = image_origine.Height / divideBy
                        Draw_Scale_Bar(G, PicBox_width, PiCBox_heigth)
                    End If
                    If ToolStripBtnGrid.Checked Then
                        PicBox_width = image_origine.Width / divideBy
                        PiCBox_heigth = image_origine.Height / divideBy
                        Draw_Grid(G, PicBox_width, PiCBox_heigth)
                    End If

            End Select
        ElseIf My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated Then
            Transfert_to_instantgraph(e.X, e.Y, 0)
            Select Case nbclick
                Case 1
                    redraw(image_origine)
                    x1 = e.Location.X
                    y1 = e.Location.Y
                Case 2
                    x2 = e.Location.X
                    y2 = e.Location.Y
            End Select

        End If
        ' Crop is tested separately from the chain above, so it can run on the same click as
        ' another tool.
        If ToolStripBT_Crop.Checked Then
            Dim G As Graphics = PictureBox1.CreateGraphics()
            Dim myPen = New Pen(System.Drawing.Color.DodgerBlue, 3)
            nbclick = nbclick + 1
            Select Case nbclick
                Case 1
                    redraw(image_actuelle)
                    x1 = e.Location.X
                    y1 = e.Location.Y
                    NUDX1.Value = x1 * divideBy
                    NUDY1.Value = y1 * divideBy
                Case 2
                    x2 = e.Location.X
                    y2 = e.Location.Y
                    ' NUDX2/NUDY2 take the width and height, and NUDX1/NUDY1 take the top-left
                    ' corner, so either drag direction works. Example: clicks at (100,50) then
                    ' (40,80) with divideBy 2 give X1 80, Y1 100, X2 120, Y2 60.
                    NUDX2.Value = Math.Abs(x2 - x1) * divideBy
                    NUDY2.Value = Math.Abs(y2 - y1) * divideBy
                    NUDX1.Value = Math.Min(x1, x2) * divideBy
                    NUDY1.Value = Math.Min(y1, y2) * divideBy
                    G.DrawRectangle(myPen, Math.Min(x1, x2), Math.Min(y1, y2), Math.Abs(x2 - x1), Math.Abs(y2 - y1))
                    nbclick = 0
                    ToolStripBT_Crop.Checked = False
                    Crop()
            End Select
        ElseIf ToolStripButton_Edit_Trait.Checked = True Then
            x1 = Math.Min(e.Location.X, PictureBox1.BackgroundImage.Width)
            y1 = Math.Min(e.Location.Y, PictureBox1.BackgroundImage.Height)
            ' Clicks alternate: one sets the hand cursor and paints, and the next only restores
            ' the default cursor.
            If nbclick = 1 Then
                nbclick = 0
                Cursor = Cursors.Default
            Else
                nbclick = 1
                Cursor = Cursors.Hand

                ' Pixel values are scaled into 0–1, so writing 0 makes them black. The square is
                ' NUD_Pen_Width_Redraw pixels on a side and starts at the click in image pixels.
                ' Each index is x + y × width, capped at the last element.
                Dim Img_array = New ImageToArray(0, 1)
                Img_array.Convert(image_actuelle, Array_Image)
                Dim Size_line As Integer = NUD_Pen_Width_Redraw.Value
                Dim yentier As Long
                Dim xentier As Long
                Dim pos_max As Long
                pos_max = Array_Image.Length - 1
                For i = 0 To Size_line - 1
                    For j = 0 To Size_line - 1
                        xentier = (x1 * divideBy + i)
                        yentier = (y1 * divideBy + j)
                        xentier = xentier + (yentier * image_actuelle.Width)
                        xentier = Math.Min(xentier, pos_max)
                        Array_Image(xentier) = 0
                    Next
                Next
                Dim Array2Img As New ArrayToImage(image_actuelle.Size.Width, image_actuelle.Size.Height)
                Array2Img.Convert(Array_Image, image_actuelle)
            End If
        ElseIf ToolStripBtn_Grain_ID.Checked Then
            ' The tool needs grains, a label array and a current image; without them the click
            ' does nothing.
            If Nb_Grains_Total < 1 Then

            Else
                If array_labels_grains Is Nothing Then

                Else
                    If image_actuelle Is Nothing Then

                    Else
                        x1 = Math.Min(e.Location.X, PictureBox1.BackgroundImage.Width)
                        y1 = Math.Min(e.Location.Y, PictureBox1.BackgroundImage.Height)
                        Dim pos_click As Long
                        ' Computes the row-major index of the clicked image pixel. Example: a
                        ' click at (30,20) with divideBy 2 and width 1000 gives 60 + 40 × 1000 =
                        ' 40060.
                        pos_click = CInt(x1 * divideBy) + CInt(y1 * divideBy) * image_actuelle.Width
                        ' Only a positive label is shown; otherwise the panel text is left
                        ' unchanged.
                        If array_labels_grains(pos_click) > 0 Then
                            Lbl_Panel_Image.Text = "Grain number: " & array_labels_grains(pos_click).ToString

                            Dim g As Graphics
                            g = PictureBox1.CreateGraphics
                            Dim drawFont As New Font("Arial", NUD_Measure_FontSize.Value, System.Drawing.FontStyle.Bold)
                            Dim measurement_color As System.Drawing.Color
                            measurement_color = Btn_Measure_Color.BackColor
                            Dim drawBrush As New SolidBrush(measurement_color)

                            g.DrawString("#" & array_labels_grains(pos_click).ToString, drawFont, drawBrush,
                                         New Point(x1 + PictureBox1.Location.X, y1 + PictureBox1.Location.Y))
                            g.Dispose()
                        End If
                    End If
                End If

            End If

        End If

    End Sub

End Class

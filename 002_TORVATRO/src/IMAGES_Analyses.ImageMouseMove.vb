' Handles mouse movement over the main picture box and drives several live overlays from it: a
' status readout of the pixel value under the cursor, a 4x magnifier, a distance measurement, a
' crop rectangle preview, pixel erasing and a straight line preview. Display coordinates are
' multiplied by divideBy to reach full-resolution pixels. The shared fields x1/y1 (anchor point),
' x2/y2 (current point) and nbclick carry state between mouse events. Each mode redraws
' PictureBox1 before painting, so only the latest overlay stays visible.
Imports Accord.Imaging.Converters
Imports System.Text

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    '   On va utiliser l'évènement PictureBox1_MouseMove pour zoomer.
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove

        ' With divideBy = 2 and the mouse at (100, 50), x2 = 200 and y2 = 100 in full-resolution
        ' pixels.
        x2 = e.Location.X * divideBy
        y2 = e.Location.Y * divideBy

        Try
            ' The pixel array is row-major, so the example reads index 200 + 100 * Nbpix_X. Any
            ' exception, such as no image being loaded, leaves the status text unchanged.
            ToolStripStatusMapSize.Text = " x = " + x2.ToString + "  y = " + y2.ToString + " val.:" + CStr(lo_OPTI.Les_Images(lo_OPTI.Current_Image).L_Image(x2 + (y2 * (lo_OPTI.Les_Images(lo_OPTI.Current_Image).Nbpix_X))))
        Catch
        End Try


        If ToolStripGlasses.Checked Then
            Dim ZoomInt As Single
            Dim Width_pic_zoom_between_zoom_factor As Integer
            Dim Heigh_pic_zoom_between_zoom_factor As Integer
            Dim im_zoom As Bitmap

            ZoomInt = 4

            ' With a 200x160 pic_zoom, a 50x40 source area is taken and stretched 4x; halves
            ' become 25 and 20.
            Width_pic_zoom_between_zoom_factor = pic_zoom.Width / ZoomInt
            Heigh_pic_zoom_between_zoom_factor = pic_zoom.Height / ZoomInt

            Dim halfWidthOfZoomBox As Integer = Width_pic_zoom_between_zoom_factor / 2
            Dim halfHeightOfZoomBox As Integer = Heigh_pic_zoom_between_zoom_factor / 2

            im_zoom = New Bitmap(Width_pic_zoom_between_zoom_factor, Heigh_pic_zoom_between_zoom_factor, Imaging.PixelFormat.Format24bppRgb)
            Dim gr As System.Drawing.Graphics = Graphics.FromImage(im_zoom)
            gr.Clear(Color.FromArgb(255, 38, 46, 54))
            gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            ' The source rectangle is centred on the cursor in display coordinates, and the area
            ' outside the image stays the cleared background colour.
            gr.DrawImage(Me.PictureBox1.BackgroundImage, New Rectangle(0, 0, Width_pic_zoom_between_zoom_factor, Heigh_pic_zoom_between_zoom_factor), New Rectangle(e.X - halfWidthOfZoomBox, e.Y - halfHeightOfZoomBox, Width_pic_zoom_between_zoom_factor, Heigh_pic_zoom_between_zoom_factor), GraphicsUnit.Pixel)
            Dim old_zoom As Image = pic_zoom.BackgroundImage
            pic_zoom.BackgroundImage = im_zoom
            ' The previous magnifier bitmap is released only after the new one is assigned.
            If old_zoom IsNot Nothing Then old_zoom.Dispose()
            ' The four short ticks form a crosshair around the centre. They are drawn on the same
            ' bitmap that pic_zoom already holds, and the Refresh below shows them.
            gr.DrawLine(Pens.GreenYellow, halfWidthOfZoomBox + 1, halfHeightOfZoomBox - 4, halfWidthOfZoomBox + 1, halfHeightOfZoomBox - 1)
            gr.DrawLine(Pens.GreenYellow, halfWidthOfZoomBox + 1, halfHeightOfZoomBox + 6, halfWidthOfZoomBox + 1, halfHeightOfZoomBox + 3)
            gr.DrawLine(Pens.GreenYellow, halfWidthOfZoomBox - 4, halfHeightOfZoomBox + 1, halfWidthOfZoomBox - 1, halfHeightOfZoomBox + 1)
            gr.DrawLine(Pens.GreenYellow, halfWidthOfZoomBox + 6, halfHeightOfZoomBox + 1, halfWidthOfZoomBox + 3, halfHeightOfZoomBox + 1)
            gr.Dispose()

            Dim x_loc As Integer
            Dim y_loc As Integer

            ' The magnifier sits 25 pixels right of and below the cursor, and flips to the left or
            ' above when it would go past the picture box edge.
            If e.X < PictureBox1.Width - pic_zoom.Width Then
                x_loc = e.X + PictureBox1.Location.X + 25
            Else
                x_loc = e.X + PictureBox1.Location.X - pic_zoom.Width - 25
            End If

            If e.Y < PictureBox1.Height - pic_zoom.Height Then
                y_loc = e.Y + PictureBox1.Location.Y + 25
            Else
                y_loc = e.Y + PictureBox1.Location.Y - pic_zoom.Height - 25
            End If

            pic_zoom.Location = New Point(x_loc, y_loc)

            pic_zoom.Refresh()

        End If

        If ToolStripMeasure.Checked And x1 > 0 And y1 > 0 Then

            Dim PenColor As System.Drawing.Color = Btn_Measure_Color.BackColor

            ' The measurement uses display coordinates, which replaces the scaled values set
            ' above.
            x2 = e.Location.X
            y2 = e.Location.Y

            ' A drag shorter than 5 pixels on both axes only clears the overlay.
            If Math.Abs(x2 - x1) < 5 And Math.Abs(y2 - y1) < 5 Then
                PictureBox1.Refresh()
                Exit Sub
            End If

            If lo_OPTI.Les_Images Is Nothing Then
                ' Display distance times divideBy times the pixel size: dx = 30 and dy = 40 give
                ' 50 display pixels, and with divideBy = 2 that is 100 pixels times the size. The
                ' spin box size is used when no image list exists, otherwise the current image's
                ' objective.
                LongueurMesure = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * Convert.ToDouble(NUD_Microscope_Pix_Size_X.Value)
            Else
                LongueurMesure = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            End If

            Dim r As Rectangle
            Dim diametre As Single

            diametre = Math.Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))

            r.Width = diametre
            r.Height = diametre

            r.X = x1 - diametre / 2
            r.Y = y1 - diametre / 2

            Dim angle As Single
            angle = Math.Atan(Math.Abs(y1 - y2) / Math.Abs(x2 - x1)) * 180.0 / Math.PI

            Dim YDIS, XDIS As Integer
            XDIS = x2
            XDIS = x1
            YDIS = y2
            YDIS = y1


            'only show result on the panel
            Dim lengthPos As Integer = Lbl_Panel_Image.Text.IndexOf(", Length: ")
            ' Removes any earlier ", Length: " suffix so repeated moves do not pile up results.
            If lengthPos >= 0 Then Lbl_Panel_Image.Text = Lbl_Panel_Image.Text.Substring(0, lengthPos)
            Lbl_Panel_Image.Text += ", Length: " + LongueurMesure.ToString
            ' Drawing through CreateGraphics does not persist, so the refresh erases the previous
            ' overlay first.
            PictureBox1.Refresh()
            Dim g As Graphics = PictureBox1.CreateGraphics()

            Dim Dis_MaxX, Dis_MaxY As Integer
            ' Passes the displayed image size to Draw_Mesure_Bar.
            Dis_MaxX = image_origine.Width / divideBy
            Dis_MaxY = image_origine.Height / divideBy
            Draw_Mesure_Bar(g, Dis_MaxX, Dis_MaxY, False)
            g.Dispose()
        End If


        'On affiche la zone cropped
        If ToolStripBT_Crop.Checked = True AndAlso nbclick = 1 Then
            PictureBox1.Refresh()
            Dim g As Graphics = PictureBox1.CreateGraphics()
            Dim myPen As Pen

            myPen = New Pen(System.Drawing.Color.GreenYellow, 3)

            x2 = e.Location.X
            y2 = e.Location.Y

            ' Create rectangle.
            Dim myRectangle As New Rectangle(Math.Min(x1, x2), Math.Min(y1, y2), Math.Abs(x2 - x1), Math.Abs(y2 - y1))
            g.DrawRectangle(myPen, myRectangle)
            myPen.Dispose()
            g.Dispose()

        End If


        If ToolStripButton_Edit_Trait.Checked = True AndAlso nbclick = 1 Then

            ' Clamps the point to the displayed image size before scaling.
            x1 = Math.Min(e.Location.X, (PictureBox1.BackgroundImage.Width))
            y1 = Math.Min(e.Location.Y, (PictureBox1.BackgroundImage.Height))

            Dim diameter_pix As Integer
            diameter_pix = NUD_Pen_Width_Redraw.Value

            Dim r, c As Integer
            Dim pixPos As Long
            Dim counter_edit As Long
            counter_edit = Array_Image.Length - 1

            ' Zeroes a square of diameter_pix by diameter_pix pixels starting at the scaled point,
            ' with r stepping along x and c along y.
            For r = 0 To diameter_pix - 1
                For c = 0 To diameter_pix - 1
                    pixPos = CInt(x1 * divideBy + r) + (CInt(y1 * divideBy + c) * image_actuelle.Width)
                    ' An index past the array end is clamped to the last element.
                    pixPos = Math.Min(pixPos, counter_edit)
                    Array_Image(pixPos) = 0
                Next
            Next

            ' Writes the edited array back into image_actuelle, then redisplays it.
            Dim converter As New ArrayToImage(image_actuelle.Size.Width, image_actuelle.Size.Height)

            converter.Convert(Array_Image, image_actuelle)

            redraw(image_actuelle)


        End If

        ' Draws a one-pixel line from the anchor to the cursor in the measure colour, and clears
        ' the previous line first.
        If ToolStripBtnInstantPlot.Checked AndAlso x1 > 0 AndAlso y1 > 0 AndAlso nbclick = 1 Then

            Dim col As Color = Btn_Measure_Color.BackColor
            Dim penred As New Pen(col, 1)
            PictureBox1.Refresh()
            Dim g As Graphics = PictureBox1.CreateGraphics()
            g.DrawLine(penred, x1, y1, e.Location.X, e.Location.Y)
            penred.Dispose()
            g.Dispose()

        End If

    End Sub

    Private Sub PictureBox1_BackgroundImageChanged(sender As Object, e As EventArgs) Handles PictureBox1.BackgroundImageChanged

        ' Shows the original size next to the current image's size and pixel format whenever the
        ' displayed image changes.
        Lbl_Info_Image.Text = "Original: " + image_origine.Width.ToString + " / " + image_origine.Height.ToString

        Lbl_Info_Image.Text += "  Image: Nbpix: " + image_actuelle.Width.ToString + " / " + image_actuelle.Height.ToString + " / " + image_actuelle.PixelFormat.ToString

    End Sub

End Class

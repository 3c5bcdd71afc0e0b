' Handles mouse movement over the main picture box by reporting the cursor's image coordinates and
' the pixel value there, then running whichever toolbar toggles are checked: a magnifier popup, a
' live measurement bar, a crop rectangle, a pixel-erasing pen or an instant-plot line. The fields
' x1, y1 and nbclick are read as the start point and state of the current gesture. divideBy scales
' display coordinates to image pixels. Changing the background image refreshes the size and format
' label.
Option Compare Binary
Option Explicit On
Imports Accord.Imaging
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Video.FFMPEG
Imports Accord.Video
Imports Accord.Imaging.Filters
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing
Imports System.IO.Compression
Imports System.Management
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.VisualBasic

Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        ' divideBy maps display coordinates to image coordinates, e.g. divideBy 2 and mouse at
        ' (100, 50) gives (200, 100); later branches overwrite x2/y2 with display coordinates.
        x2 = CInt(e.Location.X * divideBy)
        y2 = CInt(e.Location.Y * divideBy)
        Try
            ' The flat image array is indexed as x + y * Nbpix_X; the empty Catch leaves the
            ' status text unchanged when there is no image or the index is out of range.
            Me.ToolStripStatusMapSize.Text = " x = " & x2.ToString & "  y = " & y2.ToString & " val.:" & lo_OPTI.Les_Images(lo_OPTI.Current_Image).L_Image(x2 + y2 * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Nbpix_X)
        Catch
        End Try
        If (ToolStripGlasses.Checked = True) Then
            ' The sampled region is a quarter of pic_zoom's size in each dimension, centred on the
            ' cursor, e.g. a 200x200 pic_zoom samples 50x50 with zoomX = 25.
            Dim zoomFactor As Single = 4.0
            Dim zoomW As Integer = pic_zoom.Width / zoomFactor
            Dim zoomH As Integer = pic_zoom.Height / zoomFactor
            Dim zoomX As Integer = zoomW / 2
            Dim zoomY As Integer = zoomH / 2
            Dim newImg As New Bitmap(zoomW, zoomH, Imaging.PixelFormat.Format24bppRgb)
            Dim g As Graphics = Graphics.FromImage(newImg)

            ' This fill shows where the source rectangle extends past the image edge.
            g.Clear(Color.FromArgb(255, 38, 46, 54))
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(PictureBox1.BackgroundImage, New Rectangle(0, 0, zoomW, zoomH), New Rectangle(e.X - zoomX, e.Y - zoomY, zoomW, zoomH), GraphicsUnit.Pixel)
            ' The old bitmap is disposed only after the replacement is assigned, so the control
            ' never holds a disposed image.
            Dim old_zoom As Image = pic_zoom.BackgroundImage
            pic_zoom.BackgroundImage = newImg
            If old_zoom IsNot Nothing Then old_zoom.Dispose()
            ' The crosshair is drawn into newImg after assignment and leaves a small gap at the
            ' centre; it shows when pic_zoom refreshes below.
            g.DrawLine(Pens.GreenYellow, zoomX + 1, zoomY - 4, zoomX + 1, zoomY - 1)
            g.DrawLine(Pens.GreenYellow, zoomX + 1, zoomY + 6, zoomX + 1, zoomY + 3)
            g.DrawLine(Pens.GreenYellow, zoomX - 4, zoomY + 1, zoomX - 1, zoomY + 1)
            g.DrawLine(Pens.GreenYellow, zoomX + 6, zoomY + 1, zoomX + 3, zoomY + 1)
            g.Dispose()
            Dim x, y As Integer
            ' The popup sits 25 px right of or below the cursor unless it would overflow the
            ' picture box; in that case it is placed on the opposite side.
            If e.X < (PictureBox1.Width - pic_zoom.Width) Then
                x = e.X + PictureBox1.Location.X + 25
            Else
                x = e.X + PictureBox1.Location.X - pic_zoom.Width - 25
            End If
            If e.Y < (PictureBox1.Height - pic_zoom.Height) Then
                y = e.Y + PictureBox1.Location.Y + 25
            Else
                y = e.Y + PictureBox1.Location.Y - pic_zoom.Height - 25
            End If
            pic_zoom.Location = New Point(x, y)
            pic_zoom.Refresh()
        End If

        ' x1 and y1 greater than zero act as the sign that a start point exists.
        If ToolStripMeasure.Checked = True And x1 > 0 And y1 > 0 Then
            Dim Color_Bar As System.Drawing.Color

            Color_Bar = Btn_Measure_Color.BackColor
            x2 = e.Location.X
            y2 = e.Location.Y
            'If the selected size is less than 5 pix, we cancel the measurement.
            If (Math.Abs(x2 - x1) < 5 And Math.Abs(y2 - y1) < 5) Then
                PictureBox1.Refresh()
                Return
            End If
            If lo_OPTI.Les_Images Is Nothing Then
                ' Length is the display distance times divideBy times the pixel size, e.g. offsets
                ' 30 and 40 give 50, times 2 times 0.5 gives 50. Without loaded images it uses the
                ' numeric control's pixel size.
                LongueurMesure = CSng(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * NUD_Microscope_Pix_Size_X.Value)
            Else
                LongueurMesure = CSng(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X)
            End If

            'For equal square cursors
            Dim rectangleSize As Single
            Dim rectangle2 As Rectangle
            ' The square's side is the larger of the two extents and is centred on the start
            ' point.
            rectangleSize = Math.Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))
            rectangle2.Width = rectangleSize
            rectangle2.Height = rectangleSize
            rectangle2.X = x1 - rectangleSize / 2
            rectangle2.Y = y1 - rectangleSize / 2

            Dim LongueurMesureX As Single
            Dim LongueurMesureY As Single
            Dim theata As Single
            LongueurMesureX = Math.Abs(x2 - x1)
            LongueurMesureY = Math.Abs(y1 - y2)
            ' This is the angle in degrees from 0 to 90; a zero dx gives +Infinity in Single
            ' division and so 90, since both offsets being below 5 already returned.
            theata = Math.Atan(LongueurMesureY / LongueurMesureX)
            theata = theata * 180 / Math.PI

            Dim xs1, xs2, ys1, ys2, nbpix_x, nbpix_y As Integer
            xs2 = x2
            xs1 = x1
            ys2 = y2
            ys1 = y1

            'Add measure result to the panel label
            With Lbl_Panel_Image
                ' The previous length suffix is stripped so each move replaces it instead of
                ' appending.
                If .Text.IndexOf(", Length: ") >= 0 Then .Text = .Text.Substring(0, .Text.IndexOf(", Length: "))
                .Text = .Text & ", Length: " & LongueurMesure.ToString
            End With
            ' Refresh erases the last on-screen overlay, so only the latest bar drawn through
            ' CreateGraphics remains.
            PictureBox1.Refresh()

            Dim g As Graphics

            g = PictureBox1.CreateGraphics
            nbpix_x = image_origine.Width / divideBy
            nbpix_y = image_origine.Height / divideBy
            Draw_Mesure_Bar(g, nbpix_x, nbpix_y, False)
            g.Dispose()
        End If

        ' Min and Abs normalise the rectangle so dragging in any direction works.
        If ToolStripBT_Crop.Checked = True AndAlso nbclick = 1 Then
            PictureBox1.Refresh()
            Dim myPen As Pen
            Dim g As Graphics
            g = PictureBox1.CreateGraphics
            myPen = New Pen(Color.GreenYellow, 3)
            x2 = e.Location.X
            y2 = e.Location.Y
            g.DrawRectangle(myPen, Math.Min(x1, x2), Math.Min(y1, y2), Math.Abs(x2 - x1), Math.Abs(y2 - y1))
            myPen.Dispose()
            g.Dispose()
        End If

        If ToolStripButton_Edit_Trait.Checked = True AndAlso nbclick = 1 Then

            ' x1/y1 are reused as the pen position, clamped to the background image size.
            x1 = Math.Min(e.Location.X, PictureBox1.BackgroundImage.Width)
            y1 = Math.Min(e.Location.Y, PictureBox1.BackgroundImage.Height)

            Dim Pen_width As Integer
            Pen_width = NUD_Pen_Width_Redraw.Value
            Dim size As Long
            Dim i, j As Integer
            Dim pos As Long

            size = Array_Image.Length - 1
            For i = 0 To Pen_width - 1
                For j = 0 To Pen_width - 1
                    ' pos = (x1*divideBy+i) + (y1*divideBy+j)*width, e.g. (10,5), divideBy 2,
                    ' width 1000, i=j=0 gives 10020; it is clamped to the last index and set to 0.
                    pos = CInt(x1 * divideBy + i) + CInt(y1 * divideBy + j) * image_actuelle.Width
                    pos = Math.Min(pos, size)
                    Array_Image(pos) = 0
                Next
            Next

            ' image_actuelle is rebuilt from the edited array and then redrawn.
            Dim Convert As New Accord.Imaging.Converters.ArrayToImage(image_actuelle.Size.Width, image_actuelle.Size.Height)
            Convert.Convert(Array_Image, image_actuelle)
            redraw(image_actuelle)
        End If

        If ToolStripBtnInstantPlot.Checked = True AndAlso x1 > 0 AndAlso y1 > 0 AndAlso nbclick = 1 Then
            Dim Color_Bar As System.Drawing.Color

            Color_Bar = Btn_Measure_Color.BackColor
            Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Color_Bar, 1)
            PictureBox1.Refresh()
            Dim g As Graphics
            g = PictureBox1.CreateGraphics
            ' The line runs from the start point to the cursor in the measurement colour and
            ' disappears on the next Refresh.
            g.DrawLine(myPen, x1, y1, e.Location.X, e.Location.Y)
            myPen.Dispose()
            g.Dispose()
        End If
    End Sub

    Private Sub PictureBox1_BackgroundImageChanged(sender As Object, e As EventArgs) Handles PictureBox1.BackgroundImageChanged

        ' The label shows the original dimensions, then the current image's dimensions and pixel
        ' format.
        Lbl_Info_Image.Text = "Original: " & image_origine.Width.ToString & " / " & image_origine.Height.ToString
        Lbl_Info_Image.Text = Lbl_Info_Image.Text & "  Image: " & "Nbpix: " & image_actuelle.Width.ToString & " / " & image_actuelle.Height.ToString & " / " & image_actuelle.PixelFormat.ToString

    End Sub

End Class

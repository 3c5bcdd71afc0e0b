' Draws three overlays on a picture box's Graphics: a scale bar with end ticks and a µm label, a
' square grid, and a measurement line with its length, an optional angle arc and end ticks. Each
' one turns display pixels into micrometres as pixels × divideBy × a pixel size. That size comes
' from the current image's objective or, for the scale bar and measure line, from
' NUD_Microscope_Pix_Size_X when no images are loaded. Draw_Mesure_Bar reads the shared click
' points x1, y1, x2 and y2.
Imports System.Drawing.Drawing2D

' Scale bar, grid and measurement line drawn over the images: the same drawing as Microscope_Optique's,
' on this window's own controls (both windows carry the same display settings).
Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks a bar at most a third of the width whose µm length is a round number and draws it near
    ''' the bottom-left corner. Example: width 600, divideBy 1 and a pixel of 0.33 µm give 200 px =
    ''' 66 µm. The &lt;100 branch then walks i down from 200 and stops at 183, since CInt(183 ×
    ''' 0.33) = 60, so the bar is 183 px and labelled 60 µm.
    ''' </summary>
    Private Sub Draw_Scale_Bar(ByRef G As Graphics, ByRef PicBox_width As Integer, ByRef PiCBox_heigth As Integer)
        Dim LineSizeScale = NUD_ScaleBar_LineSize.Value
        Dim Color_Scale_Bar As System.Drawing.Color = Btn_ScaleBar_Color.BackColor
        Dim ScalePen As New Pen(Color_Scale_Bar, LineSizeScale)
        Dim Add_Text_Size = 12

        Dim x_label, xStart, xFin, y_label, yStart, yFin As Integer
        Dim yPadding As Integer
        Dim xStartPadding As Integer
        Dim Max_width_scale_bar As Integer

        yPadding = 10
        ' The left margin is 5% of the width but never under 10 px.
        xStartPadding = Math.Max(PicBox_width * 0.05, 10)

        Dim resolution_ajout = 50
        Dim width_value As Integer
        Dim Scale_In_Pixel_X As Single
        Dim i As Integer

        width_value = 0
        Max_width_scale_bar = PicBox_width / 3

        If lo_OPTI.Les_Images Is Nothing Then
            Scale_In_Pixel_X = NUD_Microscope_Pix_Size_X.Value
        Else
            Scale_In_Pixel_X = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
        End If

        ' This is the µm length of the widest allowed bar. Assigning it to an Integer rounds it.
        width_value = Max_width_scale_bar * divideBy * Scale_In_Pixel_X

        ' Only the 10–99 and 100–999 ranges shorten the bar. Below 10 and from 1000 up, the bar
        ' keeps its full third-width length.
        If width_value < 1 Then   '<1 micron*1000nm

        ElseIf width_value < 10 Then
            width_value = CInt(width_value / 1) * 1
        ElseIf width_value < 100 Then
            ' Searches downward for the longest bar whose rounded µm length is a multiple of 10.
            ' If none down to 10 px qualifies, the For loop exits with i at 9 and the bar is 9 px
            ' long.
            For i = Max_width_scale_bar To 10 Step -1
                If CInt(i * divideBy * Scale_In_Pixel_X) Mod 10 = 0 Then
                    Exit For
                End If
            Next
            Max_width_scale_bar = i
        ElseIf width_value < 1000 Then   '1000000nm=1mm
            For i = Max_width_scale_bar To 10 Step -1
                If CInt(i * divideBy * Scale_In_Pixel_X) Mod 100 = 0 Then
                    Exit For
                End If
            Next
            Max_width_scale_bar = i
        End If
        xStart = xStartPadding
        xFin = xStart + Max_width_scale_bar
        ' The bar sits at 95% of the height, but at least 10 px above the bottom edge.
        yStart = Math.Min(PiCBox_heigth * 0.95, PiCBox_heigth - 10)
        yFin = yStart

        G.DrawLine(ScalePen, xStart, yStart, xFin, yFin)
        ' yStart and yFin are reused for the two vertical ticks at the bar's ends. Each tick spans
        ' 12 px above and 12 px below the bar.
        xStart = xStartPadding
        yStart = yFin - Add_Text_Size
        xFin = xStartPadding
        yFin = yFin + Add_Text_Size
        G.DrawLine(ScalePen, xStart, yStart, xFin, yFin)
        xStart = xStartPadding + Max_width_scale_bar
        xFin = xStartPadding + Max_width_scale_bar
        G.DrawLine(ScalePen, xStart, yStart, xFin, yFin)

        Dim MyFont As New Font("Arial", NUD_ScaleBar_FontSize.Value, System.Drawing.FontStyle.Bold)
        Dim My_Font_Brush As New SolidBrush(Color_Scale_Bar)
        ' The label is recomputed from the final bar length, so it matches the shortened bar
        ' rather than width_value.
        Dim Label_scale_bar As String = "" & CInt(Max_width_scale_bar * divideBy * Scale_In_Pixel_X).ToString + " µm"
        Dim SizeOfString As SizeF
        SizeOfString = G.MeasureString(Label_scale_bar, MyFont)
        x_label = xStartPadding + Max_width_scale_bar / 2 - SizeOfString.Width / 2
        ' Here yStart is Add_Text_Size (12 px) above the bar, so the label sits one font height plus
        ' 4 px above the bar and is centred on it.
        y_label = yStart + Add_Text_Size - MyFont.Height - Add_Text_Size \ 3
        G.DrawString(Label_scale_bar, MyFont, My_Font_Brush, New Point(x_label, y_label))
    End Sub
    ''' <summary>
    ''' Draws up to eight vertical and eight horizontal lines. Their spacing is a quarter of the
    ''' width, rounded to a whole 1, 10 or 100 µm step. Example: width 800, divideBy 1 and a pixel
    ''' of 0.5 µm give 200 px = 100 µm, which stays 100, which is 200 px. Vertical lines therefore
    ''' fall at 200, 400 and 600, since 800 is not less than the width. The pixel size is read from
    ''' the current image with no fallback, so lo_OPTI.Les_Images must be set.
    ''' </summary>
    Private Sub Draw_Grid(ByRef Ggrid As Graphics, ByRef PicBox_width As Integer, ByRef PiCBox_heigth As Integer)
        Dim Grid_Color As Color = Btn_Grid_Color.BackColor
        Dim gridpen As New Pen(Grid_Color, NUD_Grid_LineSize.Value)
        Dim X0 As Integer
        Dim Y0 As Integer
        Dim gridspace As Integer
        Dim Gridspace_pixel As Single
        Dim Xstart_cad_grid As Integer
        Dim Ystart_cad_grid As Integer

        X0 = PictureBox1.Location.X
        Y0 = PictureBox1.Location.Y
        gridspace = PicBox_width
        Application.DoEvents()

        ' gridspace is an Integer, so each assignment rounds: width/4 to whole pixels, then the
        ' product to whole µm.
        gridspace = CSng(gridspace / 4)
        gridspace = gridspace * divideBy * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
        If gridspace < 1 Then   '<1 micron*1000nm

        ElseIf gridspace < 10 Then
            gridspace = CInt(gridspace / 1) * 1
        ElseIf gridspace < 100 Then
            gridspace = CInt(gridspace / 10) * 10
        ElseIf gridspace < 1000 Then
            gridspace = CInt(gridspace / 100) * 100
        End If
        ' Converts the rounded µm step back to a Single spacing in display pixels, so the lines
        ' fall on round physical values.
        Gridspace_pixel = gridspace / divideBy / lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
        For i = 1 To 8
            Xstart_cad_grid = i * Gridspace_pixel
            Ystart_cad_grid = i * Gridspace_pixel
            If Xstart_cad_grid < PicBox_width Then
                Ggrid.DrawLine(gridpen, Xstart_cad_grid - X0, -Y0, Xstart_cad_grid - X0, PiCBox_heigth - Y0)
            End If
            If Ystart_cad_grid < PiCBox_heigth Then
                Ggrid.DrawLine(gridpen, -X0, Ystart_cad_grid - Y0, PicBox_width - X0, Ystart_cad_grid - Y0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the line from (x1,y1) to (x2,y2), its length in µm written along it and a tick across
    ''' each end. With CB_Mesure_Angle checked, it also draws an arc and the angle to the
    ''' horizontal. With Last, it draws the stored last measurement and then clears the points and
    ''' nbclick.
    ''' </summary>
    Private Sub Draw_Mesure_Bar(ByRef G As Graphics, ByRef PicBox_width As Integer, ByRef PiCBox_heigth As Integer, Optional ByRef Last As Boolean = False)

        Dim color_mes_bar As Color

        If Last Then
            x1 = x1_last
            x2 = x2_last
            y1 = y1_last
            y2 = y2_last
            nbclick = 0
        End If

        ' A start point with both coordinates at zero or below means no measurement is pending, so
        ' nothing is drawn.
        If Not (x1 <= 0 And y1 <= 0) Then

            color_mes_bar = Btn_Measure_Color.BackColor

            If lo_OPTI.Les_Images Is Nothing Then
                LongueurMesure = Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * NUD_Microscope_Pix_Size_X.Value
            Else
                LongueurMesure = Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            End If

            Dim rect1 As Rectangle
            Dim Angle_mes_bar As Single
            Dim Taille_arc As Single

            ' The arc's bounding square is centred on the start point and has side max(|dx|,
            ' |dy|).
            Taille_arc = Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))


            rect1.Width = Taille_arc
            rect1.Height = Taille_arc
            rect1.X = x1 - Taille_arc / 2
            rect1.Y = y1 - Taille_arc / 2
            ' This is the angle to the horizontal in degrees, from 0 to 90; the branches below
            ' handle the direction. Example: dx 40, dy −30 gives atan(0.75) ≈ 36.87°.
            Angle_mes_bar = Atan(Math.Abs(y1 - y2) / Math.Abs(x2 - x1)) * 180 / PI

            ' When both points coincide, the second test wins and the angle is 0.
            If x2 = x1 Then Angle_mes_bar = 90
            If y2 = y1 Then Angle_mes_bar = 0

            Dim v_pen As New Pen(color_mes_bar, NUD_Measure_Line.Value)
            Dim v_font As New Font("Arial", NUD_Measure_FontSize.Value, FontStyle.Bold)
            Dim v_brush As New SolidBrush(color_mes_bar)

            G.DrawLine(v_pen, x1, y1, x2, y2)


            Dim Trans_text As Single = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
            Dim mark_size As Single = 10

            Dim mp1x, mp2x, mp1y, mp2y As Single ' pour la mini mesure bar

            Dim deltax As Single
            Dim deltay As Single

            Dim Angle_mes_bar_rad As Single

            Angle_mes_bar_rad = Angle_mes_bar * PI / 180

            Dim SizeMes As SizeF = G.MeasureString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font)

            ' Branches on the screen direction from the start point, where y grows downward:
            ' up-right, down-left, down-right, up-left. A point on a boundary takes the first
            ' branch that matches.
            If x2 >= x1 And y2 <= y1 Then

                ' In the rotated frame, the line runs along +x from the start point. A text x of
                ' Trans_text − width therefore ends the text at the end point, and −height puts it
                ' above the line.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(-Angle_mes_bar)

                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(Trans_text - SizeMes.Width, -SizeMes.Height))

                ' The transform must be reset before the arc and ticks, which use plain
                ' picture-box coordinates.
                G.ResetTransform()
                If CB_Mesure_Angle.Checked Then

                    ' DrawPie treats positive sweeps as clockwise on screen, so a sweep of −angle
                    ' from 0° opens the arc upward to the line.
                    G.DrawPie(v_pen, rect1, 0, -Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 + 10, y1 + 8))

                End If


                ' (sin a, cos a) is perpendicular to the up-right direction (cos a, −sin a), so
                ' each tick reaches 10 px to either side of its end point.
                deltax = x1 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            ElseIf x2 <= x1 And y2 >= y1 Then

                G.TranslateTransform(x1, y1)
                G.RotateTransform(-Angle_mes_bar)
                ' Rotating by −angle maps (−Trans_text, 0) onto the end point, so the text starts
                ' there and lies under the line.
                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(-Trans_text, 0))
                G.ResetTransform()
                If CB_Mesure_Angle.Checked Then

                    G.DrawPie(v_pen, rect1, 180, -Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 - Taille_arc / 2, y1 - 20))
                End If

                deltax = x1 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            ElseIf x2 >= x1 And y2 >= y1 Then

                G.TranslateTransform(x1, y1)
                G.RotateTransform(Angle_mes_bar)
                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(Trans_text - SizeMes.Width, 0))

                G.ResetTransform()
                If CB_Mesure_Angle.Checked Then

                    G.DrawPie(v_pen, rect1, 0, Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 + 10, y1 - 20))

                End If


                ' For lines going down and right, the perpendicular flips: sin(π−a) = sin a and
                ' cos(π−a) = −cos a.
                deltax = x1 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            ElseIf x2 <= x1 And y2 <= y1 Then

                G.TranslateTransform(x1, y1)
                G.RotateTransform(Angle_mes_bar)
                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(-Trans_text, -SizeMes.Height))

                G.ResetTransform()

                If CB_Mesure_Angle.Checked Then

                    G.DrawPie(v_pen, rect1, 180, Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 - Taille_arc / 2, y1 + 8))

                End If

                deltax = x1 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            End If

            If Last Then
                x1 = 0
                x2 = 0
                y1 = 0
                y2 = 0
                nbclick = 0
            End If

        End If

    End Sub
End Class

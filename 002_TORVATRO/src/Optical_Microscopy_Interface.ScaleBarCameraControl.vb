' Lets the user measure a line drawn over the current image and runs a live camera preview in the
' same form. Mouse handling fills the shared points x1, y1, x2, y2 and the stored copy x1_last to
' y2_last, and Draw_Mesure_Bar turns them into a physical length using the current Une_Image's
' size against PictureBox1 and its objective pixel size, then draws onto whatever Graphics it is
' given, screen or print. CameraStart needs a selected video mode, because it sizes
' VideoSourcePlayer1 to that frame before resize_video fits it and the stream starts. CameraStop
' and the Escape key return the camera and measuring state to idle.
Imports NationalInstruments
Imports System.Windows.Forms

Partial Public Class Optical_Microscopy_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One loaded image with its value range, pixel size, objective calibration and sample labels;
    ''' Draw_Mesure_Bar reads the width, height and X pixel size of the entry at num_current_image.
    ''' </summary>
    Public Structure Une_Image
        Public IMAGE_L_Image As Drawing.Bitmap
        Public IMAGE_Max_Val As Single
        Public IMAGE_Min_Val As Single
        Public IMAGE_Commentaire As String
        Public IMAGE_largeur As Integer
        Public IMAGE_hauteur As Integer
        Public OBJECTIF_Texte As String
        Public OBJECTIF_Grandissement As Single
        Public OBJECTIF_Taille_Pixel_X As Single
        Public OBJECTIF_Taille_Pixel_Y As Single
        Public MICROSCOPE_Nom As String
        Public MICROSCOPE_Camera As String
        '1/1.8"
        Public SAMPLE_User_Name As String
        Public SAMPLE_Company As String
        Public SAMPLE_Name As String
    End Structure


    ''' <summary>
    ''' Draws the measured line with its length, end ticks and optionally the angle arc. Last
    ''' redraws the stored measurement and then clears the current points. toprint rescales the
    ''' drawn copy of the stored points by target size over PictureBox1 size.
    ''' </summary>
    Private Sub Draw_Mesure_Bar(ByRef G As Drawing.Graphics, ByRef PicBox_width As Integer, ByRef PiCBox_heigth As Integer, ByVal toprint As Boolean, Optional ByRef Last As Boolean = False)

        Dim ratiox As Single
        Dim ratioy As Single
        Dim ratiomax As Single

        ' Screen-pixel distances are multiplied by the larger ratio to get image pixels, e.g. a
        ' 2000x1000 image in a 1000x800 box gives 2 and 1.25, so ratiomax is 2.
        ratiox = (les_images(num_current_image).IMAGE_largeur / PictureBox1.Width) 'Ratio between image_width and picturebox1_width
        ratioy = (les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height) 'Ratio between image_heigth and picturebox1_heigth
        ratiomax = Math.Max(ratiox, ratioy)

        ' The stored measurement overwrites the shared current points, and the block at the end of
        ' the method clears them afterwards.
        If Last = True Then
            x1 = x1_last
            x2 = x2_last
            y1 = y1_last
            y2 = y2_last
            nbclick = 0
        End If

        ' Both x1 and y1 at zero is the idle state that Escape and the Last path leave behind, so
        ' nothing is drawn.
        If (x1 > 0 Or y1 > 0) Then

            Dim l_color As Color
            Dim l_Length_String As String
            l_color = Btn_Measure_Color.BackColor

            ' Length is pixel distance × ratiomax × X pixel size, rounded to 3 places, e.g. points
            ' (0,0) and (30,40) give 50, × 2 × 0.5 = 50. It is built before any print rescaling,
            ' so the printed label matches the screen.
            l_Length_String = (Math.Round(((Math.Sqrt(((x2 - x1) ^ 2) + ((y2 - y1) ^ 2))) * ratiomax * les_images(num_current_image).OBJECTIF_Taille_Pixel_X), 3).ToString)


            If toprint = True Then

                Dim wx As Single
                Dim wy As Single
                Dim wm As Single

                ' wm scales from PictureBox1 to the target surface, e.g. 2000x1600 against
                ' 1000x800 gives 2. The points are multiplied by wm and ratiomax divided by it, so
                ' the length recomputed below stays the same. The scaling only happens when Last
                ' is also set.
                wx = (PicBox_width / PictureBox1.Width)
                wy = (PiCBox_heigth / PictureBox1.Height)
                wm = Math.Max(wx, wy)

                If Last = True Then
                    ratiomax = ratiomax / wm
                    x1 = (x1_last * wm)
                    x2 = (x2_last * wm)
                    y1 = (y1_last * wm)
                    y2 = (y2_last * wm)
                    nbclick = 0
                End If

            End If


            ' Shared result; also used below to measure the label size.
            LongueurMesure = (Math.Sqrt(((x2 - x1) ^ 2) + ((y2 - y1) ^ 2))) * ratiomax * les_images(num_current_image).OBJECTIF_Taille_Pixel_X

            Dim anglerad As Single
            ' The angle arc is drawn in a square centred on the first point whose side is the
            ' larger of the horizontal and vertical extents.
            Dim distance_ang As Single = Math.Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))
            Dim rect_mass As New Rectangle
            rect_mass.Width = distance_ang
            rect_mass.Height = distance_ang
            rect_mass.X = x1 - (distance_ang / 2)
            rect_mass.Y = y1 - (distance_ang / 2)

            ' Absolute differences keep the angle between 0 and 90 degrees; the branches below
            ' choose the quadrant. The horizontal check runs last, so a zero-length segment gets
            ' 0.
            anglerad = Math.Atan(Math.Abs(y1 - y2) / Math.Abs(x2 - x1)) * 180 / Math.PI

            If x2 = x1 Then
                anglerad = 90
            End If

            If y2 = y1 Then
                anglerad = 0
            End If

            ' Line width and font size come from the numeric controls; all three GDI objects are
            ' disposed after drawing.
            Dim mypen As New Pen(l_color, NUD_Measure_Line.Value)
            Dim myFont As New Font("Arial", NUD_Measure_FontSize.Value, FontStyle.Bold)
            Dim myBrush As SolidBrush = New SolidBrush(l_color)

            G.DrawLine(mypen, x1, y1, x2, y2)

            'Affichage longueur
            Dim Distance_Reelle As Single
            Distance_Reelle = (Math.Sqrt(((x2 - x1) ^ 2) + ((y2 - y1) ^ 2)))
            ' Each end tick reaches t on both sides of its end point, 20 units in all.
            Dim t As Single = 10 'on prend un rectangle dont la longueur est égale à x1-x2 et dont la hauteur est égale à A (arbitrairement)

            Dim X1R As Single
            Dim Y1R As Single
            Dim X2R As Single
            Dim Y2R As Single
            Dim rad As Single 'angle en rad
            rad = anglerad * Math.PI / 180

            Dim sizeStr As SizeF
            sizeStr = G.MeasureString(" Length = " & Math.Round(LongueurMesure, 3).ToString, myFont)

            ' Screen y grows downward, so y2 <= y1 means the second point is higher. Horizontal
            ' and vertical lines satisfy more than one test and take the first branch that fits.
            If (x2 >= x1 And y2 <= y1) Then

                ' Translate then rotate puts the origin at the first point with the x axis along
                ' the line. The label's left edge at Distance_Reelle minus its width makes it end
                ' at the second point, and minus its height lifts it above the line.
                ' ResetTransform must come before the untransformed pie and ticks.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(-anglerad)
                G.DrawString(" Length = " & l_Length_String, myFont, myBrush, New Point((Distance_Reelle - sizeStr.Width), -sizeStr.Height))
                G.ResetTransform()

                If CB_Mesure_Angle.Checked Then
                    ' GDI+ sweeps clockwise for positive angles, so a negative sweep from 0 opens
                    ' upward toward the rising line.
                    G.DrawPie(mypen, rect_mass, 0, -anglerad)
                    G.DrawString(" Angle = " & Math.Round(anglerad, 2).ToString & "°", myFont, myBrush, New Point(x1 + 10, y1 + 8))
                End If

                'cote 1 
                X1R = x1 - (Math.Sin(rad) * t)
                Y1R = y1 - (Math.Cos(rad) * t)
                X2R = x1 + (Math.Sin(rad) * t)
                Y2R = y1 + (Math.Cos(rad) * t)
                ' The line runs along (cos rad, -sin rad) on screen, and the offset (sin rad, cos
                ' rad) is perpendicular to it, so each tick crosses the line at a right angle.
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)

                'cote 2 
                X1R = x2 - (Math.Sin(rad) * t)
                Y1R = y2 - (Math.Cos(rad) * t)
                X2R = x2 + (Math.Sin(rad) * t)
                Y2R = y2 + (Math.Cos(rad) * t)
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)

            ElseIf x2 <= x1 And y2 >= y1 Then

                ' Rotating by -angle points the x axis away from the line, so -Distance_Reelle
                ' lands on the second point and the text reads back toward the first.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(-anglerad)
                G.DrawString(" Length = " & l_Length_String, myFont, myBrush, New Point(-Distance_Reelle, 0))
                G.ResetTransform()

                If CB_Mesure_Angle.Checked Then
                    ' Starting at 180 degrees (pointing left) with a negative sweep opens the arc
                    ' downward toward the line.
                    G.DrawPie(mypen, rect_mass, 180, -anglerad)
                    G.DrawString(" Angle = " & Math.Round(anglerad, 2).ToString & "°", myFont, myBrush, New Point((x1 - (distance_ang / 2)), y1 - 20))
                End If

                'cote 1 
                X1R = x1 - (Math.Sin(rad) * t)
                Y1R = y1 - (Math.Cos(rad) * t)
                X2R = x1 + (Math.Sin(rad) * t)
                Y2R = y1 + (Math.Cos(rad) * t)
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)

                'cote 2 
                X1R = x2 - (Math.Sin(rad) * t)
                Y1R = y2 - (Math.Cos(rad) * t)
                X2R = x2 + (Math.Sin(rad) * t)
                Y2R = y2 + (Math.Cos(rad) * t)
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)

            ElseIf x2 >= x1 And y2 >= y1 Then

                ' Down-right line: a positive rotation follows it, and y offset 0 places the label
                ' below it.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(anglerad)
                G.DrawString(" Length = " & l_Length_String, myFont, myBrush, New Point((Distance_Reelle - sizeStr.Width), 0))
                G.ResetTransform()

                If CB_Mesure_Angle.Checked Then
                    G.DrawPie(mypen, rect_mass, 0, anglerad)
                    G.DrawString(" Angle = " & Math.Round(anglerad, 2).ToString & "°", myFont, myBrush, New Point(x1 + 10, y1 - 20))
                End If

                'cote 1 
                X1R = x1 - (Math.Sin(Math.PI - rad) * t)
                Y1R = y1 - (Math.Cos(Math.PI - rad) * t)
                X2R = x1 + (Math.Sin(Math.PI - rad) * t)
                Y2R = y1 + (Math.Cos(Math.PI - rad) * t)
                ' Using π - rad gives the offset (sin rad, -cos rad), which is perpendicular to
                ' this branch's direction (cos rad, sin rad).
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)

                'cote 2 
                X1R = x2 - (Math.Sin(Math.PI - rad) * t)
                Y1R = y2 - (Math.Cos(Math.PI - rad) * t)
                X2R = x2 + (Math.Sin(Math.PI - rad) * t)
                Y2R = y2 + (Math.Cos(Math.PI - rad) * t)
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)


            ElseIf x2 <= x1 And y2 <= y1 Then

                ' Up-left line: the label starts at the second point and sits above the line.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(anglerad)
                G.DrawString(" Length = " & l_Length_String, myFont, myBrush, New Point(-Distance_Reelle, -sizeStr.Height))
                G.ResetTransform()

                If CB_Mesure_Angle.Checked Then
                    G.DrawPie(mypen, rect_mass, 180, anglerad)
                    G.DrawString(" Angle = " & Math.Round(anglerad, 2).ToString & "°", myFont, myBrush, New Point((x1 - (distance_ang / 2)), y1 + 8))
                End If

                'cote 1 
                X1R = x1 - (Math.Sin(Math.PI - rad) * t)
                Y1R = y1 - (Math.Cos(Math.PI - rad) * t)
                X2R = x1 + (Math.Sin(Math.PI - rad) * t)
                Y2R = y1 + (Math.Cos(Math.PI - rad) * t)
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)

                'cote 2 
                X1R = x2 - (Math.Sin(Math.PI - rad) * t)
                Y1R = y2 - (Math.Cos(Math.PI - rad) * t)
                X2R = x2 + (Math.Sin(Math.PI - rad) * t)
                Y2R = y2 + (Math.Cos(Math.PI - rad) * t)
                G.DrawLine(mypen, X1R, Y1R, X2R, Y2R)


            End If

            mypen.Dispose()
            myFont.Dispose()
            myBrush.Dispose()

            ' Zeroing the points after drawing the stored measurement returns to the idle state
            ' checked at the top, so the next click starts a new line.
            If Last = True Then
                x1 = 0
                x2 = 0
                y1 = 0
                y2 = 0
                nbclick = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' montre_erreur decides whether a failure is shown in a message box or ignored.
    ''' </summary>
    Private Sub CameraStart(Optional ByVal montre_erreur As Boolean = False)
        Try
            If (Not (videoDevice) Is Nothing) Then

                Try
                    ' If the manual exposure range can't be read, only the exposure control is
                    ' disabled and the camera still starts.
                    retour = videoDevice.GetCameraPropertyRange(Accord.Video.DirectShow.CameraControlProperty.Exposure, Expo_min, Expo_max, Expo_step, Expo_default, Accord.Video.DirectShow.CameraControlFlags.Manual)

                    If retour = True Then
                        NUD_Exposure.Minimum = Expo_min
                        NUD_Exposure.Maximum = Expo_max

                        Dim Valmin As Single = Expo_min + Math.Abs(Expo_min)
                        Dim ValMax As Single = Expo_max + Math.Abs(Expo_min)

                        ' Sets the default to the middle of the range, e.g. min -13 and max -1
                        ' give ValMax 12, so 6 - 13 = -7; the next line clamps it into range.
                        Expo_default = (ValMax * 0.5) - Math.Abs(Expo_min)
                        NUD_Exposure.Value = Math.Min(Math.Max(Expo_min, Expo_default), Expo_max)
                    Else
                        NUD_Exposure.Enabled = False 'on desactive l'ajustement de la camera
                    End If
                Catch ex As Exception
                    NUD_Exposure.Enabled = False 'on desactive l'ajustement de la camera
                End Try

                ' The player takes the native frame size first, because resize_video compares its
                ' aspect ratio against the picture box. With no mode selected the index is -1, the
                ' lookup throws and the outer Catch leaves the camera stopped, with a message
                ' only when the user clicked Start.
                VideoSourcePlayer1.Size = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize

                resize_video()

                ' The resolution is set before the source is attached and started, so the device
                ' opens in the chosen mode.
                videoDevice.VideoResolution = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex)

                VideoSourcePlayer1.VideoSource = videoDevice
                VideoSourcePlayer1.Start()
                Camera_Running = True

                ' Border widths show which of the start and stop buttons matches the current
                ' state.
                Btn_Start_Cam.FlatAppearance.BorderSize = 1
                btn_stop_cam.FlatAppearance.BorderSize = 0


            End If


        Catch ex As Exception
            If montre_erreur Then System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' WaitForStop blocks until capture ends before the source is detached; with no source
    ''' attached, the call does nothing.
    ''' </summary>
    Private Sub CameraStop()
        If (Not (VideoSourcePlayer1.VideoSource) Is Nothing) Then
            ' stop video size
            VideoSourcePlayer1.SignalToStop()
            VideoSourcePlayer1.WaitForStop()
            VideoSourcePlayer1.VideoSource = Nothing
            Camera_Running = False
            Btn_Start_Cam.FlatAppearance.BorderSize = 0
            btn_stop_cam.FlatAppearance.BorderSize = 1
        End If
    End Sub

    ''' <summary>
    ''' Fits the player inside PictureBox1 with the frame's aspect ratio. The player's current size,
    ''' the native frame from CameraStart, is compared with the box. For example, a 1000x500 box and
    ''' a 640x480 frame give height 500 and width 666, then 646x480 after the 20-pixel margin. Any
    ''' error leaves the size unchanged.
    ''' </summary>
    Private Sub resize_video()
        Try
            Dim ratioimage As Single
            ratioimage = (videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Width / videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Height)

            If (PictureBox1.Width / PictureBox1.Height) >= (VideoSourcePlayer1.Width / VideoSourcePlayer1.Height) Then
                VideoSourcePlayer1.Height = PictureBox1.Height
                VideoSourcePlayer1.Width = (VideoSourcePlayer1.Height * ratioimage)

            Else
                VideoSourcePlayer1.Width = PictureBox1.Width
                VideoSourcePlayer1.Height = (VideoSourcePlayer1.Width / ratioimage)
            End If

            VideoSourcePlayer1.Width = VideoSourcePlayer1.Width - 20
            VideoSourcePlayer1.Height = VideoSourcePlayer1.Height - 20

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Escape cancels measuring by clearing the click count, unchecking and recolouring the tool,
    ''' repainting, and zeroing the first point so Draw_Mesure_Bar's check draws nothing.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then

            nbclick = 0
            ToolStripMeasure.Checked = 0
            ToolStripMeasure.BackColor = Color.FromArgb(255, 38, 46, 58)
            PictureBox1.Refresh()
            x1 = 0
            y1 = 0
        End If

    End Sub
End Class

' Handles the optical camera for the microscope form: lists DirectShow video inputs, starts and
' stops capture, and processes each live frame through optional grayscale and contrast steps
' before recording. A snapshot grabs the current frame, appends it with acquisition metadata taken
' from the form's controls to the les_images array (nb_images is its last index), then rebuilds
' the thumbnail ListView from that array. Picture box clicks are paired through the shared nbclick
' counter and x1/y1/x2/y2 fields, either to draw a measurement bar or to pass points to
' instantgraph.
Imports Accord.Video.FFMPEG
Imports Accord.Video.DirectShow
Imports Accord.Controls
Imports Accord.Video

Partial Public Class Optical_Microscopy_Interface
    Inherits System.Windows.Forms.Form

#Region "Camera control"

    Private Sub EnumerateVideoDevices()
        ' Get the list of video devices present in the system
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)

        ' With no device a placeholder entry is added; in both cases the Twain entry comes last,
        ' so index 0 selects either the first camera or the placeholder.
        If videoDevices.Count = 0 Then
            CB_cameras.Items.Add("No DirectShow devices found")
        Else
            For Each device As FilterInfo In videoDevices
                Me.CB_cameras.Items.Add(device.Name)
            Next
        End If

        CB_cameras.Items.Add("Look for Twain devices")
        CB_cameras.SelectedIndex = 0
    End Sub

    Private Sub Btn_Start_Cam_Click(sender As Object, e As EventArgs) Handles Btn_Start_Cam.Click
        ' The start is attempted only when idle, and video mode is entered only if Camera_Running
        ' is then true, so a failed start leaves the form in its current mode.
        If Camera_Running = False Then
            CameraStart(True)
        End If
        If Camera_Running Then active_mode_video()
    End Sub

    Private Sub btn_stop_cam_Click(sender As Object, e As EventArgs) Handles btn_stop_cam.Click
        CameraStop()
        active_mode_image()
    End Sub

    ''' <summary>
    ''' The camera is stopped before the form goes away so no frame events arrive on a closing form.
    ''' </summary>
    Private Sub Microscope_Optique_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        CameraStop()
        lo_OPTI = Nothing
    End Sub

    Private Sub Btn_SnapShot_Click(sender As Object, e As EventArgs) Handles Btn_SnapShot.Click
        Dim bm As Bitmap

        If (videoDevice IsNot Nothing And Camera_Running = True) Then
            ' configure snapshot capability if present
            videoDevice.SnapshotResolution = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex)
            PictureBox1.Size = videoDevice.SnapshotResolution.FrameSize
            resize_video()

            ' ask to provide snapshot frames
            videoDevice.ProvideSnapshots = True
            bm = VideoSourcePlayer1.GetCurrentVideoFrame()
            If Not (bm Is Nothing) Then
                nb_images += 1

                ' The array's upper bound follows nb_images, so the new snapshot fills the last
                ' slot: nb_images going from 2 to 3 grows the array to four entries, indices 0 to
                ' 3.
                ReDim Preserve les_images(nb_images)

                With les_images(nb_images)

                    .IMAGE_L_Image = bm

                    ' A fixed 0 to 255 range is stored for the grabbed 8-bit frame.
                    .IMAGE_Max_Val = 255
                    .IMAGE_Min_Val = 0

                    .IMAGE_Commentaire = ""

                    .IMAGE_largeur = bm.Width
                    .IMAGE_hauteur = bm.Height
                    .OBJECTIF_Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
                    .OBJECTIF_Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value
                    Dim num_obj As Integer

                    ' The checks run in sequence, so the last checked button wins; num_obj maps
                    ' X25 to 0, X5 to 1, X10 to 2, X20 to 3, X50 to 4 and X100 to 5. If none is
                    ' checked it stays 0 and the text is left unset.
                    If RdB_Objectif_X100.Checked = True Then
                        .OBJECTIF_Texte = RdB_Objectif_X100.Text
                        num_obj = 5
                    End If
                    If RdB_Objectif_X50.Checked = True Then
                        .OBJECTIF_Texte = RdB_Objectif_X50.Text
                        num_obj = 4
                    End If
                    If RdB_Objectif_X20.Checked = True Then
                        .OBJECTIF_Texte = RdB_Objectif_X20.Text
                        num_obj = 3
                    End If
                    If RdB_Objectif_X10.Checked = True Then
                        .OBJECTIF_Texte = RdB_Objectif_X10.Text
                        num_obj = 2
                    End If
                    If RdB_Objectif_X5.Checked = True Then
                        .OBJECTIF_Texte = RdB_Objectif_X5.Text
                        num_obj = 1
                    End If
                    If RdB_Objectif_X25.Checked = True Then
                        .OBJECTIF_Texte = RdB_Objectif_X25.Text
                        num_obj = 0
                    End If
                    ' The magnification is read from the objective table of the microscope
                    ' selected in CB_Microscope, at the slot chosen above.
                    .OBJECTIF_Grandissement = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(num_obj).Grandissement
                    .MICROSCOPE_Nom = CB_Microscope.Text

                    .MICROSCOPE_Camera = CB_cameras.Text

                    .SAMPLE_User_Name = TB_User_Name.Text
                    .SAMPLE_Company = TB_Company.Text
                    .SAMPLE_Name = TB_SampleName.Text


                    PictureBox1.Size = Panel_Image.Size
                    resize_video()
                    ' The thumbnail list is rebuilt from the whole array so the new snapshot
                    ' appears.
                    CreateMyListView()
                End With
            Else
                PictureBox1.Size = Panel_Image.Size
                resize_video()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Because image is ByRef, each replacement changes the frame the player shows; the order means
    ''' recorded frames carry both the grayscale and the contrast corrections.
    ''' </summary>
    Private Sub VideoSourcePlayer1_NewFrame(ByVal sender As Object, ByRef image As Bitmap) Handles VideoSourcePlayer1.NewFrame

        If CB_black_and_white.Checked = True Then
            Dim filter1 As Accord.Imaging.Filters.Grayscale
            ' Equal one-third weights give a plain average of the three channels.
            filter1 = New Accord.Imaging.Filters.Grayscale(1.0 / 3.0, 1.0 / 3.0, 1.0 / 3.0)
            image = filter1.Apply(image)
        End If

        If CB_Apply_aslo_correction_to_video.Checked = True Then
            image = Reglage_Contraste(image)
        End If

        ' Recording state is read from the button colour; write errors are swallowed so a failing
        ' writer does not interrupt the live frame stream.
        If btn_record.BackColor = Color.Red Then
            Try
                lewriter.WriteVideoFrame(image)
            Catch ex As Exception
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Thresholds each pixel on the mean of R, G and B, in place, and returns the same bitmap. CInt
    ''' widens the channels so the sum, up to 765, does not overflow Byte. (200,100,90) averages 130
    ''' and turns white; (128,128,128) averages exactly 128 and turns black, since the test is
    ''' strict.
    ''' </summary>
    Public Function ToBlackAndWhiteForDarkerImages(ByVal bmp As Bitmap) As Bitmap
        'convert each pixel on your bitmap
        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                ' add the RGB components together and divide by 3
                If (CInt(bmp.GetPixel(x, y).R) + CInt(bmp.GetPixel(x, y).G) + CInt(bmp.GetPixel(x, y).B)) / 3 > 128 Then
                    bmp.SetPixel(x, y, Color.White)
                Else
                    bmp.SetPixel(x, y, Color.Black)
                End If
            Next
        Next
        'return a black and white bitmap
        Return bmp
    End Function

    Private Sub CreateMyListView()
        Dim largeImageList As New ImageList()
        Dim bTaille_X, bTaille_Y As Integer


        ' Rebuilding the list also leaves measure mode and resets the cursor.
        ToolStripMeasure.Checked = False
        Me.Cursor = Cursors.Default
        ListView1.Clear()

        ListView1.View = View.LargeIcon

        ' Add columns to the ListView
        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)
        Dim largeur, hauteur As Integer

        largeur = les_images(0).IMAGE_largeur
        hauteur = les_images(0).IMAGE_hauteur

        ' The thumbnail size comes from the first image only, longer side about 128 minus a
        ' margin. For 1280x960: 1280/(10+1) gives 116 for X, and Y is 960*116/1280+1 = 88.
        If (largeur >= hauteur) Then
            bTaille_X = largeur / (largeur / 128.0F + 1)
            bTaille_Y = hauteur * CSng(bTaille_X) / largeur + 1
        Else
            bTaille_Y = hauteur / (hauteur / 128.0F + 1)
            bTaille_X = largeur * CSng(bTaille_Y) / hauteur + 1
        End If

        largeImageList.ImageSize = New Size(bTaille_X, bTaille_Y)

        ' Items run from 0 to nb_images inclusive; each item's image index equals its position,
        ' and labels are 1-based (Sample_1 for index 0).
        For i = 0 To nb_images
            largeImageList.Images.Add(les_images(i).IMAGE_L_Image)
            ListView1.Items.Add(les_images(i).SAMPLE_Name + "_" + (i + 1).ToString, i)

            ListView1.Items(i).ForeColor = Color.DodgerBlue
        Next i

        ' The old list is detached before the new one is assigned and is disposed only after that,
        ' so the ListView never points at a disposed list.
        Dim oldImageList As ImageList = ListView1.LargeImageList
        ListView1.LargeImageList = Nothing
        ListView1.LargeImageList = largeImageList
        If oldImageList IsNot Nothing Then oldImageList.Dispose()

    End Sub

#End Region

    ''' <summary>
    ''' Any objective change refreshes the pixel size fields.
    ''' </summary>
    Private Sub RdB_Objectif_X25_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Objectif_X25.CheckedChanged, RdB_Objectif_X100.CheckedChanged, RdB_Objectif_X50.CheckedChanged, RdB_Objectif_X10.CheckedChanged, RdB_Objectif_X5.CheckedChanged, RdB_Objectif_X20.CheckedChanged
        Remplissage_Pixel_Size()
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If (Not les_images Is Nothing) Then

            If (ToolStripMeasure.Checked) Then
                Dim ratiox, ratioy, max As Single
                ' max is the larger image-to-box ratio, so dividing by it fits the image inside
                ' the box. For a 2000x1000 image in a 500x500 box the ratios are 4 and 2, giving
                ' rx=500 and ry=250.
                ratiox = les_images(num_current_image).IMAGE_largeur / PictureBox1.Width
                ratioy = les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height
                max = Math.Max(ratiox, ratioy)
                Dim colorMesure As Color = Btn_Measure_Color.BackColor
                Dim myPen As New Pen(colorMesure, NUD_Measure_Line.Value)

                nbclick = nbclick + 1
                ' The first click redraws the image, clearing any old bar, and stores the start
                ' point. The second stores the end point and keeps a copy in the *_last fields. It
                ' then draws the bar and resets the counter and the start point for the next pair.
                Select Case nbclick
                    Case 1
                        AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)
                        x1 = e.Location.X
                        y1 = e.Location.Y
                    Case 2
                        x2 = e.Location.X
                        y2 = e.Location.Y
                        x1_last = x1
                        x2_last = x2
                        y1_last = y1
                        y2_last = y2

                        ' Drawing goes straight onto the control surface and is released right
                        ' after.
                        Dim drect As Graphics = PictureBox1.CreateGraphics()

                        Dim rx As Integer = les_images(num_current_image).IMAGE_largeur / max
                        Dim ry As Integer = les_images(num_current_image).IMAGE_hauteur / max

                        Draw_Mesure_Bar(drect, rx, ry, False, True)
                        drect.Dispose()
                        nbclick = 0


                        x1 = 0
                        y1 = 0

                End Select
                myPen.Dispose()


            Else


                ' Outside measure mode, clicks are used only while the instantgraph form exists
                ' with a handle; points are then stored according to the current nbclick value, as
                ' in the measure branch.
                If (My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated) Then

                    Transfert_to_instantgraph(e.X, e.Y, 0)

                    Select Case nbclick
                        Case 1

                            AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)

                            x1 = e.Location.X
                            y1 = e.Location.Y
                        Case 2


                            x2 = e.Location.X
                            y2 = e.Location.Y

                    End Select

                End If

            End If


        End If


    End Sub

End Class

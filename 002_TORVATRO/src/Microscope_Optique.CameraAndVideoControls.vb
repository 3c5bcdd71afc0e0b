' Drives a DirectShow camera through Accord and adjusts, loads and saves microscope images on this
' form. EnumerateVideoDevices fills CB_cameras, and selecting an entry creates videoDevice, picks
' its largest mode, sizes the player and enables the camera controls. CameraStart, the exposure
' control, the property page and the snapshot button all rely on that videoDevice. While the
' camera is stopped, the contrast, brightness, saturation and gamma controls rebuild
' image_actuelle from image_origine; while it runs, each incoming frame gets the same filter chain
' in place. Image_origine is set either by a snapshot or by reading a file into lo_OPTI, and the
' file also holds grain-boundary tracing and hardness calculation.
Imports Accord.Video.DirectShow
Imports System.IO
Imports Accord.Video
Imports Accord.Imaging
Imports Accord.Imaging.Converters
Imports Accord.Imaging.Filters


Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CB_cameras gets device names in the same order as videoDevices, so a combo index can be
    ''' passed straight to videoDevices.Item in CB_cameras_SelectedIndexChanged. Setting
    ''' SelectedIndex to 0 fires that handler for the first entry. With no devices, that first entry
    ''' is the placeholder text, and the handler then does nothing because videoDevices.Count is 0.
    ''' </summary>
    Private Sub EnumerateVideoDevices()
        Dim filter_info As FilterInfo
        Dim camera_index As Integer
        Dim fps As Integer
        Dim resolution As Integer
        Dim max_res As Integer
        Dim max_res_index As Integer
        Dim max_fps As Integer
        Dim max_fps_index As Integer

        ' Get the collection of video devices connected to the computer.
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)

        ' Add the DirectShow video devices.
        If videoDevices.Count <> 0 Then
            For Each filter_info In videoDevices
                CB_cameras.Items.Add(filter_info.Name)
            Next filter_info
        Else
            CB_cameras.Items.Add("No DirectShow devices found")
        End If

        ' Look for Twain devices.
        CB_cameras.Items.Add("Look for Twain devices")

        ' Select the first camera.
        CB_cameras.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens the driver's own settings dialog, owned by this form. It needs videoDevice to have
    ''' been created by a camera selection first.
    ''' </summary>
    Private Sub Btn_Edit_Param_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit_Param.Click
        Dim s As String


        ' Display the property page.
        videoDevice.DisplayPropertyPage(Me.Handle)
    End Sub


    ''' <summary>
    ''' Each adjustment starts again from image_origine, so the filters never pile up on an already
    ''' adjusted image. Each change reapplies all four current settings together. While the camera
    ''' runs, live frames are adjusted in VideoSourcePlayer1_NewFrame instead.
    ''' </summary>
    Private Sub nud_contrast_ValueChanged(sender As Object, e As EventArgs) Handles NUD_contrast.ValueChanged
        If Camera_Running = False Then
            image_actuelle = Reglage_Contraste(image_origine)
            redraw(image_actuelle)
        End If
    End Sub

    ''' <summary>
    ''' Runs the same four-filter chain as the contrast handler. When image_origine is Nothing,
    ''' Reglage_Contraste returns Nothing, and that value is passed on to redraw.
    ''' </summary>
    Private Sub nud_brightness_ValueChanged(sender As Object, e As EventArgs) Handles NUD_brightness.ValueChanged
        If Camera_Running = False Then
            image_actuelle = Reglage_Contraste(image_origine)
            redraw(image_actuelle)
        End If
    End Sub

    Private Sub NUD_Saturation_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Saturation.ValueChanged
        If Camera_Running = False Then
            image_actuelle = Reglage_Contraste(image_origine)
            redraw(image_actuelle)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other three adjustment handlers, this one also skips the work when no image has
    ''' been loaded or captured yet.
    ''' </summary>
    Private Sub NUD_Gamma_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Gamma.ValueChanged
        If Camera_Running = False AndAlso image_origine IsNot Nothing Then
            image_actuelle = Reglage_Contraste(image_origine)
            redraw(image_actuelle)
        End If

    End Sub
    ''' <summary>
    ''' Sends the value to the camera at once as a manual exposure, whether or not capture is
    ''' running, and stores the driver's success flag in retour. It also fires when CameraStart
    ''' assigns a new NUD_Exposure.Value.
    ''' </summary>
    Private Sub NUD_Exposure_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Exposure.ValueChanged
        retour = videoDevice.SetCameraProperty(CameraControlProperty.Exposure, Convert.ToInt32(NUD_Exposure.Value), CameraControlFlags.Manual)
    End Sub

    ''' <summary>
    ''' Rebuilds the device state for the chosen entry: a new VideoCaptureDevice, the mode list, the
    ''' preferred mode, the player size and the snapshot modes. For example, with modes 640x480@30,
    ''' 1280x720@10 and 1280x720@30, the areas are 307200 and then 921600 (index 1 is kept at 10
    ''' fps), and index 2 then wins the tie with 30 fps. Any exception disables the camera controls
    ''' and marks the camera as stopped.
    ''' </summary>
    Private Sub CB_cameras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_cameras.SelectedIndexChanged
        Dim max_res As Integer
        Dim res As Integer
        Dim max_res_index As Integer
        Dim max_fps As Integer
        Dim max_fps_index As Integer


        If videoDevices.Count <> 0 Then
            Try
                ' The Twain entry is recognised by its text. It enables the controls without
                ' creating a device, so videoDevice keeps whatever it held before.
                If CB_cameras.SelectedItem = "Look for Twain devices" Then

                    Enable_Camera_Controls(True)
                Else
                    ' Get information about this device.
                    videoDevice = New VideoCaptureDevice(videoDevices.Item(CB_cameras.SelectedIndex).MonikerString)

                    CmB_Modes_Video.Items.Clear()
                    ' List video capabilities for this device and see which are best.
                    For i As Integer = 0 To videoDevice.VideoCapabilities.Length - 1
                        CmB_Modes_Video.Items.Add(videoDevice.VideoCapabilities(i))
                    Next i

                    ' Set resolution best of  best found.

                    max_res = 0
                    max_fps = 0

                    For i As Integer = 0 To videoDevice.VideoCapabilities.Length - 1
                        ' Keeps the mode with the largest width x height. When areas are equal, a
                        ' later mode replaces the chosen one if its frame rate is above max_fps.
                        ' max_fps always follows the chosen mode.
                        If max_res < videoDevice.VideoCapabilities(i).FrameSize.Width * videoDevice.VideoCapabilities(i).FrameSize.Height Then
                            max_res = videoDevice.VideoCapabilities(i).FrameSize.Width * videoDevice.VideoCapabilities(i).FrameSize.Height
                            max_fps = videoDevice.VideoCapabilities(i).AverageFrameRate
                            max_res_index = i
                        ElseIf max_res = videoDevice.VideoCapabilities(i).FrameSize.Width * videoDevice.VideoCapabilities(i).FrameSize.Height Then
                            If max_fps < videoDevice.VideoCapabilities(i).AverageFrameRate Then
                                max_fps = videoDevice.VideoCapabilities(i).AverageFrameRate
                                max_res_index = i
                            End If
                        End If
                    Next i

                    CmB_Modes_Video.SelectedIndex = max_res_index

                    ' The player first takes the mode's native frame size, so that resize_video
                    ' compares the box against the mode's own proportions.
                    VideoSourcePlayer1.Size = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize

                    resize_video()


                    CmB_Mode_SnatShot.Items.Clear()
                    If videoDevice.SnapshotCapabilities.Length > 0 Then
                        CmB_Mode_SnatShot.Enabled = True
                        For i As Integer = 0 To videoDevice.SnapshotCapabilities.Length - 1
                            CmB_Mode_SnatShot.Items.Add(videoDevice.SnapshotCapabilities(i))
                            ' Setting SelectedIndex on every pass leaves the first snapshot mode
                            ' selected once the loop ends.
                            CmB_Mode_SnatShot.SelectedIndex = 0
                        Next i
                    Else
                        CmB_Mode_SnatShot.Enabled = False
                    End If


                    Enable_Camera_Controls(True)


                End If


            Catch ex As Exception
                Enable_Camera_Controls(False)
                Camera_Running = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fits the video player inside PictureBox1 while keeping the selected mode's aspect ratio,
    ''' then trims 20 pixels from each side. For example, with PictureBox1 at 800x500 (1.6) and a
    ''' player at 1280x720 (about 1.78), the box is relatively narrower. The width becomes 800 and
    ''' the height 800/1.778 = 450, giving 780x430 after the trim. Any exception, such as no device
    ''' or no selected mode, leaves the size as it was.
    ''' </summary>
    Private Sub resize_video()


        Try
            Dim Asp_ratio As Single
            Asp_ratio = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Width / videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Height

            ' Chooses which side limits the fit. A relatively wider box fixes the height;
            ' otherwise the width is fixed.
            If PictureBox1.Width / PictureBox1.Height >= VideoSourcePlayer1.Width / VideoSourcePlayer1.Height Then
                VideoSourcePlayer1.Height = PictureBox1.Height
                VideoSourcePlayer1.Width = VideoSourcePlayer1.Height * Asp_ratio
            Else
                VideoSourcePlayer1.Width = PictureBox1.Width
                VideoSourcePlayer1.Height = VideoSourcePlayer1.Width / Asp_ratio
            End If
            VideoSourcePlayer1.Width = VideoSourcePlayer1.Width - 20
            VideoSourcePlayer1.Height = VideoSourcePlayer1.Height - 20
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Swaps the still image view for the live player before starting, and asks CameraStart to show
    ''' any error in a message box. If the start fails, CameraStart swaps the views back.
    ''' </summary>
    Private Sub Btn_Start_Cam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start_Cam.Click
        PictureBox1.Visible = False
        VideoSourcePlayer1.Visible = True
        CameraStart(True)
    End Sub
    Private Sub btn_stop_cam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_stop_cam.Click
        CameraStop()
    End Sub
    Private Sub RdB_Filter_LowPass_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Filter_LowPass.CheckedChanged
        If RdB_Filter_LowPass.Checked = True Then
            CmB_Filtering_LowPass.Enabled = True
        Else
            CmB_Filtering_LowPass.Enabled = False
        End If
    End Sub
    Private Sub RdB_Filter_HigthPass_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Filter_HigthPass.CheckedChanged
        If RdB_Filter_HigthPass.Checked = True Then
            CmB_Filtering_HighPass.Enabled = True
        Else
            CmB_Filtering_HighPass.Enabled = False
        End If
    End Sub
    Private Sub RdB_Seuillage_Otsu_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Seuillage_Otsu.CheckedChanged
        If RdB_Seuillage_Otsu.Checked = True Then
            NUD_Binarisation_Threshold.Enabled = False
        Else
            NUD_Binarisation_Threshold.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps a reference to the same Image object shown as PictureBox1's background, not a separate
    ''' copy.
    ''' </summary>
    Private Sub Btn_Store_Image_Click(sender As Object, e As EventArgs) Handles Btn_Store_Image.Click
        Image_Stored = PictureBox1.BackgroundImage
    End Sub
    ''' <summary>
    ''' Changes the given bitmap itself, applying gamma, saturation, contrast and brightness in the
    ''' same order as Reglage_Contraste. It is used on live frames, where no copy is wanted. A
    ''' Nothing image is ignored, and filter exceptions are not caught here.
    ''' </summary>
    Private Sub Reglage_Contraste_InPlace(ByRef image As Bitmap)
        If image IsNot Nothing Then
            Dim ImgContrast As Bitmap
            Dim ImgBrightness As Bitmap


            Dim gammaFilter As GammaCorrection = New GammaCorrection(Convert.ToDouble(NUD_Gamma.Value))
            gammaFilter.ApplyInPlace(image)

            Dim saturationFilter As SaturationCorrection = New SaturationCorrection(Convert.ToSingle(NUD_Saturation.Value))
            saturationFilter.ApplyInPlace(image)


            Dim ContrastFilter As ContrastCorrection = New ContrastCorrection(Convert.ToInt32(NUD_contrast.Value))
            ContrastFilter.ApplyInPlace(image)
            Dim BrightnessFilter As BrightnessCorrection = New BrightnessCorrection(Convert.ToInt32(NUD_brightness.Value))
            BrightnessFilter.ApplyInPlace(image)
        End If
    End Sub

    ''' <summary>
    ''' Returns a new adjusted bitmap and leaves the caller's bitmap untouched, because the first
    ''' Apply produces a copy. If a filter throws, the image built so far is returned. When gamma
    ''' itself fails, that is the caller's original bitmap.
    ''' </summary>
    Private Function Reglage_Contraste(ByRef image As Bitmap) As Bitmap
        Dim ImgContrast As Bitmap
        Dim ImgBrightness As Bitmap

        If image Is Nothing Then
            Return Nothing
        Else
            ' img begins as the caller's bitmap, which must stay alive. This is why no Dispose
            ' follows the gamma step, while each later intermediate is disposed once the next
            ' filter has produced its copy.
            Dim img As Bitmap = image

            Try
                Dim gammaFilter As GammaCorrection = New GammaCorrection(Convert.ToDouble(NUD_Gamma.Value))
                img = gammaFilter.Apply(img)

                Dim saturationFilter As SaturationCorrection = New SaturationCorrection(Convert.ToSingle(NUD_Saturation.Value))
                Dim prev As Bitmap = img
                img = saturationFilter.Apply(img)
                prev.Dispose()


                Dim ContrastFilter As ContrastCorrection = New ContrastCorrection(Convert.ToInt32(NUD_contrast.Value))
                prev = img
                img = ContrastFilter.Apply(img)
                prev.Dispose()
                Dim BrightnessFilter As BrightnessCorrection = New BrightnessCorrection(Convert.ToInt32(NUD_brightness.Value))
                prev = img
                img = BrightnessFilter.Apply(img)
                prev.Dispose()
            Catch ex As Exception

            End Try

            Return img
        End If
    End Function

    Private Sub Seuillage()

    End Sub
    ''' <summary>
    ''' Sets up exposure, resolution and snapshot mode on videoDevice, then attaches it to the
    ''' player and starts it. If videoDevice is Nothing, nothing happens and no error is shown.
    ''' </summary>
    Private Sub CameraStart(Optional ByVal montre_erreur As Boolean = False)
        ' Any failure is reported (only when the user clicked Start), and Camera_Running stays
        ' False if the exception comes before the player starts.
        Try
            If videoDevice IsNot Nothing Then

                ' Reads the driver's manual exposure range. Minimum and Maximum are set before
                ' Value, and Value is clamped, so the assignment stays inside the allowed range.
                ' For example, with a range of -13..-1 and a default of 0, the value becomes -1.
                ' If the read fails, the fixed 2..4 range is used, and Expo_default keeps whatever
                ' it held.
                retour = videoDevice.GetCameraPropertyRange(CameraControlProperty.Exposure, Expo_min, Expo_max, Expo_step, Expo_default, CameraControlFlags.Manual)

                If retour = True Then
                    NUD_Exposure.Minimum = Expo_min
                    NUD_Exposure.Maximum = Expo_max
                    NUD_Exposure.Value = Math.Min(Math.Max(Expo_min, Expo_default), Expo_max)
                Else
                    Expo_min = 2
                    Expo_max = 4
                    NUD_Exposure.Minimum = Expo_min
                    NUD_Exposure.Maximum = Expo_max
                    NUD_Exposure.Value = Math.Min(Math.Max(Expo_min, Expo_default), Expo_max)
                End If


                VideoSourcePlayer1.Size = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize
                resize_video()

                ''''''''image size mode
                videoDevice.VideoResolution = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex)
                ' The capture resolution and snapshot settings are assigned before the player is
                ' started.
                videoDevice.ProvideSnapshots = True
                ' The snapshot mode is applied when the device offers snapshot modes.
                If videoDevice.SnapshotCapabilities.Length > 0 Then
                    videoDevice.SnapshotResolution = videoDevice.SnapshotCapabilities(CmB_Mode_SnatShot.SelectedIndex)
                End If

                'starting device
                VideoSourcePlayer1.VideoSource = videoDevice
                VideoSourcePlayer1.Start()
                ' Restarts the counter that MySub uses as the chart's X value for each new run.
                i_compteur = 0
                Camera_Running = True
            End If
        Catch ex As Exception
            If montre_erreur Then System.Windows.Forms.MessageBox.Show(ex.Message)
            If Camera_Running = False Then
                VideoSourcePlayer1.Visible = False
                PictureBox1.Visible = True
            End If

        End Try

    End Sub

    ''' <summary>
    ''' SignalToStop asks the capture to end, and WaitForStop blocks until it has. Only then is the
    ''' source detached, so a later CameraStart can attach it again. Camera_Running = False lets the
    ''' adjustment controls work on the still image again. If no source is attached, this does
    ''' nothing.
    ''' </summary>
    Private Sub CameraStop()
        If VideoSourcePlayer1.VideoSource IsNot Nothing Then
            VideoSourcePlayer1.SignalToStop()
            VideoSourcePlayer1.WaitForStop()
            VideoSourcePlayer1.VideoSource = Nothing
            Camera_Running = False
        End If
    End Sub
    ''' <summary>
    ''' Captures the frame the player currently shows as the new image_origine. Image_actuelle
    ''' points to that same bitmap, so adjustments start from the raw frame. PictureBox1 briefly
    ''' takes the video mode's frame size and is then resized to Panel_Image, and resize_video
    ''' refits the player each time.
    ''' </summary>
    Private Sub Btn_SnapShot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SnapShot.Click

        If videoDevice IsNot Nothing Then


            ' The snapshot resolution is taken from the video mode combo, not from
            ' CmB_Mode_SnatShot.
            videoDevice.SnapshotResolution = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex)
            PictureBox1.Size = videoDevice.SnapshotResolution.FrameSize

            resize_video()

            image_origine = VideoSourcePlayer1.GetCurrentVideoFrame()
            image_actuelle = image_origine

            Enable_Panels(True)
            ToolStripStatusPhase.Text = "Original "

            Add_to_maps()

            PictureBox1.Size = Panel_Image.Size

            resize_video()
        End If
    End Sub


    ''' <summary>
    ''' Writes lo_OPTI in binary form to the chosen path and shows that path in the form's title.
    ''' Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        'save the OPTI object under binary format

        SaveFileDialogMicroscope.Filter = "TORVATRO files (*.torvatro)|*.torvatro"
        SaveFileDialogMicroscope.InitialDirectory = DirName_TORVATRO
        ' The default name adds ".opti.torvatro" to the base name of the last opened file.
        SaveFileDialogMicroscope.FileName = FileSansExt + ".opti.torvatro"
        If SaveFileDialogMicroscope.ShowDialog = Windows.Forms.DialogResult.OK Then
            lo_OPTI.Write_bin(SaveFileDialogMicroscope.FileName)
            Me.Text = " - Optical Microscopy - " + SaveFileDialogMicroscope.FileName
        End If

    End Sub
    ''' <summary>
    ''' Replaces lo_OPTI with the contents of the chosen file. When the file holds at least one
    ''' image, the first one becomes image_origine and image_actuelle, and it is shown along with
    ''' the author, company and sample fields. The image list is rebuilt and the panels are enabled.
    ''' </summary>
    Private Sub btn_open_Click_1(sender As Object, e As EventArgs) Handles btn_open.Click

        Dim pos As Integer

        OpenFileDialogMicroscope.Title = "Open *.opti.torvatro files"
        OpenFileDialogMicroscope.Filter = "image files *.opti.torvatro|*.opti.torvatro"


        If OpenFileDialogMicroscope.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If OpenFileDialogMicroscope.FileName <> String.Empty Then


                lo_OPTI = New OPTI
                lo_OPTI.read_bin_file(OpenFileDialogMicroscope.FileName)

                DirName_TORVATRO = System.IO.Path.GetDirectoryName(OpenFileDialogMicroscope.FileName)
                datafilefull_TORVATRO = Path.GetFullPath(OpenFileDialogMicroscope.FileName)
                ' Mid is 1-based, so this takes the last four characters of the path; for example,
                ' "x.opti.torvatro" gives "torvatro". These path fields are set even when the file holds
                ' no images.
                FileExtension_TORVATRO = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 3, 4)
                FileSansExt = Path.GetFileNameWithoutExtension(OpenFileDialogMicroscope.FileName)
                ' Removes the inner ".opti" as well, so "sample.opti.torvatro" gives "sample".
                ' btn_save then suggests "sample.opti.torvatro" again.
                If FileSansExt.EndsWith(".opti", StringComparison.OrdinalIgnoreCase) Then FileSansExt = Path.GetFileNameWithoutExtension(FileSansExt)

                If lo_OPTI.Les_Images.Count > 0 Then
                    lo_OPTI.Current_Image = 0
                    ' Converts the stored value array of the first image into a 32-bit ARGB bitmap
                    ' of Nbpix_X by Nbpix_Y. The converter maps the stored Min_Val..Max_Val range
                    ' onto pixel intensities.
                    image_origine = New Bitmap(lo_OPTI.Les_Images(0).Nbpix_X, lo_OPTI.Les_Images(0).Nbpix_Y, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                    Dim converter1 As ArrayToImage = New ArrayToImage(lo_OPTI.Les_Images(0).Nbpix_X, lo_OPTI.Les_Images(0).Nbpix_Y)
                    converter1.Max = lo_OPTI.Les_Images(0).Max_Val
                    converter1.Min = lo_OPTI.Les_Images(0).Min_Val
                    converter1.Convert(lo_OPTI.Les_Images(0).L_Image, image_origine)

                    'recopy de l'image d'origine sur l'image actuelle
                    image_actuelle = image_origine
                    redraw(image_actuelle)

                    NbPiX_X = image_actuelle.Width
                    NbPix_Y = image_actuelle.Height

                    ToolStripStatusPhase.Text = "Original "
                    TB_User_Name.Text = lo_OPTI.Nom_Auteur
                    TB_Company.Text = lo_OPTI.Compagny
                    TB_SampleName.Text = lo_OPTI.Nom_Echantillon

                    PictBox_Image_Micro.Visible = False
                    PictBox_Image_Type.Visible = False

                    CreateMyListView()
                    ' CreateMyListView rebuilds the list, and the item matching Current_Image (0)
                    ' is then selected. The Count > 0 check above makes sure that item exists.
                    ListView1.Items(lo_OPTI.Current_Image).Selected = True
                    Enable_Panels(True)

                    Me.Text = " - Optical Microscopy - " + OpenFileDialogMicroscope.FileName

                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the smallest positive integer that no image uses as Identite_mere. It counts up from
    ''' 1 and rescans the whole list after each step. For example, with mother identities 1, 2 and 4
    ''' in use, it tries 1, then 2, and returns 3. With an empty list, it returns 1.
    ''' </summary>
    Private Function Trouve_Identite_mere() As Integer
        Dim Identite As Integer
        Dim premier_coup As Boolean
        Dim Opt_Im As OPTI.Opti_Image
        premier_coup = True
        While premier_coup = True
            Identite += 1
            premier_coup = False
            For Each Opt_Im In lo_OPTI.Les_Images
                If Identite = Opt_Im.Identite_mere Then
                    premier_coup = True
                End If

            Next
        End While
        Trouve_Identite_mere = Identite
    End Function

    ''' <summary>
    ''' Counts the images that share the mother identity of image I_image, including that image
    ''' itself, and returns the count plus one. For example, three images with mother 3 give 4.
    ''' I_image must be a valid index into Les_Images.
    ''' </summary>
    Private Function Trouve_Identite_fille(ByRef I_image As Integer) As Integer
        Dim Identite As Integer
        Dim Mere As Integer
        Dim Opt_Im As OPTI.Opti_Image
        Mere = lo_OPTI.Les_Images(I_image).Identite_mere
        For Each Opt_Im In lo_OPTI.Les_Images
            If Opt_Im.Identite_mere = Mere Then
                Identite += 1
            End If
        Next
        Trouve_Identite_fille = Identite + 1
    End Function

    ''' <summary>
    ''' The player raises this event for each new frame before displaying it. Adjusting the frame in
    ''' place here therefore changes what is shown live, and image_origine is not touched.
    ''' </summary>
    Private Sub VideoSourcePlayer1_NewFrame(sender As Object, ByRef image As Bitmap) Handles VideoSourcePlayer1.NewFrame
        If CB_Reglage_Contrast.Checked = True Then
            Reglage_Contraste_InPlace(image)
        End If

    End Sub

    Private Sub objetdetection(ByVal limage As Bitmap)

    End Sub

    ''' <summary>
    ''' Adds the point (i_compteur, dist) to the first chart series and shows the time elapsed since
    ''' temps_ini. For example, temps = 125400 ms gives minutes = Int(2.09) = 2 and secondes = 125 -
    ''' 120 = 5, shown as "2 min 5 sec".
    ''' </summary>
    Sub MySub()
        Chart_Histo.Series(0).Points.AddXY(i_compteur, dist)
        temps = (DateTime.Now - temps_ini).TotalMilliseconds
        minutes = Int(temps / 60 / 1000)
        secondes = Int(temps / 1000) - minutes * 60
        lblTemps.Text = minutes.ToString & " min " & secondes.ToString & " sec "

        ' Appends a tab-separated line to the file opened under Num_Fichier, which must already be
        ' open: time, counter, dist, counter, dist.
        PrintLine(Num_Fichier, temps.ToString & vbTab & i_compteur.ToString & vbTab & dist.ToString & vbTab & i_compteur.ToString & vbTab & dist.ToString)

    End Sub

    ''' <summary>
    ''' Switches all camera-related controls together, so a failed device never leaves a single
    ''' control active.
    ''' </summary>
    Private Sub Enable_Camera_Controls(ByVal Etat As Boolean)
        Btn_Start_Cam.Enabled = Etat
        btn_stop_cam.Enabled = Etat
        Btn_SnapShot.Enabled = Etat
        Btn_Edit_Param.Enabled = Etat
        CmB_Modes_Video.Enabled = Etat
        CmB_Mode_SnatShot.Enabled = Etat
        NUD_Exposure.Enabled = Etat
    End Sub


    ''' <summary>
    ''' Follows a chain of connected pixels below 0.5 in a row-major array NbpixX wide, starting at
    ''' the first such pixel at or to the right of X0 on row Y0. Tablo is then replaced by a mask
    ''' where visited pixels are 1 and all others are 0. Neighbours are tried in a fixed order:
    ''' right, down-right, down, down-left, left, up-left, up and up-right. The first unvisited
    ''' match becomes the next position.
    ''' </summary>
    Private Sub Suivre_Joint_Grain(ByRef Tablo() As Double, ByRef NbpixX As Integer, ByRef NbpixY As Integer, ByRef X0 As Integer, ByRef Y0 As Integer)

        ' One cell per pixel of the NbpixX by NbpixY image. Marking cells here both builds the
        ' result and stops the trace from revisiting a pixel.
        Dim Suivi_vect(0 To NbpixX * NbpixY - 1) As Double

        Dim x_pos As Integer
        Dim y_pos As Integer
        Dim taille_Tablo As Integer = Tablo.Length

        Dim TabloX(0 To 1000) As Integer
        Dim TabloY(0 To 1000) As Integer
        Dim is_beginning As Boolean = True


        'first, find the first value below 0.5
        x_pos = X0
        ' For example, with X0 = 3 and row values 0.9, 0.8 and 0.2 at x = 3, 4 and 5, tracing
        ' starts at x = 5. If no pixel to the right qualifies, Tablo becomes an all-zero mask.
        Do While x_pos < NbpixX AndAlso Tablo(Y0 * NbpixX + x_pos) > 0.5
            x_pos = x_pos + 1
        Loop
        If x_pos >= NbpixX Then
            Tablo = CType(Suivi_vect.Clone, Double())
            Exit Sub
        End If
        y_pos = Y0

        Suivi_vect(y_pos * NbpixX + x_pos) = 1

        Dim x0_int As Integer = x_pos
        Dim y0_int As Integer = y_pos
        Dim X As Integer = x_pos
        Dim Y As Integer = y_pos
        Dim c1 As Integer
        Dim c2 As Integer
        Dim c3 As Integer
        Dim c4 As Integer
        Dim c5 As Integer
        Dim c6 As Integer
        Dim c7 As Integer
        Dim c8 As Integer


        Dim continuer As Boolean = True
        Dim premier_coup As Boolean = True
        Do While continuer = True
            x_pos = X
            y_pos = Y
            continuer = False

            ' droite
            c1 = y_pos * NbpixX + x_pos + 1
            ' Neighbours are found by flat index alone. Forward offsets are checked against the
            ' array length and backward offsets against 0. At the last column, "right" is
            ' therefore the first pixel of the next row.
            If c1 < taille_Tablo AndAlso (Tablo(c1) < 0.5 And Suivi_vect(c1) = 0) Then
                Suivi_vect(c1) = 1
                continuer = True
                Y = y_pos
                X = x_pos + 1
            Else
                'bas droite
                c2 = y_pos * NbpixX + x_pos + NbpixX + 1
                If c2 < taille_Tablo AndAlso (Tablo(c2) < 0.5 And Suivi_vect(c2) = 0) Then
                    Suivi_vect(c2) = 1
                    continuer = True
                    Y = y_pos + 1
                    X = x_pos + 1
                Else
                    'bas
                    c3 = y_pos * NbpixX + x_pos + NbpixX
                    If c3 < taille_Tablo AndAlso (Tablo(c3) < 0.5 And Suivi_vect(c3) = 0) Then
                        Suivi_vect(c3) = 1
                        continuer = True
                        Y = y_pos + 1
                        X = x_pos
                    Else
                        ' bas gauche
                        c8 = y_pos * NbpixX + x_pos + NbpixX - 1
                        If c8 < taille_Tablo AndAlso (Tablo(c8) < 0.5 And Suivi_vect(c8) = 0) Then
                            Suivi_vect(c8) = 1
                            continuer = True
                            Y = y_pos + 1
                            X = x_pos - 1
                        Else
                            ' gauche
                            c7 = y_pos * NbpixX + x_pos - 1
                            If c7 >= 0 AndAlso (Tablo(c7) < 0.5 And Suivi_vect(c7) = 0) Then
                                Suivi_vect(c7) = 1
                                continuer = True
                                Y = y_pos
                                X = x_pos - 1
                            Else
                                'haut gauche
                                c6 = y_pos * NbpixX + x_pos - NbpixX - 1
                                If c6 >= 0 AndAlso (Tablo(c6) < 0.5 And Suivi_vect(c6) = 0) Then
                                    Suivi_vect(c6) = 1
                                    continuer = True
                                    Y = y_pos - 1
                                    X = x_pos - 1
                                Else
                                    'haut
                                    c5 = y_pos * NbpixX + x_pos - NbpixX
                                    If c5 >= 0 AndAlso (Tablo(c5) < 0.5 And Suivi_vect(c5) = 0) Then
                                        Suivi_vect(c5) = 1
                                        continuer = True
                                        Y = y_pos - 1
                                        X = x_pos
                                    Else
                                        'haut droite
                                        c4 = y_pos * NbpixX + x_pos - NbpixX + 1
                                        If c4 >= 0 AndAlso (Tablo(c4) < 0.5 And Suivi_vect(c4) = 0) Then
                                            Suivi_vect(c4) = 1
                                            continuer = True
                                            Y = y_pos - 1
                                            X = x_pos + 1

                                        ElseIf continuer = False Then
                                            ' The first dead end sends the trace back once to its
                                            ' starting pixel, so the other direction of the chain
                                            ' is followed as well. The second dead end ends the
                                            ' loop.
                                            If is_beginning = True Then
                                                is_beginning = False
                                                continuer = True
                                                X = x0_int
                                                Y = y0_int

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Ends the trace if the new position lies past the end of the array.
            If Y * NbpixX + X > taille_Tablo - 1 Then
                continuer = False
            End If
        Loop
        ' Tablo is passed ByRef, so the caller's variable now refers to the mask rather than the
        ' input values.
        Tablo = CType(Suivi_vect.Clone, Double())


    End Sub

    ''' <summary>
    ''' Fills each filter combo with nine kernels, ordered by size and then strength, so index = 3 ×
    ''' size step + strength step. For example, "5x5 Heavy" is index 5. Both combos start at index 0
    ''' and stay disabled until their radio button is checked.
    ''' </summary>
    Private Sub Rempli_Kernel_Filtres()
        CmB_Filtering_HighPass.Items.Clear()
        CmB_Filtering_HighPass.Items.Add("HighPass 3x3 Light")
        CmB_Filtering_HighPass.Items.Add("HighPass 3x3 Medium")
        CmB_Filtering_HighPass.Items.Add("HighPass 3x3 Heavy")
        CmB_Filtering_HighPass.Items.Add("HighPass 5x5 Light")
        CmB_Filtering_HighPass.Items.Add("HighPass 5x5 Medium")
        CmB_Filtering_HighPass.Items.Add("HighPass 5x5 Heavy")
        CmB_Filtering_HighPass.Items.Add("HighPass 7x7 Light")
        CmB_Filtering_HighPass.Items.Add("HighPass 7x7 Medium")
        CmB_Filtering_HighPass.Items.Add("HighPass 7x7 Heavy")

        CmB_Filtering_HighPass.SelectedIndex = 0
        CmB_Filtering_HighPass.Enabled = False

        CmB_Filtering_LowPass.Items.Clear()

        CmB_Filtering_LowPass.Items.Add("lowPass 3x3 Light")
        CmB_Filtering_LowPass.Items.Add("lowPass 3x3 Medium")
        CmB_Filtering_LowPass.Items.Add("lowPass 3x3 Heavy")
        CmB_Filtering_LowPass.Items.Add("lowPass 5x5 Light")
        CmB_Filtering_LowPass.Items.Add("lowPass 5x5 Medium")
        CmB_Filtering_LowPass.Items.Add("lowPass 5x5 Heavy")
        CmB_Filtering_LowPass.Items.Add("lowPass 7x7 Light")
        CmB_Filtering_LowPass.Items.Add("lowPass 7x7 Medium")
        CmB_Filtering_LowPass.Items.Add("lowPass 7x7 Heavy")
        CmB_Filtering_LowPass.SelectedIndex = 0
        CmB_Filtering_LowPass.Enabled = False
    End Sub
    ''' <summary>
    ''' Shows the current still image, zoomed, next to the type picture box for comparison, and
    ''' hides the live player. Opening a file hides both boxes again.
    ''' </summary>
    Private Sub Btn_Analyse_Image_Type_Click(sender As Object, e As EventArgs) Handles Btn_Analyse_Image_Type.Click
        VideoSourcePlayer1.Visible = False

        PictBox_Image_Micro.BackgroundImageLayout = ImageLayout.Zoom
        PictBox_Image_Micro.BackgroundImage = PictureBox1.BackgroundImage

        PictBox_Image_Type.BackgroundImageLayout = ImageLayout.Zoom

        PictBox_Image_Micro.Visible = True
        PictBox_Image_Type.Visible = True

    End Sub
    ''' <summary>
    ''' Computes hardness from the indentation size in NUD_Lg_Durete_X and the load in
    ''' NUD_Charge_Durete. The three scale checks are independent, so the label shows the result of
    ''' the last checked scale. The "#.0" format drops a leading zero, so 0.5 is shown as ".5".
    ''' </summary>
    Private Sub Calcul_Durete()
        If RdB_Brinell.Checked = True Then
            Diam_Bille = Convert.ToSingle(NUD_Diam_Brinell.Value)
            Diam_Durete = Convert.ToSingle(NUD_Lg_Durete_X.Value)
            ' Brinell results are only computed when d lies between 0.24 and 0.6 times the ball
            ' diameter D. For example, D = 10, d = 4 and F = 29420 give √84 = 9.165, then 0.204 ×
            ' 29420 / (π × 10 × 0.835), which is about 228.8 HB.
            If Diam_Durete > 0.6 * Diam_Bille Then
                Lbl_Result_Durete.Text = "Diameter is out of range (too large)," + vbCrLf + " increase the ball diameter or decrease the load."
            ElseIf Diam_Durete < 0.24 * Diam_Bille Then
                Lbl_Result_Durete.Text = "Diameter is out of range (too small), " + vbCrLf + " decrease the ball diameter or increase the load."
            Else

                Hardness = 0.204 * Convert.ToDouble(NUD_Charge_Durete.Value) / Math.PI / Diam_Bille / (Diam_Bille - Math.Sqrt(Diam_Bille * Diam_Bille - Diam_Durete * Diam_Durete))
                Lbl_Result_Durete.Text = "Hardness: " + Hardness.ToString("#.0") + "HB"
            End If
        End If
        If RdB_Vickers.Checked = True Then
            Diam_Durete = Convert.ToSingle(NUD_Lg_Durete_X.Value)
            ' Vickers uses the same control's value as the indentation diagonal d. For example, F
            ' = 98.07 and d = 0.5 give 0.18915 × 98.07 / 0.25, which is about 74.2 HV.
            Hardness = 0.1891455054 * Convert.ToDouble(NUD_Charge_Durete.Value) / (Diam_Durete * Diam_Durete)
            Lbl_Result_Durete.Text = "Hardness: " + Hardness.ToString("#.0") + "HV"
        End If
        Dim ConstK As Single = 0.070279

        If RdB_Knoop.Checked = True Then
            Diam_Durete = Convert.ToSingle(NUD_Lg_Durete_X.Value)
            ' Knoop divides by the constant ConstK and by the squared indentation length L. For
            ' example, F = 9.807 and L = 0.1 give 1.0003 / 0.070279 / 0.01, which is about 1423.4
            ' HK.
            Hardness = 0.102 * Convert.ToDouble(NUD_Charge_Durete.Value) / (ConstK) / (Diam_Durete * Diam_Durete)
            Lbl_Result_Durete.Text = "Hardness: " + Hardness.ToString("#.0") + "HK"
        End If


    End Sub
End Class

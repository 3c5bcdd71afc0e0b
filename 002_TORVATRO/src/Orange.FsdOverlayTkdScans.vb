' Drives a two-axis scan: at each point of a grid it writes one voltage per axis to two DAQmx
' analog outputs and then takes an image, and it also draws a three-band overlay on the camera
' view. Launch_TKD_1 opens the camera itself, sets it up for fast frames and appends each raw
' frame to one file. Launch_TKD_2 and Launch_TKD_3 run the same grid and hand each point to
' Capture_Video; the third refuses to start unless streaming is already running. All three read
' the grid from the same numeric controls and publish the current position through the form fields
' Mapping_X and Mapping_Y. They also share the output voltage formula.
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports Lumenera.USB.dll
Imports System.Threading
Imports Accord
Imports Accord.Video.FFMPEG
Imports Accord.Video.DirectShow
Imports Accord.Math
Imports Accord.Imaging


Partial Public Class Orange
    Inherits System.Windows.Forms.Form


#Region "Camera lumenera library"
#End Region

    ''' <summary>
    ''' Draws three filled ellipses, blue, green and red at alpha 64 so the image stays visible
    ''' beneath them, each with an outline from myPen_fsd. The checkbox picks the layout: stacked
    ''' bands of a third of hauteur, or side-by-side bands of a third of largeur.
    ''' </summary>
    Private Sub dessine_FSD()
        Dim rect_FSD As Rectangle
        Dim width As Integer
        Dim size_of_rectangle As Integer
        Dim myBrush As SolidBrush
        ' Stacked layout: NUD_FSD_Position sets the horizontal start and NUD_FSD_Hauteur the
        ' ellipse width; the thirds fill the height. With hauteur 1040 and factors of 1, the bands
        ' start at 0, 347 and 693, each 347 tall, since CInt rounds 346.67 and 693.33.
        If CB_horizontal_FSD.Checked = True Then

            width = NUD_FSD_Hauteur.Value
            size_of_rectangle = NUD_FSD_Position.Value

            'bas_filament_1
            rect_FSD.Y = 0 * Binning_X * ratio + ledecY
            rect_FSD.X = size_of_rectangle * Binning_Y * ratio
            rect_FSD.Width = width * Binning_X * ratio
            rect_FSD.Height = CInt(hauteur / 3) * Binning_Y * ratio
            myGraphics.DrawEllipse(myPen_fsd, rect_FSD)
            ' The brush is created and disposed for each ellipse, so no GDI brush outlives the
            ' call; the alpha of 64 out of 255 keeps the fill about a quarter opaque.
            myBrush = New SolidBrush(Color.FromArgb(64, 0, 0, 255))
            myGraphics.FillEllipse(myBrush, rect_FSD)
            myBrush.Dispose()


            'center_filament_1
            rect_FSD.Y = CInt(hauteur / 3) * Binning_Y * ratio + ledecY
            rect_FSD.X = size_of_rectangle * Binning_Y * ratio
            rect_FSD.Width = width * Binning_X * ratio
            rect_FSD.Height = CInt(hauteur / 3) * Binning_Y * ratio
            myGraphics.DrawEllipse(myPen_fsd, rect_FSD)
            myBrush = New SolidBrush(Color.FromArgb(64, 0, 255, 0))
            myGraphics.FillEllipse(myBrush, rect_FSD)
            myBrush.Dispose()

            'haut_filament_1
            rect_FSD.Y = CInt(2 * hauteur / 3) * Binning_Y * ratio + ledecY
            rect_FSD.X = size_of_rectangle * Binning_Y * ratio
            rect_FSD.Width = width * Binning_X * ratio
            rect_FSD.Height = CInt(hauteur / 3) * Binning_Y * ratio
            myGraphics.DrawEllipse(myPen_fsd, rect_FSD)
            myBrush = New SolidBrush(Color.FromArgb(64, 255, 0, 0))
            myGraphics.FillEllipse(myBrush, rect_FSD)
            myBrush.Dispose()
        Else

            ' Side-by-side layout: the same two controls now give the ellipse height and its
            ' distance from the bottom edge of the image.
            width = NUD_FSD_Hauteur.Value
            size_of_rectangle = NUD_FSD_Position.Value

            'bas_filament_1
            rect_FSD.X = 0 * Binning_X * ratio
            ' The top is placed so that the bottom edge sits size_of_rectangle above the image
            ' bottom: with hauteur 1040, width 50 and position 100 at factors of 1, the ellipse
            ' spans 890 to 940, before ledecY shifts it.
            rect_FSD.Y = ((hauteur - width - size_of_rectangle) * Binning_Y * ratio) + ledecY
            rect_FSD.Height = width * Binning_X * ratio
            rect_FSD.Width = CInt(largeur / 3) * Binning_X * ratio
            myGraphics.DrawEllipse(myPen_fsd, rect_FSD)
            myBrush = New SolidBrush(Color.FromArgb(64, 0, 0, 255))
            myGraphics.FillEllipse(myBrush, rect_FSD)
            myBrush.Dispose()

            'center_filament_1
            rect_FSD.X = CInt(largeur / 3) * Binning_X * ratio
            rect_FSD.Y = ((hauteur - width - size_of_rectangle) * Binning_Y * ratio) + ledecY
            rect_FSD.Height = width * Binning_X * ratio
            rect_FSD.Width = CInt(largeur / 3) * Binning_X * ratio
            myGraphics.DrawEllipse(myPen_fsd, rect_FSD)
            myBrush = New SolidBrush(Color.FromArgb(64, 0, 255, 0))
            myGraphics.FillEllipse(myBrush, rect_FSD)
            myBrush.Dispose()

            'haut_filament_1
            rect_FSD.X = CInt(2 * largeur / 3) * Binning_X * ratio
            rect_FSD.Y = ((hauteur - width - size_of_rectangle) * Binning_Y * ratio) + ledecY
            rect_FSD.Height = width * Binning_X * ratio
            rect_FSD.Width = CInt(largeur / 3) * Binning_X * ratio
            myGraphics.DrawEllipse(myPen_fsd, rect_FSD)
            myBrush = New SolidBrush(Color.FromArgb(64, 255, 0, 0))
            myGraphics.FillEllipse(myBrush, rect_FSD)
            myBrush.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Raster scan that stores raw frames. It opens the camera, enables fast-frame mode, steps the
    ''' two outputs over the grid, and writes one frame per point into toto.dat. It then disables
    ''' fast frames and closes the camera.
    ''' </summary>
    Private Sub Launch_TKD_1()
        Dim Lucam_ret As Long
        Dim une_image_SNAPSHOT As Lumenera.USB.dll.LucamSnapshot
        Dim ErrCode As Long
        Dim taille_image As Long
        Dim une_memoire_tampon() As Byte
        Dim binaryWriter As System.IO.BinaryWriter


        LUCAM_Nb_Camera = Lumenera.USB.dll.LucamNumCameras

        ' Without a camera, only the dialog is shown; whatever it returns, nothing else runs in
        ' this branch.
        If LUCAM_Nb_Camera < 1 Then
            Dim message As String = "There is no Lumenera camera connected."
            Dim result As DialogResult
            Dim option_1 As Boolean = False
            Dim option_2 As Boolean = False
            Dim dlg = New MessageBox(message, option_1, option_2, "echec")
            result = dlg.ShowDialog()

            If result <> DialogResult.Yes AndAlso result <> DialogResult.No Then
                Exit Sub
            End If
        Else

            ' The array holds one version record per camera reported by LucamNumCameras, so its
            ' size matches what LucamEnumCameras fills.
            Dim structure_camera_argb_1(LUCAM_Nb_Camera - 1) As Lumenera.USB.dll.LucamVersion

            LUCAM_Num_Camera = 1
            Lucam_ret = Lumenera.USB.dll.LucamEnumCameras(structure_camera_argb_1, LUCAM_Num_Camera)

            ' Create truncates any earlier content, so the file holds only the frames of this
            ' scan.
            binaryWriter = New System.IO.BinaryWriter(
                   New System.IO.FileStream("toto.dat", System.IO.FileMode.Create, System.IO.FileAccess.Write))

            'ouverture camera
            '----------------
            Connection_Camera()


            'parametrage camera
            '------------------
            Dim flFrameRate As Single

            ' LUCAM_h_camera is used right after Connection_Camera, so that call has to leave the
            ' handle ready; the format it reports sizes the buffer and becomes the snapshot
            ' format.
            Lucam_ret = Lumenera.USB.dll.LucamGetFormat(LUCAM_h_camera, Lucam_le_frame_format, flFrameRate)

            ' One byte per pixel: a 1392 by 1040 format gives a 1,447,680-byte buffer, and each
            ' grid point adds that many bytes to the file.
            taille_image = Lucam_le_frame_format.Width * Lucam_le_frame_format.Height
            ReDim une_memoire_tampon(taille_image - 1)

            ' Exposure and gain come from the TKD controls, while the colour gains are set to 1.
            ' Binning and subsampling are forced to 1 further down, so every frame has the full
            ' format size.
            une_image_SNAPSHOT.Exposure = NUD_TKD_exposure.Value
            une_image_SNAPSHOT.Gain = NUD_TKD_Gain.Value
            une_image_SNAPSHOT.ExposureDelay = 0
            une_image_SNAPSHOT.Format = Lucam_le_frame_format
            une_image_SNAPSHOT.Format.PixelFormat = Lumenera.USB.dll.LucamPixelFormat.Pixel_Default

            une_image_SNAPSHOT.GainRed = 1
            une_image_SNAPSHOT.GainBlue = 1
            une_image_SNAPSHOT.GainGrn1 = 1
            une_image_SNAPSHOT.GainGrn2 = 1
            une_image_SNAPSHOT.StrobeFlags = 0
            une_image_SNAPSHOT.StrobeDelay = 10
            une_image_SNAPSHOT.Timeout = 1000

            une_image_SNAPSHOT.ShutterType = Lumenera.USB.dll.LucamShutterType.LucamShutter_Global
            une_image_SNAPSHOT.BufferLastFrame = False
            une_image_SNAPSHOT.ulReserved2 = 0
            une_image_SNAPSHOT.flReserved1 = 0
            une_image_SNAPSHOT.flReserved2 = 0
            ErrCode = Lumenera.USB.dll.LucamGetLastError()

            une_image_SNAPSHOT.Format.SubSampleY = 1
            une_image_SNAPSHOT.Format.BinningX = 1
            une_image_SNAPSHOT.Format.BinningY = 1

            ' The snapshot settings take effect only through this call, so they must all be set
            ' before it; the later LucamTakeFastFrame calls depend on fast-frame mode being on.
            Lucam_ret = Lumenera.USB.dll.LucamEnableFastFrames(LUCAM_h_camera, une_image_SNAPSHOT)
            If Lucam_ret <> 0 Then
                ErrCode = Lumenera.USB.dll.LucamGetLastError
                MsgBox(" Pb during enable fast frame mode")
            End If

            ErrCode = Lumenera.USB.dll.LucamGetLastError()
            If ErrCode > 0 Then
                MsgBox("LucamEnableFastFrames : " & LUCAM_Msg_Erreur(ErrCode))
            End If

            ' This first frame is taken before the scan and is not written, so the file holds only
            ' grid frames.
            Lucam_ret = Lumenera.USB.dll.LucamTakeFastFrame(LUCAM_h_camera, une_memoire_tampon(0))
            ErrCode = Lumenera.USB.dll.LucamGetLastError()
            If ErrCode > 0 Then
                MsgBox("LucamTakeFastFrame : " & LUCAM_Msg_Erreur(ErrCode))
            End If



            Dim location_X As Single = NUD_location_X.Value
            Dim location_Y As Single = NUD_location_Y.Value
            Dim stepsize As Single = NUD_TKD_stepszie.Value
            ' Number of points per axis is the range divided by the step, rounded by CInt: 100
            ' with step 2.5 gives 40, and 10 with step 4 gives 2, since 2.5 rounds to even. A zero
            ' step makes the quotient infinite or NaN, and CInt then throws OverflowException. A
            ' zero range gives no points, so the loops never run.
            Dim pointX = CInt(CSng(NUD_TKD_pointX.Value) / stepsize)
            Dim pointY = CInt(CSng(NUD_TKD_pointY.Value) / stepsize)
            ' Scale from step units to volts: the value written is (index - location) * stepsize *
            ' 0.0001, so index 3, location 10 and step 2.5 give -0.00175 V.
            Dim ratio_millimeter As Single = 0.0001
            Dim Physical_Output_Channel_X As String
            Dim Physical_Output_Channel_Y As String

            Physical_Output_Channel_X = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem
            Physical_Output_Channel_Y = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.SelectedItem
            ' Both output channels are created with a -10 to 10 V range, which bounds the values
            ' the writers may send.
            Dim minValue As Double = -10
            Dim maxValue As Double = 10


            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim myAITaskx As Task = Nothing
            Dim myAITasky As Task = Nothing
            Try

                'Create Task, assign variable
                myAITaskx = New Task()
                myAITaskx.AOChannels.CreateVoltageChannel(Physical_Output_Channel_X, "aoChannel", minValue, maxValue, AOVoltageUnits.Volts)

                myAITasky = New Task()
                myAITasky.AOChannels.CreateVoltageChannel(Physical_Output_Channel_Y, "aoChannel", minValue, maxValue, AOVoltageUnits.Volts)



                ' Each writer sends to its own task, so X and Y are written separately; the True
                ' argument starts the task on the write, so no explicit Start is needed.
                Dim writer_x As New AnalogSingleChannelWriter(myAITaskx.Stream)
                Dim writer_y As New AnalogSingleChannelWriter(myAITasky.Stream)

                Dim image_1 As IntPtr = une_memoire_tampon(0)
                Dim image_width As Integer = 1392
                Dim image_height As Integer = 1040
                Dim rect_1 As New Rectangle(0, 0, image_width, image_height)


                ' Create new bitmap.
                Dim bmp_1 As New Bitmap(image_width, image_height,
                    System.Drawing.Imaging.PixelFormat.Format8bppIndexed)

                ' Lock the bitmap's bits.
                Dim bmp_data_1 As System.Drawing.Imaging.BitmapData =
                    bmp_1.LockBits(rect_1,
                        System.Drawing.Imaging.ImageLockMode.ReadWrite,
                        bmp_1.PixelFormat)

                ' Get the address of the first line.
                Dim ptr_1 As IntPtr = bmp_data_1.Scan0

                ' Declare an array to hold the bytes of the bitmap.
                Dim num_bytes_1 As Integer =
                    bmp_data_1.Stride * bmp_1.Height
                ' For an 8-bit image the stride is the width rounded up to a multiple of 4; 1392
                ' already is one, so the array holds 1392 * 1040 bytes.
                Dim rgb_values_1(num_bytes_1 - 1) As Byte

                Dim palette As System.Drawing.Imaging.ColorPalette = bmp_1.Palette
                ' Fills the palette with 256 grey levels, entry i having red, green and blue all
                ' equal to i.
                For i As Integer = 0 To palette.Entries.Count - 1
                    palette.Entries(i) = Color.FromArgb(255, i, i, i)
                Next

                bmp_1.UnlockBits(bmp_data_1)


                ' X is the outer loop: X is written once per column and Y sweeps every row under
                ' it, so frames are stored in X-major order. The frame of point (sampleX, sampleY)
                ' starts at byte (sampleX * pointY + sampleY) * taille_image of the file.
                For sampleX = 0 To pointX - 1
                    writer_x.WriteSingleSample(True, CDbl(((sampleX) - location_X) * stepsize * ratio_millimeter))
                    For sampleY = 0 To pointY - 1
                        writer_y.WriteSingleSample(True, CDbl(((sampleY) - location_Y) * stepsize * ratio_millimeter))
                        ' The label shows a position made of index times step plus location, so
                        ' sampleX 3, step 2.5 and location 10 show 18, because CInt rounds 17.5 to
                        ' the even value.
                        Mapping_X = CInt((sampleX) * stepsize + location_X)
                        Mapping_Y = CInt((sampleY) * stepsize + location_Y)
                        Lbl_Retour.Text = Mapping_X.ToString + " _ " + Mapping_Y.ToString

                        ' The frame is taken after both outputs have been written for this point;
                        ' errors are shown but do not stop the loop, so the frame is written
                        ' anyway.
                        Lucam_ret = Lumenera.USB.dll.LucamTakeFastFrame(LUCAM_h_camera, une_memoire_tampon)
                        ErrCode = Lumenera.USB.dll.LucamGetLastError()
                        If ErrCode > 0 Then
                            MsgBox("LucamTakeFastFrame : " & LUCAM_Msg_Erreur(ErrCode))
                        End If

                        If Lucam_ret > 0 Then
                            MsgBox(LUCAM_Msg_Erreur(Lucam_ret))
                        End If

                        ' Waits for NUD_TKD_exposure milliseconds at each point; DoEvents then
                        ' lets the label repaint and the form respond during the scan.
                        System.Threading.Thread.Sleep(NUD_TKD_exposure.Value)
                        System.Windows.Forms.Application.DoEvents()

                        ' Appends the whole buffer as raw bytes with no header, so reading the
                        ' file back needs the format width and height.
                        binaryWriter.Write(une_memoire_tampon)

                    Next sampleY
                Next sampleX

                ' Normal-path cleanup runs in this order: disable fast frames, close the camera,
                ' close the file. The DaqException handler repeats the same three steps.
                Lucam_ret = Lumenera.USB.dll.LucamDisableFastFrames(LUCAM_h_camera)

                'Stopping Camera Acquisition
                Fermeture_Camera()

                binaryWriter.Close()


            Catch DaqEx As NationalInstruments.DAQmx.DaqException

                ' Display Errors
                MsgBox(DaqEx.Message)

                Lucam_ret = Lumenera.USB.dll.LucamDisableFastFrames(LUCAM_h_camera)
                Fermeture_Camera()
                binaryWriter.Close()

            Finally

                ' The tasks are disposed whether or not the scan failed; each check covers a
                ' failure before the task was created.
                If Not myAITaskx Is Nothing Then
                    myAITaskx.Dispose()
                End If

                If Not myAITasky Is Nothing Then
                    myAITasky.Dispose()
                End If

            End Try

            ' Restores the arrow cursor set at the start of the scan.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Same grid and voltages as Launch_TKD_1, but without opening the camera or writing a file:
    ''' each point is handed to Capture_Video with its indices.
    ''' </summary>
    Private Sub Launch_TKD_2()
        Dim taille_memoire_tampon As Integer
        Dim une_memoire_tampon() As Byte

        taille_memoire_tampon = 1392 * 1040
        ReDim une_memoire_tampon(taille_memoire_tampon - 1)
        ' LUCAM_Nombre_Images is set to 1 before the scan starts.
        LUCAM_Nombre_Images = 1

        Dim location_X As Single = NUD_location_X.Value
        Dim location_Y As Single = NUD_location_Y.Value
        Dim stepsize As Single = NUD_TKD_stepszie.Value
        Dim pointX = CInt(CSng(NUD_TKD_pointX.Value) / stepsize)
        Dim pointY = CInt(CSng(NUD_TKD_pointY.Value) / stepsize)
        Dim ratio_millimeter As Single = 0.0001
        Dim Physical_Output_Channel_X As String
        Dim Physical_Output_Channel_Y As String

        Physical_Output_Channel_X = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem
        Physical_Output_Channel_Y = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.SelectedItem
        Dim minValue As Double = -10
        Dim maxValue As Double = 10

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim myAITaskx As Task = Nothing
        Dim myAITasky As Task = Nothing
        Try

            'Create Task, assign variable
            myAITaskx = New Task()
            myAITaskx.AOChannels.CreateVoltageChannel(Physical_Output_Channel_X, "aoChannel", minValue, maxValue, AOVoltageUnits.Volts)

            myAITasky = New Task()
            myAITasky.AOChannels.CreateVoltageChannel(Physical_Output_Channel_Y, "aoChannel", minValue, maxValue, AOVoltageUnits.Volts)



            Dim writer_x As New AnalogSingleChannelWriter(myAITaskx.Stream)
            Dim writer_y As New AnalogSingleChannelWriter(myAITasky.Stream)

            ' LUCAM_Ix is reset here and incremented before each capture, so the first call sees 1
            ' and the last sees pointX * pointY: 40 by 40 points end at 1600.
            LUCAM_Ix = 0
            For sampleX = 0 To pointX - 1
                writer_x.WriteSingleSample(True, CDbl(((sampleX) - location_X) * stepsize * ratio_millimeter))
                For sampleY = 0 To pointY - 1
                    writer_y.WriteSingleSample(True, CDbl(((sampleY) - location_Y) * stepsize * ratio_millimeter))
                    Mapping_X = CInt((sampleX) * stepsize + location_X)
                    Mapping_Y = CInt((sampleY) * stepsize + location_Y)

                    LUCAM_Ix += 1
                    ' Unlike Launch_TKD_1, the label shows the raw loop indices, not the position
                    ' in Mapping_X and Mapping_Y.
                    Lbl_Retour.Text = sampleX.ToString + " _ " + sampleY.ToString
                    ' Mapping_X, Mapping_Y and LUCAM_Ix are already updated for this point when
                    ' Capture_Video runs.
                    Capture_Video(sampleX, sampleY)

                    System.Windows.Forms.Application.DoEvents()
                Next sampleY
            Next sampleX
        Catch DaqEx As NationalInstruments.DAQmx.DaqException

            ' Display Errors
            MsgBox(DaqEx.Message)

        Finally

            If Not myAITaskx Is Nothing Then
                myAITaskx.Dispose()
            End If

            If Not myAITasky Is Nothing Then
                myAITasky.Dispose()
            End If

        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same scan as Launch_TKD_2, but it runs only while camera streaming is on, which the 'Take
    ''' Image' button starts.
    ''' </summary>
    Private Sub Launch_TKD_3()

        LUCAM_Nombre_Images = 1
        Dim sampleX, sampleY As Integer
        Dim location_X As Single = NUD_location_X.Value
        Dim location_Y As Single = NUD_location_Y.Value
        Dim stepsize As Single = NUD_TKD_stepszie.Value
        Dim pointX = CInt(CSng(NUD_TKD_pointX.Value) / stepsize)
        Dim pointY = CInt(CSng(NUD_TKD_pointY.Value) / stepsize)
        Dim ratio_millimeter As Single = 0.0001
        Dim Physical_Output_Channel_X As String
        Dim Physical_Output_Channel_Y As String

        Physical_Output_Channel_X = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem
        Physical_Output_Channel_Y = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.SelectedItem
        Dim minValue As Double = -10
        Dim maxValue As Double = 10

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim myAITaskx As Task = Nothing
        Dim myAITasky As Task = Nothing

        ' The check comes before any task is created, so leaving here needs no disposal.
        If LUCAM_Streaming_en_cours = False Then
            MsgBox("launch the streaming before, click on 'Take Image'")
            Exit Sub
        End If

        Try

            'Create Task, assign variable
            myAITaskx = New Task()
            myAITaskx.AOChannels.CreateVoltageChannel(Physical_Output_Channel_X, "aoChannel", minValue, maxValue, AOVoltageUnits.Volts)

            myAITasky = New Task()
            myAITasky.AOChannels.CreateVoltageChannel(Physical_Output_Channel_Y, "aoChannel", minValue, maxValue, AOVoltageUnits.Volts)

            Dim writer_x As New AnalogSingleChannelWriter(myAITaskx.Stream)
            Dim writer_y As New AnalogSingleChannelWriter(myAITasky.Stream)

            ' Capture numbering and the position fields follow the same rules as in Launch_TKD_2:
            ' LUCAM_Ix runs from 1 to pointX * pointY.
            LUCAM_Ix = 0
            For sampleX = 0 To pointX - 1
                writer_x.WriteSingleSample(True, CDbl(((sampleX) - location_X) * stepsize * ratio_millimeter))
                For sampleY = 0 To pointY - 1
                    writer_y.WriteSingleSample(True, CDbl(((sampleY) - location_Y) * stepsize * ratio_millimeter))
                    Mapping_X = CInt((sampleX) * stepsize + location_X)
                    Mapping_Y = CInt((sampleY) * stepsize + location_Y)
                    LUCAM_Ix += 1
                    Lbl_Retour.Text = sampleX.ToString + " _ " + sampleY.ToString
                    ' Each capture follows the Y write of its point, with X unchanged since the
                    ' start of the column.
                    Capture_Video(sampleX, sampleY)
                    System.Windows.Forms.Application.DoEvents()
                Next sampleY
            Next sampleX
        Catch DaqEx As NationalInstruments.DAQmx.DaqException

            ' Display Errors
            MsgBox(DaqEx.Message)

        Finally

            If Not myAITaskx Is Nothing Then
                myAITaskx.Dispose()
            End If

            If Not myAITasky Is Nothing Then
                myAITasky.Dispose()
            End If

        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

End Class

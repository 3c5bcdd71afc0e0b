' Drives a Lumenera camera, an NI DAQmx card and a DirectShow camera for a TKD scan, and keeps the
' form's controls in step with them. When LUCAM_Live_Update is True, each camera-related numeric
' control handler calls Lecture_Lucam_Format. That routine rounds the window size to a multiple of
' 8, stops the stream, pushes exposure, gain, gamma, contrast, brightness and the new format, and
' then restarts display. Scan-geometry controls refresh a time estimate and an overlay of the scan
' area. Buttons start acquisition routines, and the slow routine here steps X/Y analog outputs
' point by point, reads the power meter at each point, then saves and shows the image.
Imports Accord.Video.DirectShow
Imports NationalInstruments.DAQmx
Imports System.Math
Imports System.Threading
Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Drawing.Imaging

Partial Public Class Orange
    Inherits System.Windows.Forms.Form

#Region "Declaratons for TKD"

#End Region
#Region "Declarations for Camera"

#Region "Declaration X-LUCAM"
    ' Declaring webcam
#End Region

#Region "Declaration NI DAQmx"
#End Region



#End Region

#Region "Procedures TKD"

#End Region

#Region "Procedures for initialization of TKD stage"

#End Region ' Close initialization of the stage section


#Region "Procedures for LUCAM"


    ''' <summary>
    ''' Builds a camera format from the form's controls and applies it to the open camera. The order
    ''' matters: the current format and rate are read first, streaming is stopped before properties
    ''' and format change, and display restarts into PictureBox_Kiku_Complet afterwards.
    ''' </summary>
    Private Sub Lecture_Lucam_Format()

        ' Saved outside the Try so the Catch block can restore the live-update flag even if the
        ' failure happens early.
        Dim Valeur_Live_Update_Initiale As Boolean = LUCAM_Live_Update
        Try
            ' Sauvegarde la valeur de la variable LUCAM_Live_Update

            Dim Ancienne_valeur_de_LUCAM_Live_Update As Boolean = LUCAM_Live_Update


            ' Protection LUCAM_h_camera -> horloge externe
            If CLng(LUCAM_h_camera.ToString) = 0 Then : Exit Sub : End If

            ' Fills LUCAM_Format_Lu and LUCAM_Vitesse_Lue from the camera; on failure only a
            ' message is shown and the routine goes on with whatever the structure holds.
            LUCAM_Retour = Lumenera.USB.dll.LucamGetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
            If LUCAM_Retour = False Then : MsgBox(" Echec lors de LucamGetFormat" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError()) : End If

            ' Cleared so that writing the rounded width and height back to their controls below
            ' does not fire their ValueChanged handlers into this routine again.
            LUCAM_Live_Update = False
            ' Remplie les champs de la structure LUCAM_Format_Lu ( LucamFrameFormat )

            LUCAM_Format_Lu.BinningX = NUD_TKD_binning.Value
            LUCAM_Format_Lu.BinningY = NUD_TKD_binning.Value
            LUCAM_Format_Lu.SubSampleX = 1
            LUCAM_Format_Lu.SubSampleY = 1
            LUCAM_Format_Lu.X = NUD_Location_Kiku_X.Value
            LUCAM_Format_Lu.Y = NUD_Location_Kiku_Y.Value

            Dim width_kiku As Integer = NUD_Location_Kiku_Width.Value
            Dim height_kiku As Integer = NUD_Location_Kiku_Height.Value

            ' CInt rounds to the nearest integer, with halves going to the even one, so the size
            ' can move up or down: 645 gives 80.625 → 81 → 648, 643 gives 640, 644 gives 80.5 → 80
            ' → 640 and 652 gives 81.5 → 82 → 656.
            If width_kiku Mod 8 <> 0 Then
                width_kiku = CInt(width_kiku / 8) * 8
            End If

            If height_kiku Mod 8 <> 0 Then
                height_kiku = CInt(height_kiku / 8) * 8
            End If

            LUCAM_Format_Lu.Width = width_kiku
            LUCAM_Format_Lu.Height = height_kiku

            ' Shows the user the size that was actually sent to the camera.
            NUD_Location_Kiku_Width.Value = width_kiku
            NUD_Location_Kiku_Height.Value = height_kiku


            ' Of this structure, only Exposure and Gain are sent to the camera here, through
            ' SetProperty below.
            Dim LUCAM_SnapShot As Lumenera.USB.dll.LucamSnapshot
            LUCAM_SnapShot.Exposure = NUD_TKD_exposure.Value
            LUCAM_SnapShot.Gain = NUD_TKD_Gain.Value
            LUCAM_SnapShot.ExposureDelay = 0
            LUCAM_SnapShot.Format = LUCAM_Format_Lu 'the best video format
            LUCAM_SnapShot.Format.PixelFormat = 0
            LUCAM_SnapShot.GainBlue = 1
            LUCAM_SnapShot.GainGrn1 = 1
            LUCAM_SnapShot.GainGrn2 = 1
            LUCAM_SnapShot.GainRed = 1
            LUCAM_SnapShot.Timeout = 3000
            LUCAM_SnapShot.StrobeFlags = &H0 'no strobe
            LUCAM_SnapShot.StrobeDelay = 10
            LUCAM_SnapShot.ShutterType = 0 'global shutter
            LUCAM_SnapShot.ulReserved2 = 0
            LUCAM_SnapShot.flReserved1 = 0
            LUCAM_SnapShot.flReserved2 = 0
            ' No property flags are passed, so each value below is set with
            ' LucamPropertyFlag.None.
            Dim Property_Flags As Lumenera.USB.dll.LucamPropertyFlag = Lumenera.USB.dll.LucamPropertyFlag.None
            ' Streaming is stopped before the format changes; the error text joins the API error
            ' code and LUCAM_Msg_Erreur's description of it.
            LUCAM_Retour = Lumenera.USB.dll.LucamStreamVideoControl(LUCAM_h_camera, Lumenera.USB.dll.LucamStreamMode.Stop_Streaming, PictureBox_Kiku_Complet.Handle)
            If LUCAM_Retour = False Then : MsgBox(" Echec lors de LucamStreamVideoControl" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError() & vbCr & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError())) : End If
            Lumenera.USB.api.SetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Exposure, LUCAM_SnapShot.Exposure, Property_Flags)
            Lumenera.USB.api.SetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Gain, LUCAM_SnapShot.Gain, Property_Flags)
            ' Gamma, contrast and brightness come from Decimal controls and are converted to
            ' Single for SetProperty.
            Lumenera.USB.api.SetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Gamma, CSng(NUD_TKD_Gamma.Value), Property_Flags)
            Lumenera.USB.api.SetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Contrast, CSng(NUD_TKD_Contrast.Value), Property_Flags)
            Lumenera.USB.api.SetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Brightness, CSng(NUD_TKD_Brigthness.Value), Property_Flags)

            ' Applies the edited format with the frame rate read at the start.
            LUCAM_Retour = Lumenera.USB.dll.LucamSetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
            If LUCAM_Retour = False Then : MsgBox(" Echec lors de LucamGetFormat" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError() & vbCr & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError())) : End If

            ' Restarts live display into the picture box whose handle was used to stop it.
            LUCAM_Retour = Lumenera.USB.dll.LucamStreamVideoControl(LUCAM_h_camera, Lumenera.USB.dll.LucamStreamMode.Start_Display, PictureBox_Kiku_Complet.Handle)
            If LUCAM_Retour = False Then : MsgBox(" Echec lors de LucamStreamVideoControl" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError() & vbCr & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError())) : End If

            ' Puts back the flag value found on entry, which lets the control handlers react
            ' again.
            LUCAM_Live_Update = Ancienne_valeur_de_LUCAM_Live_Update

        Catch ex As Exception
            ' Any exception also restores the flag, so a failed update leaves live updating as it
            ' was.
            LUCAM_Live_Update = Valeur_Live_Update_Initiale
            MsgBox(" Echec lors de Lecture_Lucam_Format" & vbCr & ex.Message)

        End Try
    End Sub
#End Region

#Region "Procedures NI DAq"

    ''' <summary>
    ''' Draws on myGraphics_TKD the scan area as a rectangle, a crosshair at its centre, and a
    ''' circle at Mapping_X/Mapping_Y. Positions are in binned pixels scaled by Binning and ratio,
    ''' and Y is shifted by ledecY. Any exception ends the drawing silently.
    ''' </summary>
    Private Sub redraw_tkd()
        Dim my_rectangle As Rectangle
        Try

            ' Rectangle fields are Integer, so the Decimal products are converted on assignment:
            ' location 10, binning 2, ratio 0.5 gives X = 10.
            my_rectangle.X = ((NUD_location_X.Value * Binning_X) * (ratio))
            my_rectangle.Y = (NUD_location_Y.Value * Binning_Y) * (ratio) + ledecY
            my_rectangle.Height = NUD_TKD_pointY.Value * Binning_Y * (ratio)
            my_rectangle.Width = NUD_TKD_pointX.Value * Binning_X * (ratio)
            myGraphics_TKD.DrawRectangle(myPen_rect, my_rectangle)

            Dim X_center, Y_center As Integer
            ' Integer division result is rounded into the centre coordinates used by the
            ' crosshair.
            X_center = (my_rectangle.Width / 2) + my_rectangle.X
            Y_center = (my_rectangle.Height / 2) + my_rectangle.Y

            ' Each arm is a thick segment 10 to 30 pixels from the centre, leaving a 20-pixel gap.
            ' The thin lines then cross the full 60 pixels through that gap.
            Using pen_epais As New Pen(Brushes.GreenYellow, 3), pen_fin As New Pen(Brushes.GreenYellow, 1)
                myGraphics_TKD.DrawLine(pen_epais, New Point(X_center, Y_center - 30), New Point(X_center, Y_center - 10))
                myGraphics_TKD.DrawLine(pen_epais, New Point(X_center, Y_center + 10), New Point(X_center, Y_center + 30))

                myGraphics_TKD.DrawLine(pen_epais, New Point(X_center - 30, Y_center), New Point(X_center - 10, Y_center))
                myGraphics_TKD.DrawLine(pen_epais, New Point(X_center + 10, Y_center), New Point(X_center + 30, Y_center))

                myGraphics_TKD.DrawLine(pen_fin, New Point(X_center, Y_center - 30), New Point(X_center, Y_center + 30))
                myGraphics_TKD.DrawLine(pen_fin, New Point(X_center - 30, Y_center), New Point(X_center + 30, Y_center))
            End Using

            ' Reuses the rectangle for the current point: a 20-unit square scaled the same way,
            ' drawn as the ellipse inside it.
            my_rectangle.X = ((Mapping_X * Binning_X)) * (ratio)
            my_rectangle.Y = (Mapping_Y * Binning_Y) * (ratio) + ledecY
            my_rectangle.Height = 20 * Binning_Y * (ratio)
            my_rectangle.Width = 20 * Binning_X * (ratio)
            myGraphics_TKD.DrawEllipse(myPen_Point_Actuel, my_rectangle)

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Estimates scan duration as pointX × pointY / step size × exposure / 1000 seconds. For
    ''' example, 100 × 100 points, step 2 and exposure 10 give 50 s, shown as "0 hour, 0 minute and
    ''' 50 seconds".
    ''' </summary>
    Private Sub expected_time()
        Dim pointX As Integer = NUD_TKD_pointX.Value
        Dim pointY As Integer = NUD_TKD_pointY.Value
        Dim stepszie As Single = NUD_TKD_stepszie.Value
        Dim exposure As Long = NUD_TKD_exposure.Value
        ' A step size of zero or less skips the update, avoiding a division by zero and leaving
        ' the label unchanged.
        If stepszie > 0 Then
            Dim time_scanning = TimeSpan.FromSeconds(pointX * pointY / (stepszie) * exposure / 1000)
            Dim time_h, time_min As String
            ' Hours come from Floor of TotalHours, so durations over a day stay in hours, while
            ' minutes and seconds are the 0–59 components.
            time_h = Floor(time_scanning.TotalHours).ToString
            time_min = time_scanning.Minutes.ToString
            Dim time_s As String = time_scanning.Seconds.ToString
            Dim h1 As String = " hour, "
            ' The string is converted to a number for the comparison; only values above 1 get the
            ' plural, so 0 and 1 both keep the singular word.
            If time_h > 1 Then
                h1 = " hours, "
            End If
            Dim h2 As String = " minute and "
            If time_min > 1 Then
                h2 = " minutes and "
            End If
            Dim h3 As String = " second"
            If time_s > 1 Then
                h3 = " seconds"
            End If
            lbl_expected_time.Text = time_h & h1 & time_min & h2 & time_s & h3
        End If
    End Sub

#End Region

#Region " Procedure Acquisition image"

    ''' <summary>
    ''' When the device list is not empty, creates a capture device for the chosen entry's moniker;
    ''' it is not started here.
    ''' </summary>
    Private Sub CB_cameras_TKD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_cameras_tkd.SelectedIndexChanged

        If videoDevices.Count <> 0 Then
            ' connect carama to the device selected in Combo box
            videoDevice = New VideoCaptureDevice(videoDevices(CB_cameras_tkd.SelectedIndex).MonikerString)
        End If
    End Sub

    ''' <summary>
    ''' Both buttons only delegate, to CameraTKDStop and CameraTKDStart.
    ''' </summary>
    Private Sub btn_camera_tkd_off_Click(sender As Object, e As EventArgs) Handles btn_camera_tkd_off.Click
        Call CameraTKDStop()
    End Sub

    Private Sub btn_camera_tkd_on_Click(sender As Object, e As EventArgs) Handles btn_camera_tkd_on.Click
        Call CameraTKDStart()
    End Sub

#End Region

#Region "Option NumericUpDown"

    ''' <summary>
    ''' The label shows the pattern size truncated by Int, e.g. 1000 / 3 → 333. The camera format is
    ''' re-applied only while live update is on.
    ''' </summary>
    Private Sub NUD_TKD_binning_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_binning.ValueChanged
        lbl_pattern_size.Text = "Patterns Size: " + Int(largeur / NUD_TKD_binning.Value).ToString + " x " + Int(hauteur / NUD_TKD_binning.Value).ToString
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
    End Sub

    ''' <summary>
    ''' Each camera control handler re-applies the full format, not just the changed value, and does
    ''' so only while LUCAM_Live_Update is True.
    ''' </summary>
    Private Sub NUD_TKD_Sub_Sampling_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_Sub_Sampling.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
    End Sub

    ''' <summary>
    ''' Exposure and the point counts also feed the time estimate and the overlay, so those are
    ''' refreshed even when the camera is not updated.
    ''' </summary>
    Private Sub NUD_TKD_exposure_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_exposure.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
        Call expected_time()
        Call redraw_tkd()
    End Sub

    Private Sub NUD_TKD_pointX_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_pointX.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
        Call expected_time()
        Call redraw_tkd()
    End Sub

    Private Sub NUD_TKD_pointY_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_pointY.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
        Call expected_time()
        Call redraw_tkd()
    End Sub

    ''' <summary>
    ''' Step size affects only the estimate and the overlay, never the camera.
    ''' </summary>
    Private Sub NUD_TKD_stepszie_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_stepszie.ValueChanged
        Call expected_time()
        Call redraw_tkd()
    End Sub

    ''' <summary>
    ''' Location changes move the overlay only.
    ''' </summary>
    Private Sub NUD_location_Y_ValueChanged(sender As Object, e As EventArgs) Handles NUD_location_Y.ValueChanged
        Call redraw_tkd()

    End Sub

    Private Sub NUD_location_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_location_X.ValueChanged
        Call redraw_tkd()
    End Sub

    ''' <summary>
    ''' Lecture_Lucam_Format may write a rounded width or height back to these controls; it clears
    ''' the live-update flag first, so that write does not call it again.
    ''' </summary>
    Private Sub NUD_Location_Kiku_Width_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Location_Kiku_Width.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
    End Sub

    Private Sub NUD_Location_Kiku_Height_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Location_Kiku_Height.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
    End Sub

    Private Sub NUD_TKD_Gain_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_Gain.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If

    End Sub

    Private Sub NUD_TKD_Brigthness_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_Brigthness.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
    End Sub

    Private Sub NUD_TKD_Gamma_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TKD_Gamma.ValueChanged
        If LUCAM_Live_Update = True Then
            Call Lecture_Lucam_Format()
        End If
    End Sub

#End Region

#Region " Buttons Mapping "
    ''' <summary>
    ''' Asks for a .tif path for the Kikuchi mapping, stores it in Nom_Fichier and then starts the
    ''' mapping; cancelling returns before any mapping runs.
    ''' </summary>
    Private Sub btn_launch_map_Click(sender As Object, e As EventArgs) Handles btn_launch_map.Click

        SaveFileDialogOrange.Filter = "bmp files (*.tif)|*.tif"
        SaveFileDialogOrange.InitialDirectory = DirName_TORVATRO
        ' Substring(0, 8) needs at least 8 characters, so a short name is replaced; "Data_File"
        ' then yields "Data_Fil_kiku".
        If FileSansExt.Length < 8 Then
            FileSansExt = "Data_File"
        End If
        SaveFileDialogOrange.FileName = FileSansExt.Substring(0, 8) + "_kiku"

        If SaveFileDialogOrange.ShowDialog() = DialogResult.OK Then
            Nom_Fichier = SaveFileDialogOrange.FileName
            Call Launch_TKD_Mapping_Kikuchi()
        Else
            Exit Sub
        End If

        ' Reached only after the mapping routine has returned.
        Dim explain As String = "The patterns are stored in the file: " & vbCr & SaveFileDialogOrange.FileName
        'Message of Finishing
        Dim response = New MessageBox(explain, False, False, "info").ShowDialog()

        If response = DialogResult.Yes Then
        ElseIf response = DialogResult.No Then
            'MessageBox cancel button 
        End If
    End Sub

    ' TKD mapping point a point + curve
    Private Sub btn_launch_test_map_Click(sender As Object, e As EventArgs) Handles btn_launch_test_map.Click
        ' Runs the test mapping, then tells the user its output folder is workingdir.
        Call Launch_TKD_test()

        Dim explain As String = "The image is stored in the folder: " & vbCr & workingdir

        Dim response = New MessageBox(explain, False, False, "info").ShowDialog()

        If response = DialogResult.Yes Then
        ElseIf response = DialogResult.No Then
            'MessageBox cancel button
        End If
    End Sub

    ''' <summary>
    ''' Each Take Image button calls its own acquisition routine, and the DMD button calls
    ''' Prend_Image_DMD_1.
    ''' </summary>
    Private Sub Btn_Take_Image_Click(sender As Object, e As EventArgs) Handles Btn_Take_Image.Click
        Call Prend_Image_MEB_PM_Fast()

    End Sub

    Private Sub Btn_Take_Image_Middle_Click(sender As Object, e As EventArgs) Handles Btn_Take_Image_Middle.Click

        Call Prend_Image_MEB_PM_middle()
    End Sub

    Private Sub Btn_Take_Image_Slow_Click(sender As Object, e As EventArgs) Handles Btn_Take_Image_Slow.Click

        Call Prend_Image_MEB_PM_Slow()
    End Sub

    Private Sub Btn_Take_Image_Very_Slow_Click(sender As Object, e As EventArgs) Handles Btn_Take_Image_Very_Slow.Click

        Call Prend_Image_MEB_PM_Slow_Integration()
    End Sub

    Private Sub Btn_Map_DMD_Click(sender As Object, e As EventArgs) Handles Btn_Map_DMD.Click
        Call Prend_Image_DMD_1()

    End Sub

#End Region

#Region "Slow Image"
    ''' <summary>
    ''' Slow point-by-point power-meter image. X voltages step across the full output range in StepX
    ''' points, and StepY is StepX scaled by Ratio_XY. One analog sample is read per point, and the
    ''' array is rotated before it is saved as raw Single data and as a 32-bit TIFF.
    ''' </summary>
    Private Sub Prend_Image_MEB_PM_Slow()

        Dim X As Integer
        Dim Y As Integer
        Dim StepX As Integer = NUD_TKD_pointX.Value()
        ' For example, StepX 100 with Ratio_XY 0.5 gives StepY 50.
        Dim StepY As Integer = CInt(Ratio_XY * StepX)
        ' Volt step per point. With −5 to 5 V and StepX 100 this gives 0.1 V, so X runs from −5 to
        ' 4.9 V before the correction factor.
        Dim StepX_Mapping As Double = (Declaration.Ni_Daq_Ao_Voltage_Max - Declaration.Ni_Daq_Ao_Voltage_Min) / StepX
        ' All eight lines of port0 are written together as one digital channel.
        Dim Port_Extinction As String = Declaration.Device_ID & "/port0/line0:7"


        ' Restored after the Try block, once the tasks have been released.
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Stop the DAQmx tasks for new acquisition
            Call StopTask()

            ' Launch the DAQMx
            myTask_X = New Task
            ' Verify checks each channel configuration before any writer or reader uses the task.
            myTask_X.AOChannels.CreateVoltageChannel(Declaration.Canaux_Physiques_Out_X, "ao0Channel", Declaration.Ni_Daq_Ao_Voltage_Min, Declaration.Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)
            myTask_X.Control(TaskAction.Verify)

            myTask_Y = New Task
            myTask_Y.AOChannels.CreateVoltageChannel(Declaration.Canaux_Physiques_Out_Y, "ao1Channel", Declaration.Ni_Daq_Ao_Voltage_Min, Declaration.Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)
            myTask_Y.Control(TaskAction.Verify)

            myTask_E = New Task
            myTask_E.DOChannels.CreateChannel(Port_Extinction, "DoChannel", ChannelLineGrouping.OneChannelForAllLines)
            myTask_E.Control(TaskAction.Verify)

            myTask_PM = New Task
            ' Differential input with a finite-sample clock; each point is still read one sample
            ' at a time through ReadSingleSample.
            myTask_PM.AIChannels.CreateVoltageChannel(Declaration.Canaux_Physiques_input, "ai0Channel", AITerminalConfiguration.Differential, Declaration.Ni_Daq_Ai_Voltage_Min, Declaration.Ni_Daq_Ai_Voltage_Max, AIVoltageUnits.Volts)
            myTask_PM.Timing.ConfigureSampleClock("", Declaration.sampleRate, SampleClockActiveEdge.Falling, SampleQuantityMode.FiniteSamples, Declaration.samplesPerChan)
            myTask_PM.Control(TaskAction.Verify)

            ' Writers and reader are bound to the task streams; the writes below pass autoStart
            ' True, so no explicit task start is needed.
            Dim writerPMX As New AnalogSingleChannelWriter(myTask_X.Stream)
            Dim writerPMY As New AnalogSingleChannelWriter(myTask_Y.Stream)
            Dim readePM As New AnalogSingleChannelReader(myTask_PM.Stream)
            Dim writerE = New DigitalSingleChannelWriter(myTask_E.Stream)

            ' Force to write zeros on the two DAq pin port already mention to extinct the beam
            writerE.WriteSingleSampleMultiLine(True, New Boolean(7) {})

            'declaration of the variable for spot scaning
            Dim data_spot_size(StepX - 1, StepY - 1) As Double

            ' Start the acquisition step by step ( point by point)
            Call debut_PGB("Scanning in Progress", 0, 0)

            ' The outer loop sets X once per column and updates the progress bar; the inner loop
            ' moves Y and reads the meter at each point.
            For X = 0 To StepX - 1 Step 1
                Call active_PGB(X, StepX - 1, 0, 0)

                ' Write the destination point for X and Y
                ' NB the x effectuve step must be equal  to the number of point for the mapping
                writerPMX.WriteSingleSample(True, (CDbl(X) * (StepX_Mapping) + Declaration.Ni_Daq_Ao_Voltage_Min) * Declaration.Facteur_Cor_X)

                For Y = 0 To StepY - 1 Step 1
                    ' Y uses the X volt step, keeping the same pitch on both axes, with its start
                    ' scaled by Ratio_XY. With −5 V, ratio 0.5 and StepY 50, Y runs from −2.5 to
                    ' 2.4 V.
                    writerPMY.WriteSingleSample(True, (CDbl(Y) * StepX_Mapping + Declaration.Ni_Daq_Ao_Voltage_Min * Ratio_XY) * Declaration.Facteur_Cor_Y)
                    ' Lecture de la valeur de Power Meter
                    data_spot_size(X, Y) = CDbl(readePM.ReadSingleSample())
                Next
                ' Lets the form repaint and process messages once per column during a long scan.
                Application.DoEvents()
            Next


            writerE.WriteSingleSampleMultiLine(True, New Boolean() {True, False, False, False, False, False, False, False})

            'Saving Data file
            Dim data_spot_size_inverse(StepX - 1, StepY - 1) As Single
            ' The two passes mirror X, then Y, so data(X, Y) ends up holding the reading from
            ' (StepX−1−X, StepY−1−Y). With a 3 × 3 scan, (0, 0) gets the reading taken at (2, 2).
            For X = 0 To StepX - 1 Step 1
                For Y = 0 To StepY - 1 Step 1
                    data_spot_size_inverse(X, Y) = data_spot_size(StepX - 1 - X, Y)
                Next
            Next
            For X = 0 To StepX - 1 Step 1
                For Y = 0 To StepY - 1 Step 1
                    data_spot_size(X, Y) = data_spot_size_inverse(X, StepY - 1 - Y)
                Next
            Next
            ' FreeFile gives an unused VB file number for the binary writes below.
            Dim Num_FileSpot As Integer = FreeFile()
            Dim NomFileSpot As String = workingdir & "\raw_PM_Slow_" & StepX.ToString & "_" & StepY.ToString & ".dat"

            ' Declare a new array for new way of saving image
            Dim Data_spot(StepX - 1, StepY - 1) As Single
            ' Filled with Y as the outer loop, so index k = Y × StepX + X: with StepX 100, point
            ' (3, 2) lands at 203.
            ReDim Data_Image_1D((StepX * StepY) - 1)  ' Make the right dimension of array

            ' The raw file holds only 4-byte Single values in the same Y-then-X order, with no
            ' header, StepX × StepY × 4 bytes in all.
            FileOpen(Num_FileSpot, NomFileSpot, OpenMode.Binary, OpenAccess.Write)

            Dim k As Integer = -1 ' counter for 1D array
            For Y = 0 To StepY - 1 Step 1
                For X = 0 To StepX - 1 Step 1

                    FilePut(Num_FileSpot, CSng(data_spot_size(X, Y)))

                    Data_spot(X, Y) = CSng(data_spot_size(X, Y))

                    ' Write data to 1D array
                    k += 1
                    Data_Image_1D(k) = Data_spot(X, Y)
                Next
            Next
            FileClose(Num_FileSpot)


            ' Saving the image
            Dim Name_Fichier As String = workingdir & "\Image_PM_Slow" & ".tif"
            ' Writes the Single array as a 32-bit TIFF of StepX by StepY.
            Call Save_TIF(Name_Fichier, StepX, StepY, 32, Data_spot)

            ' Redraw the image
            Dim Min_Value As Single = Data_Image_1D.AsParallel.Min
            ' The range found over the whole image becomes both the display controls' values and
            ' the range passed to Redraw_Image.
            Dim Max_Value As Single = Data_Image_1D.AsParallel.Max
            NUD_Image_Min.Value = Min_Value
            NUD_Image_Max.Value = Max_Value
            Call Redraw_Image(PictureBox_Image, StepX, StepY, Min_Value, Max_Value)

            Call fin_PGB()

            Dim explain As String = "The image is stored in the folder: " & vbCr & workingdir

            Dim response = New MessageBox(explain, False, False, "info").ShowDialog()

            If response = DialogResult.Yes Then
            ElseIf response = DialogResult.No Then
                'MessageBox cancel button 
            End If

        Catch ex As DaqException
            ' Only DAQmx errors are caught here: the progress bar is closed and the message is
            ' shown.
            Call fin_PGB()
            MsgBox(ex.Message)
        Finally
            ' The X, Y, power meter and extinction tasks are released whether or not the scan
            ' finished.
            If Not myTask_X Is Nothing Then myTask_X.Dispose()
            ' Each task that was created is disposed, freeing the DAQ channels for the next
            ' acquisition.
            If Not myTask_Y Is Nothing Then myTask_Y.Dispose()
            If Not myTask_PM Is Nothing Then myTask_PM.Dispose()
            If Not myTask_E Is Nothing Then myTask_E.Dispose()
        End Try
        ' Runs after Finally, whether the scan completed or a DAQmx error was caught.
        Cursor.Current = Cursors.Default

    End Sub
#End Region
End Class

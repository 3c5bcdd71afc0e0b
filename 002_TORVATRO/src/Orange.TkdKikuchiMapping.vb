' Scans a grid of points by stepping an X/Y pair of NI-DAQmx analog output voltages and grabbing
' Lumenera camera frames in fast-frame mode at each point. Both routines need the camera to be
' already streaming. Each rewrites the shared LUCAM_Format_Lu from the form controls, builds a
' LucamSnapshot and enables fast frames, then runs an outer X loop and an inner Y loop. Frame
' capture is handed to Capture_Image_FastFrame or Capture_Image_FastFrame_Multi with the grid
' indices, and Application.DoEvents runs between points. Fast frames are disabled afterwards, and
' the Finally block disposes whichever DAQ tasks were created.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Lumenera.USB.dll
Imports System.IO
Imports System.Threading
Imports NationalInstruments.DAQmx
Imports System.Security.Permissions
Imports System.IO.Compression
Imports System.Runtime.CompilerServices


Partial Public Class Orange
    Inherits System.Windows.Forms.Form


    Private Sub Launch_TKD_Mapping_Kikuchi()

        'parameter Initialisation
        LUCAM_Nombre_Images = 1
        Dim loc_x = Convert.ToSingle(NUD_location_X.Value) 'Starting location = 0 for the mapping x
        Dim loc_y = Convert.ToSingle(NUD_location_Y.Value) 'Starting location = 0 for the mapping y
        Dim stepszie = CSng(NUD_TKD_stepszie.Value)    'End distance in x
        ' Point count is distance divided by step size, rounded by CInt. For example, 50 with a
        ' step of 2 gives 25 columns.
        Dim pointX = CInt(Convert.ToSingle(NUD_TKD_pointX.Value) / stepszie)  'Total point for the mapping x
        ' This value is replaced further down by Ratio_XY times pointX.
        Dim pointY = CInt(Convert.ToSingle(NUD_TKD_pointY.Value) / stepszie)  'Total point for the mapping y

        'Initialisation FG1
        Dim Addr_port_X As String
        Dim Addr_port_Y As String
        Dim Addr_port_Z As String
        Addr_port_X = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem
        Addr_port_Y = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.SelectedItem
        ' The device part is taken as the first four characters of the X channel name, and the
        ' digital port is appended to it. A channel "Dev1/ao0" would give "Dev1/port0/line0:7".
        Addr_port_Z = Mid(Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem, 1, 4) & "/port0/line0:7"  'collecte le nom du device sans le channel'
        Dim volt_stepXmin As Double = Ni_Daq_Ao_Voltage_Min
        Dim volt_stepXmax As Double = Ni_Daq_Ao_Voltage_Max
        Dim VoltageStepXmin As Double = volt_stepXmin
        Dim VoltageStepXmax As Double = volt_stepXmax
        ' The Y voltage range is the X range scaled by Ratio_XY. For example, -10..10 V with a
        ' ratio of 0.5 gives -5..5 V.
        Dim VoltageStepYmin_Facteur As Double = VoltageStepXmin * Ratio_XY      'Voltage at the point (Xmin, Ymin)
        Dim VoltageStepYmax_Facteur As Double = VoltageStepXmax * Ratio_XY
        'Settling times
        Dim SettlingTimeInX As Single
        Dim SettlingTimeInY As Single    'Settling time in Y

        'Calculate the step velocity
        SettlingTimeInX = ((VoltageStepXmax) - VoltageStepXmin) / (NUD_TKD_pointX.Value - NUD_location_X.Value - 1)  'xEnd - xStart = number of points
        SettlingTimeInY = ((VoltageStepYmax_Facteur) - VoltageStepYmin_Facteur) / (NUD_TKD_pointY.Value - NUD_location_Y.Value - 1)

        Dim VoltAoX, VoltAoY As Double
        Dim vStepX As Double
        ' Voltage increment per X point, spread over pointX steps. With -10..10 V and pointX 20
        ' this is 1 V, so counter 0..19 gives -10..9 V before correction. The Y loop uses this
        ' same increment.
        vStepX = (VoltageStepXmax - VoltageStepXmin) / pointX
        ' The row count is derived from the column count so that Y steps of vStepX cover the
        ' scaled Y span. With a ratio of 0.5 and pointX 20 this gives 10 rows over a 10 V span.
        pointY = CInt(Ratio_XY * pointX)
        'Fin Initialisation FG1

        Windows.Forms.Cursor.Current = Cursors.WaitCursor           'MousePointer = 11

        Dim taskAoX As NationalInstruments.DAQmx.Task = Nothing
        Dim taskAoY As NationalInstruments.DAQmx.Task = Nothing
        Dim taskDo As NationalInstruments.DAQmx.Task = Nothing

        ' The scan needs live streaming from the camera and leaves before any camera or DAQ call
        ' is made.
        If LUCAM_Streaming_en_cours = False Then
            MsgBox("launch the streaming before.")
            Exit Sub
        End If

        ' Loads the current format and frame rate into the shared LUCAM_Format_Lu and
        ' LUCAM_Vitesse_Lue. On failure it calls CameraTKDStart and leaves only if streaming is
        ' still off.
        LUCAM_Retour = LucamGetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
        If Not LUCAM_Retour Then
            MsgBox(" Echec lors de LucamGetFormat" & vbCr & "Code erreur API : " & CStr(LucamGetLastError))
            CameraTKDStart()
            If Not LUCAM_Streaming_en_cours Then
                MsgBox("No Lucam cam connected.")
                Exit Sub
            End If
        End If

        ' The region, binning and subsampling from the form controls replace the format values
        ' just read. The camera receives them through LucamSetFormat.
        LUCAM_Format_Lu.BinningX = Convert.ToInt16(NUD_TKD_binning.Value)
        LUCAM_Format_Lu.BinningY = Convert.ToInt16(NUD_TKD_binning.Value)
        LUCAM_Format_Lu.SubSampleX = Convert.ToInt16(NUD_TKD_Sub_Sampling.Value)
        LUCAM_Format_Lu.SubSampleY = Convert.ToInt16(NUD_TKD_Sub_Sampling.Value)
        LUCAM_Format_Lu.X = Convert.ToInt32(NUD_location_X.Value)
        LUCAM_Format_Lu.Y = Convert.ToInt32(NUD_location_Y.Value)
        LUCAM_Format_Lu.Width = Convert.ToInt32(NUD_Location_Kiku_Width.Value)
        LUCAM_Format_Lu.Height = Convert.ToInt32(NUD_Location_Kiku_Height.Value)


        ' The snapshot settings used by LucamEnableFastFrames: exposure and gain come from the
        ' controls, pixel format is 8-bit, colour gains are 1 and the timeout is 3000.
        Dim Snapshot As LucamSnapshot
        Snapshot.Exposure = Convert.ToSingle(NUD_TKD_exposure.Value)
        Snapshot.Gain = Convert.ToSingle(NUD_TKD_Gain.Value)
        Snapshot.ExposureDelay = 0.0
        Snapshot.Format = LUCAM_Format_Lu
        Snapshot.Format.PixelFormat = LucamPixelFormat.PF_8     '0: monochrome  1: byr
        Snapshot.GainBlue = 1.0
        Snapshot.GainGrn1 = 1.0
        Snapshot.GainGrn2 = 1.0
        Snapshot.GainRed = 1.0
        Snapshot.Timeout = 3000.0F                        'Default = (UInt32)-1
        Snapshot.StrobeFlags = 0UI                        'Default = (UInt32)0
        Snapshot.StrobeDelay = 10.0F                      'Default = 10.0f
        Snapshot.ShutterType = LucamShutterType.GlobalShutter    'LucamShutterType.GlobalShutter:0 - LucamShutterType.RollingShutter:1

        'Parameters for experts
        Snapshot.ulReserved2 = 0
        Snapshot.flReserved1 = 0.0
        Snapshot.flReserved2 = 0.0

        ' The display is stopped before LucamSetFormat and started again afterwards. If setting
        ' the format fails, the display is restarted and the cursor reset before leaving.
        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, PictureBox_Kiku_Complet.Handle)
        If Not LUCAM_Retour Then
            MsgBox(" Echec lors de LucamStreamVideoControl(..Stop..)" & vbCr & "Code erreur API : " & CStr(LucamGetLastError))
        End If

        LUCAM_Retour = LucamSetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
        If Not LUCAM_Retour Then
            MsgBox(" Echec lors de LucamSetFormat" & vbCr & "Code erreur API : " & CStr(LucamGetLastError))
            LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_DISPLAY, PictureBox_Kiku_Complet.Handle)
            Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_DISPLAY, PictureBox_Kiku_Complet.Handle)
        If Not LUCAM_Retour Then
            MsgBox(" Echec lors de LucamStreamVideoControl(..Start..)" & vbCr & "Code erreur API : " & CStr(LucamGetLastError))
        End If

        ' Frame size in pixels is width over SubSampleX times height over SubSampleY, doubled for
        ' 16-bit data. For example, 640x480 with subsample 2 gives 76800. Binning is not part of
        ' this figure.
        LUCAM_Taille_Image = Snapshot.Format.Width / Snapshot.Format.SubSampleX * (Snapshot.Format.Height / Snapshot.Format.SubSampleY) 'Taille image
        If Snapshot.Format.PixelFormat = LucamPixelFormat.PF_16 Then
            LUCAM_Taille_Image *= 2
        End If

        ' Fast frames must be on before the capture routines run. If enabling fails, the method
        ' leaves before any DAQ task exists.
        LUCAM_Retour = LucamEnableFastFrames(LUCAM_h_camera, Snapshot)
        If Not LUCAM_Retour Then
            MsgBox(" Pb lors de LucamEnableFastFrames " & vbCr & " Code erreur API : " & LucamGetLastError())
            Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Try
            'Add Counter
            Dim counter As Integer
            Dim counter2 As Integer
            ''Initialisation FG1 La carte NI !
            'First Generator
            taskAoX = New NationalInstruments.DAQmx.Task()
            ' Both analog channels use the X min/max as their range, so the ratio-scaled Y
            ' voltages have to fall inside it.
            taskAoX.AOChannels.CreateVoltageChannel(Addr_port_X, "aoChannel",
                                        volt_stepXmin, volt_stepXmax,
                                        AOVoltageUnits.Volts)

            'Second Generator
            taskAoY = New NationalInstruments.DAQmx.Task()
            taskAoY.AOChannels.CreateVoltageChannel(Addr_port_Y, "aoChannel",
                                        volt_stepXmin, volt_stepXmax,
                                        AOVoltageUnits.Volts)

            'Third Generator
            taskDo = New NationalInstruments.DAQmx.Task()
            ' All eight digital lines form a single channel, so each write takes an eight-element
            ' Boolean array.
            taskDo.DOChannels.CreateChannel(Addr_port_Z, "DoChannel", ChannelLineGrouping.OneChannelForAllLines)

            ' Verify checks each channel setup before the writers are built. A bad channel name
            ' raises a DaqException that the Catch below handles.
            taskAoX.Control(TaskAction.Verify)
            taskAoY.Control(TaskAction.Verify)
            taskDo.Control(TaskAction.Verify)

            Dim writerAoX As AnalogSingleChannelWriter = New AnalogSingleChannelWriter(taskAoX.Stream)
            Dim writerAoY As AnalogSingleChannelWriter = New AnalogSingleChannelWriter(taskAoY.Stream)
            Dim writerDo As DigitalSingleChannelWriter = New DigitalSingleChannelWriter(taskDo.Stream)

            debut_PGB("Scanning in Progress", 0, 0)
            'initialisation FG initial position
            LUCAM_Ix = 0
            ' doData(7) holds eight elements, all False. All lines are driven low before the scan,
            ' followed by a 600 ms wait.
            Dim doData(7) As Boolean
            writerDo.WriteSingleSampleMultiLine(True, doData)
            Thread.Sleep(600)
            For counter = 0 To pointX - 1                               'For counter = 1 To number of points
                ' Progress bar advances once per X column.
                active_PGB(counter, pointX - 1, 0, 0)

                'First Generator
                VoltAoX = Math.Min(((Convert.ToDouble(counter) * vStepX) + VoltageStepXmin) * Facteur_Cor_X, VoltageStepXmax)   'Calculate the next Xstart point taking into account the stepsize of X
                VoltAoX = Math.Max(VoltAoX, VoltageStepXmin)                ' Limit the voltage between the min and max X voltage
                writerAoX.WriteSingleSample(True, VoltAoX)                  'step to the next beginning point of the next line
                For counter2 = 0 To pointY - 1                          'For counter = 1 To number of points
                    'Second Generator
                    VoltAoY = Math.Min(((Convert.ToDouble(counter2) * vStepX) + VoltageStepYmin_Facteur) * Facteur_Cor_Y, VoltageStepYmax_Facteur)   'Calculate the next Y point
                    VoltAoY = Math.Max(VoltAoY, VoltageStepYmin_Facteur)                ' Limit the voltage between the min and max Y voltage
                    writerAoY.WriteSingleSample(True, VoltAoY)                  'step to the next point of the line

                    'mapping position of the point with the label
                    If pointX > 100 Then
                        If counter Mod 10 = 0 AndAlso counter2 Mod 10 = 0 Then
                            Lbl_Retour.Text = counter.ToString & " _ " & counter2.ToString
                        End If
                    Else
                        Lbl_Retour.Text = counter.ToString & " _ " & counter2.ToString
                    End If


                    'Acquisition folder
                    If NUD_TKD_Frames.Value > 1 Then
                        Capture_Image_FastFrame_Multi(counter, counter2)
                    Else
                        Dim gamma As Single = Nothing
                        Capture_Image_FastFrame(counter, counter2, gamma)
                    End If

                    ' Processes pending window messages between points, so the form stays
                    ' responsive and its events can run during the scan.
                    Application.DoEvents()
                Next
            Next
            doData = {True, False, False, False, False, False, False, False}
            writerDo.WriteSingleSampleMultiLine(True, doData)

            ' Closes the progress bar before fast frames are turned off.
            fin_PGB()

            ' Reached only when the scan finishes without a DaqException; the Catch turns fast frames
            ' off otherwise.
            LUCAM_Retour = LucamDisableFastFrames(LUCAM_h_camera)
            If Not LUCAM_Retour Then
                MsgBox(" Pb lors de LucamDisableFastFrames " & vbCr & " Code erreur API : " & LucamGetLastError())
            End If

        Catch ex As DaqException
            ' Only DaqException is handled here. Any other exception leaves the method once the
            ' Finally block has run.
            MsgBox(ex.Message)
            fin_PGB()
            LUCAM_Retour = LucamDisableFastFrames(LUCAM_h_camera)
        Finally
            ' Each task is disposed only if it was created, which covers a failure partway through
            ' channel setup.
            If taskAoX IsNot Nothing Then taskAoX.Dispose()
            If taskAoY IsNot Nothing Then taskAoY.Dispose()
            If taskDo IsNot Nothing Then taskDo.Dispose()
        End Try

        ' Restores the normal cursor after both the success and DAQ-error paths.
        Windows.Forms.Cursor.Current = Cursors.Default              'MousePointer = 1

    End Sub

    ''' <summary>
    ''' Simpler scan without the digital port or the display stop/restart. Camera call failures only
    ''' show a message, and the scan continues. Voltages are (index − start location) × step × a
    ''' fixed pixel-to-volt ratio, with no clamp. The pixel position and a running point count are
    ''' updated before each capture.
    ''' </summary>
    Private Sub Launch_TKD_5()

        Dim i, j As Integer

        'parameter Initialisation
        LUCAM_Nombre_Images = 1
        Dim loc_x = Convert.ToSingle(NUD_location_X.Value) 'Starting location = 0 for the mapping x
        Dim loc_y = Convert.ToSingle(NUD_location_Y.Value) 'Starting location = 0 for the mapping y
        Dim stepszie = CSng(NUD_TKD_stepszie.Value)    'End distance in x
        Dim pointX = CInt(Convert.ToSingle(NUD_TKD_pointX.Value) / stepszie)  'Total point for the mapping x
        Dim pointY = CInt(Convert.ToSingle(NUD_TKD_pointY.Value) / stepszie)  'Total point for the mapping y
        'Initialisation FG1
        Dim Ratio_Pix_Avoltage As Single = 0.0001 'Ratio pixel lumenera to voltage for the generator 1&2
        Dim Addr_port_X As String
        Dim Addr_port_Y As String
        Addr_port_X = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem
        Addr_port_Y = Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.SelectedItem
        Dim volt_stepXmin As Double = Ni_Daq_Ao_Voltage_Min
        Dim volt_stepXmax As Double = Ni_Daq_Ao_Voltage_Max
        'Fin Initialisation FG1


        Windows.Forms.Cursor.Current = Cursors.WaitCursor           'MousePointer = 11

        Dim taskAoX As NationalInstruments.DAQmx.Task = Nothing
        Dim taskAoY As NationalInstruments.DAQmx.Task = Nothing
        Dim taskDO As NationalInstruments.DAQmx.Task = Nothing

        ' Streaming must already be running; the message points the user to 'Take Image'.
        If Not LUCAM_Streaming_en_cours Then
            MsgBox("launch the streaming before, click on 'Take Image'")
            Exit Sub
        End If

        ' A failed read is only reported, and the existing LUCAM_Format_Lu contents are then
        ' modified and applied.
        LUCAM_Retour = LucamGetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
        If Not LUCAM_Retour Then
            MsgBox(" Echec lors de LucamGetFormat" & vbCr & "Code erreur API : " & CStr(LucamGetLastError))
        End If

        LUCAM_Format_Lu.BinningX = Convert.ToInt16(NUD_TKD_binning.Value)
        LUCAM_Format_Lu.BinningY = Convert.ToInt16(NUD_TKD_binning.Value)
        ' Subsampling is fixed at 1 here, so the computed image size is simply width times height.
        LUCAM_Format_Lu.SubSampleX = CInt(1)
        LUCAM_Format_Lu.SubSampleY = CInt(1)
        LUCAM_Format_Lu.X = Convert.ToInt32(NUD_location_X.Value)
        LUCAM_Format_Lu.Y = Convert.ToInt32(NUD_location_Y.Value)
        LUCAM_Format_Lu.Width = Convert.ToInt32(NUD_Location_Kiku_Width.Value)
        LUCAM_Format_Lu.Height = Convert.ToInt32(NUD_Location_Kiku_Height.Value)


        Dim Snapshot As LucamSnapshot
        Snapshot.Exposure = Convert.ToSingle(NUD_TKD_exposure.Value)
        Snapshot.Gain = Convert.ToSingle(NUD_TKD_Gain.Value)
        Snapshot.ExposureDelay = 0.0
        Snapshot.Format = LUCAM_Format_Lu
        Snapshot.Format.PixelFormat = LucamPixelFormat.PF_8     '0: monochrome  1: byr
        Snapshot.GainBlue = 1.0
        Snapshot.GainGrn1 = 1.0
        Snapshot.GainGrn2 = 1.0
        Snapshot.GainRed = 1.0
        Snapshot.Timeout = 3000.0F                        'Default = (UInt32)-1
        Snapshot.StrobeFlags = 0UI                        'Default = (UInt32)0
        Snapshot.StrobeDelay = 10.0F                      'Default = 10.0f
        Snapshot.ShutterType = LucamShutterType.GlobalShutter    'LucamShutterType.GlobalShutter:0 - LucamShutterType.RollingShutter:1

        'Parameters for experts
        Snapshot.ulReserved2 = 0
        Snapshot.flReserved1 = 0.0
        Snapshot.flReserved2 = 0.0

        ' The format is applied while the display keeps streaming, without the stop/start sequence
        ' of the Kikuchi scan.
        LUCAM_Retour = LucamSetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
        If Not LUCAM_Retour Then
            MsgBox(" Echec lors de LucamSetFormat" & vbCr & "Code erreur API : " & CStr(LucamGetLastError))
        End If

        LUCAM_Taille_Image = Snapshot.Format.Width / Snapshot.Format.SubSampleX * (Snapshot.Format.Height / Snapshot.Format.SubSampleY) 'Taille image
        If Snapshot.Format.PixelFormat = LucamPixelFormat.PF_16 Then
            LUCAM_Taille_Image *= 2
        End If

        ' If enabling fast frames fails, the scan still runs after the message.
        LUCAM_Retour = LucamEnableFastFrames(LUCAM_h_camera, Snapshot)
        If Not LUCAM_Retour Then
            MsgBox(" Pb lors de LucamEnableFastFrames " & vbCr & " Code erreur API : " & LucamGetLastError())
        End If

        Try
            ''Initialisation FG1 La carte NI !
            'First Generator
            taskAoX = New NationalInstruments.DAQmx.Task()
            taskAoX.AOChannels.CreateVoltageChannel(Addr_port_X, "aoChannel",
                                        volt_stepXmin, volt_stepXmax,
                                        AOVoltageUnits.Volts)
            'Second Generator
            taskAoY = New NationalInstruments.DAQmx.Task()
            taskAoY.AOChannels.CreateVoltageChannel(Addr_port_Y, "aoChannel",
                                        volt_stepXmin, volt_stepXmax,
                                        AOVoltageUnits.Volts)
            'Third Generator
            taskDO = New NationalInstruments.DAQmx.Task()

            'First Generator
            Dim writerAoX As AnalogSingleChannelWriter = New AnalogSingleChannelWriter(taskAoX.Stream)
            'Second Generator
            Dim writerAoY As AnalogSingleChannelWriter = New AnalogSingleChannelWriter(taskAoY.Stream)

            'initialisation FG initial position
            LUCAM_Ix = 0
            For i = 0 To pointX - 1                            'For counter = 1 To number of points
                'First Generator
                writerAoX.WriteSingleSample(True, Convert.ToDouble((i - loc_x) * stepszie * Ratio_Pix_Avoltage))   'Calculate the next Xstart point taking into account the stepsize of X
                For j = 0 To pointY - 1                        'For counter = 1 To number of points
                    'Second Generator
                    writerAoY.WriteSingleSample(True, Convert.ToDouble((j - loc_y) * stepszie * Ratio_Pix_Avoltage))   'Calculate the next Y point taking into account the stepsize

                    ' Pixel position of the point, set before capture. With step 2 and loc 5,
                    ' index 3 gives 3 × 2 + 5 = 11.
                    Mapping_X = CInt(i * stepszie + loc_x)
                    Mapping_Y = CInt(j * stepszie + loc_y)
                    ' After a full scan this equals pointX × pointY.
                    LUCAM_Ix += 1

                    'mapping position of the point with the label
                    If pointX > 100 Then
                        If i Mod 10 = 0 AndAlso j Mod 10 = 0 Then
                            Lbl_Retour.Text = i.ToString & " _ " & j.ToString
                        End If
                    Else
                        Lbl_Retour.Text = i.ToString & " _ " & j.ToString
                    End If
                    'Acquisition folder
                    Dim gamma As Single = Nothing
                    ' Always uses the single-frame capture, whatever the frame count control says.
                    Capture_Image_FastFrame(i, j, gamma)

                    Application.DoEvents()
                Next
            Next

            ' Fast frames are turned off on normal completion. The Catch does the same after a DAQ
            ' error.
            LUCAM_Retour = LucamDisableFastFrames(LUCAM_h_camera)
            If Not LUCAM_Retour Then
                MsgBox(" Pb lors de LucamDisableFastFrames " & vbCr & " Code erreur API : " & LucamGetLastError())
            End If

        Catch ex As DaqException
            MsgBox(ex.Message)
            LUCAM_Retour = LucamDisableFastFrames(LUCAM_h_camera)
        Finally
            ' Disposes the tasks that were created, whether the scan finished or failed.
            If taskAoX IsNot Nothing Then taskAoX.Dispose()
            If taskAoY IsNot Nothing Then taskAoY.Dispose()
            If taskDO IsNot Nothing Then taskDO.Dispose()
        End Try

        Windows.Forms.Cursor.Current = Cursors.Default              'MousePointer = 1

    End Sub

End Class

' Drives a two-axis voltage raster scan through National Instruments DAQmx analog outputs while
' capturing a Lumenera camera frame at each point, then builds an image from the per-point values.
' Launch_TKD_test first reconfigures the camera (window, binning, sub-sampling, exposure, gain)
' and enables fast-frame capture. It then creates X and Y analog output tasks plus an 8-line
' digital output task. X is the outer loop and Y the inner, so Y sweeps fully for each X step.
' Afterwards the grid is flipped, saved as a raw binary file and a 32-bit TIFF, flattened into
' Data_Image_1D and drawn into PictureBox_Image. Launch_TKD_test_test runs the same output
' sequence and post-processing with no camera capture.
Option Strict Off
Option Explicit On
Imports System.Environment
Imports Accord.Imaging
Imports Accord.Math
Imports Lumenera.USB.dll
Imports NationalInstruments.DAQmx
Partial Public Class Orange
    Inherits System.Windows.Forms.Form

#Region "Declaration : Camera"
    ' To call DLL in 64 bits mode, we must create and x64 bin
    'Detail of Streaming
#End Region

#Region "Acquisition TKD"
    ''' <summary>
    ''' Grid size comes from NUD_TKD_pointX, and the voltage range comes from Ni_Daq_Ao_Voltage_Min
    ''' and Ni_Daq_Ao_Voltage_Max. The camera handle, DAQ channel names, correction factors and
    ''' workingdir are read from form-level state.
    ''' </summary>
    Private Sub Launch_TKD_test()

        Dim Pas_X As Double
        Dim Pas_Y As Double
        Dim Start_X As Double
        Dim Start_Y As Double
        Dim Full_X As Integer
        Dim Full_Y As Integer
        Dim XDir As Integer
        Dim YDir As Integer
        Dim TabDataRAW(,) As Single
        Dim Camera_File As Integer
        Dim Cam_bmp As Bitmap
        Dim Cam_g As Graphics
        Dim bmp_copy As Bitmap
        Dim rect1 As RectangleF
        Dim IndexData As Integer
        Dim ImageMin As Single
        Dim ImageMax As Single
        Dim Couleur As Integer
        Dim DO_Channel As String


        'Can be changed
        LUCAM_Nombre_Images = 1

        ' With Option Strict Off, the product Ratio_XY * Full_X is converted implicitly to
        ' Integer, so a fractional result is rounded. For example, 100 points with Ratio_XY 0.5
        ' give 50 rows.
        Full_X = NUD_TKD_pointX.Value
        Full_Y = Ratio_XY * Full_X
        DO_Channel = Device_ID & "/port0/line0:7"

        Start_X = Ni_Daq_Ao_Voltage_Min
        Start_Y = Ni_Daq_Ao_Voltage_Min
        ' The span is divided by the point count, not the count minus one, so the last sample
        ' stops one step short of the maximum. With a -5..5 V range and 100 points, Pas_X is 0.1
        ' and X runs from -5.0 to 4.9 V.
        Pas_X = (Ni_Daq_Ao_Voltage_Max - Ni_Daq_Ao_Voltage_Min) / NUD_TKD_pointX.Value

        ' This replaces the Start_Y assigned above. The Y origin is the minimum scaled by
        ' Ratio_XY, while Pas_Y keeps the X step. With ratio 0.5 and the range above, Y starts at
        ' -2.5 V and moves in 0.1 V steps over 50 rows, ending at 2.4 V.
        Start_Y = Ni_Daq_Ao_Voltage_Min * Ratio_XY
        Pas_Y = (Ni_Daq_Ao_Voltage_Max - Ni_Daq_Ao_Voltage_Min) / NUD_TKD_pointX.Value

        Cursor.Current = Cursors.WaitCursor
        Dim Ao_voltageX As Double
        Dim Ao_voltageY As Double
        Dim taskAOx As NationalInstruments.DAQmx.Task = Nothing
        Dim taskAOy As NationalInstruments.DAQmx.Task = Nothing
        Dim taskDOy As NationalInstruments.DAQmx.Task = Nothing

        'LUCAM Pre-Streaming Step
        If LUCAM_Streaming_en_cours = False Then
            ' The streaming flag is read again after CameraTKDStart. If it is still False, the
            ' method leaves before any format change or DAQ task is made.
            CameraTKDStart()
            If LUCAM_Streaming_en_cours = False Then
                MsgBox("Could not start the LUCAM cam.")
                Exit Sub
            End If

        End If


        LUCAM_Retour = LucamGetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
        ' A failed LucamGetFormat call only shows a message. The scan carries on regardless.
        If LUCAM_Retour = False Then MsgBox("" & " Echec lors de LucamGetFormat" & vbCr & _
        "Code erreur API : " & LucamGetLastError())


        ' The format read from the camera is kept as the base. Only binning, sub-sampling and the
        ' capture window are replaced from the TKD controls, so other format fields keep the
        ' values the camera reported.
        LUCAM_Format_Lu.BinningX = NUD_TKD_binning.Value
        LUCAM_Format_Lu.BinningY = NUD_TKD_binning.Value
        LUCAM_Format_Lu.SubSampleX = NUD_TKD_Sub_Sampling.Value
        LUCAM_Format_Lu.SubSampleY = NUD_TKD_Sub_Sampling.Value
        LUCAM_Format_Lu.X = NUD_Location_Kiku_X.Value
        LUCAM_Format_Lu.Y = NUD_Location_Kiku_Y.Value
        LUCAM_Format_Lu.Width = NUD_Location_Kiku_Width.Value
        LUCAM_Format_Lu.Height = NUD_Location_Kiku_Height.Value

        'LUCAM_Snapshot_Lu
        Dim LUCAM_Snapshot_Lu As LucamSnapshot
        LUCAM_Snapshot_Lu.Exposure = NUD_TKD_exposure.Value
        LUCAM_Snapshot_Lu.Gain = NUD_TKD_Gain.Value
        LUCAM_Snapshot_Lu.ExposureDelay = 0
        LUCAM_Snapshot_Lu.Format = LUCAM_Format_Lu 'app
        ' The 8-bit pixel format is set on the snapshot's format after LUCAM_Format_Lu has been
        ' assigned to it.
        LUCAM_Snapshot_Lu.Format.PixelFormat = LucamPixelFormat.PF_8 ' Lucam.format PF_8 = 8 bits
        ' Unit colour gains keep every colour channel at the same weight.
        LUCAM_Snapshot_Lu.GainBlue = 1
        LUCAM_Snapshot_Lu.GainGrn1 = 1
        LUCAM_Snapshot_Lu.GainGrn2 = 1
        LUCAM_Snapshot_Lu.GainRed = 1
        LUCAM_Snapshot_Lu.Timeout = 3000.0
        LUCAM_Snapshot_Lu.StrobeFlags = 0
        LUCAM_Snapshot_Lu.StrobeDelay = 10.0 ' msec
        LUCAM_Snapshot_Lu.ShutterType = LucamShutterType.GlobalShutter
        LUCAM_Snapshot_Lu.ulReserved2 = 0
        LUCAM_Snapshot_Lu.flReserved1 = 0
        LUCAM_Snapshot_Lu.flReserved2 = 0

        ' The stream is stopped before LucamSetFormat and restarted after it. If SetFormat fails,
        ' display is restarted before the method leaves, so the preview in PictureBox_Kiku_Complet
        ' is not left stopped.
        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, PictureBox_Kiku_Complet.Handle)
        If LUCAM_Retour = False Then MsgBox("" & " Echec lors de LucamStreamVideoControl(..Stop..)" & vbCr & _
        "Code erreur API : " & LucamGetLastError())
        LUCAM_Retour = LucamSetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
        If LUCAM_Retour = False Then
            MsgBox("" & " Echec lors de LucamSetFormat" & vbCr & _
            "Code erreur API : " & LucamGetLastError())
            LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_DISPLAY, PictureBox_Kiku_Complet.Handle)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_DISPLAY, PictureBox_Kiku_Complet.Handle)
        If LUCAM_Retour = False Then MsgBox("" & " Echec lors de LucamStreamVideoControl(..Start..)" & vbCr & _
        "Code erreur API : " & LucamGetLastError())

        ' Frame size is width/sub-sampling times height/sub-sampling. For example, a 640x480
        ' window with sub-sampling 2 gives 320 * 240 = 76800. The value is doubled when the format
        ' code equals 1.
        LUCAM_Taille_Image = (LUCAM_Snapshot_Lu.Format.Width / LUCAM_Snapshot_Lu.Format.SubSampleX * (LUCAM_Snapshot_Lu.Format.Height / LUCAM_Snapshot_Lu.Format.SubSampleY))
        If LUCAM_Snapshot_Lu.Format.PixelFormat = 1 Then LUCAM_Taille_Image = LUCAM_Taille_Image * 2

        ' Fast frames stay enabled for the whole scan and are disabled after the loop
        ' completes or when a DAQ error stops it.
        LUCAM_Retour = LucamEnableFastFrames(LUCAM_h_camera, LUCAM_Snapshot_Lu)
        ' A failure here happens before any DAQ task exists, so the cursor is the only thing
        ' restored before leaving.
        If LUCAM_Retour = False Then
            MsgBox("" & " Pb lors de LucamEnableFastFrames " & vbCr & _
            " Code erreur API : " & LucamGetLastError())
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Try
            ' Create the analog and digital output tasks.
            taskAOx = New NationalInstruments.DAQmx.Task()
            ' Both voltage channels are declared with Start_X as minimum and Ni_Daq_Ao_Voltage_Max
            ' as maximum; the Y channel reuses the X bounds.
            taskAOx.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_X, "aoChannel", Start_X, _
              Ni_Daq_Ao_Voltage_Max, _
              AOVoltageUnits.Volts)
            taskAOy = New NationalInstruments.DAQmx.Task()
            taskAOy.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_Y, "aoChannel", Start_X, _
              Ni_Daq_Ao_Voltage_Max, _
              AOVoltageUnits.Volts)
            taskDOy = New NationalInstruments.DAQmx.Task()
            taskDOy.DOChannels.CreateChannel(DO_Channel, "DoChannel", _
              ChannelLineGrouping.OneChannelForAllLines)

            'Verify the task when starting the program
            taskAOx.Control(TaskAction.Verify)
            ' Verifying all three tasks before any sample is written makes a bad channel name or
            ' range raise DaqException here, which the Catch below handles.
            taskAOy.Control(TaskAction.Verify)
            taskDOy.Control(TaskAction.Verify)

            'Perform action of TKD
            Dim writer As New AnalogSingleChannelWriter(taskAOx.Stream)
            Dim writer1 As New AnalogSingleChannelWriter(taskAOy.Stream)
            Dim writerDOy As New DigitalSingleChannelWriter(taskDOy.Stream)
            debut_PGB("Scanning in Progress", 0, 0)

            ' LUCAM_Ix is form-level state and is reset to 0 before the first capture of this
            ' scan.
            LUCAM_Ix = 0

            Dim DOy_values(7) As Boolean
            ' A new Boolean array is all False, so this drives all eight lines low. The method
            ' then pauses 600 ms before the first point is written.
            writerDOy.WriteSingleSampleMultiLine(True, DOy_values)
            Threading.Thread.Sleep(600)
            ' The array is indexed (X, Y). ReDim zero-fills it, so any cell that no capture writes
            ' stays 0.
            ReDim TabDataRAW(Full_X - 1, Full_Y - 1)
            'Init

            For XDir = 0 To Full_X - 1
                active_PGB(XDir, Full_X - 1, 0, 0)
                ' Each X voltage is the linear position times Facteur_Cor_X, then clamped to the
                ' DAQ range. A factor above 1 therefore saturates the last columns at
                ' Ni_Daq_Ao_Voltage_Max instead of going past it.
                Ao_voltageX = CSng(XDir) * Pas_X + Start_X
                Ao_voltageX = Ao_voltageX * Facteur_Cor_X
                Ao_voltageX = Math.Min(Ao_voltageX, Ni_Daq_Ao_Voltage_Max)
                Ao_voltageX = Math.Max(Ao_voltageX, Ni_Daq_Ao_Voltage_Min)
                ' autoStart True applies the sample as soon as it is written. The X position is
                ' set once per column, before its Y sweep.
                writer.WriteSingleSample(True, Ao_voltageX)

                For YDir = 0 To Full_Y - 1
                    Ao_voltageY = CSng(YDir) * Pas_Y + Start_Y
                    Ao_voltageY = Ao_voltageY * Facteur_Cor_Y
                    ' The Y clamp uses Start_Y and Ni_Daq_Ao_Voltage_Max * Ratio_XY as bounds, so
                    ' it follows the ratio-scaled Y range rather than the raw DAQ range.
                    Ao_voltageY = Math.Min(Ao_voltageY, Ni_Daq_Ao_Voltage_Max * Ratio_XY)
                    Ao_voltageY = Math.Max(Ao_voltageY, Start_Y)
                    writer1.WriteSingleSample(True, Ao_voltageY)

                    ' Above 100 columns, the label refreshes only where both indices are multiples
                    ' of 10, which is one point in 100. Smaller grids refresh at every point.
                    If Full_X > 100 Then
                        If XDir Mod 10 = 0 And YDir Mod 10 = 0 Then
                            Lbl_Retour.Text = XDir.ToString + " _ " + YDir.ToString

                        End If
                    Else

                        Lbl_Retour.Text = XDir.ToString + " _ " + YDir.ToString

                    End If

                    'READ 1 FRAME
                    If NUD_TKD_Frames.Value > 1 Then
                        ' NUD_TKD_Frames decides between multi-frame summing and single-frame
                        ' capture. Either routine receives the grid indices and the TabDataRAW
                        ' cell for the current point.
                        Capture_Sum_FastFrame_Multi(XDir, YDir, TabDataRAW(XDir, YDir))
                    Else
                        Capture_Sum_FastFrame(XDir, YDir, TabDataRAW(XDir, YDir))

                    End If

                    ' DoEvents lets the form repaint the label and progress bar and process input
                    ' between points, since the scan otherwise blocks the UI thread.
                    Application.DoEvents()
                Next

            Next

            'Clearing DO channel 1 bit so as to turn on light command acq
            DOy_values = {True, False, False, False, False, False, False, False}
            writerDOy.WriteSingleSampleMultiLine(True, DOy_values)

            fin_PGB()

            ' Fast frames are disabled here after a normal scan. A DaqException raised earlier
            ' reaches the Catch, which disables them instead.
            LUCAM_Retour = LucamDisableFastFrames(LUCAM_h_camera)
            If LUCAM_Retour = False Then MsgBox("" & " Pb lors de LucamDisableFastFrames " & vbCr & _
            " Code erreur API : " & LucamGetLastError())

            'Need to mirror horizontally
            Dim TabDataCOR2(,) As Single
            ' The two passes reverse X and then Y, which amounts to a 180-degree rotation: cell
            ' (0,0) ends up with the raw sample from (Full_X-1, Full_Y-1). A second buffer is used
            ' because an in-place copy would overwrite values not yet read.
            ReDim TabDataCOR2(Full_X - 1, Full_Y - 1)

            For XDir = 0 To Full_X - 1
                For YDir = 0 To Full_Y - 1
                    TabDataCOR2(XDir, YDir) = TabDataRAW(Full_X - 1 - XDir, YDir)
                Next
            Next
            For XDir = 0 To Full_X - 1
                For YDir = 0 To Full_Y - 1
                    TabDataRAW(XDir, YDir) = TabDataCOR2(XDir, Full_Y - 1 - YDir)
                Next
            Next

            'Save the Raw


            Camera_File = FreeFile()
            ' The file name carries the grid dimensions, for example raw_Camera_100_50.dat, since
            ' the binary file holds only the Single samples.
            FileOpen(Camera_File, workingdir & "\raw_Camera_" & Full_X.ToString & "_" & Full_Y.ToString & ".dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(Camera_File, TabDataRAW)
            FileClose(Camera_File)

            Save_TIF(workingdir & "\Image_Camera.tif", Full_X, Full_Y, 32, TabDataRAW)

            'Create an image
            Cam_bmp = New Bitmap(PictureBox_Image.Width, PictureBox_Image.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Cam_g = Graphics.FromImage(Cam_bmp)
            bmp_copy = New Bitmap(Full_X, Full_Y)
            rect1 = Cam_g.VisibleClipBounds
            'Init Data_Image_1D from array 

            ReDim Data_Image_1D((Full_X * Full_Y) - 1)
            IndexData = -1
            'Convert Tab to 1D Array
            For YDir = 0 To Full_Y - 1
                For XDir = 0 To Full_X - 1
                    IndexData += 1
                    Data_Image_1D(IndexData) = TabDataRAW(XDir, YDir)
                Next
            Next
            'determine min and max of table data
            ImageMin = Matrix.Min(Data_Image_1D)
            ImageMax = Matrix.Max(Data_Image_1D)

            bmp_copy.Dispose()
            ' Couleur is never assigned in this method, so its default of 0 is passed.
            bmp_copy = Faitunecarto(Data_Image_1D, rect1.Width, rect1.Height, Full_X, Full_Y, Couleur, colorbar_Orange_Image, ImageMin, ImageMax, "")
            Cam_g.DrawImage(bmp_copy, 0, 0)
            Cam_g.Dispose()
            PictureBox_Image.Visible = True
            PictureBox_Image.Image = Cam_bmp

        Catch exp As DaqException
            ' Only DaqException is handled here: it closes the progress bar, shows the message and
            ' disables fast frames. Other exception types propagate once the Finally block has
            ' disposed the tasks.
            fin_PGB()
            MsgBox(exp.Message)
            LucamDisableFastFrames(LUCAM_h_camera)
        Finally
            ' Each task that was created is disposed whether the scan finished or failed, which
            ' frees its DAQ channels for the next run.
            If taskAOx IsNot Nothing Then
                taskAOx.Dispose()

            End If
            If taskAOy IsNot Nothing Then
                taskAOy.Dispose()
            End If
            If taskDOy IsNot Nothing Then
                taskDOy.Dispose()
            End If
        End Try
        ' This line runs only when no exception escapes the Try block.
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs the same DAQ output sequence, flip, file output and rendering as Launch_TKD_test, but
    ''' touches no camera and captures nothing. TabDataRAW therefore keeps its zero fill, and the
    ''' saved files and image hold only zeros.
    ''' </summary>
    Private Sub Launch_TKD_test_test()

        Dim Pas_X As Double
        Dim Pas_Y As Double
        Dim Start_X As Double
        Dim Start_Y As Double
        Dim Full_X As Integer
        Dim Full_Y As Integer
        Dim XDir As Integer
        Dim YDir As Integer
        Dim TabDataRAW(,) As Single
        Dim TabDataCOR(,) As Single  'temp Array to rotate image
        Dim Camera_File As Integer
        Dim Cam_bmp As Bitmap
        Dim Cam_g As Graphics
        Dim bmp_copy As Bitmap
        Dim rect1 As RectangleF
        Dim IndexData As Integer
        Dim ImageMin As Single
        Dim ImageMax As Single
        Dim Couleur As Integer
        Dim DO_Channel As String

        'Can be changed
        LUCAM_Nombre_Images = 1


        Full_X = NUD_TKD_pointX.Value
        Full_Y = Ratio_XY * Full_X
        DO_Channel = Device_ID & "/port0/line0:7"

        Start_X = Ni_Daq_Ao_Voltage_Min
        Start_Y = Ni_Daq_Ao_Voltage_Min
        Pas_X = (Ni_Daq_Ao_Voltage_Max - Ni_Daq_Ao_Voltage_Min) / NUD_TKD_pointX.Value

        ' This repeats the assignments above. Start_X and Start_Y end as the minimum and the
        ' minimum times Ratio_XY.
        Start_X = Ni_Daq_Ao_Voltage_Min
        Start_Y = Ni_Daq_Ao_Voltage_Min * Ratio_XY
        Pas_Y = (Ni_Daq_Ao_Voltage_Max - Ni_Daq_Ao_Voltage_Min) / NUD_TKD_pointX.Value

        Cursor.Current = Cursors.WaitCursor
        Dim Ao_voltageX As Double
        Dim Ao_voltageY As Double
        Dim taskAOx As NationalInstruments.DAQmx.Task = Nothing
        Dim taskAOy As NationalInstruments.DAQmx.Task = Nothing
        Dim taskDOy As NationalInstruments.DAQmx.Task = Nothing

        Try
            ' Create the analog and digital output tasks.
            taskAOx = New NationalInstruments.DAQmx.Task()
            taskAOx.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_X, "aoChannel", Start_X, _
              Ni_Daq_Ao_Voltage_Max, _
              AOVoltageUnits.Volts)
            taskAOy = New NationalInstruments.DAQmx.Task()
            taskAOy.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_Y, "aoChannel", Start_X, _
              Ni_Daq_Ao_Voltage_Max, _
              AOVoltageUnits.Volts)
            taskDOy = New NationalInstruments.DAQmx.Task()
            taskDOy.DOChannels.CreateChannel(DO_Channel, "DoChannel", _
              ChannelLineGrouping.OneChannelForAllLines)

            'Verify the task when starting the program
            taskAOx.Control(TaskAction.Verify)
            taskAOy.Control(TaskAction.Verify)
            taskDOy.Control(TaskAction.Verify)

            'Perform action of TKD
            Dim writer As New AnalogSingleChannelWriter(taskAOx.Stream)
            Dim writer1 As New AnalogSingleChannelWriter(taskAOy.Stream)
            Dim writerDOy As New DigitalSingleChannelWriter(taskDOy.Stream)
            debut_PGB("Scanning in Progress", 0, 0)

            LUCAM_Ix = 0

            Dim DOy_values(7) As Boolean
            writerDOy.WriteSingleSampleMultiLine(True, DOy_values)
            Threading.Thread.Sleep(600)
            ReDim TabDataRAW(Full_X - 1, Full_Y - 1)
            'Init

            For XDir = 0 To Full_X - 1
                active_PGB(XDir, Full_X - 1, 0, 0)
                Ao_voltageX = CSng(XDir) * Pas_X + Ni_Daq_Ao_Voltage_Min
                Ao_voltageX = Ao_voltageX * Facteur_Cor_X
                Ao_voltageX = Math.Min(Ao_voltageX, Ni_Daq_Ao_Voltage_Max)
                Ao_voltageX = Math.Max(Ao_voltageX, Ni_Daq_Ao_Voltage_Min)
                writer.WriteSingleSample(True, Ao_voltageX)

                For YDir = 0 To Full_Y - 1
                    ' The Y origin is computed inline and equals Start_Y. The clamp here uses the
                    ' unscaled Ni_Daq_Ao_Voltage_Min..Max range, not the ratio-scaled bounds used
                    ' in Launch_TKD_test.
                    Ao_voltageY = CSng(YDir) * Pas_Y + Ni_Daq_Ao_Voltage_Min * Ratio_XY
                    Ao_voltageY = Ao_voltageY * Facteur_Cor_Y
                    Ao_voltageY = Math.Min(Ao_voltageY, Ni_Daq_Ao_Voltage_Max)
                    Ao_voltageY = Math.Max(Ao_voltageY, Ni_Daq_Ao_Voltage_Min)
                    writer1.WriteSingleSample(True, Ao_voltageY)

                    If Full_X > 100 Then
                        If XDir Mod 10 = 0 And YDir Mod 10 = 0 Then
                            Lbl_Retour.Text = XDir.ToString + " _ " + YDir.ToString

                        End If
                    Else

                        Lbl_Retour.Text = XDir.ToString + " _ " + YDir.ToString

                    End If

                    ' No capture happens at each point; only the output voltages and the label
                    ' change.
                    Application.DoEvents()
                Next

            Next

            'Clearing DO channel 1 bit so as to turn on light command acq
            DOy_values = {True, False, False, False, False, False, False, False}
            writerDOy.WriteSingleSampleMultiLine(True, DOy_values)

            fin_PGB()

            'Need to mirror horizontally
            ReDim TabDataCOR(Full_X - 1, Full_Y - 1)

            For XDir = 0 To Full_X - 1
                For YDir = 0 To Full_Y - 1
                    ' This is the same two-pass X-then-Y reversal as in Launch_TKD_test, with
                    ' TabDataCOR as the temporary buffer.
                    TabDataCOR(XDir, YDir) = TabDataRAW(Full_X - 1 - XDir, YDir)
                Next
            Next
            For XDir = 0 To Full_X - 1
                For YDir = 0 To Full_Y - 1
                    TabDataRAW(XDir, YDir) = TabDataCOR(XDir, Full_Y - 1 - YDir)
                Next
            Next

            'Save the Raw


            Camera_File = FreeFile()
            FileOpen(Camera_File, workingdir & "\raw_Camera_" & Full_X.ToString & "_" & Full_Y.ToString & ".dat", OpenMode.Binary, OpenAccess.Write)
            FilePut(Camera_File, TabDataRAW)
            FileClose(Camera_File)

            Save_TIF(workingdir & "\Image_Camera.tif", Full_X, Full_Y, 32, TabDataRAW)

            'Create an image
            Cam_bmp = New Bitmap(PictureBox_Image.Width, PictureBox_Image.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Cam_g = Graphics.FromImage(Cam_bmp)
            bmp_copy = New Bitmap(Full_X, Full_Y)
            rect1 = Cam_g.VisibleClipBounds
            'Init Data_Image_1D from array 

            ReDim Data_Image_1D((Full_X * Full_Y) - 1)
            IndexData = -1
            'Convert Tab to 1D Array
            For YDir = 0 To Full_Y - 1
                For XDir = 0 To Full_X - 1
                    IndexData += 1
                    Data_Image_1D(IndexData) = TabDataRAW(XDir, YDir)
                Next
            Next
            'determine min and max of table data
            ImageMin = Data_Image_1D.AsParallel().Min()
            ImageMax = Data_Image_1D.AsParallel().Max()

            ' NumericUpDown.Value throws ArgumentOutOfRangeException outside the control's
            ' Minimum..Maximum. The DaqException handler does not catch that exception.
            NUD_Image_Min.Value = ImageMin
            NUD_Image_Max.Value = ImageMax

            bmp_copy.Dispose()
            bmp_copy = Faitunecarto(Data_Image_1D, rect1.Width, rect1.Height, Full_X, Full_Y, Couleur, colorbar_Orange_Image, ImageMin, ImageMax, "")
            Cam_g.DrawImage(bmp_copy, 0, 0)
            Cam_g.Dispose()
            PictureBox_Image.Visible = True
            PictureBox_Image.Image = Cam_bmp

        Catch exp As DaqException
            ' No fast-frame state exists in this method, so the handler only closes the progress
            ' bar and shows the message.
            fin_PGB()
            MsgBox(exp.Message)
        Finally
            If taskAOx IsNot Nothing Then
                taskAOx.Dispose()

            End If
            If taskAOy IsNot Nothing Then
                taskAOy.Dispose()
            End If
            If taskDOy IsNot Nothing Then
                taskDOy.Dispose()
            End If
        End Try
        Cursor.Current = Cursors.Default


    End Sub
#End Region

End Class

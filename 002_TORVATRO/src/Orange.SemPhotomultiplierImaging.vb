Imports NationalInstruments.DAQmx

Partial Public Class Orange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slow mode: for each pixel it sets X and Y, runs one finite acquisition of samplesPerChan
    ''' samples at sampleRate and stores their sum, so pixel values grow with samplesPerChan rather
    ''' than being averages.
    ''' </summary>
    Private Sub Prend_Image_MEB_PM_Slow_Integration()
        Dim temp_PM As Double

        Dim Image_X_possible As Integer
        Dim Image_Y_possible As Integer
        Dim Ni_Daq_ao_Step As Double

        Dim chan_E As String

        Image_X_possible = Convert.ToInt32(NUD_TKD_pointX.Value)
        ' CInt rounds half to even, so a Ratio_XY of 0.5 with 101 X points gives 50 rows.
        Image_Y_possible = CInt(Ratio_XY * Image_X_possible)

        ' The range is divided by the point count, not count minus one, so the last column stops
        ' one step short of the maximum: with -5..5 V and 100 points the step is 0.1 V and X runs
        ' from -5 to 4.9 V. Rows reuse this step, so Y spans about Ratio_XY times the range. A
        ' count of zero gives an infinite step (Double division) and empty arrays, so no loop
        ' runs.
        Ni_Daq_ao_Step = (Ni_Daq_Ao_Voltage_Max - Ni_Daq_Ao_Voltage_Min) / Image_X_possible

        ' All eight lines of port 0 form one channel, so each write below sets them together from
        ' an eight-element Boolean array.
        chan_E = Device_ID & "/port0/line0:7"

        Cursor.Current = Cursors.WaitCursor

        Try
            ' Disposes any tasks an earlier scan left in the shared fields and clears runningTask
            ' before the new tasks claim the same physical channels.
            StopTask()
            myTask_X = New Task
            myTask_X.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_X, "ao0Channel", Ni_Daq_Ao_Voltage_Min, Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)
            myTask_X.Control(TaskAction.Commit)

            myTask_Y = New Task
            myTask_Y.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_Y, "ao1Channel", Ni_Daq_Ao_Voltage_Min, Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)
            myTask_Y.Control(TaskAction.Commit)

            myTask_E = New Task
            myTask_E.DOChannels.CreateChannel(chan_E, "DoChannel", ChannelLineGrouping.OneChannelForAllLines)
            myTask_E.Control(TaskAction.Commit)

            myTask_PM = New Task

            myTask_PM.AIChannels.CreateVoltageChannel(Canaux_Physiques_input, "ai0Channel", AITerminalConfiguration.Differential, Ni_Daq_Ai_Voltage_Min, Ni_Daq_Ai_Voltage_Max, AIVoltageUnits.Volts)
            ' The task is never started explicitly, so each ReadWaveform below runs one finite
            ' acquisition of samplesPerChan samples at sampleRate.
            myTask_PM.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, samplesPerChan)
            myTask_PM.Control(TaskAction.Commit)

            ' Create analog and digital writers to simplify writing data to the task
            Dim writer_X As New AnalogSingleChannelWriter(myTask_X.Stream)
            Dim writer_Y As New AnalogSingleChannelWriter(myTask_Y.Stream)
            Dim reader_PM As New AnalogMultiChannelReader(myTask_PM.Stream)
            Dim writer_E As New DigitalSingleChannelWriter(myTask_E.Stream)

            writer_E.WriteSingleSampleMultiLine(True, New Boolean() {False, False, False, False, False, False, False, False})

            ' Write the Output before starting the task
            Dim data_image_XY(Image_X_possible - 1, Image_Y_possible - 1) As Double

            ' Affiche une fenetre avec barre de progression
            debut_PGB("Scanning in Progress", 0, 0)

            ' The outer loop sets X once per column, scaled by Facteur_Cor_X; the inner loop then
            ' walks every row at that X.
            For i = 0 To Image_X_possible - 1 Step 1
                active_PGB(i, Image_X_possible - 1, 0, 0)

                writer_X.WriteSingleSample(True, (Convert.ToDouble(i) * Ni_Daq_ao_Step + Ni_Daq_Ao_Voltage_Min) * Facteur_Cor_X)
                For j = 0 To Image_Y_possible - 1 Step 1

                    ' Y starts at Ni_Daq_Ao_Voltage_Min times Ratio_XY, so with -5..5 V, a ratio
                    ' of 0.5 and a 0.1 V step the rows run from -2.5 to 2.4 V before Facteur_Cor_Y
                    ' is applied.
                    writer_Y.WriteSingleSample(True, (Convert.ToDouble(j) * Ni_Daq_ao_Step + Ni_Daq_Ao_Voltage_Min * Ratio_XY) * Facteur_Cor_Y)

                    temp_PM = 0
                    ' datas(0) is the task's only channel; summing its samples gives the pixel,
                    ' for example 100 samples of 0.02 V store 2.0.
                    Dim datas = reader_PM.ReadWaveform(samplesPerChan)
                    For ii As Integer = 0 To datas(0).Samples.Count - 1
                        temp_PM += datas(0).Samples(ii).Value
                    Next
                    data_image_XY(i, j) = temp_PM

                Next

                ' Runs once per column on the UI thread, letting the progress window repaint; the
                ' form gets no other chance to process events while a column is scanned.
                Application.DoEvents()
            Next

            writer_E.WriteSingleSampleMultiLine(True, New Boolean() {True, False, False, False, False, False, False, False})

            ' The intermediate array is Single, so the Double sums are rounded to single precision
            ' here.
            Dim data_image_XY_2(Image_X_possible - 1, Image_Y_possible - 1) As Single

            ' The first pass mirrors columns and the second mirrors rows, which together rotate
            ' the image 180 degrees: with 3 columns and 2 rows the value read at (0,0) ends at
            ' (2,1).
            For i = 0 To Image_X_possible - 1 Step 1
                For j = 0 To Image_Y_possible - 1 Step 1
                    data_image_XY_2(i, j) = data_image_XY(Image_X_possible - 1 - i, j)
                Next
            Next

            For i = 0 To Image_X_possible - 1 Step 1
                For j = 0 To Image_Y_possible - 1 Step 1
                    data_image_XY(i, j) = data_image_XY_2(i, Image_Y_possible - 1 - j)
                Next
            Next

            Dim Image_PM_MEB As Integer = FreeFile()
            ' The name carries the pixel counts, for example raw_PM_Very_Slow_100_50.dat for 100
            ' by 50 points.
            Dim file As String = workingdir & "\raw_PM_Very_Slow_" & Image_X_possible.ToString & "_" & Image_Y_possible.ToString & ".dat"

            Dim data_image(Image_X_possible - 1, Image_Y_possible - 1) As Single

            ReDim Data_Image_1D(Image_X_possible * Image_Y_possible - 1)
            FileOpen(Image_PM_MEB, file, OpenMode.Binary, OpenAccess.Write)

            ' Starts at -1 because it is incremented before each store, so the first pixel lands
            ' at index 0.
            Dim pt_1D As Integer = -1

            ' Row-major order: all X of row 0, then row 1, so pixel (iX, iY) is element iY*X + iX
            ' in both the file and Data_Image_1D; the file holds one 4-byte Single per pixel with
            ' no header.
            For iY = 0 To Image_Y_possible - 1 Step 1

                For iX = 0 To Image_X_possible - 1 Step 1
                    FilePut(Image_PM_MEB, CSng(data_image_XY(iX, iY)))
                    data_image(iX, iY) = data_image_XY(iX, iY)
                    pt_1D += 1
                    Data_Image_1D(pt_1D) = data_image(iX, iY)

                Next
            Next

            FileClose(Image_PM_MEB)

            ' The TIF name is fixed, unlike the size-stamped .dat name.
            Save_TIF(workingdir & "\Image_PM_Very_Slow.tif", Image_X_possible, Image_Y_possible, 32, data_image)

            ' Minimum and maximum of the flat buffer set the display range for both the
            ' NumericUpDown controls and Redraw_Image.
            Dim minValue = Data_Image_1D.AsParallel.Min()
            Dim maxValue = Data_Image_1D.AsParallel.Max()

            ' Each control's Minimum..Maximum must contain these values, since NumericUpDown
            ' throws on an out-of-range Value.
            NUD_Image_Min.Value = minValue
            NUD_Image_Max.Value = maxValue

            Call Redraw_Image(PictureBox_Image, Image_X_possible, Image_Y_possible, minValue, maxValue)

            fin_PGB()

            Dim chaine1 As String = "The image is stored in the folder: " & vbCr & workingdir

            Dim BOX As MessageBox = New MessageBox(chaine1, False, False, "info")
            ' Both cases are empty; the dialog only reports where the files went.
            Select Case BOX.ShowDialog()
                Case DialogResult.Yes
                Case DialogResult.No
            End Select

        Catch ex As DaqException
            ' Only DAQmx errors are handled; any other exception still runs the Finally disposal
            ' and then leaves the method.
            fin_PGB()
            MsgBox(ex.Message)
        Finally
            ' Dispose of the tasks to free the resources
            If myTask_X IsNot Nothing Then
                myTask_X.Dispose()
            End If
            If myTask_Y IsNot Nothing Then
                myTask_Y.Dispose()
            End If
            If myTask_PM IsNot Nothing Then
                myTask_PM.Dispose()
            End If
            If myTask_E IsNot Nothing Then
                myTask_E.Dispose()
            End If

        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Middle mode: the same raster as the slow mode, but one sample per pixel from a continuous
    ''' acquisition that is restarted for each column.
    ''' </summary>
    Private Sub Prend_Image_MEB_PM_middle()
        Dim Image_X_possible As Integer
        Dim Image_Y_possible As Integer
        Dim Ni_Daq_ao_Step As Double
        Dim Ni_Daq_ao_Step_timing As Double
        Dim Terminal_name_Ext_Clock As String
        Dim chan_E As String

        Image_X_possible = Convert.ToInt32(NUD_TKD_pointX.Value)
        Image_Y_possible = CInt(Ratio_XY * Image_X_possible)

        Ni_Daq_ao_Step = (Ni_Daq_Ao_Voltage_Max - Ni_Daq_Ao_Voltage_Min) / Image_X_possible

        chan_E = Device_ID & "/port0/line0:7"
        Terminal_name_Ext_Clock = Device_ID & "/PFI0"

        Ni_Daq_ao_Step_timing = Convert.ToDouble(NUD_Temps_par_Pixel.Value)
        Cursor.Current = Cursors.WaitCursor

        Try
            myTask_X = New Task
            myTask_X.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_X, "ao0Channel", Ni_Daq_Ao_Voltage_Min, Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)
            myTask_X.Control(TaskAction.Commit)

            myTask_Y = New Task
            myTask_Y.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_Y, "ao1Channel", Ni_Daq_Ao_Voltage_Min, Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)

            myTask_PM = New Task

            myTask_PM.AIChannels.CreateVoltageChannel(Canaux_Physiques_input, "ai0Channel", AITerminalConfiguration.Differential, Ni_Daq_Ai_Voltage_Min, Ni_Daq_Ai_Voltage_Max, AIVoltageUnits.Volts)
            myTask_PM.Control(TaskAction.Commit)
            ' With continuous timing the task keeps filling its buffer once started, and
            ' ReadSingleSample returns the next unread sample from that buffer.
            myTask_PM.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.ContinuousSamples, samplesPerChan)

            myTask_E = New Task
            myTask_E.DOChannels.CreateChannel(chan_E, "DoChannel", ChannelLineGrouping.OneChannelForAllLines)
            myTask_E.Control(TaskAction.Commit)

            ' Create analog and digital writers to simplify writing data to the task
            Dim writer_X As New AnalogSingleChannelWriter(myTask_X.Stream)
            Dim writer_Y As New AnalogSingleChannelWriter(myTask_Y.Stream)
            Dim reader_PM As New AnalogSingleChannelReader(myTask_PM.Stream)
            ' This setting only affects asynchronous callbacks; the reads in this method are
            ' synchronous.
            reader_PM.SynchronizeCallbacks = True
            Dim writer_E As New DigitalSingleChannelWriter(myTask_E.Stream)

            StartTask()
            ' X is started once and left running, while Y and the input are started and stopped
            ' around each column.
            myTask_X.Start()
            ' Write the Output before starting the task
            ' Affiche une fenetre avec barre de progression
            debut_PGB("Scanning in Progress", 0, 0)

            ' A Boolean(7) array has eight elements, all False, so this drives every line low.
            Dim data_E(7) As Boolean
            writer_E.WriteSingleSampleMultiLine(True, data_E)

            Dim data_image_XY(Image_X_possible - 1, Image_Y_possible - 1) As Double

            For i = 0 To Image_X_possible - 1 Step 1
                active_PGB(i, Image_X_possible - 1, 0, 0)

                ' Restarting Y and the input each column means every column reads from a freshly
                ' started acquisition.
                myTask_Y.Start()
                myTask_PM.Start()
                writer_X.WriteSingleSample(True, (Convert.ToDouble(i) * Ni_Daq_ao_Step + Ni_Daq_Ao_Voltage_Min) * Facteur_Cor_X)

                For j = 0 To Image_Y_possible - 1 Step 1

                    writer_Y.WriteSingleSample(True, (Convert.ToDouble(j) * Ni_Daq_ao_Step + Ni_Daq_Ao_Voltage_Min * Ratio_XY) * Facteur_Cor_Y)
                    ' One sample per pixel with no summing, so values stay on the input's voltage
                    ' scale, unlike the slow mode's sums.
                    data_image_XY(i, j) = reader_PM.ReadSingleSample()

                Next
                Application.DoEvents()
                myTask_Y.Stop()
                myTask_PM.Stop()
            Next

            data_E = New Boolean() {True, False, False, False, False, False, False, False}
            writer_E.WriteSingleSampleMultiLine(True, data_E)

            ' Same 180-degree rotation as the slow mode, again passing through a Single copy.
            Dim data_image_XY_2(Image_X_possible - 1, Image_Y_possible - 1) As Single

            For i = 0 To Image_X_possible - 1 Step 1
                For j = 0 To Image_Y_possible - 1 Step 1
                    data_image_XY_2(i, j) = data_image_XY(Image_X_possible - 1 - i, j)
                Next
            Next

            For i = 0 To Image_X_possible - 1 Step 1
                For j = 0 To Image_Y_possible - 1 Step 1
                    data_image_XY(i, j) = data_image_XY_2(i, Image_Y_possible - 1 - j)

                Next
            Next

            Dim Image_PM_MEB As Integer = FreeFile()
            ' Uses the same row-major Single layout as the slow mode's file, under a Middle name.
            Dim file As String = workingdir & "\raw_PM_Middle_" & Image_X_possible.ToString & "_" & Image_Y_possible.ToString & ".dat"

            Dim data_image(Image_X_possible - 1, Image_Y_possible - 1) As Single

            ReDim Data_Image_1D(Image_X_possible * Image_Y_possible - 1)
            FileOpen(Image_PM_MEB, file, OpenMode.Binary, OpenAccess.Write)

            Dim pt_1D As Integer = -1

            For iY = 0 To Image_Y_possible - 1 Step 1

                For iX = 0 To Image_X_possible - 1 Step 1
                    FilePut(Image_PM_MEB, CSng(data_image_XY(iX, iY)))
                    data_image(iX, iY) = data_image_XY(iX, iY)
                    pt_1D += 1
                    Data_Image_1D(pt_1D) = data_image(iX, iY)

                Next
            Next

            FileClose(Image_PM_MEB)


            Save_TIF(workingdir & "\Image_PM_Middle.tif", Image_X_possible, Image_Y_possible, 32, data_image)


            Dim minValue = Data_Image_1D.AsParallel.Min()
            Dim maxValue = Data_Image_1D.AsParallel.Max()

            NUD_Image_Min.Value = minValue
            NUD_Image_Max.Value = maxValue

            Call Redraw_Image(PictureBox_Image, Image_X_possible, Image_Y_possible, minValue, maxValue)

            fin_PGB()

            Dim chaine1 As String = "The image is stored in the folder: " & vbCr & workingdir

            Dim BOX As MessageBox = New MessageBox(chaine1, False, False, "info")
            Select Case BOX.ShowDialog()
                Case DialogResult.Yes
                Case DialogResult.No
            End Select

        Catch ex As DaqException
            ' The progress window and cursor are reset in Finally, so they are restored for every
            ' outcome, including exceptions other than DaqException.
            MsgBox(ex.Message)
        Finally
            ' Dispose of the tasks to free the resources
            If myTask_X IsNot Nothing Then
                myTask_X.Dispose()
            End If
            If myTask_Y IsNot Nothing Then
                myTask_Y.Dispose()
            End If
            If myTask_PM IsNot Nothing Then
                myTask_PM.Dispose()
            End If

            If myTask_E IsNot Nothing Then
                myTask_E.Dispose()
            End If
            Cursor.Current = Cursors.Default
            fin_PGB()
        End Try
    End Sub

    ''' <summary>
    ''' Fast mode: each column is one hardware-timed burst in which the Y ramp and the input
    ''' acquisition share a sample clock rate and a start trigger, and the whole column is read as
    ''' one block.
    ''' </summary>
    Private Sub Prend_Image_MEB_PM_Fast()
        Dim Image_X_possible As Integer
        Dim Image_Y_possible As Integer
        Dim Ni_Daq_ao_Step As Double
        Dim chan_E As String
        Dim Configure_Trigger As String
        Dim triggerEdge As DigitalEdgeStartTriggerEdge

        Dim Temps_Pixel As Double
        Dim dataY() As Double

        ' This local hides the form field of the same name, so this method's digital task is
        ' disposed only by the Finally below, while StopTask acts on the field.
        Dim myTask_E As Task = Nothing
        Image_X_possible = Convert.ToInt32(NUD_TKD_pointX.Value)
        Image_Y_possible = CInt(Ratio_XY * Image_X_possible)

        Ni_Daq_ao_Step = (Ni_Daq_Ao_Voltage_Max - Ni_Daq_Ao_Voltage_Min) / Image_X_possible

        chan_E = Device_ID & "/port0/line0:7"

        Configure_Trigger = CStr(DaqSystem.Local.LoadDevice(currentDevice).AITriggerUsage)
        triggerEdge = DigitalEdgeStartTriggerEdge.Rising

        Temps_Pixel = Convert.ToDouble(NUD_Temps_par_Pixel.Value)

        Cursor.Current = Cursors.WaitCursor

        Try
            myTask_X = New Task
            myTask_X.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_X, "ao0Channel", Ni_Daq_Ao_Voltage_Min, Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)

            myTask_Y = New Task
            myTask_Y.AOChannels.CreateVoltageChannel(Canaux_Physiques_Out_Y, "ao1Channel", Ni_Daq_Ao_Voltage_Min, Ni_Daq_Ao_Voltage_Max, AOVoltageUnits.Volts)

            myTask_E = New Task
            myTask_E.DOChannels.CreateChannel(chan_E, "DoChannel", ChannelLineGrouping.OneChannelForAllLines)

            myTask_PM = New Task
            myTask_PM.AIChannels.CreateVoltageChannel(Canaux_Physiques_input, "ai0Channel", AITerminalConfiguration.Differential, Ni_Daq_Ai_Voltage_Min, Ni_Daq_Ai_Voltage_Max, AIVoltageUnits.Volts)

            ' Overwrites the shared sampleRate field, for example a per-pixel time of 0.5 gives
            ' 2000 samples per second; the slow and middle modes later read this same field.
            sampleRate = 1 / Temps_Pixel * 1000
            Dim sampleRate_PM As Double = 1 / Temps_Pixel

            ' Both tasks take exactly one column of samples at the same rate, so Y outputs one
            ' ramp value per input sample.
            myTask_Y.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, Image_Y_possible)
            myTask_PM.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, Image_Y_possible)

            ' Declare the trigger
            Dim deviceName = (Canaux_Physiques_Out_X.Split("/"c))(0)

            Dim Channel_Trigger = "/" & GetDeviceName(deviceName) & "/"

            ' Y is armed to start on the input's start trigger, so both begin on the same edge;
            ' this needs myTask_Y started before myTask_PM in each column.
            myTask_Y.Triggers.StartTrigger.ConfigureDigitalEdgeTrigger(Channel_Trigger & "ai/StartTrigger", triggerEdge)

            myTask_X.Control(TaskAction.Commit)
            myTask_Y.Control(TaskAction.Commit)
            myTask_PM.Control(TaskAction.Commit)
            myTask_E.Control(TaskAction.Commit)

            ' Writers and reader go to form fields, and InputRead reads through the reader_PM
            ' field.
            writer_X = New AnalogSingleChannelWriter(myTask_X.Stream)
            writer_Y = New AnalogSingleChannelWriter(myTask_Y.Stream)
            Dim writer_E As New DigitalSingleChannelWriter(myTask_E.Stream)

            reader_PM = New AnalogSingleChannelReader(myTask_PM.Stream)
            Dim Asynch_end_read As IAsyncResult

            ' The ramp uses the same Y formula as the other modes and is written once with
            ' autoStart False; the loop never rewrites it, so each start of myTask_Y outputs this
            ' buffer.
            ReDim dataY(Image_Y_possible - 1)

            For i = 0 To Image_Y_possible - 1 Step 1
                dataY(i) = (Convert.ToDouble(i) * Ni_Daq_ao_Step + Ni_Daq_Ao_Voltage_Min * Ratio_XY) * Facteur_Cor_Y
            Next
            writer_Y.WriteMultiSample(False, dataY)

            Dim data_image_XY(Image_X_possible - 1, Image_Y_possible - 1) As Double

            ' InputRead replaces data_ligne with each column; until the first read completes it
            ' holds zeros.
            ReDim data_ligne(Image_Y_possible - 1)

            Dim data_E_Start(7) As Boolean

            myTask_E.Start()

            writer_E.WriteSingleSampleMultiLine(True, data_E_Start)

            ' Clearing runningTask first makes StartTask store this scan's myTask_PM, which
            ' InputRead compares against each read's AsyncState.
            runningTask = Nothing
            StartTask()
            myTask_X.Start()

            ' Affiche une fenetre avec barre de progression
            debut_PGB("Scanning in Progress", 0, 0)

            inputCallback = AddressOf InputRead
            reader_PM.SynchronizeCallbacks = True

            For i = 0 To Image_X_possible - 1 Step 1
                active_PGB(i, Image_X_possible - 1, 0, 0)

                myTask_Y.Start()
                myTask_PM.Start()

                writer_X.WriteSingleSample(True, (Convert.ToDouble(i) * Ni_Daq_ao_Step + Ni_Daq_Ao_Voltage_Min) * Facteur_Cor_X)

                ' No callback is passed and myTask_PM is the state object; InputRead is then
                ' called directly, so EndReadMultiSample waits there until the column's samples
                ' have arrived.
                Asynch_end_read = reader_PM.BeginReadMultiSample(Image_Y_possible, Nothing, myTask_PM)

                InputRead(Asynch_end_read)

                Application.DoEvents()

                For j = 0 To Image_Y_possible - 1 Step 1

                    ' If InputRead skipped the read, this copies whatever column data_ligne held
                    ' before.
                    data_image_XY(i, j) = data_ligne(j)

                Next
                Application.DoEvents()
                ' Finite tasks must be stopped before they can be started again for the next
                ' column.
                myTask_Y.Stop()
                myTask_PM.Stop()
            Next

            data_E_Start = New Boolean() {True, False, False, False, False, False, False, False}
            writer_E.WriteSingleSampleMultiLine(True, data_E_Start)

            fin_PGB()


            ' Disposes the form-field tasks, not the local digital task, and clears runningTask
            ' before post-processing.
            StopTask()

            ' Here the intermediate array is Double, so the rotation keeps full precision.
            Dim data_image_XY_2(Image_X_possible - 1, Image_Y_possible - 1) As Double
            For i = 0 To Image_X_possible - 1 Step 1
                For j = 0 To Image_Y_possible - 1 Step 1
                    data_image_XY_2(i, j) = data_image_XY(Image_X_possible - 1 - i, j)
                Next
            Next

            For i = 0 To Image_X_possible - 1 Step 1
                For j = 0 To Image_Y_possible - 1 Step 1
                    data_image_XY(i, j) = data_image_XY_2(i, Image_Y_possible - 1 - j)
                Next
            Next


            ' data_image is a form field here, reallocated to the new size, so the image stays on
            ' the form after the method returns.
            ReDim data_image(Image_X_possible - 1, Image_Y_possible - 1)

            ReDim Data_Image_1D(Image_X_possible * Image_Y_possible - 1)


            Dim pt_1D As Long = -1

            Dim Image_PM_MEB As Integer = FreeFile()
            Dim file As String = workingdir & "\raw_PM_Fast_" & Image_X_possible.ToString & "_" & Image_Y_possible.ToString & ".dat"
            FileOpen(Image_PM_MEB, file, OpenMode.Binary, OpenAccess.Write)

            pt_1D = -1
            For iY = 0 To Image_Y_possible - 1 Step 1

                For iX = 0 To Image_X_possible - 1 Step 1
                    data_image(iX, iY) = data_image_XY(iX, iY)
                    pt_1D += 1
                    Data_Image_1D(pt_1D) = data_image(iX, iY)
                    ' Writes in the data_image field's element type rather than through an
                    ' explicit CSng.
                    FilePut(Image_PM_MEB, data_image(iX, iY))

                Next

            Next
            FileClose(Image_PM_MEB)


            Save_TIF(workingdir & "\Image_PM_Fast.tif", Image_X_possible, Image_Y_possible, 32, data_image)

            Dim minValue = Data_Image_1D.AsParallel.Min()
            Dim maxValue = Data_Image_1D.AsParallel.Max()

            NUD_Image_Min.Value = minValue
            NUD_Image_Max.Value = maxValue

            Call Redraw_Image(PictureBox_Image, Image_X_possible, Image_Y_possible, minValue, maxValue)

            Dim chaine1 As String = "The image is stored in the folder: " & vbCr & workingdir

            Dim BOX As MessageBox = New MessageBox(chaine1, False, False, "info")
            Select Case BOX.ShowDialog()
                Case DialogResult.Yes
                Case DialogResult.No
            End Select


        Catch ex As DaqException
            fin_PGB()
            MsgBox(ex.Message)
        Finally
            ' Dispose of the tasks to free the resources
            If myTask_X IsNot Nothing Then
                myTask_X.Dispose()
            End If
            If myTask_Y IsNot Nothing Then
                myTask_Y.Dispose()
            End If
            If myTask_E IsNot Nothing Then
                myTask_E.Dispose()
            End If

            If myTask_PM IsNot Nothing Then
                myTask_PM.Dispose()
            End If

        End Try

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' CompactDAQ modules route their trigger terminals through the chassis, so the chassis name is
    ''' returned for them and any other device keeps the given name.
    ''' </summary>
    Private Function GetDeviceName(ByVal deviceName As String) As String
        Dim device As NationalInstruments.DAQmx.Device = DaqSystem.Local.LoadDevice(deviceName)

        If device.BusType = NationalInstruments.DAQmx.BusType.CompactDaq Then
            Return device.CompactDaqChassisDeviceName
        Else
            Return deviceName
        End If
    End Function

    ''' <summary>
    ''' Ignores ar, reads samplesPerChan samples and discards them, then disposes myTask_PM whether
    ''' or not the read failed, so that task cannot be used afterwards.
    ''' </summary>
    Private Sub myCallback_PM(ByVal ar As IAsyncResult)
        Try
            reader_PM.ReadMultiSample(samplesPerChan)
        Catch ex As DaqException
            MsgBox(ex.Message)
        Finally
            myTask_PM.Dispose()
        End Try
    End Sub

    Private Sub InputRead(ByVal ar As IAsyncResult)
        ' Completes a read only when it belongs to the current runningTask; after StopTask clears
        ' it, or for a read on another task, the result is left unread and data_ligne keeps its
        ' old contents.
        If runningTask IsNot Nothing AndAlso runningTask Is ar.AsyncState Then
            data_ligne = reader_PM.EndReadMultiSample(ar)
        End If
    End Sub

    Private Sub StartTask()
        ' An existing runningTask is kept, which is why the fast mode clears it before calling
        ' this.
        If runningTask Is Nothing Then
            runningTask = myTask_PM
        End If
    End Sub

    Private Sub StopTask()
        ' Cleared first so InputRead ignores reads from the tasks about to be disposed; the fields
        ' keep their references to the disposed tasks.
        runningTask = Nothing
        If myTask_X IsNot Nothing Then
            myTask_X.Dispose()
        End If
        If myTask_Y IsNot Nothing Then
            myTask_Y.Dispose()
        End If

        If myTask_E IsNot Nothing Then
            myTask_E.Dispose()
        End If
        If myTask_PM IsNot Nothing Then
            myTask_PM.Dispose()
        End If
    End Sub

End Class

' Edits the acquisition settings held in shared variables declared outside this form. Load copies
' them into the controls and lists the product type of each device in deviceList. OK copies the
' edited values back, derives the device id and the gauge flag, then calls Orange.Ecriture_ini
' before closing. Cancel closes without copying anything back. A test button runs a one-off DAQmx
' check: it sets eight digital lines, writes one sample to each analog output, reads one analog
' input sample, and disposes whichever tasks it created.
Imports System.IO
Imports NationalInstruments.DAQmx
Imports System.Threading

Public Class Frm_NIDAQ_Orange

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub Btn_Annuler_Click(sender As Object, e As EventArgs) Handles Btn_Annuler.Click

        Me.Dispose()
        Me.Close()

    End Sub

    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click

        ' Each assignment mirrors one line of Load, so a setting added to the form needs a
        ' matching pair there and here.
        Ni_Daq_Ai_Voltage_Min = NUD_Minimum_Value.Value
        Ni_Daq_Ai_Voltage_Max = NUD_Maximum_Value.Value
        Ni_Daq_Ao_Voltage_Min = NUD_Mini_Output_Voltage.Value
        Ni_Daq_Ao_Voltage_Max = NUD_Maxi_Output_Voltage.Value
        sampleRate = NUD_Rate.Value
        samplesPerChan = NUD_Sample_per_Channel.Value
        Delta_temps = NUD_Time.Value
        Facteur_Cor_X = NuD_Facteur_Cor_X.Value
        Facteur_Cor_Y = NuD_Facteur_Cor_Y.Value

        Canaux_Physiques_input = CmB_Physical_Input_Channel.Text
        Canaux_Physiques_Out_X = CmB_Physical_Out_Channel_X.Text
        Canaux_Physiques_Out_Y = CmB_Physical_Out_Channel_Y.Text
        Canaux_Physiques_Digital_Out_E = CmB_Physical_Digital_Out.Text

        ' Takes the first four characters of the X output channel, so "Dev1/ao0" gives "Dev1".
        Device_ID = Mid(Canaux_Physiques_Out_X, 1, 4)
        ' SelectedItem holds the product type string added in Load, not a deviceList entry, and is
        ' Nothing when no device was listed.
        currentDeviceName = CmB_Devices.SelectedItem

        ' True only when the selected product type is exactly "USB-9219"; any other device or no
        ' selection gives False.
        Jauge_def = (currentDeviceName = "USB-9219")

        ' Runs only after every shared value above has been updated from the controls.
        Orange.Ecriture_ini()
        Me.Dispose()
        Me.Close()

    End Sub

    Private Sub Frm_NIDAQ_Orange_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Forces the fixed size back on every resize, so the user cannot change it.
        Me.Width = 726
        Me.Height = 360
    End Sub

    Private Sub Frm_NIDAQ_Orange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = 726
        Me.Height = 360

        ' Setting a NumericUpDown Value outside its Minimum–Maximum range throws, so stored
        ' settings must fit the designer ranges.
        NUD_Minimum_Value.Value = Ni_Daq_Ai_Voltage_Min
        NUD_Maximum_Value.Value = Ni_Daq_Ai_Voltage_Max
        NUD_Mini_Output_Voltage.Value = Ni_Daq_Ao_Voltage_Min
        NUD_Maxi_Output_Voltage.Value = Ni_Daq_Ao_Voltage_Max
        NUD_Rate.Value = sampleRate
        NUD_Sample_per_Channel.Value = samplesPerChan
        NUD_Time.Value = Delta_temps
        NuD_Facteur_Cor_X.Value = Facteur_Cor_X
        NuD_Facteur_Cor_Y.Value = Facteur_Cor_Y

        CmB_Physical_Input_Channel.Text = Canaux_Physiques_input
        CmB_Physical_Out_Channel_X.Text = Canaux_Physiques_Out_X
        CmB_Physical_Out_Channel_Y.Text = Canaux_Physiques_Out_Y
        CmB_Physical_Digital_Out.Text = Canaux_Physiques_Digital_Out_E

        ' Items are added in deviceList order, which keeps combo index 0 aligned with
        ' deviceList(0).
        If Not IsNothing(deviceList) Then
            For Each currentDevice In deviceList
                CmB_Devices.Items.Add(DaqSystem.Local.LoadDevice(currentDevice).ProductType)
            Next currentDevice

            If CmB_Devices.Items.Count > 0 Then
                ' The loop reuses the shared currentDevice variable, so it is reset here to the
                ' first device to match the selection below.
                currentDevice = deviceList(0)
                CmB_Devices.SelectedIndex = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only the time box is filtered. The key is passed as a string so TestSeparateur can replace
    ''' it, and the result becomes the typed character.
    ''' </summary>
    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NUD_Time.KeyPress

        Dim Test_Sep As String = e.KeyChar.ToString
        Traction.TestSeparateur(Test_Sep)
        e.KeyChar = Test_Sep

    End Sub
    ''' <summary>
    ''' Builds four short-lived tasks from the current control values rather than the saved
    ''' settings, so a test can run before OK.
    ''' </summary>
    Private Sub Btn_Test_NI_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Test_NI_Send.Click

        Dim X_Channel As String = CmB_Physical_Out_Channel_X.SelectedItem
        Dim Y_Channel As String = CmB_Physical_Out_Channel_Y.SelectedItem
        Dim Input_Channel As String = CmB_Physical_Input_Channel.SelectedItem
        ' Eight lines, line0 to line7, are grouped as one channel; DigitalDataTableEnable must
        ' keep exactly eight entries to match. The device is taken from the X channel selected in
        ' this handler.
        Dim Digital_E_Channel As String = Mid(X_Channel, 1, 4) & "/port0/line0:" & 7

        Dim Minimum_Voltage As Double = NUD_Mini_Output_Voltage.Value
        Dim Maximum_Voltage As Double = NUD_Maxi_Output_Voltage.Value
        Dim Minimum_Input_Voltage As Double = NUD_Minimum_Value.Value
        Dim Maximum_Input_Voltage As Double = NUD_Maximum_Value.Value
        Dim X_Voltage As Double = NUD_Test_NI_X_volt.Value
        Dim Y_Voltage As Double = NUD_Test_NI_Y_volt.Value

        Cursor.Current = Cursors.WaitCursor

        Dim voltageWriteTaskX As NationalInstruments.DAQmx.Task = Nothing
        Dim voltageWriteTaskY As NationalInstruments.DAQmx.Task = Nothing
        Dim voltageReadTask As NationalInstruments.DAQmx.Task = Nothing
        Dim digitalWriteTaskEnable As NationalInstruments.DAQmx.Task = Nothing

        Try

            ' Create  a new task
            voltageWriteTaskX = New NationalInstruments.DAQmx.Task()
            ' Create a virtual channels
            voltageWriteTaskX.AOChannels.CreateVoltageChannel(X_Channel, "aoChannel", Minimum_Voltage, Maximum_Voltage, AOVoltageUnits.Volts)

            ' Create  a new task
            voltageWriteTaskY = New NationalInstruments.DAQmx.Task()
            ' Create a virtual channels
            voltageWriteTaskY.AOChannels.CreateVoltageChannel(Y_Channel, "aoChannel", Minimum_Voltage, Maximum_Voltage, AOVoltageUnits.Volts)

            ' Create  a new task
            voltageReadTask = New NationalInstruments.DAQmx.Task()
            ' Create a virtual channels
            voltageReadTask.AIChannels.CreateVoltageChannel(Input_Channel, "ai0Channel", CType(-1, AITerminalConfiguration), Minimum_Input_Voltage, Maximum_Input_Voltage, AIVoltageUnits.Volts)
            ' These shared settings are overwritten by the test itself and keep the box values
            ' even if the form is later cancelled.
            samplesPerChan = NUD_Sample_per_Channel.Value
            sampleRate = NUD_Rate.Value

            ' The empty source selects the device's default clock. Finite mode acquires
            ' samplesPerChan samples, of which only one is read below.
            voltageReadTask.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, samplesPerChan)

            ' Create  a new task
            digitalWriteTaskEnable = New NationalInstruments.DAQmx.Task()
            digitalWriteTaskEnable.DOChannels.CreateChannel(Digital_E_Channel, "DoChannel", ChannelLineGrouping.OneChannelForAllLines)

            ' Create a new voltage writer
            Dim CM_X_Voltage_Writer As New AnalogSingleChannelWriter(voltageWriteTaskX.Stream)
            Dim CM_Y_Voltage_Writer As New AnalogSingleChannelWriter(voltageWriteTaskY.Stream)
            Dim CM_voltage_Reader As New AnalogSingleChannelReader(voltageReadTask.Stream)
            Dim digitalWriterEnable As New DigitalSingleChannelWriter(digitalWriteTaskEnable.Stream)

            ' The zeros convert to False. Only line0 follows the external control check box, and
            ' the other seven lines are driven low.
            Dim DigitalDataTableEnable() As Boolean = {ChkB_External_Control.Checked, 0, 0, 0, 0, 0, 0, 0}

            ' With autoStart True, the write starts the task itself, so no explicit Start is
            ' needed.
            digitalWriterEnable.WriteSingleSampleMultiLine(True, DigitalDataTableEnable)

            ' Waits half a second after the enable lines are set before the outputs are driven.
            Thread.Sleep(500)
            'Write the change port state
            CM_X_Voltage_Writer.WriteSingleSample(True, X_Voltage)
            CM_Y_Voltage_Writer.WriteSingleSample(True, Y_Voltage)

            ' Lets the form repaint and process pending messages before the blocking read.
            Application.DoEvents()

            ' A single read starts the finite acquisition and returns one voltage in volts.
            Lbl_Test_NI_Input.Text = "Input (V): " & CM_voltage_Reader.ReadSingleSample.ToString

        Catch ex As DaqException

            ' Display Errors
            MsgBox(ex.Message)

        Finally

            ' Dispose of the tasks if they are not set to nothing
            If Not (voltageWriteTaskX Is Nothing) Then
                ' Each task is checked for Nothing because an exception can stop creation partway,
                ' leaving later tasks unset.
                voltageWriteTaskX.Dispose()
            End If
            If Not (voltageWriteTaskY Is Nothing) Then
                voltageWriteTaskY.Dispose()
            End If
            If Not (voltageReadTask Is Nothing) Then
                voltageReadTask.Dispose()
            End If
            If Not (digitalWriteTaskEnable Is Nothing) Then
                digitalWriteTaskEnable.Dispose()
            End If

        End Try

    End Sub

End Class

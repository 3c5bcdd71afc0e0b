' Edits the shared DAQmx acquisition settings. On load it copies the shared values into the
' controls and lists each known device by its product type. On OK it copies the controls back and
' calls Traction.Ecriture_ini to save them. Cancel closes the form without writing anything back,
' and the size stays fixed at 491 by 442.
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Public Class Frm_Acquisition

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Annuler_Click(sender As Object, e As EventArgs) Handles Btn_Annuler.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click

        sampleRate = NUD_Rate.Value
        Ni_Daq_Ai_Voltage_Min = NUD_Minimum_Value.Value
        Ni_Daq_Ai_Voltage_Max = NUD_Maximum_Value.Value
        samplesPerChan = NUD_Sample_per_Channel.Value
        Delta_temps = NUD_Time.Value
        Canaux_Physiques_input = CmB_Physical_Channel.Text
        currentDeviceName = CmB_Devices.SelectedItem
        ' True only when the selected product type is exactly "USB-9219"; any other device, or no
        ' selection, gives False.
        Jauge_def = (CStr(CmB_Devices.SelectedItem) = "USB-9219")
        ' SelectedIndex is -1 when nothing is chosen, so the previous separator is kept instead of
        ' indexing Spce_text with -1.
        If CmB_Separator.SelectedIndex >= 0 Then
            ' Row 0 of Spce_text holds separator values and row 1 the labels listed at load, so
            ' the combo index maps a label to its value.
            Spce = Spce_text(0, CmB_Separator.SelectedIndex)
            ide_Spce = CmB_Separator.SelectedIndex
        End If
        Tension_init_force = NuD_U0_Force.Value
        Tension_init_deplacement = NuD_U0_deplacement.Value

        Traction.Ecriture_ini()
        MsgBox("Le fichier 'Traction.ini' a été enregistré avec succès.")

        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Frm_Acquisition_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any resize, including maximizing, snaps straight back to the fixed size.
        Me.Width = 491
        Me.Height = 442
    End Sub

    Private Sub Frm_Acquisition_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 491
        Me.Height = 442
        NUD_Rate.Value = sampleRate
        NUD_Minimum_Value.Value = Ni_Daq_Ai_Voltage_Min
        NUD_Maximum_Value.Value = Ni_Daq_Ai_Voltage_Max
        NUD_Sample_per_Channel.Value = samplesPerChan
        NUD_Time.Value = Delta_temps
        NuD_U0_Force.Value = Tension_init_force
        NuD_U0_deplacement.Value = Tension_init_deplacement
        CmB_Physical_Channel.Text = Canaux_Physiques_input

        If IsNothing(deviceList) = False Then
            For Each device In deviceList
                currentDevice = device
                ' Products are added in deviceList order, so combo index 0 matches deviceList(0)
                ' below.
                CmB_Devices.Items.Add(DaqSystem.Local.LoadDevice(currentDevice).ProductType)
            Next
            If CmB_Devices.Items.Count > 0 Then
                currentDevice = deviceList(0)
                CmB_Devices.SelectedIndex = 0
            End If
        End If
        CmB_Separator.Items.Clear()
        For i = 0 To 4
            CmB_Separator.Items.Add(Spce_text(1, i))
        Next
        For i = 0 To 4
            ' If no row-0 value equals the current Spce, nothing is selected and OK keeps Spce
            ' unchanged.
            If Spce = Spce_text(0, i) Then
                CmB_Separator.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles minimumValueNumeric.KeyPress, maximumValueNumeric.KeyPress,
        Time_Numeric_old.KeyPress, samplesPerChanNumeric.KeyPress, rateNumeric.KeyPress, Btn_OK.KeyPress
        Dim key_temp As String = e.KeyChar.ToString
        ' The key passes through Traction.TestSeparateur, and whatever string comes back becomes
        ' the typed character.
        Traction.TestSeparateur(key_temp)
        e.KeyChar = key_temp
    End Sub

    Private Sub Btn_Test_NI_Send_Click(sender As Object, e As EventArgs)

    End Sub

End Class

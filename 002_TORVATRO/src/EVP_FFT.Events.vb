Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The elastic constants of the chosen material go to the 6x6 boxes TB_velRC (row R, column
    ''' C), read from phases\TORVATRO_name.xml as in FDDM_EVPFFT.
    ''' </summary>
    Private Sub CB_Material_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Material.SelectedIndexChanged
        If CB_Material.SelectedItem Is Nothing Then Exit Sub
        Dim fichier As String = mypath + "\phases\TORVATRO_" + CB_Material.SelectedItem.ToString + ".xml"
        If Not System.IO.File.Exists(fichier) Then
            Dim choix As DialogResult = New MessageBox("The file: " + CB_Material.SelectedItem.ToString + ".xml does not exist.", False, False, "echec").ShowDialog
            Exit Sub
        End If
        Try
            Dim laprop As Structure_properties = Public_Functions.properties_from_fichier_material(fichier)
            For r As Integer = 0 To 5
                For c As Integer = 0 To 5
                    Dim les_TB() As Control = Me.Controls.Find("TB_vel" & r.ToString & c.ToString, True)
                    If les_TB.Length > 0 Then les_TB(0).Text = laprop.Cijkl(r, c).ToString
                Next
            Next
        Catch ex As Exception
            Dim choix As DialogResult = New MessageBox("The file: " + CB_Material.SelectedItem.ToString + ".xml could not be read properly.", False, False, "echec").ShowDialog
        End Try
    End Sub

    ''' <summary>
    ''' Every phase must have its material applied; then EVPFFT_2023.exe is started in
    ''' mypath\evpfft through the command shell of the window, whose output (iterations, END OF
    ''' SIMULATION) AppendOutputText follows.
    ''' </summary>
    Private Sub btn_run_calculation_Click(sender As Object, e As EventArgs) Handles btn_run_calculation.Click
        For i = 0 To check_material.Length - 1
            If check_material(i) = False Then
                Dim reply As DialogResult = New MessageBox("please Set the properties Of material/phasis " & (i + 1).ToString, False, False, "echec").ShowDialog()
                Exit Sub
            End If
        Next
        If CheckIfRunning("EVPFFT_2023") Then
            Dim reply As DialogResult = New MessageBox("Another calculation Is running, please wait for its end before launch another.", False, False, "echec").ShowDialog()
            Exit Sub
        End If
        MyProcess.StandardInput.WriteLine(mypath.Substring(0, 2))
        MyProcess.StandardInput.WriteLine("cd " & mypath & "\evpfft")
        MyProcess.StandardInput.WriteLine("EVPFFT_2023.exe")
        MyProcess.StandardInput.Flush()
    End Sub

End Class

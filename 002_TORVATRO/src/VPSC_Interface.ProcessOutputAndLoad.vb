' Starts initctrl when the form loads and sends every stdout and stderr line of MyProcess through
' AppendOutputText. That method moves the line onto the UI thread and appends it to outputtextbox.
' When a line contains "finished", it sends "cd.." to the process, reads one result set picked by
' the flag fields, and re-enables Btn_Run_Simu.
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form


    '    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '    '''''Formulaire
    '    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    Private Sub VPSC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        initctrl()



    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub MyProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles MyProcess.ErrorDataReceived
        ' The "Error: " prefix is what AppendOutputText looks for to re-enable the run button.
        AppendOutputText(vbNewLine & "Error: " & e.Data)
    End Sub

    Private Sub FMyProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles MyProcess.OutputDataReceived
        AppendOutputText(vbNewLine & e.Data)
    End Sub

    Private Sub ExecuteButton_Click(sender As System.Object, e As System.EventArgs) Handles executebutton.Click
    End Sub


    Private Sub AppendOutputText(ByVal text As String)
        Try
            ' Data events arrive off the UI thread, so Invoke re-enters this method on the form's
            ' thread, where the Else branch runs.
            If outputtextbox.InvokeRequired Then
                Dim d As New AppendOutputTextDelegate(AddressOf AppendOutputText)
                Me.Invoke(d, New Object() {text})
            Else
                outputtextbox.AppendText(text)
                ' A case-sensitive substring match, so any output line containing "finished"
                ' starts the result reading.
                If text.IndexOf("finished") >= 0 Then
                    MyProcess.StandardInput.WriteLine("cd..")

                    ' The flags are tested in order and the first true one wins, so with both
                    ' flag_lankford and flag_Energy set only the Lankford results are read.
                    If flag_lankford = True Then

                        read_lankford()

                    ElseIf flag_yield_surface = True Then

                        read_yieldsurface()
                    ElseIf flag_Energy = True Then

                        Trace_Energy_Map(mypath & "\vpsc\energy.dat")
                    Else
                        read_strain_stress()


                        Call writeorli()
                    End If


                    Btn_Run_Simu.Enabled = True

                End If
                If text.IndexOf("Error:") >= 0 Then


                    Btn_Run_Simu.Enabled = True

                End If

            End If

        Catch ex As Exception
            ' Controls are touched only on the UI thread.
            If Not outputtextbox.InvokeRequired Then
                Btn_Run_Simu.Enabled = True
                Dim MyMessageBox As New MessageBox("The results could not be read: " & ex.Message, False, False, "info")
                MyMessageBox.ShowDialog()
            End If
        End Try
    End Sub




End Class

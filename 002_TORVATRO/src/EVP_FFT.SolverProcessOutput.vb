Imports System.IO
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    Private Delegate Sub AppendOutputTextDelegate(ByVal text As String) 'Needed to allow cross-threading (i.e. write to outputtextbox from a different thread)

    Private WithEvents MyProcess As Process 'Represents EVPFFT process being run

    Private Sub EVP_FFT_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        init_CBox_list_materials_properties(Me.CB_Material)
        ' Throws if the material list is empty.
        Me.CB_Material.SelectedItem = Me.CB_Material.Items(0)
        init()

        AcceptButton = executebutton 'executes on Enter key press, not just on the ExecuteButton

        'Configure MyProcess
        MyProcess = New Process
        With MyProcess.StartInfo
            ' Where there is no CMD.EXE (Mono on Linux), the system shell stands in.
            .FileName = If(Environment.OSVersion.Platform = PlatformID.Unix, "sh", "CMD.EXE")
            .UseShellExecute = False 'Set UseShellExecute to false for redirection
            .CreateNoWindow = True 'Set CreateNoWindow to true to avoid new window being created
            .RedirectStandardInput = True 'Re-direct the standard input of the command
            .RedirectStandardOutput = True 'Redirect the output stream of the child process
            .RedirectStandardError = True 'Redirect the error stream of the child process


        End With

        'Start Process
        MyProcess.Start()

        'Begin reading from standard error and standard output
        MyProcess.BeginErrorReadLine()
        ' Both streams are read asynchronously and must be started after Start(). Error and output
        ' lines may interleave in any order.
        MyProcess.BeginOutputReadLine()

        AppendOutputText("Process Started at: " & MyProcess.StartTime.ToString)

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Close MyProcess when closing form
        Try
            MyProcess.StandardInput.WriteLine("EXIT") 'Send EXIT command to properly kill cmd.exe and its child processes
            MyProcess.StandardInput.Flush() 'Ensure data is sent to the EVPFFT I/O stream
            MyProcess.Close()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub MyProcess_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles MyProcess.ErrorDataReceived
        ' At end of stream e.Data is Nothing, which concatenates as empty. The line still contains
        ' "Error:", so it re-enables the run button.
        AppendOutputText(vbCrLf & "Error: " & e.Data)
    End Sub

    Private Sub MyProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles MyProcess.OutputDataReceived
        ' e.Data is Nothing when the stream closes, so only a line break is appended.
        AppendOutputText(vbCrLf & e.Data)
    End Sub

    Private Sub ExecuteButton_Click(sender As Object, e As EventArgs) Handles executebutton.Click
        Dim myData As String

        'Execute input via the ExecuteButton
        myData = inputtextbox.Text

        ' An empty box still sends a blank line to cmd.
        MyProcess.StandardInput.WriteLine(myData)
        MyProcess.StandardInput.Flush()
        inputtextbox.Text = ""
    End Sub

    'Prints text to the outputtextbox.text
    'Needed to provide this because one thread runs the form GUI and another thread handles I/O with the EVPFFT exe, so we need to use delegation

    'Manage EVPFFT output and error information here
    Private Sub AppendOutputText(ByVal text As String)
        Try
            ' The handlers run on background threads. Invoke blocks the reader thread until the UI
            ' thread has run this method again through the Else branch.
            If outputtextbox.InvokeRequired = True Then
                Dim d As New AppendOutputTextDelegate(AddressOf AppendOutputText)
                Me.Invoke(d, New Object() {text})
            Else
                outputtextbox.AppendText(text)

                ' "cd.." is written to the console before the result files are read, and the reads
                ' run on the UI thread.
                If text.IndexOf("END OF SIMULATION") >= 0 Then 'EVPFFT is finished running
                    btn_run_calculation.Enabled = True
                    MyProcess.StandardInput.WriteLine("cd..")
                    read_bin()
                    read_MacroStressStrain()
                End If

                If text.IndexOf("PROGRESS") >= 0 Then
                    ' Restarts the convergence series. The next Iteration line ReDims both arrays
                    ' down to one slot, dropping the earlier points. For example, after 7 points
                    ' the next Iteration line leaves only index 0, which is then overwritten.
                    i_iter = 0

                    read_MacroStressStrain()

                End If

                If text.IndexOf("Iteration") >= 0 Then

                    i_iter += 1
                    ' The upper bound is i_iter - 1, so both arrays always hold exactly i_iter
                    ' entries. For example, with i_iter = 3 the indices are 0..2.
                    ReDim Preserve iteration_nb(i_iter - 1)
                    ReDim Preserve iterationval(i_iter - 1)

                    Dim words As String() = text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    ' The line arrives with vbCrLf prepended, which stays attached to the first
                    ' token and so does not shift the indices. The fourth and fifth
                    ' space-separated tokens are converted implicitly to Single. If a line has
                    ' fewer tokens or they don't parse, the exception is reported below and the
                    ' slot just grown keeps 0.
                    iteration_nb(i_iter - 1) = words(3)
                    iterationval(i_iter - 1) = words(4)
                    graph_iteration(iteration_nb, iterationval)
                End If

                If text.IndexOf("Error:") >= 0 Then
                    btn_run_calculation.Enabled = True
                End If

            End If
        Catch ex As Exception
            If Not outputtextbox.InvokeRequired Then
                outputtextbox.AppendText(vbCrLf & "Error: " & ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the single series from scratch on every call, so the whole history is redrawn each
    ''' time.
    ''' </summary>
    Private Sub graph_iteration(ByVal lesX() As Single, ByVal lesY() As Single)

        Chart_iteration.Visible = True
        Chart_iteration.Series.Clear()
        Chart_iteration.Legends.Clear()

        Chart_iteration.Series.Add(0)
        Chart_iteration.ChartAreas(0).AxisX.Title = "Iteration"
        Chart_iteration.ChartAreas(0).AxisY.Title = "Convergence"
        Chart_iteration.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        Chart_iteration.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 10, FontStyle.Bold)

        Chart_iteration.Series(0).Color = Color.GhostWhite
        Chart_iteration.Series(0).ChartType = SeriesChartType.Line
        Chart_iteration.Series(0).MarkerSize = 2
        Chart_iteration.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_iteration.Series(0).IsValueShownAsLabel = True
        Chart_iteration.Series(0).LabelForeColor = Color.GhostWhite
        Chart_iteration.Series(0).Font = New Font("Arial", 8, FontStyle.Bold)
        Chart_iteration.Series(0).LabelFormat = "{0.00e0}"

        ' DataBindXY takes a ParamArray of Y-value arrays, so lesY is wrapped as one element to
        ' give one Y value per X.
        Chart_iteration.Series(0).Points.DataBindXY(lesX, {lesY})
    End Sub

End Class

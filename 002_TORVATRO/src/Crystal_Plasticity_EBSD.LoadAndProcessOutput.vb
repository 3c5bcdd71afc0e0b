' Runs a hidden command shell (CMD.EXE, or sh on Unix) behind the form and turns its output into
' EBSD maps. Lines typed by the user go to the shell's standard input, and each output or error
' line comes back through AppendOutputText. When a line reports "finished" or "Program
' terminated", AppendOutputText reads the binary results file Fichier_res.bin through file number
' 33. It then spreads each simulated pixel's values into full-size map arrays indexed by pixel
' number, records the ranges and redraws the maps. The shell in MyProcess stays open for the life
' of the form and closes when the form closes.
Imports Accord.Math
Imports PureHDF
Imports PureHDF.VOL.Native
Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to this process's output and error events;
    ''' the form uses this one shell instance throughout.
    ''' </summary>
    Private WithEvents MyProcess As Process

    Private Sub VPSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initctrl()
        Me.NUD_nbincrem.Value = 1
        Me.AcceptButton = Me.executebutton
        MyProcess = New Process()
        With MyProcess.StartInfo
            ' Where there is no CMD.EXE (Mono on Linux), the system shell stands in.
            .FileName = If(Environment.OSVersion.Platform = PlatformID.Unix, "sh", "CMD.EXE")
            ' Redirecting the standard streams only works when UseShellExecute is False.
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True
        End With
        MyProcess.Start()
        ' Asynchronous reading can only begin after Start; from then on the handlers run on
        ' background threads, which is why AppendOutputText marshals to the UI thread.
        MyProcess.BeginErrorReadLine()
        MyProcess.BeginOutputReadLine()
        AppendOutputText("Process Started at: " + MyProcess.StartTime.ToString)

    End Sub

    ''' <summary>
    ''' Sends EXIT so the shell ends before the form closes; any exception, for example when the
    ''' process is already gone, is swallowed so closing is never blocked.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            MyProcess.StandardInput.WriteLine("EXIT")
            MyProcess.StandardInput.Flush()
            MyProcess.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MyProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles MyProcess.ErrorDataReceived
        ' The "Error: " prefix added here is also what makes AppendOutputText re-enable the run
        ' button for every stderr line.
        AppendOutputText(vbCrLf + "Error: " + e.Data)
    End Sub

    Private Sub MyProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles MyProcess.OutputDataReceived
        AppendOutputText(vbCrLf + e.Data)
    End Sub

    Private Sub ExecuteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles executebutton.Click
        ' The text box content goes to the shell as one command line, and Flush pushes it through
        ' at once.
        MyProcess.StandardInput.WriteLine(inputtextbox.Text)
        MyProcess.StandardInput.Flush()
        inputtextbox.Text = ""
    End Sub

    ''' <summary>
    ''' Called from the process threads and from the UI thread, so it appends text and may also load
    ''' results and redraw maps.
    ''' </summary>
    Private Sub AppendOutputText(ByVal [text] As String)
        Dim key_f As Integer
        Dim key As Integer
        Dim key_n As Integer
        Dim key_e As Integer
        Dim CP_num_pix_bin() As Integer
        Dim CP_Phi1_bin() As Single
        Dim CP_Phi0_bin() As Single
        Dim CP_Phi2_bin() As Single
        Dim CP_wgt_bin() As Single
        Dim CP_Taylor_Factor_bin() As Single
        Dim CP_Energy_Map_bin() As Single
        Dim CP_Omega1_bin() As Single
        Dim CP_Omega2_bin() As Single
        Dim CP_Omega3_bin() As Single
        Dim CP_Gamma_S_bin(,) As Single
        Dim CP_Tau_S_bin(,) As Single
        Dim CP_Plast_Spin_bin() As Single
        Try
            If outputtextbox.InvokeRequired Then
                Dim invoke_delegate As New AppendOutputTextDelegate(AddressOf AppendOutputText)
                ' Re-enters this same method on the UI thread with the same text, so all the work
                ' below runs only there.
                Me.Invoke(invoke_delegate, New Object() {[text]})
            Else

                outputtextbox.AppendText([text])
                If [text].IndexOf("finished") >= 0 Or [text].IndexOf("Program terminated") >= 0 Then
                    Try
                        ' Closing first keeps FileOpen from failing if an earlier aborted read
                        ' left number 33 open; open errors are ignored here and surface at the
                        ' first FileGet.
                        FileClose(33)
                        FileOpen(33, mypath + "\vpsc\" + "Fichier_res.bin", OpenMode.Binary)
                    Catch ex As Exception
                    End Try

                    Dim Nbpixsimu As Integer
                    ' The first Integer in the file is the number of simulated pixels, which sizes
                    ' every per-pixel array below.
                    FileGet(33, Nbpixsimu)

                    ' The parameter block comes next in the same stream and supplies Nb_G_Sys, the
                    ' width of the two 2D arrays; the reads must follow the file's layout in
                    ' exactly this order.
                    Call les_param_SC.Lecture_bin(33)

                    ' FileGet fills an existing array up to its current length, so each array must
                    ' be sized before it is read.
                    ReDim CP_num_pix_bin(Nbpixsimu - 1)
                    ReDim CP_Phi1_bin(Nbpixsimu - 1)
                    ReDim CP_Phi0_bin(Nbpixsimu - 1)
                    ReDim CP_Phi2_bin(Nbpixsimu - 1)
                    ReDim CP_wgt_bin(Nbpixsimu - 1)
                    ReDim CP_Taylor_Factor_bin(Nbpixsimu - 1)
                    ReDim CP_Energy_Map_bin(Nbpixsimu - 1)
                    ReDim CP_Omega1_bin(Nbpixsimu - 1)
                    ReDim CP_Omega2_bin(Nbpixsimu - 1)
                    ReDim CP_Omega3_bin(Nbpixsimu - 1)
                    ReDim CP_Gamma_S_bin(Nbpixsimu - 1, les_param_SC.Nb_G_Sys - 1)
                    ReDim CP_Tau_S_bin(Nbpixsimu - 1, les_param_SC.Nb_G_Sys - 1)
                    ReDim CP_Plast_Spin_bin(Nbpixsimu - 1)

                    ' Lecture des resultats
                    FileGet(33, CP_num_pix_bin)
                    FileGet(33, CP_Phi1_bin)
                    FileGet(33, CP_Phi0_bin)
                    FileGet(33, CP_Phi2_bin)
                    FileGet(33, CP_wgt_bin)
                    FileGet(33, CP_Taylor_Factor_bin)
                    FileGet(33, CP_Energy_Map_bin)
                    FileGet(33, CP_Omega1_bin)
                    FileGet(33, CP_Omega2_bin)
                    FileGet(33, CP_Omega3_bin)
                    ' Three Integers sit before the Gamma block in the file; they are read into
                    ' key_f only to move past them.
                    FileGet(33, key_f)
                    FileGet(33, key_f)
                    FileGet(33, key_f)
                    FileGet(33, CP_Gamma_S_bin)
                    ' Three more Integers precede the Tau block and are skipped the same way.
                    FileGet(33, key)
                    FileGet(33, key)
                    FileGet(33, key)
                    FileGet(33, CP_Tau_S_bin)

                    FileClose(33)

                    ' Calcul du spin plastique non encore calcule dans l'exe
                    For key_n = 0 To Nbpixsimu - 1
                        ' The plastic spin is the length of the vector (Omega1, Omega2, Omega3);
                        ' for example, (3, 4, 0) gives 5.
                        CP_Plast_Spin_bin(key_n) = (Math.Sqrt(CP_Omega1_bin(key_n) * CP_Omega1_bin(key_n) + CP_Omega2_bin(key_n) *
                                                  CP_Omega2_bin(key_n) + CP_Omega3_bin(key_n) * CP_Omega3_bin(key_n)))
                    Next

                    ' Minima and maxima come from the simulated pixels only, so map pixels left at
                    ' zero do not widen the range.
                    CP_EBSD_TAYLOR_FACTOR_min = Minifromarray1D(CP_Taylor_Factor_bin)
                    CP_EBSD_ENERGY_MAP_min = Minifromarray1D(CP_Energy_Map_bin)
                    CP_EBSD_PLAST_SPIN_min = Minifromarray1D(CP_Plast_Spin_bin)
                    CP_EBSD_TAYLOR_FACTOR_max = Maxifromarray1D(CP_Taylor_Factor_bin)
                    CP_EBSD_ENERGY_MAP_max = Maxifromarray1D(CP_Energy_Map_bin)
                    CP_EBSD_PLAST_SPIN_max = Maxifromarray1D(CP_Plast_Spin_bin)

                    ' The arrays are sized to the whole EBSD map, without Preserve, so values from
                    ' a previous run are cleared. Pixels missing from the results file stay at 0.
                    ReDim CP_EBSD_Phi1(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_Phi0(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_Phi2(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_wgt(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_Omega1(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_Omega2(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_Omega3(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_TAYLOR_FACTOR(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_ENERGY_MAP(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_PLAST_SPIN(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_LATTICE_ROT(lo_EBSD.nbpix - 1)
                    ReDim CP_EBSD_GAMMA_S(lo_EBSD.nbpix - 1, les_param_SC.Nb_G_Sys - 1)
                    ReDim CP_EBSD_TAU_S(lo_EBSD.nbpix - 1, les_param_SC.Nb_G_Sys - 1)

                    ' Each result row is written at map index CP_num_pix_bin(key_n). For example,
                    ' a row whose pixel number is 250 fills index 250 of every CP_EBSD array,
                    ' whatever its position in the file.
                    For key_n = 0 To Nbpixsimu - 1
                        Dim NumeroLigneCarto As Integer
                        NumeroLigneCarto = Math.Round(CP_num_pix_bin(key_n) / lo_EBSD.NbpixX)
                        Dim NumeroColonneCarto As Integer = CP_num_pix_bin(key_n) Mod lo_EBSD.NbpixX
                        Dim NumeroPixelCarto As Integer
                        NumeroPixelCarto = CP_num_pix_bin(key_n)
                        CP_EBSD_Phi1(NumeroPixelCarto) = CP_Phi1_bin(key_n)
                        CP_EBSD_Phi0(NumeroPixelCarto) = CP_Phi0_bin(key_n)
                        CP_EBSD_Phi2(NumeroPixelCarto) = CP_Phi2_bin(key_n)
                        CP_EBSD_wgt(NumeroPixelCarto) = CP_wgt_bin(key_n)
                        CP_EBSD_Omega1(NumeroPixelCarto) = CP_Omega1_bin(key_n)
                        CP_EBSD_Omega2(NumeroPixelCarto) = CP_Omega2_bin(key_n)
                        CP_EBSD_Omega3(NumeroPixelCarto) = CP_Omega3_bin(key_n)
                        CP_EBSD_TAYLOR_FACTOR(NumeroPixelCarto) = CP_Taylor_Factor_bin(key_n)
                        CP_EBSD_ENERGY_MAP(NumeroPixelCarto) = CP_Energy_Map_bin(key_n)
                        CP_EBSD_PLAST_SPIN(NumeroPixelCarto) = CP_Plast_Spin_bin(key_n)

                        For key_e = 0 To les_param_SC.Nb_G_Sys - 1
                            ' The absolute value is taken at load time, so toggling CB_gam_pos
                            ' later does not change maps already built. CB_tau_pos does the same
                            ' for shear stress.
                            If CB_gam_pos.Checked Then
                                CP_EBSD_GAMMA_S(NumeroPixelCarto, key_e) = Math.Abs(CP_Gamma_S_bin(key_n, key_e))
                            Else
                                CP_EBSD_GAMMA_S(NumeroPixelCarto, key_e) = CP_Gamma_S_bin(key_n, key_e)
                            End If
                        Next
                        ' The Tau values are copied with the same absolute-value rule, taken from
                        ' CB_tau_pos.
                        For key_e = 0 To les_param_SC.Nb_G_Sys - 1
                            If CB_tau_pos.Checked Then
                                CP_EBSD_TAU_S(NumeroPixelCarto, key_e) = Math.Abs(CP_Tau_S_bin(key_n, key_e))
                            Else
                                CP_EBSD_TAU_S(NumeroPixelCarto, key_e) = CP_Tau_S_bin(key_n, key_e)
                            End If
                        Next
                    Next

                    ' Moves the shell's working directory up one level once the results have been
                    ' read.
                    MyProcess.StandardInput.WriteLine("cd..")

                    ' The maps are drawn from the fields filled above, so this call must come
                    ' after the scatter loop; the run button is then re-enabled.
                    Call Trace_les_carto()
                    Me.Btn_Run_Simu.Enabled = True
                    Me.btn_scale_bar.Visible = True
                End If
                ' Any line containing "Error:", including every stderr line, lets the user start a
                ' new run.
                If [text].IndexOf("Error:") >= 0 Then
                    Me.Btn_Run_Simu.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' If any step of the read fails, the file is released and the run button re-enabled so
            ' another run can be started.
            FileClose(33)
            Me.Btn_Run_Simu.Enabled = True
        End Try



    End Sub


End Class

' Runs the Lankford and yield-surface calculation workflow and the side menu of the form, and
' shows live estimates as spin-box values change. Two external processes report their output
' through event handlers, which pass the text to the UI thread. When the first process prints
' "finished", read_lankford runs and then VPSC_yieldsurface. When the second prints it,
' read_yieldsurface runs, then plotting and output creation. Both readers parse texout.dat under
' mypath\vpsc, and read_yieldsurface sizes its results from LANK_LANK, so read_lankford must run
' before it.
Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the same constant as NUD_Regul, so the two labels are inverses of each other. Example:
    ''' 2916 orientations gives the cube root of 1000, shown as "10°".
    ''' </summary>
    Private Sub NUD_NbOr_ValueChanged(sender As Object, e As EventArgs) Handles NUD_NbOr.ValueChanged
        'nb_or·physic=(2playmax/pi)(1-cos(phi))
        'pour NB_or_physic    diso_min^3=2playmax*2  (pi-cos(phi)/pi)=1.69/(NB_or_physic*2.25)
        lbl_nbor.Text = "Expected minimum disorientation: " + Math.Round(((2916000 / NUD_NbOr.Value) ^ (1 / 3)), 2).ToString + "°"
    End Sub

    Private Sub NUD_Regul_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Regul.ValueChanged
        ' Int drops the fraction. Example: 10 gives 2.916E+06 / 1000, shown as 2916.
        lbl_regul.Text = "Expected number of orientations: " + Int(2.916E+06 / (Convert.ToDouble(NUD_Regul.Value) ^ 3)).ToString
    End Sub

    Private Sub NUD_AngRes_ValueChanged(sender As Object, e As EventArgs) Handles NUD_AngRes.ValueChanged
        ' Example: 2 gives 31 cubed, shown as 29791.
        lbl_angres.Text = "Expected orientations: " + Int((62 / NUD_AngRes.Value) ^ 3).ToString
    End Sub
    Private Sub NUD_PoidsCst_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PoidsCst.ValueChanged
        ' Minimum is set before Value because a NumericUpDown rejects a Value below its Minimum.
        ' Example: 5 gives 2.916E+06 / 125 = 23328 for both.
        NUD_PC_nbor.Minimum = CInt(2.916E+06 / (Convert.ToDouble(NUD_PoidsCst.Value) ^ 3))
        NUD_PC_nbor.Value = CInt(2.916E+06 / (Convert.ToDouble(NUD_PoidsCst.Value) ^ 3))
    End Sub
    ''' <summary>
    ''' These handlers run on the process's reader threads. When a stream ends, e.Data is Nothing
    ''' and only the line break and prefix are appended.
    ''' </summary>
    Private Sub MyProcess_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles MyProcess.ErrorDataReceived
        AppendOutputText(vbCrLf & "Error: " & e.Data)
    End Sub
    Private Sub MyProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles MyProcess.OutputDataReceived
        AppendOutputText(vbCrLf & e.Data)
    End Sub
    Private Sub MyProcess_ErrorDataReceived2(sender As Object, e As DataReceivedEventArgs) Handles MyProcess2.ErrorDataReceived
        AppendOutputText2(vbCrLf & "Error: " & e.Data)
    End Sub
    Private Sub MyProcess_OutputDataReceived2(sender As Object, e As DataReceivedEventArgs) Handles MyProcess2.OutputDataReceived
        AppendOutputText2(vbCrLf & e.Data)
    End Sub
    ''' <summary>
    ''' While Lankford is checked, the discretised ODF file option is forced on and locked.
    ''' Unchecking unlocks it but leaves it checked.
    ''' </summary>
    Private Sub CB_lankford_CheckedChanged(sender As Object, e As EventArgs) Handles CB_lankford.CheckedChanged
        If CB_lankford.Checked Then
            CB_ODF_discr_file.Checked = True
            CB_ODF_discr_file.Enabled = False
        Else
            CB_ODF_discr_file.Enabled = True
        End If

    End Sub

    Private Sub AppendOutputText(ByVal [text] As String)
        Dim ex As Exception
        Dim d As AppendOutputTextDelegate
        ' Any exception here is reported to the user, including a failed read of texout.dat, and the later
        ' steps do not run.
        Try
            ' Called from a reader thread, the method re-invokes itself on the UI thread with the
            ' same text and returns, so the text is appended only once.
            If (Me.outputtextbox.InvokeRequired) Then
                d = New AppendOutputTextDelegate(AddressOf Me.AppendOutputText)
                Me.Invoke(d, New Object() {[text]})
                Return
            End If

            outputtextbox.AppendText([text])
            ' The first chunk containing "finished" moves the process's shell up one directory. It
            ' then reads the Lankford results before VPSC_yieldsurface starts the next stage.
            If text.IndexOf("finished") >= 0 Then
                MyProcess.StandardInput.WriteLine("cd..")
                read_lankford()
                VPSC_yieldsurface()
            End If
        Catch ex
            ' Only a failure after "finished" is shown; the form load also writes here.
            If text.IndexOf("finished") >= 0 Then
                Dim result As DialogResult
                result = (New MessageBox("The lankford calculation failed: " & ex.Message, False, False, "echec")).ShowDialog()
            End If
        End Try
    End Sub
    Private Sub AppendOutputText2(ByVal [text] As String)
        Dim ex As Exception
        Dim d As AppendOutputTextDelegate2
        ' Unlike AppendOutputText, any failure here is silently dropped and no message is shown.
        Try
            If (Me.outputtextbox2.InvokeRequired) Then
                d = New AppendOutputTextDelegate2(AddressOf Me.AppendOutputText2)
                Me.Invoke(d, New Object() {[text]})
                Return
            End If

            outputtextbox2.AppendText([text])
            ' The yield-surface reader uses LANK_LANK, so it relies on the first process's chain
            ' having already filled it.
            If text.IndexOf("finished") >= 0 Then
                MyProcess2.StandardInput.WriteLine("cd..")
                read_yieldsurface()
                plot_lankford_et_R02()
                CREATION_DES_SORTIES()
            End If
        Catch ex
        End Try
    End Sub
    Private Sub btn_lankford_run_Click(sender As Object, e As EventArgs) Handles btn_lankford_run.Click
        ' PREFIXE and the paths must be set before the calculation starts.
        Try

            PREFIXE = TB_output_files_prefix.Text
            fais_les_paths()
            debut_PGB("Calculating Lankford", I_Step_G, N_Step_G)
            VPSC_lankford()
        Catch ex As Exception
            Dim result As DialogResult
            result = (New MessageBox("The lankford calculation failed, launch the full calculation", False, False, "echec")).ShowDialog()
        End Try
        ' Outside the Try, so the progress bar is closed whether or not the calculation threw.
        fin_PGB()
    End Sub

    Private Sub btn_redraw_EULER_Click(sender As Object, e As EventArgs) Handles btn_redraw_EULER.Click
        Try
            ' A failure while reading the pole-figure parameters is ignored. A failure in the
            ' Euler-section read below is not caught.
            Read_parametres_POLE_FIGURES(Lo_xipf_trace_PF_JALROTEC)
        Catch ex As Exception
        End Try

        Read_parametres_EULER_SECTIONS(False)
        PREFIXE = TB_output_files_prefix.Text
        ' FileSansExt is swapped for a prefix-based name only while Make_Images runs, then put
        ' back.
        Dim TEMP As String = FileSansExt
        FileSansExt = PREFIXE + "12345"
        Make_Images()
        FileSansExt = TEMP
    End Sub


    Private Sub Btn_menu_My_Data_Click(sender As Object, e As EventArgs) Handles Btn_menu_Home.Click, Btn_menu_calculation.Click, Btn_menu_ODF.Click, Btn_menu_Euler.Click, Btn_menu_Simulation.Click, Btn_menu_PF.Click
        Try
            ' Every button in the panel is first reset to GhostWhite text with no border, so only
            ' the clicked one stays highlighted.
            color_bouton_menu(FlowLayoutPanel10, 0)
            Dim My_bouton As Button
            Dim my_color_border As Color
            For Each ctl In FlowLayoutPanel10.Controls
                If TypeOf ctl Is Button Then
                    ctl.ForeColor = Color.GhostWhite
                    ctl.FlatAppearance.BorderSize = 0
                End If
            Next

            My_bouton = sender
            ' Forces full alpha on the button's back colour and uses it for both the text and a
            ' one-pixel border.
            my_color_border = System.Drawing.Color.FromArgb(255, My_bouton.BackColor)
            My_bouton.ForeColor = my_color_border
            My_bouton.FlatAppearance.BorderColor = my_color_border
            My_bouton.FlatAppearance.BorderSize = 1

            ' The tab is chosen by control name. A name not listed leaves the current tab
            ' unchanged.
            Select Case My_bouton.Name

                Case "Btn_menu_Home"
                    Tab_Control_JALROTEC.SelectedTab = Tab_Home

                Case "Btn_menu_calculation"
                    Tab_Control_JALROTEC.SelectedTab = Tab_calculation

                Case "Btn_menu_ODF"
                    Tab_Control_JALROTEC.SelectedTab = Tab_ODF

                Case "Btn_menu_PF"
                    Tab_Control_JALROTEC.SelectedTab = Tab_PF

                Case "Btn_menu_Euler"
                    Tab_Control_JALROTEC.SelectedTab = Tab_Euler

                Case "Btn_menu_Simulation"
                    Tab_Control_JALROTEC.SelectedTab = Tab_Simulation

            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Jalrotec_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
    End Sub

    Private Sub read_lankford()

        Dim monstream As New System.IO.StreamReader(mypath & "\vpsc\texout.dat")
        Dim monstring As String
        Dim tableau() As String
        Dim tag1 As Boolean = True
        Dim tag2 As Boolean = True

        Try
        ' The first line of texout.dat is a header and is skipped.
        monstring = monstream.ReadLine
        Dim I_a As Integer = -1

        While tag1

            monstring = monstream.ReadLine

            ' A blank line ends the scan. At end of file ReadLine returns Nothing, which VB also
            ' treats as equal to "".
            If monstring = "" Then Exit While
            tableau = monstring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' Each "alpha:" line starts one block. The arrays are grown by one, so they end up
            ' sized to the number of blocks, and the angle is the second token.
            If tableau(0) = "alpha:" Then
                I_a = I_a + 1
                ReDim Preserve LANK_ALPHA(I_a)
                ReDim Preserve LANK_LANK(I_a)
                LANK_ALPHA(I_a) = tableau(1)

                tag2 = True

                ' Every line up to "fbar:" overwrites the value with its seventh token, so the
                ' last row before "fbar:" wins. Example: three rows then "fbar:" keeps the third
                ' row's value. A blank line or end of file inside a block makes tableau(0) fail.
                While tag2
                    monstring = monstream.ReadLine
                    tableau = monstring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If tableau(0) = "fbar:" Then
                        tag2 = False
                    Else
                        LANK_LANK(I_a) = tableau(6)
                    End If
                End While
            End If


        End While
        Finally
            monstream.Close()
        End Try

    End Sub
    Private Sub read_yieldsurface()

        Dim monstream As New System.IO.StreamReader(mypath & "\vpsc\texout.dat")
        Dim monstring As String
        Dim tableau() As String
        Dim TAYLFACT_temp() As Single
        Dim tag1 As Boolean = True

        Try
        monstring = monstream.ReadLine
        Dim I_a As Integer = -1

        While tag1

            ' Same file and same header skip as read_lankford. Rows are read until a blank line or
            ' a line with exactly five tokens.
            monstring = monstream.ReadLine

            If monstring = "" Then Exit While
            tableau = monstring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            If tableau.Length = 5 Then Exit While

            ' Each row needs at least seven tokens. Tokens 0–3 fill the four yield-stress arrays
            ' and token 6 the temporary Taylor factor.
            I_a = I_a + 1
            ReDim Preserve YIELD_STRESS_IN_STRAIN_DIR_X(I_a)
            ReDim Preserve YIELD_STRESS_IN_STRAIN_DIR_Y(I_a)
            ReDim Preserve YIELD_STRESS_IN_DEV_PLANE_X(I_a)
            ReDim Preserve YIELD_STRESS_IN_DEV_PLANE_Y(I_a)
            ReDim Preserve TAYLFACT_temp(I_a)
            YIELD_STRESS_IN_STRAIN_DIR_X(I_a) = tableau(0)
            YIELD_STRESS_IN_STRAIN_DIR_Y(I_a) = tableau(1)
            YIELD_STRESS_IN_DEV_PLANE_X(I_a) = tableau(2)
            YIELD_STRESS_IN_DEV_PLANE_Y(I_a) = tableau(3)
            TAYLFACT_temp(I_a) = tableau(6)

        End While
        Finally
            monstream.Close()
        End Try


        ' ReDim without Preserve clears earlier results and sizes both arrays to one entry per
        ' Lankford angle.
        ReDim TAYLFACT(LANK_LANK.Length - 1)
        ReDim TAYLFACT_non_NORME(LANK_LANK.Length - 1)
        Dim Taylorfact_reference As Single
        ' Piecewise interpolation over Taylorfact_mvalue(0..6) and Taylorfact_random(0..6), so
        ' both need seven entries. The bracket bounds are fixed here and not read from
        ' Taylorfact_mvalue. Example: m = 0.12 with breakpoints 0.1 and 0.15 gives a fraction of
        ' 0.4. That fraction of Taylorfact_random(2) − Taylorfact_random(1) is added to
        ' Taylorfact_random(1). Below 0.049 no branch matches and the reference stays 0.
        If mvalue_user >= 0.049 And mvalue_user < 0.1 Then
            Taylorfact_reference = Taylorfact_random(0) + ((Taylorfact_random(1) - Taylorfact_random(0)) * (mvalue_user - Taylorfact_mvalue(0)) / (Taylorfact_mvalue(1) - Taylorfact_mvalue(0)))
        End If
        If mvalue_user >= 0.1 And mvalue_user < 0.15 Then
            Taylorfact_reference = Taylorfact_random(1) + ((Taylorfact_random(2) - Taylorfact_random(1)) * (mvalue_user - Taylorfact_mvalue(1)) / (Taylorfact_mvalue(2) - Taylorfact_mvalue(1)))
        End If
        If mvalue_user >= 0.15 And mvalue_user < 0.2 Then
            Taylorfact_reference = Taylorfact_random(2) + ((Taylorfact_random(3) - Taylorfact_random(2)) * (mvalue_user - Taylorfact_mvalue(2)) / (Taylorfact_mvalue(3) - Taylorfact_mvalue(2)))
        End If
        If mvalue_user >= 0.2 And mvalue_user < 0.25 Then
            Taylorfact_reference = Taylorfact_random(3) + ((Taylorfact_random(4) - Taylorfact_random(3)) * (mvalue_user - Taylorfact_mvalue(3)) / (Taylorfact_mvalue(4) - Taylorfact_mvalue(3)))
        End If
        If mvalue_user >= 0.25 And mvalue_user < 0.3 Then
            Taylorfact_reference = Taylorfact_random(4) + ((Taylorfact_random(5) - Taylorfact_random(4)) * (mvalue_user - Taylorfact_mvalue(4)) / (Taylorfact_mvalue(5) - Taylorfact_mvalue(4)))
        End If
        If mvalue_user >= 0.3 And mvalue_user < 0.35 Then
            Taylorfact_reference = Taylorfact_random(5) + ((Taylorfact_random(6) - Taylorfact_random(5)) * (mvalue_user - Taylorfact_mvalue(5)) / (Taylorfact_mvalue(6) - Taylorfact_mvalue(5)))
        End If
        ' Values of 0.35 and above are clamped to the last tabulated factor.
        If mvalue_user >= 0.35 Then
            Taylorfact_reference = Taylorfact_random(6)
        End If

        ' Rows from index 32 onward line up with the Lankford angles, so the file needs at least
        ' 32 + LANK_LANK.Length rows. Example: three angles read rows 32, 33 and 34. Each factor
        ' is stored both raw and divided by the interpolated reference.
        For k = 0 To LANK_LANK.Length - 1
            TAYLFACT(k) = TAYLFACT_temp(k + 32) / Taylorfact_reference
            TAYLFACT_non_NORME(k) = TAYLFACT_temp(k + 32)
        Next

    End Sub

End Class

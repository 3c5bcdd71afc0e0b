' Handles the Rolling form's input checks, live force acquisition, help tooltips and borderless
' window handling. Four parameter boxes each check their text, show a green or red image, set a
' validity flag, then call calculparamgros and autoriserolling in that order. The test name box
' sets the output path and turns the start button on or off. LoopTimer reads two analog inputs
' once per tick into Force_Up and Force_Do, plots them and, while switch is True, logs them to
' CTL. AcqTimer writes the latest dataUp and dataDown values, which LoopTimer fills, to outfull2.
Imports NationalInstruments.DAQmx

Partial Public Class Rolling
    Inherits System.Windows.Forms.Form

    ' Parametres d'affichage

    ' Rolling Parameters

    Private Sub TB_testname_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TB_testname.TextChanged


        ' Builds the result path from the working folder and the test name, so "C:\data" and "T1"
        ' give "C:\data\T1.txt"; an empty name still gives a path ending in "\.txt".
        TB_file.Text = workingdir & "\" & TB_testname.Text & ".txt"
        outfull = (TB_file.Text)
        outputfile = (TB_testname.Text)

        ' An empty name turns the image red and disables the start button, so no run can begin
        ' without a test name.
        If TB_testname.Text = "" Then
            PB_test_name.Image = My.Resources.ROUGE
            btn_start_rolling.Enabled = False
        Else
            PB_test_name.Image = My.Resources.VERT


            btn_start_rolling.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each tick writes one snapshot of the latest channel readings; dataUp and dataDown are filled
    ''' by LoopTimer_Tick.
    ''' </summary>
    Private Sub AcqTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcqTimer.Tick

        Dim file1 As System.IO.StreamWriter

        If Check <= 10 Then
            ' StreamWriter(path) overwrites the file, so outfull2 only ever holds the newest
            ' snapshot, not a history.
            file1 = New System.IO.StreamWriter(outfull2)
            file1.WriteLine(Title & "Acquisition")
            file1.WriteLine("[Capt1] Dev/ai0 = " & dataUp(0).ToString("#0.0000") & " V")
            file1.WriteLine("[Capt2] Dev/ai1 = " & dataDown(0).ToString("#0.0000") & " V")
            file1.Close()
            Check = Check + 1
        End If

        ' With Check starting at 0, ticks write at Check 0 to 9, and the timer stops once Check
        ' reaches 10.
        If Check = 10 Then
            Me.AcqTimer.Enabled = False
        End If
    End Sub
    Private Sub LoopTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles LoopTimer.Tick

        ' The counter goes up before the reads, so this tick's samples and graph point share the
        ' new index.
        kompteur += 1
        'Lecture de la carte d'acquisition
        Try
            ' A new task is created, verified, read once and disposed on every tick, so no DAQmx
            ' task stays open between ticks.
            TaskAcqVoltUp = New Task
            TaskAcqVoltUp.AIChannels.CreateVoltageChannel("Dev1/ai0", "", AITerminalConfiguration.Rse, -10, 10, AIVoltageUnits.Volts)
            TaskAcqVoltUp.Control(TaskAction.Verify)
            reader = New AnalogMultiChannelReader(TaskAcqVoltUp.Stream)
            dataUp = reader.ReadSingleSample()

            Force_Up(kompteur) = dataUp(0)
        Catch ex As DaqException
            LoopTimer.Enabled = False
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If TaskAcqVoltUp IsNot Nothing Then TaskAcqVoltUp.Dispose()
        End Try

        ' The second channel is only read if the first read succeeded, and it reuses the same
        ' shared reader variable.
        Try
            TaskAcqVoltDown = New Task
            TaskAcqVoltDown.AIChannels.CreateVoltageChannel("Dev1/ai1", "", AITerminalConfiguration.Rse, -10, 10, AIVoltageUnits.Volts)
            TaskAcqVoltDown.Control(TaskAction.Verify)
            reader = New AnalogMultiChannelReader(TaskAcqVoltDown.Stream)
            dataDown = reader.ReadSingleSample()

            Force_Do(kompteur) = dataDown(0)
        Catch ex As DaqException
            LoopTimer.Enabled = False
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If TaskAcqVoltDown IsNot Nothing Then TaskAcqVoltDown.Dispose()
        End Try

        Dessine_Graphique2(Chart_Forces, kompteur)

        LbllAcqUp.Text = "[CaptUP] Dev/ai0 = " & dataUp(0).ToString("#0.0000") & " V"
        Lbl_AcqDwn.Text = "[CaptDown] Dev/ai1 = " & dataDown(0).ToString("#0.0000") & " V"

        If switch = True Then
            ' The first column is elapsed seconds, kompteur × Interval / 1000, so 25 ticks at 100
            ' ms log "2.5" followed by both forces to four decimals.
            CTL.WriteLine(((kompteur * LoopTimer.Interval / 1000).ToString) & "  " & Force_Up(kompteur).ToString("#0.0000") & "  " & Force_Do(kompteur).ToString("#0.0000"))
        End If

    End Sub

    Private Sub TB_frot_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TB_frot.TextChanged

        ' IsNumeric guards the implicit string-to-number conversion, which would throw on text
        ' such as "abc".
        If IsNumeric(TB_frot.Text) = True Then
            mfrot = TB_frot.Text
            ' The friction coefficient must be in (0, 1], so "0.3" is accepted and "0" or "1.5"
            ' are rejected.
            If mfrot > 0 And mfrot <= 1 Then
                PB_frot.Image = My.Resources.VERT
                flagfrot = True
            Else
                PB_frot.Image = My.Resources.ROUGE
                flagfrot = False
            End If
        Else
            PB_frot.Image = My.Resources.ROUGE
            flagfrot = False
        End If
        ' The recalculation and the start check run even when the value is invalid, so they always
        ' see the current flag.
        calculparamgros()

        autoriserolling()
    End Sub

    Private Sub TB_Sigma0_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TB_Sigma0.TextChanged

        If IsNumeric(TB_Sigma0.Text) = True Then
            sigma0 = TB_Sigma0.Text
            If sigma0 > 0 Then
                PB_Sigma0.Image = My.Resources.VERT
                flagsigma0 = True
            Else
                PB_Sigma0.Image = My.Resources.ROUGE
                flagsigma0 = False
            End If
        Else
            PB_Sigma0.Image = My.Resources.ROUGE
            flagsigma0 = False
        End If
        calculparamgros()

        autoriserolling()
    End Sub

    Private Sub TB_Roll_Radius_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TB_Roll_Radius.TextChanged


        If IsNumeric(TB_Roll_Radius.Text) = True Then
            ' The box holds a diameter, and the radius is half of it, so "200" gives rolldiam 200
            ' and rollrayon 100; rollrayon is updated even when the value is rejected.
            rolldiam = TB_Roll_Radius.Text
            rollrayon = rolldiam / 2.0
            If rolldiam > 0 Then
                PB_Roll_Radius.Image = My.Resources.VERT
                flagrollradius = True
            Else
                PB_Roll_Radius.Image = My.Resources.ROUGE
                flagrollradius = False
            End If
        Else

            PB_Roll_Radius.Image = My.Resources.ROUGE

            flagrollradius = False
        End If
        calculparamgros()

        autoriserolling()
    End Sub

    Private Sub TB_exponent_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TB_exponent.TextChanged

        If IsNumeric(TB_exponent.Text) = True Then

            N_expo = TB_exponent.Text
            ' Values above 200 are clamped. Setting Text raises TextChanged again, so "250"
            ' re-enters this handler with "200", and the recalculation runs twice.
            If N_expo > 200 Then TB_exponent.Text = "200" : N_expo = 200
            If N_expo > 0 Then

                PB_exponent.Image = My.Resources.VERT
                flagrollN_expo = True
            Else
                PB_exponent.Image = My.Resources.ROUGE
                flagrollN_expo = False
            End If
        Else

            PB_exponent.Image = My.Resources.ROUGE
            flagrollN_expo = False
        End If
        calculparamgros()


        autoriserolling()

    End Sub

    ''' <summary>
    ''' Shared by two controls, so the tip is attached to whichever control raised the hover,
    ''' through sender.
    ''' </summary>
    Private Sub Q_speedUp_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_speedUp.MouseHover, Q_speedUp_Acq.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ' The title is set first because ToolTip2 is shared by every help icon and takes the title
        ' of the last hover.
        ToolTip2.SetToolTip(DirectCast(sender, Control), "Rotational speed of the upper roll, from 0 to 17 rpm")
    End Sub
    Private Sub Q_speedbottom_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_speedbottom.MouseHover, Q_speedbottom_Acq.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(DirectCast(sender, Control), "Rotational speed of the bottom roll, from 0 to 17 rpm")
    End Sub
    Private Sub Q_speedratio_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_speedratio.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_speedratio, "Upper roll speed / Lower roll speed")
    End Sub
    Private Sub Q_Entry_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_Entry.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_Entry, "Entry thickness in mm")
    End Sub
    Private Sub Q_Exit_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_Exit.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_Exit, "Exit thickness in mm")
    End Sub
    Private Sub Q_reduction_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_reduction.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_reduction, "(Entry Thickness - Exit Thickness) / Entry Thickness * 100")
    End Sub
    ''' <summary>
    ''' The picture box gets the same sheet-length help as its question icon.
    ''' </summary>
    Private Sub Q_longueur_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_longueur.MouseHover, PictureBox1.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(DirectCast(sender, Control), "Initial sheet length in mm")
    End Sub
    Private Sub Q_largeur_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_largeur.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"

        ToolTip2.SetToolTip(Q_largeur, "Initial sheet width in mm")
    End Sub
    Private Sub Q_friction_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_friction.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"


        ToolTip2.SetToolTip(Q_friction, "Friction coefficient between the sheet and the roll")
    End Sub
    Private Sub Q_Yield_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_Yield.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"


        ToolTip2.SetToolTip(Q_Yield, "Material yield stress")
    End Sub
    Private Sub Q_exponent_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_exponent.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"


        ToolTip2.SetToolTip(Q_exponent, "n-exponent of the flowline")
    End Sub

    Private Sub Q_Rolldiam_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Q_Rolldiam.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"

        ToolTip2.SetToolTip(Q_Rolldiam, "Roll Diameter (mm)")
    End Sub

    ''' <summary>
    ''' Forces flagwrite on before the same recalculation and start check that the parameter boxes
    ''' run.
    ''' </summary>
    Private Sub btn_refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        flagwrite = True

        calculparamgros()

        autoriserolling()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Opens the document with the system's default handler for web addresses.
        Process.Start("http://www.docs.example/papers/BT09.pdf")
    End Sub

    Private Sub NUD_nbincrem_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        calculparamgros()

        autoriserolling()

    End Sub

    ''' <summary>
    ''' Lays the six charts out as 3 columns by 2 rows. A 906×410 panel gives each chart 294×200,
    ''' with 8 and 5 pixels left for margins.
    ''' </summary>
    Private Sub FlowLayoutPanel1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel1.SizeChanged
        Dim taille_charts As Drawing.Point
        taille_charts = New Drawing.Point(((FlowLayoutPanel1.Size.Width / 3) - 8), ((FlowLayoutPanel1.Size.Height / 2) - 5))
        Me.Chart1.Size = taille_charts
        Me.Chart2.Size = taille_charts
        Me.Chart3.Size = taille_charts
        Me.Chart4.Size = taille_charts
        Me.Chart5.Size = taille_charts
        Me.Chart6.Size = taille_charts

    End Sub

    ''' <summary>
    ''' Stores the cursor's offset from the form's corner so a drag keeps that same grip point under
    ''' the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' With the form at (100,100) and a click at (130,110), the offset is (30,10), so
            ' moving the cursor to (230,210) puts the form at (200,200).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint

        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clears the sections reference before closing, then disposes the form explicitly.
        lo_ODF_Sections = Nothing
        Me.Close()

        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim large_reduite As Integer
        Dim haut_reduite As Integer

        ' leresize toggles between filling the primary screen's working area, which leaves out the
        ' taskbar, and restoring.
        If leresize = False Then
            large_reduite = Screen.PrimaryScreen.WorkingArea.Width
            haut_reduite = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New System.Drawing.Point(0, 0)
            Me.Height = haut_reduite
            Me.Width = large_reduite
            leresize = True
        Else

            haut_reduite = System.Windows.Forms.Screen.FromControl(Me).Bounds.Size.Height
            large_reduite = System.Windows.Forms.Screen.FromControl(Me).Bounds.Size.Width
            ' Shrinks only if the form is still about full screen height. On a 1080-pixel screen
            ' with a 1040-pixel working area, |1040−1080| = 40 < 80, so the form shrinks by 100
            ' and moves 40 pixels in from each edge.
            If (Math.Abs(Me.Height - haut_reduite) < 80) Then

                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New System.Drawing.Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    Private Sub Label_areas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_areas.Click
        ' Both panels go to their reduced height before one is passed to repli_Petit_Panel, and
        ' the form is then set to a fixed 715 pixels high.
        Me.Panel_areas.Height = Panel_areas_Taille.reduite
        Me.Panel_operations.Height = Panel_operations_Taille.reduite

        Public_Functions.repli_Petit_Panel(Me.Panel_areas, Panel_areas_Taille)
        Me.Height = 715
    End Sub

    Private Sub Label_operations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_operations.Click
        Me.Panel_areas.Height = Panel_areas_Taille.reduite
        Me.Panel_operations.Height = Panel_operations_Taille.reduite

        Public_Functions.repli_Petit_Panel(Me.Panel_operations, Panel_operations_Taille)
        Me.Height = 715
    End Sub

    Private Sub btn_resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' The new size is the cursor's distance from the form's top-left corner, so the
            ' bottom-right corner follows the cursor.
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)

        End If
    End Sub

    Private Sub btn_resize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' Repeats the sizing on release so the last cursor position is applied.
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)

        End If
    End Sub


End Class

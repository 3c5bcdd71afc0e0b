' Lets the operator set up a rolling-mill run, start and stop the two roll drives, and plot the
' forces on the upper and lower rolls. Each parameter text box handler parses its value into a
' shared field, shows a green (VERT) or red (ROUGE) indicator and sets a validity flag, then calls
' calculparamgros and autoriserolling. Some handlers write derived values into other boxes, which
' raises those boxes' own handlers. The start button toggles on the shared switch field. Starting
' writes the report header to CTL, enables LoopTimer and sends one DAQmx voltage per roll;
' stopping closes CTL. Init_Graphique must run before Dessine_Graphique2, which draws only while
' switch is True.
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports NationalInstruments
Imports NationalInstruments.DAQmx


Partial Public Class Rolling
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the chart from nothing, so it can run at the start of every run without stacking
    ''' series. It assumes the chart already has at least one ChartArea, because every axis setting
    ''' uses ChartAreas(0).
    ''' </summary>
    Public Sub Init_Graphique(ByRef Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart)
        Chart1.Visible = True
        ' Clearing first means the series added next are always at indexes 0 and 1, which
        ' Dessine_Graphique2 relies on.
        Chart1.Series.Clear()
        Chart1.Legends.Clear()


        ' Series 0 holds the upper-roll force and series 1 the lower-roll force, matching the Y
        ' and Y2 axis titles below.
        Chart1.Series.Add(0)
        Chart1.Series.Add(1)

        Chart1.ChartAreas(0).AxisY.Title = "Force Upper (N)"
        Chart1.ChartAreas(0).AxisY2.Title = "Force Lower (N)"
        Chart1.ChartAreas(0).AxisX.Title = "Time (s)"

        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
        Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.GhostWhite


        Chart1.ChartAreas(0).AxisX.RoundAxisValues()

        ' Lets the user drag-select a range on both axes of the live plot.
        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True


        Chart1.Series(0).Color = Color.DodgerBlue
        Chart1.Series(1).Color = Color.OrangeRed

        ' Type_Courbe 0 draws lines and 1 draws points. Any other value leaves both series with
        ' the chart type they were created with.
        Select Case Type_Courbe
            Case 0
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            Case 1
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
        End Select
        ' Only series 0 gets the marker size and circle style. Series 1 keeps its default markers.
        Chart1.Series(0).MarkerSize = Taille_Symbole
        Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        'Necessary for dual axis graphs: 
        Chart1.Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
    End Sub


    'KK is no. of scans to be plotted (incremented by 1 each aquisition)
    Public Sub Dessine_Graphique2(ByRef Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart, ByRef kk As Long)


        ' nn counts the points written and ends equal to the array length. The arrays are Single,
        ' so the X values are scan indexes stored as Single.
        Dim nn As Long
        Dim yb() As Single
        Dim yby() As Single
        Dim ybz() As Single
        Dim j As Long
        Dim DataSource As Long

        Dim k As Integer


        ' Nothing is drawn unless rolling is running and at least two scans exist, so the chart
        ' keeps its last contents after a stop.
        If ((switch = True) And (kk >= 2)) Then

            ' Below 5000 scans every scan is plotted. From 5000 on, only the first half of the
            ' scans is plotted.
            If (kk < 5000) Then

                ' ReDim(kk) gives kk+1 slots. The loop fills kk of them, and the trim below
                ' removes the extra one. For example, kk = 3 fills indexes 0, 1 and 2, and the
                ' trim keeps 3 elements.
                ReDim yb(kk)
                ReDim yby(kk)
                ReDim ybz(kk)
                nn = 0

                'Run loop from 0 to (kk-1)
                For j = 0 To kk - 1
                    ' The X value is the scan index j, not a time in seconds, even though the axis
                    ' title reads "Time (s)".
                    yb(nn) = j
                    yby(nn) = Force_Up(j)
                    ybz(nn) = Force_Do(j)
                    nn = nn + 1
                Next

                ' After the loop nn equals kk, so this trims each array to exactly kk elements.
                ReDim Preserve yb(nn - 1)
                ReDim Preserve yby(nn - 1)
                ReDim Preserve ybz(nn - 1)

            Else
                ' Int(kk / 2) - 1 is the last index, so each array holds Int(kk / 2) points with
                ' no extra slot.
                ReDim yb(Int(kk / 2) - 1)
                ReDim yby(Int(kk / 2) - 1)
                ReDim ybz(Int(kk / 2) - 1)
                k = 5000
                nn = 0
                ' For kk of 6000 the arrays hold Int(6000 / 2) = 3000 points, scans 0 to 2999. An
                ' odd kk such as 5001 also gives 2500 points, because the bound Int(5001 / 2) - 1
                ' ends the loop at 2499.
                For j = 0 To Int(kk / 2) - 1
                    ' DataSource caps the index for X and the upper force at k = 5000. While j
                    ' stays at or below 5000 the cap has no effect.
                    DataSource = Math.Min(j, k)
                    yb(nn) = DataSource
                    yby(nn) = Force_Up(DataSource)
                    ' The lower force is read at j directly, without the cap applied to the upper
                    ' force.
                    ybz(nn) = Force_Do(j)
                    nn = nn + 1
                Next

                ReDim Preserve yb(nn - 1)
                ReDim Preserve yby(nn - 1)
                ReDim Preserve ybz(nn - 1)
            End If

            ' DataBindXY replaces each series' points in one call. Both series share the same X
            ' array, and series 1 plots against the secondary axis set in Init_Graphique.
            Chart1.Series(0).Points.DataBindXY(yb, yby)
            Chart1.Series(1).Points.DataBindXY(yb, ybz)
        End If

    End Sub

    ''' <summary>
    ''' Builds the result path from the chosen folder and the fixed name in outputfile. The dialog
    ''' result is not checked, so after Cancel the path uses whatever SelectedPath already held.
    ''' </summary>
    Private Sub Browse_Click(sender As Object, e As EventArgs)
        ''In a test phase transfert the result files to a tem folder (in a first step)
        FolderBrowserDialog1.ShowDialog()
        workingdir = FolderBrowserDialog1.SelectedPath
        ' The path is also shown in TB_file so the operator can see where results will go.
        outfull = FolderBrowserDialog1.SelectedPath & "\" & outputfile
        TB_file.Text = outfull

    End Sub


    ''' <summary>
    ''' Validates the upper roll speed against minspeed and maxspeed, inclusive.
    ''' </summary>
    Private Sub TB_Speed_Upper_TextChanged(sender As Object, e As EventArgs) Handles TB_Speed_Upper.TextChanged
        If IsNumeric(TB_Speed_Upper.Text) Then
            ' Mirrors the text into the acquisition tab box. That box's handler writes the same
            ' text back, which keeps both tabs in step.
            TB_Speed_Upper_Acq.Text = TB_Speed_Upper.Text
            '' TYPE SPEEDRATIO: if it's chosen, the upper speed is changed after the lower speed,
            '' in order to keep the speed ratio constant
            Speedupper = CSng(TB_Speed_Upper.Text)
            ' A number outside the range still updates Speedupper. Only the flag and the indicator
            ' mark it as invalid.
            If (Speedupper >= minspeed And Speedupper <= maxspeed) Then
                PB_SpeedUpper.Image = My.Resources.VERT
                PB_SpeedUpper_Acq.Image = My.Resources.VERT
                flagspeedup = True
                If flagspeedlow = True Then
                    ' The ratio is recomputed only when both speeds are flagged valid. For
                    ' example, 30 rpm upper and 20 rpm lower gives 1.5.
                    speedratio = Speedupper / speedlower
                    ' Single division by zero does not throw; it yields infinity or NaN. This
                    ' check replaces that result with 0 before it is shown.
                    If (speedlower = 0) Then
                        speedratio = 0
                    End If

                    TB_speedratio.Text = speedratio.ToString()
                End If
            Else
                PB_SpeedUpper.Image = My.Resources.ROUGE
                PB_SpeedUpper_Acq.Image = My.Resources.ROUGE
                flagspeedup = False
            End If
        Else
            PB_SpeedUpper.Image = My.Resources.ROUGE
            PB_SpeedUpper_Acq.Image = My.Resources.ROUGE
            flagspeedup = False
        End If
        ' These two calls run after every edit, valid or not, so they always see the latest values
        ' and flags.
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Same checks as the upper speed handler, for the lower roll. TB_speedratio_TextChanged writes
    ''' TB_Speed_Lower, so a ratio edit also passes through here.
    ''' </summary>
    Private Sub TB_Speed_Lower_TextChanged(sender As Object, e As EventArgs) Handles TB_Speed_Lower.TextChanged
        If IsNumeric(TB_Speed_Lower.Text) Then
            TB_Speed_Lower_Acq.Text = TB_Speed_Lower.Text
            '' TYPE SPEEDRATIO: if it's chosen, the upper speed is changed after the lower speed,
            '' in order to keep the speed ratio constant
            speedlower = CSng(TB_Speed_Lower.Text)
            If (speedlower >= minspeed And speedlower <= maxspeed) Then
                PB_SpeedLower.Image = My.Resources.VERT
                PB_SpeedLower_Acq.Image = My.Resources.VERT
                flagspeedlow = True
                If flagspeedup = True Then
                    ' Writing TB_speedratio below raises TB_speedratio_TextChanged when the text
                    ' changes, and that handler recomputes speedlower from this ratio.
                    speedratio = Speedupper / speedlower
                    If (speedlower = 0) Then
                        speedratio = 0
                    End If
                    TB_speedratio.Text = speedratio.ToString()
                End If
            Else
                PB_SpeedLower.Image = My.Resources.ROUGE
                PB_SpeedLower_Acq.Image = My.Resources.ROUGE
                flagspeedlow = False
            End If
        Else
            PB_SpeedLower.Image = My.Resources.ROUGE
            PB_SpeedLower_Acq.Image = My.Resources.ROUGE
            flagspeedlow = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' This handler and the next copy acquisition-tab edits back to the parameter tab, so
    ''' validation always runs in the parameter-tab handlers.
    ''' </summary>
    Private Sub TB_Speed_Upper_Acq_TextChanged(sender As Object, e As EventArgs) Handles TB_Speed_Upper_Acq.TextChanged
        TB_Speed_Upper.Text = TB_Speed_Upper_Acq.Text
    End Sub

    Private Sub TB_Speed_Lower_Acq_TextChanged(sender As Object, e As EventArgs) Handles TB_Speed_Lower_Acq.TextChanged
        TB_Speed_Lower.Text = TB_Speed_Lower_Acq.Text
    End Sub


    ''' <summary>
    ''' Entry thickness must be positive and larger than the ExitThick value currently stored. The
    ''' exit box is then re-read and re-checked against the new entry value.
    ''' </summary>
    Private Sub TB_Entry_TextChanged(sender As Object, e As EventArgs) Handles TB_Entry.TextChanged
        If (IsNumeric(TB_Entry.Text)) Then
            EntryThick = CSng(TB_Entry.Text)
            ' The comparison uses ExitThick as it was before this edit. For example, if the exit
            ' is 7, any entry of 7 or below is marked invalid.
            If ((EntryThick > 0) And (EntryThick > ExitThick)) Then
                PB_Entry.Image = My.Resources.VERT
                lbl_ent.Text = EntryThick.ToString() & " mm"
                flagentry = True
                ' Re-validating the exit lets an exit value that was red turn green once the entry
                ' is large enough.
                If (IsNumeric(TB_Exit.Text)) Then
                    ExitThick = CSng(TB_Exit.Text)
                    If ((ExitThick > 0) And (EntryThick > ExitThick)) Then
                        PB_Exit.Image = My.Resources.VERT
                        lbl_exit.Text = ExitThick.ToString() & " mm"
                        flagexit = True
                        ' Reduction is a percentage of the entry thickness. For example, entry 10
                        ' mm and exit 7 mm give (10 - 7) / 10 * 100 = 30.
                        reduction = (EntryThick - ExitThick) / EntryThick * 100
                        TB_reduction.Text = reduction.ToString()
                    Else
                        PB_Exit.Image = My.Resources.ROUGE
                        lbl_exit.Text = "mm"
                        flagexit = False
                    End If
                Else
                    PB_Exit.Image = My.Resources.ROUGE
                    lbl_exit.Text = "mm"
                    flagexit = False
                End If
            Else
                PB_Entry.Image = My.Resources.ROUGE
                lbl_ent.Text = "mm"
                flagentry = False
            End If
        Else
            PB_Entry.Image = My.Resources.ROUGE
            lbl_ent.Text = "mm"
            flagentry = False
        End If

        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Mirror of the entry handler. The exit must be positive and below EntryThick, and then the
    ''' entry box is re-checked.
    ''' </summary>
    Private Sub TB_Exit_TextChanged(sender As Object, e As EventArgs) Handles TB_Exit.TextChanged
        If (IsNumeric(TB_Exit.Text)) Then
            ExitThick = CSng(TB_Exit.Text)
            If ((ExitThick > 0) And (EntryThick > ExitThick)) Then
                PB_Exit.Image = My.Resources.VERT
                ' Unlike the entry label, the exit label rounds to one decimal. This matters
                ' because ExitThick can arrive with many decimals from the reduction handler.
                lbl_exit.Text = Math.Round(CDbl(ExitThick), 1).ToString() & " mm"
                flagexit = True
                If (IsNumeric(TB_Entry.Text)) Then
                    EntryThick = CSng(TB_Entry.Text)
                    If ((EntryThick > 0) And (EntryThick > ExitThick)) Then
                        PB_Entry.Image = My.Resources.VERT
                        lbl_ent.Text = EntryThick.ToString() & " mm"
                        flagentry = True
                        reduction = (EntryThick - ExitThick) / EntryThick * 100
                        TB_reduction.Text = reduction.ToString()
                    Else
                        PB_Entry.Image = My.Resources.ROUGE
                        lbl_ent.Text = "mm"
                        flagentry = False
                    End If
                Else
                    PB_Entry.Image = My.Resources.ROUGE
                    lbl_ent.Text = "mm"
                    flagentry = False
                End If
            Else
                PB_Exit.Image = My.Resources.ROUGE
                lbl_exit.Text = "mm"
                flagexit = False
            End If
        Else
            PB_Exit.Image = My.Resources.ROUGE
            lbl_exit.Text = "mm"
            flagexit = False
        End If

        calculparamgros()
        autoriserolling()
    End Sub


    ''' <summary>
    ''' Accepts a reduction strictly between 0 and 100 percent and derives the exit thickness from
    ''' the stored EntryThick.
    ''' </summary>
    Private Sub TB_reduction_TextChanged(sender As Object, e As EventArgs) Handles TB_reduction.TextChanged
        ' Personnaliser ici la vérification des données entrées
        If (IsNumeric(TB_reduction.Text)) Then
            reduction = CSng(TB_reduction.Text)
            If ((reduction > 0) And (reduction < 100)) Then
                reduction = CSng(TB_reduction.Text)
                ' ExitThick = EntryThick * (1 - reduction / 100). For example, entry 10 mm and a
                ' reduction of 25 give 7.5 mm.
                ExitThick = EntryThick - reduction * EntryThick / 100

                ' Writing TB_Exit raises TB_Exit_TextChanged when the text changes, which
                ' validates the exit and recomputes the reduction text from it.
                TB_Exit.Text = ExitThick.ToString()
                PB_reduction.Image = My.Resources.VERT
                flagreduction = True
            Else
                PB_reduction.Image = My.Resources.ROUGE
                flagreduction = False
            End If
        Else
            PB_reduction.Image = My.Resources.ROUGE
            flagreduction = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub



    ''' <summary>
    ''' Any ratio of zero or more is accepted, and the lower speed is derived from the current upper
    ''' speed.
    ''' </summary>
    Private Sub TB_speedratio_TextChanged(sender As Object, e As EventArgs) Handles TB_speedratio.TextChanged
        ' Personnaliser ici la vérification des données entrées
        If (IsNumeric(TB_speedratio.Text)) Then
            speedratio = CSng(TB_speedratio.Text)
            If ((speedratio >= 0)) Then
                speedratio = CSng(TB_speedratio.Text)
                ' speedlower = Speedupper / speedratio. For example, 30 rpm and a ratio of 1.5
                ' give 20 rpm. A ratio of 0 would give infinity, so the check below sets 0
                ' instead.
                speedlower = Speedupper / speedratio
                If (speedratio = 0) Then
                    speedlower = 0
                End If
                ' Pushing the derived speed into TB_Speed_Lower runs that box's range check and
                ' indicator, so an out-of-range result shows red there.
                TB_Speed_Lower.Text = speedlower.ToString()
                PB_speedratio.Image = My.Resources.VERT
                flagspeedratio = True
            Else
                PB_speedratio.Image = My.Resources.ROUGE
                flagspeedratio = False
            End If
        Else
            PB_speedratio.Image = My.Resources.ROUGE
            flagspeedratio = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Sheet length only needs to be a positive number. Its flag feeds the checks in
    ''' autoriserolling.
    ''' </summary>
    Private Sub TB_LongTole_TextChanged(sender As Object, e As EventArgs) Handles TB_LongTole.TextChanged
        ' Personnaliser ici la vérification des données entrées
        If (IsNumeric(TB_LongTole.Text)) Then
            Tole_length = CSng(TB_LongTole.Text)
            If (Tole_length > 0) Then
                PB_LongTole.Image = My.Resources.VERT
                flagtolelentgh = True
            Else
                PB_LongTole.Image = My.Resources.ROUGE
                flagtolelentgh = False
            End If
        Else
            PB_LongTole.Image = My.Resources.ROUGE
            flagtolelentgh = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Strip width follows the same rule as the length: any positive number sets its flag.
    ''' </summary>
    Private Sub TB_LargeTole_TextChanged(sender As Object, e As EventArgs) Handles TB_LargeTole.TextChanged
        ' Personnaliser ici la vérification des données entrées
        If (IsNumeric(TB_LargeTole.Text)) Then
            largeurbande = CSng(TB_LargeTole.Text)
            If (largeurbande > 0) Then
                PB_LargeTole.Image = My.Resources.VERT
                flagtolelargeur = True
            Else
                PB_LargeTole.Image = My.Resources.ROUGE
                flagtolelargeur = False
            End If
        Else
            PB_LargeTole.Image = My.Resources.ROUGE
            flagtolelargeur = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub


    ''' <summary>
    ''' One button both starts and stops rolling. The shared switch field decides which branch runs,
    ''' and each branch flips it.
    ''' </summary>
    Private Sub btn_start_rolling_Click(sender As Object, e As EventArgs) Handles btn_start_rolling.Click
        Dim xch = True

        '' TOP ROLL
        Dim taskhandle As NationalInstruments.DAQmx.Task = Nothing

        '' LOWER ROLL
        Dim taskhandle2 As NationalInstruments.DAQmx.Task = Nothing


        ' Resets the scan counter before a new run. The value -1 suggests the first scan then
        ' lands at 0.
        kompteur = -1

        ' The chart is rebuilt on every press, including the press that stops rolling.
        Init_Graphique(Chart_Forces)


        ' Proceeds when both entered speeds are at most VRotMax. CSng throws if
        ' either box does not hold a number.
        If ((CSng((TB_Speed_Lower_Acq.Text)) <= VRotMax) And (CSng((TB_Speed_Upper_Acq.Text)) <= VRotMax)) Then

            '' PREPARATION OF DAQ
            VoltUp = CDec(CSng(TB_Speed_Upper_Acq.Text) * VoltMax / VRotMax)
            ' Like VoltUp, the lower voltage scales speed linearly onto 0 to VoltMax. A speed of
            ' half VRotMax gives half of VoltMax.
            VoltDwn = CDec(CSng(TB_Speed_Lower_Acq.Text) * VoltMax / VRotMax)

            ' Case False starts the run. Case xch, which is always True, stops it.
            Select Case switch


                Case False

                    'header
                    CTL.WriteLine("--------------------------------------------------------------------------")
                    ' The header and both parameter sections are written to CTL before any voltage
                    ' is sent, so the file starts with the run settings.
                    CTL.WriteLine(" TORVATRO - Instrument Control - Rolling Mill - Example Lab - Example University ")
                    CTL.WriteLine("--------------------------------------------------------------------------")
                    CTL.WriteLine("Title: " & outputfile)
                    CTL.WriteLine(Date.Now.ToString())
                    CTL.WriteLine("--------------------------------------------------------------------------")
                    CTL.WriteLine(" Preview Section ")
                    CTL.WriteLine("--------------------------------------------------------------------------")
                    ' rpm to rad/s is rpm * 2π / 60. For example, 60 rpm gives 6.283 rad/s.
                    CTL.WriteLine("Angular speed of the upper roll: " + Speedupper.ToString() + " rpm  " + Math.Round(Speedupper * 2 * Math.PI / 60, 3).ToString() + " rad/s")
                    CTL.WriteLine("Angular speed of the lower roll: " + speedlower.ToString() + " rpm  " + Math.Round(speedlower * 2 * Math.PI / 60, 3).ToString() + " rad/s")
                    CTL.WriteLine("Speed ratio: " + speedratio.ToString())
                    CTL.WriteLine("Entry Thickness: " + EntryThick.ToString() + " mm")
                    CTL.WriteLine("Exit Thickness: " + ExitThick.ToString() + " mm")
                    CTL.WriteLine("Reduction rate: " + reduction.ToString() + " %")
                    CTL.WriteLine("Upper linear velocity: " + velup.ToString() + " mm/s")
                    CTL.WriteLine("Lower linear velocity: " + velow.ToString() + " mm/s")
                    CTL.WriteLine("Die length: " + dielongueur.ToString() + " mm")
                    CTL.WriteLine("Gliding: " + Math.Round(CDbl(glissement), 3).ToString())
                    CTL.WriteLine("Top Entry Velocity: " + Math.Round(CDbl(VEnT), 1).ToString() + " mm/s")
                    CTL.WriteLine("Bottom Entry Velocity: " + Math.Round(CDbl(VEnB), 1).ToString() + " mm/s")
                    CTL.WriteLine("Top Exit Velocity: " + Math.Round(CDbl(VExT), 1).ToString() + " mm/s")
                    CTL.WriteLine("Bottom Exit Velocity: " + Math.Round(CDbl(VExB), 1).ToString() + " mm/s")
                    ' angleattaque is converted from radians to degrees for the report.
                    CTL.WriteLine("Entry Angle: " + Math.Round(angleattaque * 180 / Math.PI, 1).ToString())
                    CTL.WriteLine("Neutral Point x-axis: " + Math.Round(CDbl(xneutre), 1).ToString() + " mm")
                    CTL.WriteLine("Neutral Thickness: " + Math.Round(CDbl(hn), 2).ToString() + " mm")
                    CTL.WriteLine("Deformed radius: " + Math.Round(CDbl(rayondef), 2).ToString() + " mm")
                    CTL.WriteLine("Eq. von Mises Strain (centre): " + Math.Round(CDbl(EQVM), 3).ToString())




                    CTL.WriteLine("--------------------------------------------------------------------------")
                    CTL.WriteLine(" Acquisition Section ")
                    CTL.WriteLine("--------------------------------------------------------------------------")
                    CTL.WriteLine("Rotation Sens: " + CB_Sense.Text)
                    CTL.WriteLine("Angular speed of the upper roll: " + Speedupper.ToString() + " rpm  " + Math.Round(Speedupper * 2 * Math.PI / 60, 3).ToString() + " rad/s")
                    CTL.WriteLine("Angular speed of the lower roll: " + speedlower.ToString() + " rpm  " + Math.Round(speedlower * 2 * Math.PI / 60, 3).ToString() + " rad/s")
                    CTL.WriteLine("Speed ratio: " + speedratio.ToString())
                    ' This column header is the last line written here. The data rows below it
                    ' come from elsewhere once LoopTimer runs.
                    CTL.WriteLine("time [s]   Force Upper Roll [N]   Force Bottom Roll [N]")

                    '' Activation temporelle du script 
                    LoopTimer.Enabled = True

                    ' Counterclockwise rotation negates both voltages and uses a channel range of
                    ' -VoltMax to 0, so the negative value fits the range.
                    If (CB_Sense.Text = "CounterClockwise") Then
                        VoltUp = -VoltUp
                        VoltDwn = -VoltDwn

                        Label100.Text = "VoltUp = " & VoltUp.ToString("#0.0000") & ""
                        Label101.Text = "VoltDwn = " & VoltDwn.ToString("#0.0000") & ""

                        ' Each roll gets its own task. A failure on the upper roll shows a message
                        ' box, and the lower roll is still attempted.
                        Try
                            ''upper
                            taskhandle = New NationalInstruments.DAQmx.Task()
                            ' ao0 drives the upper roll and ao1 drives the lower roll, in both
                            ' rotation directions.
                            taskhandle.AOChannels.CreateVoltageChannel("Dev1/ao0", "a0Channel", Convert.ToDouble(-VoltMax), Convert.ToDouble(0), AOVoltageUnits.Volts)
                            Dim analogWriter As New AnalogSingleChannelWriter(taskhandle.Stream)
                            ' WriteSingleSample with autoStart True starts the task and writes one
                            ' value. Finally then disposes the task whether the write succeeded or
                            ' threw.
                            analogWriter.WriteSingleSample(True, Convert.ToDouble(VoltUp))

                        Catch ex As Exception
                            MsgBox(ex.Message)

                        Finally
                            If taskhandle IsNot Nothing Then taskhandle.Dispose()

                        End Try

                        Try
                            ''lower
                            taskhandle2 = New NationalInstruments.DAQmx.Task()
                            taskhandle2.AOChannels.CreateVoltageChannel("Dev1/ao1", "a1Channel", Convert.ToDouble(-VoltMax), Convert.ToDouble(0), AOVoltageUnits.Volts)
                            Dim analogWriter2 As New AnalogSingleChannelWriter(taskhandle2.Stream)
                            analogWriter2.WriteSingleSample(True, Convert.ToDouble(VoltDwn))

                        Catch ex As Exception
                            MsgBox(ex.Message)

                        Finally
                            If taskhandle2 IsNot Nothing Then taskhandle2.Dispose()

                        End Try

                    End If

                    ' Clockwise keeps the positive voltages and uses a 0 to VoltMax range. If
                    ' CB_Sense holds any other text, no voltage is written, but the run still
                    ' switches on below.
                    If (CB_Sense.Text = "Clockwise") Then
                        Label100.Text = "VoltUp = " & VoltUp.ToString("#0.0000") & ""
                        Label101.Text = "VoltDwn = " & VoltDwn.ToString("#0.0000") & ""

                        Try
                            ''upper
                            taskhandle = New NationalInstruments.DAQmx.Task()
                            taskhandle.AOChannels.CreateVoltageChannel("Dev1/ao0", "a0Channel", Convert.ToDouble(0), Convert.ToDouble(VoltMax), AOVoltageUnits.Volts)
                            Dim analogWriter As New AnalogSingleChannelWriter(taskhandle.Stream)
                            analogWriter.WriteSingleSample(True, Convert.ToDouble(VoltUp))

                        Catch ex As Exception
                            MsgBox(ex.Message)

                        Finally
                            If taskhandle IsNot Nothing Then taskhandle.Dispose()

                        End Try

                        Try
                            ''lower
                            taskhandle2 = New NationalInstruments.DAQmx.Task()
                            taskhandle2.AOChannels.CreateVoltageChannel("Dev1/ao1", "a1Channel", Convert.ToDouble(0), Convert.ToDouble(VoltMax), AOVoltageUnits.Volts)
                            Dim analogWriter2 As New AnalogSingleChannelWriter(taskhandle2.Stream)
                            analogWriter2.WriteSingleSample(True, Convert.ToDouble(VoltDwn))

                        Catch ex As Exception
                            MsgBox(ex.Message)

                        Finally
                            If taskhandle2 IsNot Nothing Then taskhandle2.Dispose()

                        End Try
                    End If


                    '' Start the Rolling Process
                    switch = True

                    btn_start_rolling.Text = "Stop Rolling"
                    btn_start_rolling.BackColor = Color.OrangeRed

                    '' disabling some text boxes
                    TB_Speed_Upper.Enabled = False
                    TB_Speed_Lower.Enabled = False
                    TB_speedratio.Enabled = False
                    TB_Entry.Enabled = False
                    TB_Exit.Enabled = False
                    TB_reduction.Enabled = False
                    TB_LongTole.Enabled = False


                ' Stopping re-enables the same boxes that starting disabled and closes CTL. No
                ' voltage is written to the roll outputs in this branch.
                Case xch ''when stop rolling then
                    '' STOP THE ROLLING PROCESS
                    switch = False

                    btn_start_rolling.Text = "Start Rolling"
                    btn_start_rolling.BackColor = Color.DodgerBlue

                    '' enabling some textboxes
                    TB_Speed_Upper.Enabled = True
                    TB_Speed_Lower.Enabled = True
                    TB_speedratio.Enabled = True
                    TB_Entry.Enabled = True
                    TB_Exit.Enabled = True
                    TB_reduction.Enabled = True
                    TB_LongTole.Enabled = True

                    ' CTL is closed here, so a later start must have a fresh writer assigned
                    ' before the header is written.
                    CTL.Close()

                    Dim message As String = "The result file has been created successfully in " + outfull
                    Dim dr As DialogResult
                    Dim check1 As Boolean = False
                    Dim check2 As Boolean = False
                    ' The dialog is the project's own MessageBox class, not the framework one. Its
                    ' two Boolean arguments are passed as False.
                    dr = (New MessageBox(message, check1, check2, "succes")).ShowDialog()

                    ' All three outcomes simply return, so the choice made in the dialog has no
                    ' effect here.
                    If dr = DialogResult.Yes Then

                        Return

                    ElseIf dr = DialogResult.No Then

                        'Nothing To Do
                        Return
                    Else

                        'haven't made my choice, so return

                        Return

                    End If

            End Select

        Else

            ' Reached only when a speed is numeric but above VRotMax. Non-numeric text throws in
            ' CSng before this check.
            MsgBox("Vitesse de rotation incorrecte, vitesse maximale: " & VRotMax & " rpm.")

        End If

    End Sub

    ''' <summary>
    ''' Chooses the output folder and builds both result paths from it.
    ''' </summary>
    Private Sub btn_browse_Click(sender As Object, e As EventArgs) Handles btn_browse.Click
        FolderBrowserDialog1.ShowDialog()
        workingdir = FolderBrowserDialog1.SelectedPath

        ' The main file name comes from TB_testname plus ".txt", so the test name should be
        ' entered before browsing.
        outfull = workingdir & "\" & TB_testname.Text & ".txt"
        TB_file.Text = outfull

        ' The second output path uses the fixed name in outputfile2 and is not shown to the user.
        outfull2 = FolderBrowserDialog1.SelectedPath & "\" & outputfile2


    End Sub


End Class

' Drives the partition-by-range panel of the EBSD form, with up to three criteria; each criterion
' is chosen in a combo box and bounded by a pair of percentage spinners. The spinner values are
' drawn as a bar inside a track panel and are turned into data values using the min and max that
' findminmax_parti returns for the chosen criterion. Changing a combo resets its spinners to
' 0–100, while the spinner handlers keep min at most 98% of max and max at least 1.02 times min,
' then move the bar and its labels. drawinfograin turns a set of value ranges into a pixel mask by
' marking, in parti1, parti2 or parti3, the pixels of each grain whose value falls inside one of
' the ranges. Two toggle buttons switch between pick and remove grain modes, which need a prior
' grain detection (GrSize set) and which switch off the toolbar tools and the other pick/remove
' flag pair.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    ''' <summary>
    ''' lesrangs is read late-bound through .X as the low bound and .Y as the high bound; lesdata is
    ''' indexed by grain number from 1 to nbgrain, like igrain labels and NbPixInGrain. lenum 1, 2
    ''' or 3 picks the mask that is written, and any other value only scans.
    ''' </summary>
    Private Sub drawinfograin(lesrangs As Array, lesdata As Array, toshow As Boolean, lenum As Integer)

        ' dessine sur l'interface le subset
        Me.PictureBox1.Refresh()
        Me.Panel43.Refresh()

        Dim g As Graphics
        g = PictureBox1.CreateGraphics
        Dim lepen As SolidBrush
        lepen = New SolidBrush(Color.FromArgb(96, 255, 255, 255))
        Dim lepenblanc As SolidBrush
        lepenblanc = New SolidBrush(Color.FromArgb(255, 255, 255, 255))

        Dim lepen2 As Pen
        lepen2 = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim lepenblanc2 As Pen
        lepenblanc2 = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim xgrain, ygrain, xgrain2, ygrain2 As Double
        Dim xmin, ymin, xmax, ymax As Integer
        ' The bounding-box seeds start beyond any pixel index so the first matching pixel replaces
        ' them; they accumulate over all matching grains, not per grain.
        xmin = 1000000000
        ymin = 1000000000
        xmax = -1
        ymax = -1

        ' The progress bar opened here is advanced once per grain and closed by fin_PGB after the
        ' loop.
        debut_PGB("Making subset", 0, 0)

        Dim lerecteur As Single = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX

        ' on parcourt chaque ligne de subset
        For jk As Integer = 1 To nbgrain ' for each subset
            active_PGB(jk, nbgrain, 0, 0)

            For ij As Integer = 0 To lesrangs.Length - 1 ' for each line in the subset
                ' Both ends are inclusive, so a value of 5 matches ranges (2,5) and (5,9); a grain
                ' matching several ranges is scanned and marked again, which leaves the mask the
                ' same.
                If lesdata(jk) >= lesrangs(ij).X AndAlso lesdata(jk) <= lesrangs(ij).Y Then 'test de juste range
                    Dim compteurpix As Integer = 0
                    ' Full image scan for pixels whose igrain label equals jk, costing
                    ' NbpixX*NbpixY steps per matching grain and range unless the count check
                    ' below ends it early.
                    For idx = 0 To lo_EBSD.NbpixX - 1
                        For iby = 0 To lo_EBSD.NbpixY - 1
                            If igrain(idx, iby) = jk Then

                                If idx < xmin Then xmin = idx 'min en x'
                                If iby < ymin Then ymin = iby 'min en y'
                                If idx > xmax Then xmax = idx 'max en x'
                                If iby > ymax Then ymax = iby 'max en y'
                                compteurpix = compteurpix + 1


                                ' Only the mask chosen by lenum is set to 1. This method never
                                ' writes 0, so marks from earlier calls stay in place.
                                If lenum = 1 Then parti1(idx, iby) = 1
                                If lenum = 2 Then parti2(idx, iby) = 1
                                If lenum = 3 Then parti3(idx, iby) = 1

                                ' Once the grain's known pixel count is reached, GoTo lacondition
                                ' skips the rest of the scan and moves on to the next range.
                                If compteurpix = NbPixInGrain(jk) Then
                                    GoTo lacondition
                                End If
                            End If
                        Next
                    Next
                End If
lacondition:
            Next
        Next
        Call fin_PGB()
        lepen.Dispose()
        lepenblanc.Dispose()
        lepen2.Dispose()
        lepenblanc2.Dispose()
        g.Dispose()
    End Sub
    ''' <summary>
    ''' The And/Or panel between criteria n and n+1 shows only when criterion n+1 is active, and the
    ''' container grows from 288 to 462 to 637 pixels high. Values other than 1, 2 or 3 leave the
    ''' layout as it was.
    ''' </summary>
    Private Sub NUD_Parti_Quantities_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Parti_Quantities.ValueChanged
        If NUD_Parti_Quantities.Value = 1 Then
            Panel_partition_1.Enabled = True
            Panel_partition_2.Enabled = False
            Panel_partition_3.Enabled = False
            Panel_parti_andor_1.Enabled = False
            Panel_parti_andor_2.Enabled = False
            Panel_parti_andor_1.Visible = False
            Panel_parti_andor_2.Visible = False
            Panel_EBSD_parti_byrange.Size = New Size(279, 288)
        End If
        If NUD_Parti_Quantities.Value = 2 Then
            Panel_partition_1.Enabled = True
            Panel_partition_2.Enabled = True
            Panel_partition_3.Enabled = False
            Panel_parti_andor_1.Enabled = True 'And/or
            Panel_parti_andor_2.Enabled = False 'And/or
            Panel_EBSD_parti_byrange.Size = New Size(279, 288 + 174)
            Panel_parti_andor_1.Visible = True
            Panel_parti_andor_2.Visible = False
        End If
        If NUD_Parti_Quantities.Value = 3 Then
            Panel_partition_1.Enabled = True
            Panel_partition_2.Enabled = True
            Panel_partition_3.Enabled = True
            Panel_parti_andor_1.Enabled = True 'And/or
            Panel_parti_andor_2.Enabled = True 'And/or
            Panel_EBSD_parti_byrange.Size = New Size(279, 637)
            Panel_parti_andor_1.Visible = True
            Panel_parti_andor_2.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The min spinner is a percentage of the criterion's data span. An exception from
    ''' findminmax_parti is swallowed, leaving zeresult at (0,0) so the handler goes on with a zero
    ''' span; a (-99,-99) result makes it stop without touching any control.
    ''' </summary>
    Private Sub NUD_Parti_min_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Parti_min_1.ValueChanged
        'partie min
        Dim zeresult As PointF
        Try
            zeresult = findminmax_parti(Me.CB_Parti_1)

        Catch ex As Exception
        End Try

        If zeresult.X = -99 And zeresult.Y = -99 Then GoTo terminehere

        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y

        ' The bar is placed from the spinner value before the clamp below. If the clamp lowers the
        ' value, assigning it raises ValueChanged again and this handler reruns with the clamped
        ' value.
        Panel_Parti_range_1.Left = NUD_Parti_min_1.Value * Panel_parti_1.Width / 100
        ' Keeps min at most 98% of max so the bar keeps some width; with max 50, min is cut to 49
        ' at most.
        NUD_Parti_min_1.Value = Math.Min(NUD_Parti_min_1.Value, NUD_Parti_max_1.Value * 0.98)
        ' Bar geometry scales percentages to the track width: with a 200 px track, min 10 and max
        ' 60 give Left 20 and Width 100.
        Panel_Parti_range_1.Width = (NUD_Parti_max_1.Value - NUD_Parti_min_1.Value) / 100 * Panel_parti_1.Width
        lbl_Parti_rangmin_1.Text = (Math.Round(NUD_Parti_min_1.Value * lemax / 100, 3))  'ok
        ' Maps the percentage linearly onto [lemin, lemax]; lemin 2, lemax 12 and min 25 give 2 +
        ' 2.5 = 4.5. Only the span term is rounded to 3 decimals.
        lbl_Parti_rangmin_1.Text = (lemin + Math.Round(NUD_Parti_min_1.Value * (lemax - lemin) / 100, 3))  'ok
        ' parti_rang_text and the label move share one Try, so an exception from parti_rang_text
        ' skips moving the min label.
        Try
            parti_rang_text(1, lemax, lemin)
            lbl_Parti_rangmin_1.Left = Panel_Parti_range_1.Left
        Catch ex As Exception

        End Try
terminehere:
    End Sub

    Private Sub NUD_Parti_min_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Parti_min_2.ValueChanged
        Dim zeresult As PointF
        Try
            zeresult = findminmax_parti(Me.CB_Parti_2)

        Catch ex As Exception
        End Try

        If zeresult.X = -99 And zeresult.Y = -99 Then GoTo terminehere

        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y

        ' Here the clamp runs before the bar is placed, so Left uses the clamped value.
        NUD_Parti_min_2.Value = Math.Min(NUD_Parti_min_2.Value, NUD_Parti_max_2.Value * 0.98)
        Panel_Parti_range_2.Left = NUD_Parti_min_2.Value * Panel_parti_2.Width / 100
        Panel_Parti_range_2.Width = (NUD_Parti_max_2.Value - NUD_Parti_min_2.Value) / 100 * Panel_parti_2.Width
        lbl_Parti_rangmin_2.Text = (lemin + Math.Round(NUD_Parti_min_2.Value * (lemax - lemin) / 100, 3))  'ok
        Try
            parti_rang_text(2, lemax, lemin)

            lbl_Parti_rangmin_2.Left = Panel_Parti_range_2.Left
        Catch ex As Exception

        End Try
terminehere:
    End Sub

    Private Sub NUD_Parti_min_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Parti_min_3.ValueChanged
        Dim zeresult As PointF
        Try
            zeresult = findminmax_parti(Me.CB_Parti_3)

        Catch ex As Exception
        End Try

        If zeresult.X = -99 And zeresult.Y = -99 Then GoTo terminehere

        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y

        NUD_Parti_min_3.Value = Math.Min(NUD_Parti_min_3.Value, NUD_Parti_max_3.Value * 0.98)
        Panel_Parti_range_3.Left = NUD_Parti_min_3.Value * Panel_parti_3.Width / 100
        Panel_Parti_range_3.Width = (NUD_Parti_max_3.Value - NUD_Parti_min_3.Value) / 100 * Panel_parti_3.Width
        lbl_Parti_rangmin_3.Text = (lemin + Math.Round(NUD_Parti_min_3.Value * (lemax - lemin) / 100, 3))  'ok
        Try
            parti_rang_text(3, lemax, lemin)

            lbl_Parti_rangmin_3.Left = Panel_Parti_range_3.Left
        Catch ex As Exception

        End Try

terminehere:
    End Sub

    ''' <summary>
    ''' The max handlers hold no logic of their own; chope_range_1 to 3 do the work.
    ''' </summary>
    Private Sub NUD_Parti_max_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Parti_max_1.ValueChanged
        'partie max
        chope_range_1()


    End Sub
    Private Sub NUD_Parti_max_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Parti_max_2.ValueChanged
        'partie max
        chope_range_2()
    End Sub
    Private Sub NUD_Parti_max_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Parti_max_3.ValueChanged
        'partie max
        chope_range_3()
    End Sub
    ''' <summary>
    ''' Updates criterion 1 after its max changes: clamps max, resizes the bar while its Left stays
    ''' put, then rewrites and moves the max label.
    ''' </summary>
    Private Sub chope_range_1()
        Dim zeresult As PointF
        Try
            zeresult = findminmax_parti(Me.CB_Parti_1)

        Catch ex As Exception
        End Try

        If zeresult.X = -99 And zeresult.Y = -99 Then GoTo terminehere

        ' Below, max is kept at least 1.02 times min; min 40 forces max to 40.8 or more, and with
        ' min 0 the floor is 0.
        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y


        '''parti 1
        NUD_Parti_max_1.Value = Math.Max(NUD_Parti_min_1.Value * 1.02, NUD_Parti_max_1.Value)
        Panel_Parti_range_1.Width = (NUD_Parti_max_1.Value - NUD_Parti_min_1.Value) / 100 * Panel_parti_1.Width
        ' At 100% the top value is stretched 5% past the data max, so lemin 0 and lemax 10 show
        ' 10.5 rather than 10. For criterion 1 this test follows the clamp, while criteria 2 and 3
        ' test before it.
        If NUD_Parti_max_1.Value = 100 Then lemax = lemax * 1.05
        lbl_Parti_rangmax_1.Text = (lemin + Math.Round(NUD_Parti_max_1.Value * (lemax - lemin) / 100, 3))  'ok
        Try
            parti_rang_text(1, lemax, lemin)

            ' The max label sits at the bar's right edge, shifted by the track's X offset and
            ' pulled 15 px left.
            lbl_Parti_rangmax_1.Left = Panel_Parti_range_1.Left + Panel_Parti_range_1.Width + Panel_parti_1.Location.X - 15
        Catch ex As Exception

        End Try
terminehere:
    End Sub
    Private Sub chope_range_2()
        Dim zeresult As PointF
        Try
            zeresult = findminmax_parti(Me.CB_Parti_2)

        Catch ex As Exception
        End Try

        If zeresult.X = -99 And zeresult.Y = -99 Then GoTo terminehere

        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y

        ' Tested on the spinner value before the clamp on the next line.
        If NUD_Parti_max_2.Value = 100 Then lemax = lemax * 1.05
        NUD_Parti_max_2.Value = Math.Max(NUD_Parti_min_2.Value * 1.02, NUD_Parti_max_2.Value)
        Panel_Parti_range_2.Width = (NUD_Parti_max_2.Value - NUD_Parti_min_2.Value) / 100 * Panel_parti_2.Width
        lbl_Parti_rangmax_2.Text = (lemin + Math.Round(NUD_Parti_max_2.Value * (lemax - lemin) / 100, 3))  'ok
        Try
            parti_rang_text(2, lemax, lemin)

            lbl_Parti_rangmax_2.Left = Panel_Parti_range_2.Left + Panel_Parti_range_2.Width + Panel_parti_2.Location.X - 15
        Catch ex As Exception

        End Try
terminehere:
    End Sub
    Private Sub chope_range_3()
        Dim zeresult As PointF
        Try
            zeresult = findminmax_parti(Me.CB_Parti_3)

        Catch ex As Exception
        End Try

        If zeresult.X = -99 And zeresult.Y = -99 Then GoTo terminehere

        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y
        If NUD_Parti_max_3.Value = 100 Then lemax = lemax * 1.05

        NUD_Parti_max_3.Value = Math.Max(NUD_Parti_min_3.Value * 1.02, NUD_Parti_max_3.Value)
        Panel_Parti_range_3.Width = (NUD_Parti_max_3.Value - NUD_Parti_min_3.Value) / 100 * Panel_parti_3.Width
        lbl_Parti_rangmax_3.Text = (lemin + Math.Round(NUD_Parti_max_3.Value * (lemax - lemin) / 100, 3))  'ok
        Try
            parti_rang_text(3, lemax, lemin)

            lbl_Parti_rangmax_3.Left = Panel_Parti_range_3.Left + Panel_Parti_range_3.Width + Panel_parti_3.Location.X - 15
        Catch ex As Exception

        End Try
terminehere:
    End Sub

    ''' <summary>
    ''' Selecting a criterion reloads its data range, shows it in scientific notation (12345 prints
    ''' as 1.23e4) and resets the selection to the full 0–100% span. Unlike in the spinner handlers,
    ''' an exception from findminmax_parti is not caught here.
    ''' </summary>
    Private Sub CB_Parti_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Parti_1.SelectedIndexChanged
        '**1
        Dim zeresult As PointF
        zeresult = findminmax_parti(Me.CB_Parti_1)

        If zeresult.X = -99 And zeresult.Y = -99 Then Exit Sub
        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y

        Me.lbl_Parti_rangmin_1.Text = Math.Round(lemin, 3).ToString
        Me.lbl_Parti_rangmax_1.Text = Math.Round(lemax, 3).ToString
        Me.lbl_Parti_minmax_1.Text = "value min: " & lemin.ToString("0.00e0") & " - max: " & lemax.ToString("0.00e0")
        ' These assignments can raise the spinners' ValueChanged handlers, which update the same
        ' bar and labels. The lines below then recompute everything for 0–100, so the max label is
        ' rewritten as lemax without the 5% stretch that chope_range_1 applies.
        NUD_Parti_min_1.Value = 0
        NUD_Parti_max_1.Value = 100

        Panel_Parti_range_1.Left = 0
        ' With min 0 and max 100 these Max and Min calls change nothing; Left ends at 0 and Width
        ' at the full track width.
        NUD_Parti_max_1.Value = Math.Max(NUD_Parti_min_1.Value, NUD_Parti_max_1.Value)
        Panel_Parti_range_1.Width = (NUD_Parti_max_1.Value - NUD_Parti_min_1.Value) / 100 * Panel_parti_1.Width
        lbl_Parti_rangmax_1.Text = (lemin + Math.Round(NUD_Parti_max_1.Value * (lemax - lemin) / 100, 3))  'ok
        NUD_Parti_min_1.Value = Math.Min(NUD_Parti_min_1.Value, NUD_Parti_max_1.Value)
        Panel_Parti_range_1.Left = NUD_Parti_min_1.Value * Panel_parti_1.Width / 100
        Panel_Parti_range_1.Width = (NUD_Parti_max_1.Value - NUD_Parti_min_1.Value) / 100 * Panel_parti_1.Width

        lbl_Parti_rangmin_1.Text = (lemin + Math.Round(NUD_Parti_min_1.Value * (lemax - lemin) / 100, 3))  'ok
        parti_rang_text(1, lemax, lemin)

        lbl_Parti_rangmax_1.Left = Panel_Parti_range_1.Left + Panel_Parti_range_1.Width + Panel_parti_1.Location.X - 15
        lbl_Parti_rangmin_1.Left = Panel_Parti_range_1.Left


        ' For Phases the lower label shows 1 instead of the computed minimum; SelectedItem is
        ' compared late-bound as a string.
        If CB_Parti_1.SelectedItem = "Phases" Then
            lbl_Parti_rangmin_1.Text = 1

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as criterion 1, applied to the second combo and its spinners, bar and labels.
    ''' </summary>
    Private Sub CB_Parti_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Parti_2.SelectedIndexChanged
        '**2
        Dim zeresult As PointF
        zeresult = findminmax_parti(Me.CB_Parti_2)

        If zeresult.X = -99 And zeresult.Y = -99 Then Exit Sub
        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y

        Me.lbl_Parti_rangmin_2.Text = Math.Round(lemin, 3).ToString
        Me.lbl_Parti_rangmax_2.Text = Math.Round(lemax, 3).ToString
        Me.lbl_Parti_minmax_2.Text = "value min: " & lemin.ToString("0.00e0") & " - max: " & lemax.ToString("0.00e0")

        NUD_Parti_min_2.Value = 0
        NUD_Parti_max_2.Value = 100

        Panel_Parti_range_2.Left = 0

        NUD_Parti_max_2.Value = Math.Max(NUD_Parti_min_2.Value, NUD_Parti_max_2.Value)
        Panel_Parti_range_2.Width = (NUD_Parti_max_2.Value - NUD_Parti_min_2.Value) / 100 * Panel_parti_2.Width
        lbl_Parti_rangmax_2.Text = (lemin + Math.Round(NUD_Parti_max_2.Value * (lemax - lemin) / 100, 3))  'ok

        NUD_Parti_min_2.Value = Math.Min(NUD_Parti_min_2.Value, NUD_Parti_max_2.Value)
        Panel_Parti_range_2.Left = NUD_Parti_min_2.Value * Panel_parti_2.Width / 100

        Panel_Parti_range_2.Width = (NUD_Parti_max_2.Value - NUD_Parti_min_2.Value) / 100 * Panel_parti_2.Width

        lbl_Parti_rangmin_2.Text = (lemin + Math.Round(NUD_Parti_min_2.Value * (lemax - lemin) / 100, 3))  'ok

        parti_rang_text(2, lemax, lemin)

        lbl_Parti_rangmin_2.Left = Panel_Parti_range_2.Left
        lbl_Parti_rangmax_2.Left = Panel_Parti_range_2.Left + Panel_Parti_range_2.Width + Panel_parti_2.Location.X - 15
        If CB_Parti_2.SelectedItem = "Phases" Then
            lbl_Parti_rangmin_2.Text = 1

        End If
    End Sub
    ''' <summary>
    ''' Same sequence as criterion 1, applied to the third combo and its controls.
    ''' </summary>
    Private Sub CB_Parti_3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Parti_3.SelectedIndexChanged
        '**3
        Dim zeresult As PointF
        zeresult = findminmax_parti(Me.CB_Parti_3)

        If zeresult.X = -99 And zeresult.Y = -99 Then Exit Sub
        Dim lemin As Single = zeresult.X
        Dim lemax As Single = zeresult.Y

        Me.lbl_Parti_rangmin_3.Text = Math.Round(lemin, 3).ToString
        Me.lbl_Parti_rangmax_3.Text = Math.Round(lemax, 3).ToString
        Me.lbl_Parti_minmax_3.Text = "value min: " & lemin.ToString("0.00e0") & " - max: " & lemax.ToString("0.00e0")

        NUD_Parti_min_3.Value = 0
        NUD_Parti_max_3.Value = 100
        Panel_Parti_range_3.Left = 0

        NUD_Parti_max_3.Value = Math.Max(NUD_Parti_min_3.Value, NUD_Parti_max_3.Value)
        Panel_Parti_range_3.Width = (NUD_Parti_max_3.Value - NUD_Parti_min_3.Value) / 100 * Panel_parti_3.Width
        lbl_Parti_rangmax_3.Text = (lemin + Math.Round(NUD_Parti_max_3.Value * (lemax - lemin) / 100, 3))  'ok

        NUD_Parti_min_3.Value = Math.Min(NUD_Parti_min_3.Value, NUD_Parti_max_3.Value)
        Panel_Parti_range_3.Left = NUD_Parti_min_3.Value * Panel_parti_3.Width / 100

        Panel_Parti_range_3.Width = (NUD_Parti_max_3.Value - NUD_Parti_min_3.Value) / 100 * Panel_parti_3.Width

        lbl_Parti_rangmin_3.Text = (lemin + Math.Round(NUD_Parti_min_3.Value * (lemax - lemin) / 100, 3))  'ok
        parti_rang_text(3, lemax, lemin)


        lbl_Parti_rangmin_3.Left = Panel_Parti_range_3.Left
        lbl_Parti_rangmax_3.Left = Panel_Parti_range_3.Left + Panel_Parti_range_3.Width + Panel_parti_3.Location.X - 15
        If CB_Parti_3.SelectedItem = "Phases" Then
            lbl_Parti_rangmin_3.Text = 1

        End If
    End Sub



    ''' <summary>
    ''' Calls Show on Distrib, which returns without waiting for it to close.
    ''' </summary>
    Private Sub btn_distrib2_Click(sender As Object, e As EventArgs) Handles btn_distrib2.Click

        Distrib.Show()

    End Sub

    ''' <summary>
    ''' Toggles pick mode for partition grains. The toolbar tools are unchecked first, so they are
    ''' off whenever this mode changes.
    ''' </summary>
    Private Sub btn_parti_pickgrains_Click(sender As Object, e As EventArgs) Handles btn_parti_pickgrains.Click
        'ok si grsize n existe pas alors avertir redetection necessaires
        ToolStripBtnInfoGrain.Checked = False
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnEllipse.Checked = False
        ToolStripBtnNeigh.Checked = False

        ' Without grain sizes there is nothing to pick: show a notice, leave pick mode off and
        ' exit before the _rem flags below are touched.
        If GrSize Is Nothing Then

            Dim message As String = "Please perform a grain detection before"

            Dim mb As New MessageBox(message, False, False, "info")

            Dim lexemessage As DialogResult = mb.ShowDialog()

            pickgrain_parti_flag = False
            Exit Sub

        End If
        ' Pick and remove never end up both on: either both turn off, or pick turns on and remove
        ' off. Dark grey marks an off button and a faint DodgerBlue tint (alpha 32) marks an on
        ' button.
        If pickgrain_parti_flag = True Then
            pickgrain_parti_flag = False
            removegrain_parti_flag = False


            btn_parti_removegrains.BackColor = Color.FromArgb(255, 43, 51, 59)
            btn_parti_pickgrains.BackColor = Color.FromArgb(255, 43, 51, 59)
        Else

            pickgrain_parti_flag = True
            removegrain_parti_flag = False


            btn_parti_removegrains.BackColor = Color.FromArgb(255, 43, 51, 59)
            btn_parti_pickgrains.BackColor = Color.FromArgb(32, Color.DodgerBlue)

        End If

        ' Reached only when GrSize exists; switches off the _rem pick/remove pair and resets its
        ' buttons.
        removegrain_parti_flag_rem = False
        pickgrain_parti_flag_rem = False
        btn_parti_removegrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
        btn_parti_pickgrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)

    End Sub

    ''' <summary>
    ''' Same toggle logic as the pick button, applied to remove mode.
    ''' </summary>
    Private Sub btn_parti_removegrains_Click(sender As Object, e As EventArgs) Handles btn_parti_removegrains.Click
        'ok si grsize n existe pas alors avertir redetection necessaires
        ToolStripBtnInfoGrain.Checked = False
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnEllipse.Checked = False
        ToolStripBtnNeigh.Checked = False

        ' This branch has no Exit Sub, so the _rem flags below are also cleared when detection has
        ' not run; here only the pick flag is reset.
        If GrSize Is Nothing Then

            Dim message As String = "Please perform a grain detection before"

            Dim mb As New MessageBox(message, False, False, "info")

            Dim lexemessage As DialogResult = mb.ShowDialog()

            pickgrain_parti_flag = False


        ElseIf removegrain_parti_flag = True Then
            removegrain_parti_flag = False
            pickgrain_parti_flag = False
            btn_parti_removegrains.BackColor = Color.FromArgb(255, 43, 51, 59)
            btn_parti_pickgrains.BackColor = Color.FromArgb(255, 43, 51, 59)

        Else
            removegrain_parti_flag = True
            pickgrain_parti_flag = False

            btn_parti_removegrains.BackColor = Color.FromArgb(32, Color.DodgerBlue)
            btn_parti_pickgrains.BackColor = Color.FromArgb(255, 43, 51, 59)


        End If
        ' Runs after every branch above, so the _rem pair always ends off after this click.
        removegrain_parti_flag_rem = False
        pickgrain_parti_flag_rem = False
        btn_parti_removegrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
        btn_parti_pickgrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)

    End Sub

#End Region

End Class

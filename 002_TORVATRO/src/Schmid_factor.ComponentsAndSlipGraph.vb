' Keeps a list of crystal components (name, colour, phase, plane and direction indices, Tau0) in
' parallel PRM_comp_* arrays sized by nbcomp, with ListView1 showing one item per component in the
' same order, and plots how often each slip system occurs. Components are appended as presets from
' CB_Components, edited in place through the focused ListView1 item with Btn_Modify, and removed
' one at a time from the end with btn_remove, which also shortens toutlesSS by that component's
' nbSSpFam count and resets totSS. plotgraphSS turns the per-pixel slip-system numbers in SFss
' into percentages in volfracSS and shows them in Chart2 and DataGridView2, with volfracideal per
' component in DataGridView3. The index text boxes enable or disable btn_Add through checkTB.
Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes only the last component; Lattice3D is closed and disposed first, and nothing else
    ''' happens when nbcomp is already 0.
    ''' </summary>
    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click
        Lattice3D.Close()
        Lattice3D.Dispose()
        If nbcomp > 0 Then
            Dim a As Integer = toutlesSS.Length
            ' Drops the last family's slip systems from the end of toutlesSS, e.g. 20 entries with
            ' nbSSpFam(last) = 12 gives upper bound 20 - 12 - 1 = 7, leaving 8; this must run
            ' before nbcomp is decremented because it reads the old last family.
            ReDim Preserve toutlesSS(a - nbSSpFam(nbcomp - 1) - 1)
            totSS = toutlesSS.Length

            nbcomp -= 1
            ' After the decrement, an upper bound of nbcomp - 1 keeps exactly nbcomp entries;
            ' removing the only component gives bound -1, an empty array.
            ReDim Preserve PRM_comp_color(nbcomp - 1)
            ReDim Preserve PRM_comp_name(nbcomp - 1)
            ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
            ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
            ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
            ReDim Preserve PRM_comp_phase(nbcomp - 1)
            ReDim Preserve PRM_comp_misor(nbcomp - 1)
            ' With nbcomp already decremented, Items(nbcomp) is the last item, so the list stays
            ' aligned with the trimmed arrays.
            ListView1.Items.Remove(ListView1.Items(nbcomp))
            ReDim Preserve nbSSpFam(nbcomp - 1)
        End If
    End Sub

    ''' <summary>
    ''' Only recolours the button; the colour reaches a component when Btn_Modify copies
    ''' Btn_color.BackColor into PRM_comp_color.
    ''' </summary>
    Private Sub Btn_color_Click(sender As Object, e As EventArgs) Handles Btn_color.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_color.BackColor = ColorDialog1.Color

        End If

    End Sub
    ''' <summary>
    ''' Overwrites the component whose array index equals the focused item's index, which relies on
    ''' ListView1 order matching the arrays; with no focused item nothing changes, and PRM_comp_eul
    ''' is left untouched.
    ''' </summary>
    Private Sub Btn_Modify_Click(sender As Object, e As EventArgs) Handles Btn_Modify.Click
        If ListView1.FocusedItem IsNot Nothing Then
            Dim id As Integer
            id = ListView1.FocusedItem.Index
            PRM_comp_color(id) = Btn_color.BackColor
            PRM_comp_name(id) = TB_NAME.Text
            PRM_comp_phase(id) = NUDPhase.Value
            PRM_comp_uvw(0, id) = TB_Mu.Text
            PRM_comp_uvw(1, id) = TB_Mv.Text
            PRM_comp_uvw(2, id) = TB_Mw.Text
            PRM_comp_hkl(0, id) = TB_Mh.Text
            PRM_comp_hkl(1, id) = TB_Mk.Text
            PRM_comp_hkl(2, id) = TB_Ml.Text
            PRM_comp_misor(id) = NUD_TAU_zero.Value
            ' Rebuilds the item label in the same format as the preset path, e.g. name f1, uvw 1
            ' -1 0, hkl 1 1 1, Tau0 5 gives "f1: [1 -1 0](1 1 1) Tau0 = 5".
            lastring = PRM_comp_name(id).ToString & ": " & "[" & PRM_comp_uvw(0, id).ToString & " " & PRM_comp_uvw(1, id).ToString & " " & PRM_comp_uvw(2, id).ToString & "]" & "(" & PRM_comp_hkl(0, id).ToString & " " & PRM_comp_hkl(1, id).ToString & " " & PRM_comp_hkl(2, id).ToString & ")" & " Tau0 = " & PRM_comp_misor(id).ToString

            ListView1.Items(id).Text = lastring
            ListView1.Items(id).ForeColor = PRM_comp_color(id)


        End If
    End Sub

    ''' <summary>
    ''' Reads SFss over the full lo_EBSD pixel grid and needs totSS, sscolor and SSlist to cover
    ''' every slip-system number that appears there.
    ''' </summary>
    Private Sub plotgraphSS()
        Chart2.Series.Clear()
        Chart2.Legends.Clear()
        Chart2.Series.Add(0)
        Chart2.ChartAreas(0).AxisY.Title = "Volume Fraction (%)"
        Chart2.Series(0).IsValueShownAsLabel = True
        Dim cptSSvus As Integer = 0
        ' ReDim without Preserve restarts every count at zero on each call.
        ReDim volfracSS(totSS - 1)
        For y = 0 To lo_EBSD.NbpixY - 1
            For x = 0 To lo_EBSD.NbpixX - 1
                ' Values of 999 or more are skipped; any other value k is a 1-based slip-system
                ' number counted in volfracSS(k - 1), and cptSSvus counts only those pixels.
                If SFss(x, y) < 999 Then
                    cptSSvus = cptSSvus + 1
                    volfracSS(SFss(x, y) - 1) += 1
                End If
            Next
        Next
        For i = 0 To totSS - 1
            ' Turns counts into percentages of the counted pixels, e.g. 30 of 120 counted pixels
            ' gives 25.
            volfracSS(i) = volfracSS(i) / cptSSvus * 100
        Next
        For i = 0 To totSS - 1
            Chart2.Series(0).Points.AddY(volfracSS(i))
            ' Each bar takes the colour sscolor holds at its slip-system index and is labelled on
            ' the axis with its 1-based number.
            Chart2.Series(0).Points.ElementAt(i).Color = sscolor(i)
            Chart2.Series(0).Points(i).AxisLabel = (i + 1).ToString
            Chart2.Series(0).Points(i).Label = Math.Round(volfracSS(i), 2).ToString
        Next
        Chart2.Series(0).LabelForeColor = Color.FromArgb(255, (210), (219), (239))
        Chart2.ChartAreas(0).AxisY.Maximum = Maxifromarray1D(volfracSS)
        ' Math.Round(Decimal.One, 0) is 1, so every bar gets its own axis label.
        Chart2.ChartAreas(0).AxisX.Interval = Math.Round(Decimal.One, 0)
        Chart2.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        Chart2.Visible = True

        ' One row per slip system: 1-based number, the SSlist text and the percentage to three
        ' decimals, while the chart labels use two.
        DataGridView2.RowCount = totSS
        DataGridView2.ColumnCount = 3
        DataGridView2.Columns(0).Width = 30
        DataGridView2.Columns(1).Width = 120
        DataGridView2.Columns(2).Width = 60

        DataGridView2.Columns(0).HeaderText = "#"
        DataGridView2.Columns(1).HeaderText = "slip system"
        DataGridView2.Columns(2).HeaderText = "%"

        For s = 0 To totSS - 1
            DataGridView2.Rows(s).Cells(0).Value = s + 1
            DataGridView2.Rows(s).Cells(1).Value = SSlist(s)
            DataGridView2.Rows(s).Cells(2).Value = Math.Round(volfracSS(s), 3)

        Next

        DataGridView2.Visible = True

        ' DataGridView3 gets one column per component, headed by the ListView1 item text; the loop
        ' walks ListView1.Items while ColumnCount is nbcomp, so both counts have to match, and
        ' volfracideal needs an entry per item.
        If nbcomp > 0 Then

            Dim c As Integer
            DataGridView3.RowCount = 1
            DataGridView3.ColumnCount = nbcomp

            c = 0
            For Each itmXX As ListViewItem In ListView1.Items
                c += 1
                DataGridView3.Columns(c - 1).HeaderText = itmXX.Text

                DataGridView3.Columns(c - 1).Width = 120
                DataGridView3.Rows(0).Cells(c - 1).Value = Math.Round(volfracideal(c - 1), 3)


            Next
            DataGridView3.Rows(0).HeaderCell.Value = "%"
            DataGridView3.RowHeadersWidth = 120

        End If
        ' Shown even when nbcomp is 0, in which case its columns were not rebuilt here.
        DataGridView3.Visible = True

    End Sub


    Private Sub plotlegraphcomponents()
    End Sub

    ''' <summary>
    ''' Calls plotlegraphcomponents, whose body is empty, then refocuses the form; any exception is
    ''' caught and dropped.
    ''' </summary>
    Public Sub vazycomponents()

        Try
            plotlegraphcomponents()
            Me.Focus()
        Catch err As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Marks the task finished through jaifini, sends an empty string to SetText and lets the
    ''' message loop handle pending UI events.
    ''' </summary>
    Private Sub tache_terminee(ByVal sender As Object, ByVal e As System.EventArgs)
        jaifini = True
        SetText("")
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub tache_donnee_entre(ByVal sender As Object, ByVal sortie As System.Diagnostics.DataReceivedEventArgs)
    End Sub

    ''' <summary>
    ''' SetText has an empty body, so this status message is not shown anywhere.
    ''' </summary>
    Private Sub ThreadProcSafe()
        Me.SetText("Calculation completed, plot in progress... ")

    End Sub

    Private Sub SetText(ByVal text As String)
    End Sub
    Private Sub SetProgress(ByVal text As String)

    End Sub

    ''' <summary>
    ''' Appends a preset block of components after the existing ones: first keeps the old nbcomp, so
    ''' new entries fill first to nbcomp - 1 (FCC adds 2, B2 3, BCC 3, HCP 5).
    ''' </summary>
    Private Sub CB_Components_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Components.SelectedIndexChanged
        Dim first As Integer
        Select Case CStr(CB_Components.SelectedItem)
            Case "FCC"

                first = nbcomp
                nbcomp += 2
                ' Every parallel array, including prm_comp_check, grows with Preserve so earlier
                ' components keep their values.
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ' New entries start GhostWhite, checked, and take phase and Tau0 from the current
                ' NUDPhase and NUD_TAU_zero values.
                For v = first To nbcomp - 1
                    PRM_comp_color(v) = Color.GhostWhite
                    PRM_comp_phase(v) = NUDPhase.Value
                    prm_comp_check(v) = True
                    PRM_comp_misor(v) = NUD_TAU_zero.Value
                Next


                ' FCC preset: f1 with plane (1 1 1) and direction [1 -1 0], f2 with plane (1 0 0)
                ' and direction [0 1 1].
                PRM_comp_name(first + 0) = "f1"
                PRM_comp_name(first + 1) = "f2"

                PRM_comp_hkl(0, first + 0) = 1 : PRM_comp_hkl(1, first + 0) = 1 : PRM_comp_hkl(2, first + 0) = 1
                PRM_comp_uvw(0, first + 0) = 1 : PRM_comp_uvw(1, first + 0) = -1 : PRM_comp_uvw(2, first + 0) = 0

                PRM_comp_hkl(0, first + 1) = 1 : PRM_comp_hkl(1, first + 1) = 0 : PRM_comp_hkl(2, first + 1) = 0
                PRM_comp_uvw(0, first + 1) = 0 : PRM_comp_uvw(1, first + 1) = 1 : PRM_comp_uvw(2, first + 1) = 1

            Case "B2"
                first = nbcomp
                nbcomp += 3
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                For v = first To nbcomp - 1
                    PRM_comp_color(v) = Color.GhostWhite
                    PRM_comp_phase(v) = NUDPhase.Value
                    prm_comp_check(v) = True
                    PRM_comp_misor(v) = NUD_TAU_zero.Value
                Next


                ' B2 preset: f1 as in FCC, then aa and bb sharing plane (1 -1 0) with directions
                ' [1 1 0] and [1 1 1].
                PRM_comp_name(first + 0) = "f1"
                PRM_comp_name(first + 1) = "aa"
                PRM_comp_name(first + 2) = "bb"

                PRM_comp_hkl(0, first + 0) = 1 : PRM_comp_hkl(1, first + 0) = 1 : PRM_comp_hkl(2, first + 0) = 1
                PRM_comp_uvw(0, first + 0) = 1 : PRM_comp_uvw(1, first + 0) = -1 : PRM_comp_uvw(2, first + 0) = 0

                PRM_comp_hkl(0, first + 1) = 1 : PRM_comp_hkl(1, first + 1) = -1 : PRM_comp_hkl(2, first + 1) = 0
                PRM_comp_uvw(0, first + 1) = 1 : PRM_comp_uvw(1, first + 1) = 1 : PRM_comp_uvw(2, first + 1) = 0

                PRM_comp_hkl(0, first + 2) = 1 : PRM_comp_hkl(1, first + 2) = -1 : PRM_comp_hkl(2, first + 2) = 0
                PRM_comp_uvw(0, first + 2) = 1 : PRM_comp_uvw(1, first + 2) = 1 : PRM_comp_uvw(2, first + 2) = 1

            Case "BCC"
                first = nbcomp
                nbcomp += 3
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                For v = first To nbcomp - 1
                    PRM_comp_color(v) = Color.GhostWhite
                    PRM_comp_phase(v) = NUDPhase.Value
                    prm_comp_check(v) = True
                    PRM_comp_misor(v) = NUD_TAU_zero.Value
                Next


                ' BCC preset: b1 (1 1 0)[1 -1 1], b2 (1 1 2)[1 1 -1], b3 (1 2 3)[1 1 -1].
                PRM_comp_name(first + 0) = "b1"
                PRM_comp_name(first + 1) = "b2"
                PRM_comp_name(first + 2) = "b3"

                PRM_comp_hkl(0, first + 0) = 1 : PRM_comp_hkl(1, first + 0) = 1 : PRM_comp_hkl(2, first + 0) = 0
                PRM_comp_uvw(0, first + 0) = 1 : PRM_comp_uvw(1, first + 0) = -1 : PRM_comp_uvw(2, first + 0) = 1

                PRM_comp_hkl(0, first + 1) = 1 : PRM_comp_hkl(1, first + 1) = 1 : PRM_comp_hkl(2, first + 1) = 2
                PRM_comp_uvw(0, first + 1) = 1 : PRM_comp_uvw(1, first + 1) = 1 : PRM_comp_uvw(2, first + 1) = -1

                PRM_comp_hkl(0, first + 2) = 1 : PRM_comp_hkl(1, first + 2) = 2 : PRM_comp_hkl(2, first + 2) = 3
                PRM_comp_uvw(0, first + 2) = 1 : PRM_comp_uvw(1, first + 2) = 1 : PRM_comp_uvw(2, first + 2) = -1

            Case "HCP"
                first = nbcomp
                nbcomp += 5
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                For v = first To nbcomp - 1
                    PRM_comp_color(v) = Color.GhostWhite
                    PRM_comp_phase(v) = NUDPhase.Value
                    prm_comp_check(v) = True
                    PRM_comp_misor(v) = NUD_TAU_zero.Value
                Next


                ' HCP entries also use three indices each, since the arrays hold exactly three per
                ' plane and direction.
                PRM_comp_name(first + 0) = "B"
                PRM_comp_name(first + 1) = "P"
                PRM_comp_name(first + 2) = "Y"
                PRM_comp_name(first + 3) = "P1"
                PRM_comp_name(first + 4) = "P2"

                PRM_comp_hkl(0, first + 0) = 0 : PRM_comp_hkl(1, first + 0) = 0 : PRM_comp_hkl(2, first + 0) = 1
                PRM_comp_uvw(0, first + 0) = 1 : PRM_comp_uvw(1, first + 0) = -2 : PRM_comp_uvw(2, first + 0) = 0

                PRM_comp_hkl(0, first + 1) = 1 : PRM_comp_hkl(1, first + 1) = 0 : PRM_comp_hkl(2, first + 1) = 0
                PRM_comp_uvw(0, first + 1) = -1 : PRM_comp_uvw(1, first + 1) = 2 : PRM_comp_uvw(2, first + 1) = 0

                PRM_comp_hkl(0, first + 2) = 1 : PRM_comp_hkl(1, first + 2) = 0 : PRM_comp_hkl(2, first + 2) = 1
                PRM_comp_uvw(0, first + 2) = -1 : PRM_comp_uvw(1, first + 2) = 2 : PRM_comp_uvw(2, first + 2) = 0

                PRM_comp_hkl(0, first + 3) = 1 : PRM_comp_hkl(1, first + 3) = 0 : PRM_comp_hkl(2, first + 3) = 1
                PRM_comp_uvw(0, first + 3) = 2 : PRM_comp_uvw(1, first + 3) = -1 : PRM_comp_uvw(2, first + 3) = -3

                PRM_comp_hkl(0, first + 4) = 2 : PRM_comp_hkl(1, first + 4) = -1 : PRM_comp_hkl(2, first + 4) = 2
                PRM_comp_uvw(0, first + 4) = 2 : PRM_comp_uvw(1, first + 4) = -1 : PRM_comp_uvw(2, first + 4) = -3


        End Select


        ' Adds one ListView1 item per new component; Items(a) works because the list held exactly
        ' first items before this loop.
        For a = first To nbcomp - 1
            ' The Tau0 shown is PRM_comp_misor(nbcomp - 1), but every new entry got the same
            ' NUD_TAU_zero value, so each label shows its own value.
            lastring = PRM_comp_name(a).ToString & ": " & "[" & PRM_comp_uvw(0, a).ToString & " " & PRM_comp_uvw(1, a).ToString & " " & PRM_comp_uvw(2, a).ToString & "]" & "(" & PRM_comp_hkl(0, a).ToString & " " & PRM_comp_hkl(1, a).ToString & " " & PRM_comp_hkl(2, a).ToString & ")" & " Tau0 = " & PRM_comp_misor(nbcomp - 1).ToString
            ListView1.Items.Add(lastring)

            ListView1.Items(a).ForeColor = PRM_comp_color(a)
            ListView1.Items(a).Checked = True
        Next


    End Sub

    ''' <summary>
    ''' Cuts the name to its first two characters; an empty name turns the box OrangeRed, and a
    ''' non-empty one turns it DodgerBlue and enables btn_Add.
    ''' </summary>
    Private Sub TB_NAME_1_TextChanged(sender As Object, e As EventArgs) Handles TB_NAME.TextChanged
        If TB_NAME.Text.Length > 2 Then
            TB_NAME.Text = TB_NAME.Text.Substring(0, 2)
        End If
        If TB_NAME.Text = "" Then
            TB_NAME.BackColor = Color.OrangeRed
        Else
            TB_NAME.BackColor = Color.DodgerBlue
            btn_Add.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The two radio buttons decide which picker is usable: CB_Components for preset lists,
    ''' CB_Ideal for single entries.
    ''' </summary>
    Private Sub RB_list_CheckedChanged(sender As Object, e As EventArgs) Handles RB_list.CheckedChanged
        If RB_list.Checked Then
            CB_Components.Enabled = True
        Else
            CB_Components.Enabled = False
        End If
    End Sub

    Private Sub RB_single_CheckedChanged(sender As Object, e As EventArgs) Handles RB_single.CheckedChanged
        If RB_single.Checked Then
            CB_Ideal.Enabled = True
        Else
            CB_Ideal.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each index box's handler sets btn_Add from its own checkTB result (range -10000 to 10000),
    ''' so the most recently edited box decides whether btn_Add is enabled.
    ''' </summary>
    Private Sub TB_Mh_TextChanged(sender As Object, e As EventArgs)
        If checkTB(TB_Mh.Text, -10000, +10000, sender) Then
            btn_Add.Enabled = True
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_Mk_TextChanged(sender As Object, e As EventArgs)
        If checkTB(TB_Mk.Text, -10000, +10000, sender) Then
            btn_Add.Enabled = True
        Else
            btn_Add.Enabled = False
        End If
    End Sub
    Private Sub TB_Ml_TextChanged(sender As Object, e As EventArgs)
        If checkTB(TB_Ml.Text, -10000, +10000, sender) Then
            btn_Add.Enabled = True
        Else
            btn_Add.Enabled = False
        End If
    End Sub
    Private Sub TB_Mu_TextChanged(sender As Object, e As EventArgs)
        If checkTB(TB_Mu.Text, -10000, +10000, sender) Then
            btn_Add.Enabled = True
        Else
            btn_Add.Enabled = False
        End If
    End Sub
    Private Sub TB_Mv_TextChanged(sender As Object, e As EventArgs)
        If checkTB(TB_Mv.Text, -10000, +10000, sender) Then
            btn_Add.Enabled = True
        Else
            btn_Add.Enabled = False
        End If
    End Sub
    Private Sub TB_Mw_TextChanged(sender As Object, e As EventArgs)
        If checkTB(TB_Mw.Text, -10000, +10000, sender) Then
            btn_Add.Enabled = True
        Else
            btn_Add.Enabled = False
        End If
    End Sub

End Class

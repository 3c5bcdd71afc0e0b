' Handlers on this form switch the orientation-input panels between Euler and Miller notation and
' between single-orientation and fibre input. They also let the window be dragged by Label4 and
' resized from its corner, and open a colour dialog for a custom background. On close, the checked
' state of the component list is copied into prm_comp_check. Dragging and resizing share the leX,
' leY and newpoint fields; the mouse-down handler must set the offsets before any move.
Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form

    Private Sub btn_createmapideal_Click(sender As Object, e As EventArgs) Handles btn_createmapideal.Click
        text_comp_ebsd(False)
    End Sub


    Private Sub Components_EBSD_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Copies each list item's checked state for indices 0 to nbcomp - 1; if the list holds
            ' fewer items, Items.Item throws, the empty Catch absorbs it, and the remaining
            ' entries keep their earlier values.
            For i As Integer = 0 To nbcomp - 1 Step 1
                If ListView_compo_ebsd.Items.Item(i).Checked Then
                    prm_comp_check(i) = True
                Else
                    prm_comp_check(i) = False
                End If
            Next
        Catch ex As Exception
        End Try

        GC.Collect()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_save_list_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CB_fibre_CheckedChanged(sender As Object, e As EventArgs) Handles CB_fibre.CheckedChanged
        ' In Euler notation the fibre box only toggles the fibre sub-panel; in Miller notation it
        ' swaps between the plain and fibre panels; with neither radio button checked, no panel
        ' changes.
        If RB_Euler.Checked Then
            panel_euler.Visible = True
            If CB_fibre.Checked Then
                Panel_euler_fibre.Visible = True
            Else
                Panel_euler_fibre.Visible = False
            End If
            Panel_miller.Visible = False
            Panel_miller_fibre.Visible = False
        End If
        If RB_Miller.Checked Then
            panel_euler.Visible = False
            If CB_fibre.Checked Then
                Panel_miller.Visible = False
                Panel_miller_fibre.Visible = True
            Else
                Panel_miller.Visible = True
                Panel_miller_fibre.Visible = False
            End If
        End If


        ' Sample symmetry controls are hidden in fibre mode whichever notation is selected.
        If CB_fibre.Checked Then
            lbl_compo_sample_sym.Visible = False
            CB_SampleSymIdeal.Visible = False
        Else
            lbl_compo_sample_sym.Visible = True
            CB_SampleSymIdeal.Visible = True
        End If

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_mil_fibre_direction.CheckedChanged
        If RB_mil_fibre_direction.Checked Then
            ' Direction indices are written u, v, w and plane indices h, k, l.
            Lbl_miller_fibre_indices.Text = "u, v, w"
        Else
            Lbl_miller_fibre_indices.Text = "h, k, l"
        End If
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        ' Offset of the cursor from the form's corner, so the grab point stays under the cursor:
        ' form at (100,50) clicked at (130,60) gives (30,10), and a cursor at (230,160) then moves
        ' the form to (200,150).
        leX = MousePosition.X - MyBase.Location.X
        leY = MousePosition.Y - MyBase.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            MyBase.Location = newpoint
        End If
    End Sub


    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            ' Width and height run from the form's top-left corner to the screen cursor, so the
            ' bottom-right corner follows it.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub ComboBoxColoringBGideal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColoringBGideal.SelectedIndexChanged
        ' Only the custom entry opens the dialog; the chosen colour is not read here.
        If ComboBoxColoringBGideal.SelectedItem = "Custom Color..." Then
            ColorDialog1.ShowDialog()
        End If
    End Sub
End Class

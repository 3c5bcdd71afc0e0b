' Keeps a list of entries, each with an angle range, axis tolerance, phase, u/v/w axis, colour and
' name, and lets the user move, resize, minimise and close the form. The entries live in ten
' parallel csl_ arrays sized by nbcsl, and array index i always matches ListView1 item i. Add
' appends to the end of both, remove drops the last entry, modify rewrites the focused one, and
' selecting an item loads its values back into the input controls.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class CSL_Detection
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown
        ' Stores the cursor's offset from the form's top-left corner when Label4 is pressed, so
        ' that dragging keeps the same grip point.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Example: with the form at X=100 and a press at X=130, leX is 30; moving the cursor
            ' to 250 puts the form at 220.
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As System.EventArgs)
        Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The cursor becomes the bottom-right corner: width and height are the cursor position
            ' minus the form's top-left.
            newpoint = MousePosition
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click
        Dim nametxt As String
        ' Every array is grown to nbcsl elements so the new entry sits at the same index as the
        ' ListView item added below. For example, going from 2 to 3 entries makes indices 0..2,
        ' with the new entry at 2.
        nbcsl += 1
        ReDim Preserve csl_ang(nbcsl - 1)
        ReDim Preserve csl_ami(nbcsl - 1)
        ReDim Preserve csl_ama(nbcsl - 1)
        ReDim Preserve csl_axt(nbcsl - 1)
        ReDim Preserve csl_h(nbcsl - 1)
        ReDim Preserve csl_k(nbcsl - 1)
        ReDim Preserve csl_l(nbcsl - 1)
        ReDim Preserve csl_pha(nbcsl - 1)
        ReDim Preserve csl_col(nbcsl - 1)
        ReDim Preserve csl_id(nbcsl - 1)

        ' csl_ang is always reset to 0 here and is not taken from any control.
        csl_ang(nbcsl - 1) = 0
        csl_ami(nbcsl - 1) = NUD_MinAngle_par.Value
        csl_ama(nbcsl - 1) = NUD_MaxAngle_par.Value
        csl_axt(nbcsl - 1) = NUD_AxeTolAng.Value
        csl_pha(nbcsl - 1) = NUDPhase.Value
        csl_h(nbcsl - 1) = NUD_axDes_u.Value
        csl_k(nbcsl - 1) = NUD_axDes_v.Value
        csl_l(nbcsl - 1) = NUD_axDes_w.Value
        csl_col(nbcsl - 1) = Btn_color.BackColor
        csl_id(nbcsl - 1) = TB_NAME.Text
        ' The label reads like "<CB_CSL text>: 10° - 20° | 5° - name": the angle range, then the
        ' axis tolerance, then the name.
        nametxt = CB_CSL.Text + ": " + NUD_MinAngle_par.Value.ToString + "° - " + NUD_MaxAngle_par.Value.ToString + "° | " + NUD_AxeTolAng.Value.ToString + "° - " + TB_NAME.Text
        ListView1.Items.Add(nametxt)
        ListView1.Items(nbcsl - 1).ForeColor = Btn_color.BackColor
        ListView1.Items(nbcsl - 1).Checked = True
    End Sub

    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click
        ' Only the last entry is removed, whatever is selected. At one entry, nbcsl drops to 0 and
        ' each ReDim to upper bound -1 leaves a zero-length array.
        If nbcsl > 0 Then
            nbcsl -= 1
            ReDim Preserve csl_ang(nbcsl - 1)
            ReDim Preserve csl_ami(nbcsl - 1)
            ReDim Preserve csl_ama(nbcsl - 1)
            ReDim Preserve csl_axt(nbcsl - 1)
            ReDim Preserve csl_h(nbcsl - 1)
            ReDim Preserve csl_k(nbcsl - 1)
            ReDim Preserve csl_l(nbcsl - 1)
            ReDim Preserve csl_pha(nbcsl - 1)
            ReDim Preserve csl_col(nbcsl - 1)
            ReDim Preserve csl_id(nbcsl - 1)
            ' Items(nbcsl) is the old last item, because nbcsl has already been decremented.
            ListView1.Items.Remove(ListView1.Items(nbcsl))
        End If

    End Sub

    Private Sub Btn_color_Click(sender As Object, e As EventArgs) Handles Btn_color.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then Btn_color.BackColor = ColorDialog1.Color
    End Sub

    Private Sub Btn_Compcolor_Click(sender As Object, e As EventArgs) Handles Btn_Compcolor.Click
        Dim lvi As ListViewItem
        Dim nb_csl_points = ListView1.Items.Count

        ' Each entry gets the colour jetcolorbarold returns for its index within 0..count-1, so
        ' the colours spread across the whole list.
        For Each lvi In ListView1.Items
            csl_col(lvi.Index) = jetcolorbarold(0, nb_csl_points - 1, lvi.Index)
            ListView1.Items(lvi.Index).ForeColor = csl_col(lvi.Index)
        Next
        Try
            If Chart_CSL.Series(0) IsNot Nothing Then
                Dim p As Integer = 0
                ' Chart point p-1 takes the colour of the p-th checked item, so the chart points
                ' are taken to follow the order of the checked items. Any exception, such as
                ' having fewer points than checked items, is caught and ignored, and the list
                ' colours still change.
                For Each lvi In ListView1.CheckedItems
                    p += 1
                    Chart_CSL.Series(0).Points.ElementAt(p - 1).Color = csl_col(lvi.Index)
                Next
            End If

        Catch ex As Exception
        End Try

    End Sub


    Private Sub Btn_Modify_Click(sender As Object, e As EventArgs) Handles Btn_Modify.Click
        Dim modif_ind As Integer
        Dim nametxt As String
        If ListView1.FocusedItem IsNot Nothing Then
            ' The focused item, not necessarily a selected one, decides which array slot is
            ' overwritten, and the item keeps its position.
            modif_ind = ListView1.FocusedItem.Index
            csl_ang(modif_ind) = 0
            csl_ami(modif_ind) = NUD_MinAngle_par.Value
            csl_ama(modif_ind) = NUD_MaxAngle_par.Value
            csl_axt(modif_ind) = NUD_AxeTolAng.Value
            csl_pha(modif_ind) = NUDPhase.Value
            csl_h(modif_ind) = NUD_axDes_u.Value
            csl_k(modif_ind) = NUD_axDes_v.Value
            csl_l(modif_ind) = NUD_axDes_w.Value
            csl_col(modif_ind) = Btn_color.BackColor
            csl_id(modif_ind) = TB_NAME.Text
            nametxt = CB_CSL.Text + ": " + NUD_MinAngle_par.Value.ToString + "° - " + NUD_MaxAngle_par.Value.ToString + "° | " + NUD_AxeTolAng.Value.ToString + "° - " + TB_NAME.Text
            ListView1.Items(modif_ind).ForeColor = Btn_color.BackColor
            ListView1.Items(modif_ind).Text = nametxt
        End If


    End Sub

    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        Dim i As Integer = e.ItemIndex
        ' The length check stops an item index that has no array slot from reading past the end of
        ' the arrays.
        If i < csl_col.Length Then
            NUD_MinAngle_par.Value = csl_ami(i)
            NUD_MaxAngle_par.Value = csl_ama(i)
            NUD_AxeTolAng.Value = csl_axt(i)
            NUDPhase.Value = csl_pha(i)
            NUD_axDes_u.Value = csl_h(i)
            NUD_axDes_v.Value = csl_k(i)
            NUD_axDes_w.Value = csl_l(i)
            Btn_color.BackColor = csl_col(i)
            TB_NAME.Text = csl_id(i)
        End If
    End Sub


End Class

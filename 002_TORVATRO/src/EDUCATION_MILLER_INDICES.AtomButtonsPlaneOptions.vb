' These handlers keep the Miller-indices form's 3D unit-cell view in step with its controls. Each
' user change first updates form state, then calls
' EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common) to redraw the cell. The controls
' include atom toggle buttons, occupancy options, phase loading, direction and plane settings,
' colours, shifts and transparency. The atom buttons share the btn_atom_CS flag array with the 2D
' icon drawing, and btn_load_phase_Click replaces laphase_common and resets those flags. Every
' redraw is skipped while draw_ok is False, and any exception it raises is caught and ignored, so
' a failed redraw leaves the previous picture on screen.
Imports System.Math
Partial Public Class EDUCATION_Miller_indices
    Inherits System.Windows.Forms.Form

#Region "Atomes, CREATE, translation, ..."

    ''' <summary>
    ''' Tenth atom button: it is bound to slot 9 of btn_atom_CS and to the tenth name parsed from
    ''' the phase's element list. Clicking it flips that atom's flag, repaints the button icon for
    ''' the new state and redraws the cell.
    ''' </summary>
    Private Sub btn_atom10_Click(sender As Object, e As EventArgs) Handles btn_atom10.Click
        If btn_atom_CS(9) = True Then
            btn_atom_CS(9) = False
        Else
            btn_atom_CS(9) = True
        End If

        ' The list is split again on every click, so it follows whatever phase
        ' btn_load_phase_Click last put in laphase_common. Empty tokens are dropped, so "Na, Cl"
        ' gives two names, not three. The list must hold at least ten names, because liste(9) is
        ' read outside the Try and a shorter list raises an exception instead of being swallowed.
        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        ' The old icon is disposed before it is replaced, so each click frees the previous image
        ' instead of leaving it for the garbage collector.
        If btn_atom10.BackgroundImage IsNot Nothing Then btn_atom10.BackgroundImage.Dispose()
        btn_atom10.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(9), btn_atom_CS(9)) 'send the name of the atom
        btn_atom10.BackgroundImage = xx

        Try
            ' draw_ok gates every redraw in this form, so changing state while it is False only
            ' updates flags and icons. The checks inside the Try are safe, since Exit Sub from a
            ' Try block simply leaves the handler.
            If draw_ok = False Then Exit Sub
            ' The catch is empty, so a failed redraw keeps the old 3D view and shows no message.
            ' The flag and icon changes made above stay in place.
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same steps as btn_atom10_Click, shifted by one: button 11 uses slot 10 and the eleventh
    ''' name. The button number minus one always gives the index.
    ''' </summary>
    Private Sub btn_atom11_Click(sender As Object, e As EventArgs) Handles btn_atom11.Click
        If btn_atom_CS(10) = True Then
            btn_atom_CS(10) = False
        Else
            btn_atom_CS(10) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom11.BackgroundImage IsNot Nothing Then btn_atom11.BackgroundImage.Dispose()
        btn_atom11.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(10), btn_atom_CS(10)) 'send the name of the atom
        btn_atom11.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Button 12 uses index 11 for both its flag and its element name, so the element list needs at
    ''' least twelve entries.
    ''' </summary>
    Private Sub btn_atom12_Click(sender As Object, e As EventArgs) Handles btn_atom12.Click
        If btn_atom_CS(11) = True Then
            btn_atom_CS(11) = False
        Else
            btn_atom_CS(11) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom12.BackgroundImage IsNot Nothing Then btn_atom12.BackgroundImage.Dispose()
        btn_atom12.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(11), btn_atom_CS(11)) 'send the name of the atom
        btn_atom12.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom13_Click(sender As Object, e As EventArgs) Handles btn_atom13.Click
        If btn_atom_CS(12) = True Then
            btn_atom_CS(12) = False
        Else
            btn_atom_CS(12) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom13.BackgroundImage IsNot Nothing Then btn_atom13.BackgroundImage.Dispose()
        btn_atom13.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(12), btn_atom_CS(12)) 'send the name of the atom
        btn_atom13.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom14_Click(sender As Object, e As EventArgs) Handles btn_atom14.Click
        If btn_atom_CS(13) = True Then
            btn_atom_CS(13) = False
        Else
            btn_atom_CS(13) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom14.BackgroundImage IsNot Nothing Then btn_atom14.BackgroundImage.Dispose()
        btn_atom14.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(13), btn_atom_CS(13)) 'send the name of the atom
        btn_atom14.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom15_Click(sender As Object, e As EventArgs) Handles btn_atom15.Click
        If btn_atom_CS(14) = True Then
            btn_atom_CS(14) = False
        Else
            btn_atom_CS(14) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom15.BackgroundImage IsNot Nothing Then btn_atom15.BackgroundImage.Dispose()
        btn_atom15.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(14), btn_atom_CS(14)) 'send the name of the atom
        btn_atom15.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Button 16 uses index 15, the last slot that btn_load_phase_Click resets to True when a phase
    ''' is loaded.
    ''' </summary>
    Private Sub btn_atom16_Click(sender As Object, e As EventArgs) Handles btn_atom16.Click
        If btn_atom_CS(15) = True Then
            btn_atom_CS(15) = False
        Else
            btn_atom_CS(15) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom16.BackgroundImage IsNot Nothing Then btn_atom16.BackgroundImage.Dispose()
        btn_atom16.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(15), btn_atom_CS(15)) 'send the name of the atom
        btn_atom16.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Button 17 uses index 16. This slot lies above the 0 to 15 range reset by
    ''' btn_load_phase_Click, so its flag keeps its state across phase loads.
    ''' </summary>
    Private Sub btn_atom17_Click(sender As Object, e As EventArgs) Handles btn_atom17.Click
        If btn_atom_CS(16) = True Then
            btn_atom_CS(16) = False
        Else
            btn_atom_CS(16) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom17.BackgroundImage IsNot Nothing Then btn_atom17.BackgroundImage.Dispose()
        btn_atom17.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(16), btn_atom_CS(16)) 'send the name of the atom
        btn_atom17.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom18_Click(sender As Object, e As EventArgs) Handles btn_atom18.Click
        If btn_atom_CS(17) = True Then
            btn_atom_CS(17) = False
        Else
            btn_atom_CS(17) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom18.BackgroundImage IsNot Nothing Then btn_atom18.BackgroundImage.Dispose()
        btn_atom18.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(17), btn_atom_CS(17)) 'send the name of the atom
        btn_atom18.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom19_Click(sender As Object, e As EventArgs) Handles btn_atom19.Click
        If btn_atom_CS(18) = True Then
            btn_atom_CS(18) = False
        Else
            btn_atom_CS(18) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom19.BackgroundImage IsNot Nothing Then btn_atom19.BackgroundImage.Dispose()
        btn_atom19.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(18), btn_atom_CS(18)) 'send the name of the atom
        btn_atom19.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom20_Click(sender As Object, e As EventArgs) Handles btn_atom20.Click
        If btn_atom_CS(19) = True Then
            btn_atom_CS(19) = False
        Else
            btn_atom_CS(19) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom20.BackgroundImage IsNot Nothing Then btn_atom20.BackgroundImage.Dispose()
        btn_atom20.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(19), btn_atom_CS(19)) 'send the name of the atom
        btn_atom20.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom21_Click(sender As Object, e As EventArgs) Handles btn_atom21.Click
        If btn_atom_CS(20) = True Then
            btn_atom_CS(20) = False
        Else
            btn_atom_CS(20) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom21.BackgroundImage IsNot Nothing Then btn_atom21.BackgroundImage.Dispose()
        btn_atom21.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(20), btn_atom_CS(20)) 'send the name of the atom
        btn_atom21.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_atom22_Click(sender As Object, e As EventArgs) Handles btn_atom22.Click
        If btn_atom_CS(21) = True Then
            btn_atom_CS(21) = False
        Else
            btn_atom_CS(21) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom22.BackgroundImage IsNot Nothing Then btn_atom22.BackgroundImage.Dispose()
        btn_atom22.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(21), btn_atom_CS(21)) 'send the name of the atom
        btn_atom22.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Button 23 uses index 22, the highest flag slot touched in this file, so the element list
    ''' must hold at least 23 names for this click to succeed.
    ''' </summary>
    Private Sub btn_atom23_Click(sender As Object, e As EventArgs) Handles btn_atom23.Click
        If btn_atom_CS(22) = True Then
            btn_atom_CS(22) = False
        Else
            btn_atom_CS(22) = True
        End If

        Dim liste() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries) 'list of atomes with "," ":" "/", spaces, tabs and line breaks as separators
        If btn_atom23.BackgroundImage IsNot Nothing Then btn_atom23.BackgroundImage.Dispose()
        btn_atom23.BackgroundImage = Nothing
        Dim xx As Image = draw_2D_atom_image(liste(22), btn_atom_CS(22)) 'send the name of the atom
        btn_atom23.BackgroundImage = xx

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A radio button raises CheckedChanged both when it gains and when it loses its check. This
    ''' handler therefore redraws when RB_Occupancy is selected and again when another button in its
    ''' group is picked.
    ''' </summary>
    Private Sub RB_Occupancy_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Occupancy.CheckedChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This handler holds no logic of its own: the checkbox state matters only through whatever the
    ''' redraw reads from the form.
    ''' </summary>
    Private Sub CB_trans_Occupancy_CheckedChanged(sender As Object, e As EventArgs) Handles CB_trans_Occupancy.CheckedChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The phase is chosen in the modal phases_test dialog, and the form's labels, the shared phase
    ''' and the atom flags are then reloaded before the atom icons and the cell are redrawn.
    ''' </summary>
    Private Sub btn_load_phase_Click(sender As Object, e As EventArgs) Handles btn_load_phase.Click
        ' This is set before ShowDialog, which blocks until the dialog closes, so it is already in
        ' place while the dialog is open.
        numero_phase_courante = 1
        phases_test.ShowDialog()

        ' No DialogResult is checked. The labels and laphase_common are read from
        ' la_phase_courante however the dialog was closed, even on cancel.
        lbl_phase_name.Text = la_phase_courante.Nom
        lbl_system.Text = la_phase_courante.SystemCrist

        ' Every atom handler and redraw in this file reads laphase_common, so from here on they
        ' work on the newly chosen phase.
        laphase_common = la_phase_courante

        ' Only slots 0 through 15 are reset to True. Slots 16 to 22, used by buttons 17 to 23,
        ' keep whatever state they had before.
        For i = 0 To 15
            btn_atom_CS(i) = True
        Next

        ' It is called after the flags are reset, so it runs with slots 0 to 15 all True. It is
        ' also outside the Try, so any exception it throws is not swallowed.
        draw_les_atoms_FP()
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CB_show_Direction_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_Direction.CheckedChanged
        ' Disabling a panel also disables every control inside it in Windows Forms, so unchecking
        ' this box locks all the direction settings in one step.
        If CB_show_Direction.Checked = True Then
            Panel_directions.Enabled = True
        Else
            Panel_directions.Enabled = False
        End If

        ' The redraw runs for both states of the checkbox, so the directions are drawn or removed
        ' at once.
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CB_show_plan_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_plan.CheckedChanged
        ' Same pattern as the directions box: the enabled state of Panel_planes always matches
        ' CB_show_plan.Checked.
        If CB_show_plan.Checked = True Then
            Panel_planes.Enabled = True
        Else
            Panel_planes.Enabled = False
        End If

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all six index spinners, the direction u, v, w and the plane h, k, l, and
    ''' ignores sender. Any step on any of them triggers a full redraw, so holding a spinner arrow
    ''' redraws once per value change.
    ''' </summary>
    Private Sub NUD_dir_w_ValueChanged(sender As Object, e As EventArgs) Handles NUD_dir_w.ValueChanged, NUD_dir_v.ValueChanged, NUD_dir_u.ValueChanged, NUD_plan_l.ValueChanged, NUD_plan_k.ValueChanged, NUD_plan_h.ValueChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One shared handler serves the four family and colouring checkboxes. Which box changed makes
    ''' no difference, since each change leads to the same full redraw.
    ''' </summary>
    Private Sub CB_plan_full_family_CheckedChanged(sender As Object, e As EventArgs) Handles CB_plan_full_family.CheckedChanged, CB_dir_family_colored.CheckedChanged, CB_dir_full_family.CheckedChanged, CB_plane_family_colored.CheckedChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_color_directions_Click(sender As Object, e As EventArgs) Handles btn_color_directions.Click
        ' The colour is taken only on OK. One dialog serves both colour buttons, so it opens with
        ' the colour last chosen on either.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color_directions.BackColor = ColorDialog1.Color

        ' This redraw runs even when the colour dialog was cancelled, and then repaints with the
        ' button's unchanged colour.
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_color_planes_Click(sender As Object, e As EventArgs) Handles btn_color_planes.Click
        ' Shares ColorDialog1 with the directions button; the colour is taken only on OK.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color_planes.BackColor = ColorDialog1.Color

        ' As with the directions colour, the redraw follows whether or not OK was pressed.
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Five spinners share this handler: the three direction shift axes, the direction length and
    ''' the plane transparency. Each value change simply redraws the whole cell.
    ''' </summary>
    Private Sub NUD_planes_transparency_ValueChanged(sender As Object, e As EventArgs) Handles NUD_dir_shift_X.ValueChanged, NUD_dir_shift_Z.ValueChanged, NUD_dir_shift_Y.ValueChanged, NUD_planes_transparency.ValueChanged, NUD_dir_length.ValueChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

#End Region


End Class

' Lets the user switch single elements of laphase_common on and off, set all category filters of
' the phase tree in one step, and pick the hexagonal axis convention. Each atom-button handler
' flips its entry in btn_atom_CS and splits laphase_common.element_list to find the name at the
' same index. It then replaces the button icon with one from draw_2D_atom_image drawn with the new
' flag, and redraws the 3D cell through plot_maille_3D once draw_ok is True. The occupancy
' controls only redraw. The select and unselect buttons set all eight category boxes while
' flag_rempli_phases is False, then rebuild the tree from fulllist_phases, and the radio handler
' stores X_in_A or Y_in_A in laphase_common.hexa_conv.
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports Accord.Math
Imports NationalInstruments.DAQmx
Imports System.Math
Imports System.Net.WebRequestMethods

Partial Public Class phases_test
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Toggles display of the sixth atom type, redraws its button icon, then refreshes the 3D cell.
    ''' btn_atom7 to btn_atom23 repeat these steps with the index moved by one each time.
    ''' </summary>
    Private Sub btn_atom6_Click(sender As Object, e As EventArgs) Handles btn_atom6.Click
        ' The flag is flipped first so that the icon and the 3D view are both drawn from the new
        ' state.
        If btn_atom_CS(5) = True Then
            ' Index 5 pairs with btn_atom6 because draw_les_atoms_FP puts element ij on
            ' btn_atom(ij+1), and this If/Else works as Not on the stored flag.
            btn_atom_CS(5) = False
        Else
            btn_atom_CS(5) = True
        End If
        ' Tokens are split on comma, tab, line breaks, space, colon or slash, and empty tokens are
        ' dropped. So "Fe, O:Ti" gives {"Fe", "O", "Ti"}, and index 5 is the sixth name. The list
        ' must hold at least six names, or this line raises an index error outside the Try.
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        ' The old bitmap is disposed before the new one is built, so each click releases the image
        ' it replaces. Clearing the property right after keeps the button from holding a disposed
        ' image.
        If btn_atom6.BackgroundImage IsNot Nothing Then btn_atom6.BackgroundImage.Dispose()
        btn_atom6.BackgroundImage = Nothing
        ' The icon is rebuilt even when draw_ok is False, so the button always shows the current
        ' toggle state.
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(5), btn_atom_CS(5))
        ' The new image stays with the button until the next click on it disposes it.
        btn_atom6.BackgroundImage = my_image

        ' Errors from the 3D redraw are caught and dropped, which leaves the toggle and the new
        ' icon in place.
        Try
            ' FormLoad sets draw_ok only after draw_les_atoms_FP has run, so an event raised
            ' before then changes the icon without drawing the cell.
            If draw_ok = False Then Exit Sub
            ' The whole cell is redrawn from laphase_common on every click, whichever element
            ' changed.
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps as btn_atom6_Click with index 6, the seventh element name; the list must hold at
    ''' least seven names.
    ''' </summary>
    Private Sub btn_atom7_Click(sender As Object, e As EventArgs) Handles btn_atom7.Click
        ' FormLoad sets indices 0 to 15 of btn_atom_CS to True, so index 6 starts True and the
        ' first click here switches the seventh element off.
        If btn_atom_CS(6) = True Then
            btn_atom_CS(6) = False
        Else
            btn_atom_CS(6) = True
        End If
        ' Splitting on each click keeps the name in step with element_list. For example, "Fe Ni Cr
        ' Mo Mn Si C" gives seven names, and index 6 is C.
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom7.BackgroundImage IsNot Nothing Then btn_atom7.BackgroundImage.Dispose()
        btn_atom7.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(6), btn_atom_CS(6))
        btn_atom7.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps as btn_atom6_Click with index 7. draw_les_atoms_FP shows btn_atom8 only when
    ''' element_list yields at least eight names, and a hidden button receives no clicks.
    ''' </summary>
    Private Sub btn_atom8_Click(sender As Object, e As EventArgs) Handles btn_atom8.Click
        If btn_atom_CS(7) = True Then
            btn_atom_CS(7) = False
        Else
            btn_atom_CS(7) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom8.BackgroundImage IsNot Nothing Then btn_atom8.BackgroundImage.Dispose()
        btn_atom8.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(7), btn_atom_CS(7))
        btn_atom8.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 8, the ninth name. Like the handlers around it, this one splits element_list again on
    ''' each click, so it sees the list as it is now, not as it was when the buttons were drawn.
    ''' </summary>
    Private Sub btn_atom9_Click(sender As Object, e As EventArgs) Handles btn_atom9.Click
        If btn_atom_CS(8) = True Then
            btn_atom_CS(8) = False
        Else
            btn_atom_CS(8) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom9.BackgroundImage IsNot Nothing Then btn_atom9.BackgroundImage.Dispose()
        btn_atom9.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(8), btn_atom_CS(8))
        btn_atom9.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 9. A list such as "Fe Ni Cr Mo Mn Si C N P S" yields ten names and puts S on this
    ''' button.
    ''' </summary>
    Private Sub btn_atom10_Click(sender As Object, e As EventArgs) Handles btn_atom10.Click
        If btn_atom_CS(9) = True Then
            btn_atom_CS(9) = False
        Else
            btn_atom_CS(9) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom10.BackgroundImage IsNot Nothing Then btn_atom10.BackgroundImage.Dispose()
        btn_atom10.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(9), btn_atom_CS(9))
        btn_atom10.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 10, the eleventh name, with the same toggle, icon and redraw order as btn_atom6_Click.
    ''' </summary>
    Private Sub btn_atom11_Click(sender As Object, e As EventArgs) Handles btn_atom11.Click
        If btn_atom_CS(10) = True Then
            btn_atom_CS(10) = False
        Else
            btn_atom_CS(10) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom11.BackgroundImage IsNot Nothing Then btn_atom11.BackgroundImage.Dispose()
        btn_atom11.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(10), btn_atom_CS(10))
        btn_atom11.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 11. The icon uses the flag just flipped, so a True entry gives the same look as
    ''' draw_les_atoms_FP, which always passes True.
    ''' </summary>
    Private Sub btn_atom12_Click(sender As Object, e As EventArgs) Handles btn_atom12.Click
        If btn_atom_CS(11) = True Then
            btn_atom_CS(11) = False
        Else
            btn_atom_CS(11) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom12.BackgroundImage IsNot Nothing Then btn_atom12.BackgroundImage.Dispose()
        btn_atom12.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(11), btn_atom_CS(11))
        btn_atom12.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 12. Only the redraw sits inside the Try, so an exception from draw_2D_atom_image
    ''' reaches the caller.
    ''' </summary>
    Private Sub btn_atom13_Click(sender As Object, e As EventArgs) Handles btn_atom13.Click
        If btn_atom_CS(12) = True Then
            btn_atom_CS(12) = False
        Else
            btn_atom_CS(12) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom13.BackgroundImage IsNot Nothing Then btn_atom13.BackgroundImage.Dispose()
        btn_atom13.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(12), btn_atom_CS(12))
        btn_atom13.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 13, the fourteenth name, under the same rules as btn_atom6_Click.
    ''' </summary>
    Private Sub btn_atom14_Click(sender As Object, e As EventArgs) Handles btn_atom14.Click
        If btn_atom_CS(13) = True Then
            btn_atom_CS(13) = False
        Else
            btn_atom_CS(13) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom14.BackgroundImage IsNot Nothing Then btn_atom14.BackgroundImage.Dispose()
        btn_atom14.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(13), btn_atom_CS(13))
        btn_atom14.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 14. With fifteen elements this is the last visible button, and the buttons keep Center
    ''' layout, because only more than 16 visible buttons switch them to Zoom.
    ''' </summary>
    Private Sub btn_atom15_Click(sender As Object, e As EventArgs) Handles btn_atom15.Click
        If btn_atom_CS(14) = True Then
            btn_atom_CS(14) = False
        Else
            btn_atom_CS(14) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom15.BackgroundImage IsNot Nothing Then btn_atom15.BackgroundImage.Dispose()
        btn_atom15.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(14), btn_atom_CS(14))
        btn_atom15.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 15 is the last entry FormLoad sets to True, so this element also starts switched on.
    ''' </summary>
    Private Sub btn_atom16_Click(sender As Object, e As EventArgs) Handles btn_atom16.Click
        If btn_atom_CS(15) = True Then
            btn_atom_CS(15) = False
        Else
            btn_atom_CS(15) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom16.BackgroundImage IsNot Nothing Then btn_atom16.BackgroundImage.Dispose()
        btn_atom16.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(15), btn_atom_CS(15))
        btn_atom16.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 16 is past the range FormLoad sets, so btn_atom_CS(16) starts at the Boolean default
    ''' False and the first click turns the element on. Once this button is visible, more than 16
    ''' buttons show and draw_les_atoms_FP has set them all to Zoom.
    ''' </summary>
    Private Sub btn_atom17_Click(sender As Object, e As EventArgs) Handles btn_atom17.Click
        If btn_atom_CS(16) = True Then
            btn_atom_CS(16) = False
        Else
            btn_atom_CS(16) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom17.BackgroundImage IsNot Nothing Then btn_atom17.BackgroundImage.Dispose()
        btn_atom17.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(16), btn_atom_CS(16))
        btn_atom17.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 17, which also starts False, so the first click here switches the eighteenth element
    ''' on.
    ''' </summary>
    Private Sub btn_atom18_Click(sender As Object, e As EventArgs) Handles btn_atom18.Click
        If btn_atom_CS(17) = True Then
            btn_atom_CS(17) = False
        Else
            btn_atom_CS(17) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom18.BackgroundImage IsNot Nothing Then btn_atom18.BackgroundImage.Dispose()
        btn_atom18.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(17), btn_atom_CS(17))
        btn_atom18.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 18, the nineteenth name. It starts False, like every entry from 16 to 22.
    ''' </summary>
    Private Sub btn_atom19_Click(sender As Object, e As EventArgs) Handles btn_atom19.Click
        If btn_atom_CS(18) = True Then
            btn_atom_CS(18) = False
        Else
            btn_atom_CS(18) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom19.BackgroundImage IsNot Nothing Then btn_atom19.BackgroundImage.Dispose()
        btn_atom19.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(18), btn_atom_CS(18))
        btn_atom19.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 19. The button only appears when element_list yields at least twenty names.
    ''' </summary>
    Private Sub btn_atom20_Click(sender As Object, e As EventArgs) Handles btn_atom20.Click
        If btn_atom_CS(19) = True Then
            btn_atom_CS(19) = False
        Else
            btn_atom_CS(19) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom20.BackgroundImage IsNot Nothing Then btn_atom20.BackgroundImage.Dispose()
        btn_atom20.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(19), btn_atom_CS(19))
        btn_atom20.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 20. With 21 visible buttons in a 400-pixel panel with a top margin of 3,
    ''' draw_les_atoms_FP gives each button (400 - 84 - 6) \ 21 = 14 pixels.
    ''' </summary>
    Private Sub btn_atom21_Click(sender As Object, e As EventArgs) Handles btn_atom21.Click
        If btn_atom_CS(20) = True Then
            btn_atom_CS(20) = False
        Else
            btn_atom_CS(20) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom21.BackgroundImage IsNot Nothing Then btn_atom21.BackgroundImage.Dispose()
        btn_atom21.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(20), btn_atom_CS(20))
        btn_atom21.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 21, the twenty-second name, under the same rules as btn_atom6_Click.
    ''' </summary>
    Private Sub btn_atom22_Click(sender As Object, e As EventArgs) Handles btn_atom22.Click
        If btn_atom_CS(21) = True Then
            btn_atom_CS(21) = False
        Else
            btn_atom_CS(21) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom22.BackgroundImage IsNot Nothing Then btn_atom22.BackgroundImage.Dispose()
        btn_atom22.BackgroundImage = Nothing
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(21), btn_atom_CS(21))
        btn_atom22.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Last of the atom buttons: index 22 needs at least 23 names in element_list and 23 entries in
    ''' btn_atom_CS.
    ''' </summary>
    Private Sub btn_atom23_Click(sender As Object, e As EventArgs) Handles btn_atom23.Click
        If btn_atom_CS(22) = True Then
            btn_atom_CS(22) = False
        Else
            btn_atom_CS(22) = True
        End If
        Dim str_atom_type() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        If btn_atom23.BackgroundImage IsNot Nothing Then btn_atom23.BackgroundImage.Dispose()
        btn_atom23.BackgroundImage = Nothing
        ' Names past the 23rd never get a button, so index 22 is the highest any handler reads.
        Dim my_image As System.Drawing.Image = draw_2D_atom_image(str_atom_type(22), btn_atom_CS(22))
        btn_atom23.BackgroundImage = my_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Occupancy display only affects the 3D view, so this handler only redraws, and only while
    ''' draw_ok is True.
    ''' </summary>
    Private Sub RB_Occupancy_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Occupancy.CheckedChanged
        ' CheckedChanged fires both when the radio is checked and when it is unchecked, so
        ' switching away from occupancy display also redraws.
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same redraw-only handling as RB_Occupancy_CheckedChanged.
    ''' </summary>
    Private Sub CB_trans_Occupancy_CheckedChanged(sender As Object, e As EventArgs) Handles CB_trans_Occupancy.CheckedChanged
        ' Fires on each tick and untick of the box, and the redraw is skipped while draw_ok is
        ' False.
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears all eight category filters and rebuilds the tree once from fulllist_phases.
    ''' </summary>
    Private Sub btn_unselect_all_Click(sender As Object, e As EventArgs) Handles btn_unselect_all.Click
        ' Kept False while the eight boxes change. Each assignment that alters a box raises its
        ' CheckedChanged event, and the flag reads False during those events.
        flag_rempli_phases = False
        ' Disabled boxes are set as well, because Enabled only blocks the user. read_all_data has
        ' already unchecked any category with no phases.
        CB_CAT_metals.Checked = False
        CB_CAT_Steel.Checked = False
        CB_CAT_oxides.Checked = False
        CB_CAT_mineral.Checked = False
        CB_CAT_hybrides.Checked = False
        CB_CAT_Nuclear.Checked = False
        CB_CAT_rares.Checked = False
        CB_CAT_biomed.Checked = False

        ' The tree is rebuilt once, after every box has reached its final state.
        flag_rempli_phases = True
        If flag_rempli_phases Then
            ' The tree is filled from fulllist_phases, the list read_all_data returned at load, so
            ' no phase file is read again.
            rempli_tree_view_phases(fulllist_phases)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btn_unselect_all_Click, with every category checked instead of cleared.
    ''' </summary>
    Private Sub btn_select_all_Click(sender As Object, e As EventArgs) Handles btn_select_all.Click
        flag_rempli_phases = False
        ' Categories with no phases, which read_all_data disabled and unchecked, are checked here
        ' as well, because Enabled does not stop code from setting Checked.
        CB_CAT_metals.Checked = True
        CB_CAT_Steel.Checked = True
        CB_CAT_oxides.Checked = True
        CB_CAT_mineral.Checked = True
        CB_CAT_hybrides.Checked = True
        CB_CAT_Nuclear.Checked = True
        CB_CAT_rares.Checked = True
        CB_CAT_biomed.Checked = True
        flag_rempli_phases = True
        If flag_rempli_phases Then
            rempli_tree_view_phases(fulllist_phases)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the full list whenever the formula-first option changes, with no flag
    ''' check.
    ''' </summary>
    Private Sub CB_formule_first_CheckedChanged(sender As Object, e As EventArgs) Handles CB_formule_first.CheckedChanged
        ' This also uses the cached fulllist_phases. flag_rempli_phases is not consulted, so a
        ' change here rebuilds the tree at once.
        Call rempli_tree_view_phases(fulllist_phases)
    End Sub

    ''' <summary>
    ''' Only RB_x_in_a is handled, but unchecking it also raises this event, so both radios are
    ''' tested. The stored convention then follows whichever radio is checked when the event runs.
    ''' If neither is checked, hexa_conv keeps its previous value.
    ''' </summary>
    Private Sub RB_x_in_a_CheckedChanged(sender As Object, e As EventArgs) Handles RB_x_in_a.CheckedChanged
        ' Any error while writing hexa_conv is swallowed, and hexa_conv then keeps its previous
        ' value.
        Try
            If RB_x_in_a.Checked = True Then
                ' These exact strings are stored in hexa_conv. The 3D view is not redrawn here.
                laphase_common.hexa_conv = "X_in_A"
            End If

            ' This is a separate If, not an ElseIf. If both radios read checked, Y_in_A is written
            ' last and wins.
            If RB_y_in_a.Checked = True Then
                laphase_common.hexa_conv = "Y_in_A"
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Setting Checked to True raises CheckedChanged only if the radio was unchecked, so a click
    ''' while it is already selected leaves hexa_conv untouched.
    ''' </summary>
    Private Sub btn_X_A_Click(sender As Object, e As EventArgs) Handles btn_X_A.Click
        ' Nothing is stored here. The value reaches hexa_conv through RB_x_in_a_CheckedChanged.
        RB_x_in_a.Checked = True
    End Sub

    ''' <summary>
    ''' Same as btn_X_A_Click, for the Y_in_A convention.
    ''' </summary>
    Private Sub btn_Y_A_Click(sender As Object, e As EventArgs) Handles btn_Y_A.Click
        ' If the two radios share a container, checking RB_y_in_a unchecks RB_x_in_a. That change
        ' runs RB_x_in_a_CheckedChanged, which stores Y_in_A.
        RB_y_in_a.Checked = True
    End Sub
End Class

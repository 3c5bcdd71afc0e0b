' Handles three buttons that keep a list of texture components and the rows of ListView1 in step.
' The add handler either turns each row of a built-in table into its own component, or builds one
' component from the angle and index boxes, checking fibre ranges in Euler mode first. The remove
' handler drops the last entry, and the rotate handler passes the focused row's index to Rot_Comp.
' All three rely on nbcomp, lo_Components and ListView1 sharing one index order, so row i of the
' view matches component i.
Imports TORVATRO.SetProperty
Imports System.Linq
Imports System.Windows.Threading.Dispatcher
Imports System.Windows.Threading


Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form



    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click

        ' The reference box is cleared on every add, before either branch runs.
        TB_ref.Text = ""


        ' This test comes before the radio-button test, so the preset is used whatever input mode
        ' is selected.
        If CStr(CB_Ideal.SelectedItem) = "Beta-fibre" Then


            ' The literal below replaces this array with 19 rows. Column 0 goes to TB_P1, column 1
            ' to TB_P0 and column 2 to TB_P2; for example, row 1 writes 33.6, 47.7 and 5.
            Dim coordinates(19, 2) As Single

            coordinates = {
            {35.3, 45, 0},
            {33.6, 47.7, 5},
            {32.1, 51, 10},
            {31.1, 54.7, 15},
            {31.3, 59.1, 20},
            {35.2, 64.2, 25},
            {46.1, 69.9, 30},
            {49.5, 76.2, 35},
            {51.8, 83, 40},
            {90, 35.3, 45},
            {80.2, 35.4, 50},
            {73, 35.7, 55},
            {66.9, 36.2, 60},
            {61.2, 37, 65},
            {55.9, 38, 70},
            {50.7, 39.2, 75},
            {45.6, 40.8, 80},
            {40.5, 42.7, 85},
            {35.3, 45, 90}}
            ' Each table row becomes its own component and list row, so one click adds 19 entries
            ' and raises nbcomp by 19.
            For i As Integer = 0 To 18

                nbcomp += 1

                TB_P1.Text = coordinates(i, 0)
                TB_P0.Text = coordinates(i, 1)
                TB_P2.Text = coordinates(i, 2)

                ' Runs only after the three angle boxes hold this row's values, so anything it
                ' builds from them belongs to this row.
                actualiseMiller()

                ' In Miller fibre mode, the direction boxes take the fibre hu/kv/lw values and the
                ' plane boxes take the SA_X/Y/Z values. That happens before they are copied into
                ' the component.
                If CB_fibre.Checked = True And RB_Miller.Checked = True Then


                    TB_Mu.Text = TB_hu_fibre.Text
                    TB_Mv.Text = TB_kv_fibre.Text
                    TB_Mw.Text = TB_lw_fibre.Text
                    TB_Mh.Text = TB_SA_X.Text
                    TB_Mk.Text = TB_SA_Y.Text
                    TB_Ml.Text = TB_SA_Z.Text

                End If

                ' lastring is used as the row text as it stands at this point.
                ListView1.Items.Add(lastring)

                ' Indexing by nbcomp - 1 assumes the view held exactly nbcomp - 1 rows before this
                ' add. If the counter and the view drift apart, this styles another row or fails.
                ListView1.Items(nbcomp - 1).ForeColor = Btn_color.BackColor
                ListView1.Items(nbcomp - 1).Checked = True

                Dim comp As New Texture_Component

                comp.Couleur = Btn_color.BackColor
                comp.Nom = TB_NAME.Text
                comp.Symbole = CB_Symbol.SelectedItem
                ' Each preset row is a single orientation of the discretized fibre.
                comp.Fibre = False
                comp.Num_Phase = NUDPhase.Value
                comp.Checked = True
                comp.Spread = NUD_Spread.Value
                ' Both Miller flags are set from the same radio button.
                comp.Miller_Compo = RB_Miller.Checked
                comp.Miller_Fibre = RB_Miller.Checked
                comp.Miller_Fibre_direction = RB_mil_fibre_direction.Checked
                comp.Miller_Fibre_para = RB_parallele.Checked
                comp.uvw(0) = TB_Mu.Text
                comp.uvw(1) = TB_Mv.Text
                comp.uvw(2) = TB_Mw.Text

                comp.hkl(0) = TB_Mh.Text
                comp.hkl(1) = TB_Mk.Text
                comp.hkl(2) = TB_Ml.Text

                comp.Euler(0) = TB_P1.Text
                comp.Euler(1) = TB_P0.Text
                comp.Euler(2) = TB_P2.Text


                ' The minimum angles are the same start angles stored in Euler; the maxima come
                ' from the separate max boxes.
                comp.min(0) = TB_P1.Text
                comp.min(1) = TB_P0.Text
                comp.min(2) = TB_P2.Text


                comp.max(0) = TB_P1max.Text
                comp.max(1) = TB_P0max.Text
                comp.max(2) = TB_P2max.Text
                comp.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                lo_Components.Add(comp)

            Next


        ElseIf RB_Euler.Checked = True Or RB_Miller.Checked = True Or RB_single.Checked = True Then


            ' The counter is raised first, and each rejecting exit below lowers it again, so a
            ' refused add leaves it as it was.
            nbcomp += 1

            ' Only the derived-value updates and the fibre checks are inside this Try. The list
            ' and component steps after it run only when no exit was taken.
            Try
            ' Euler mode derives the Miller boxes and Miller mode derives the Euler boxes; single
            ' mode updates neither.
            If RB_Euler.Checked = True Then
                actualiseMiller()
            ElseIf RB_Miller.Checked = True Then
                actualiseEuler()
            End If
            If CB_fibre.Checked = True And RB_Miller.Checked = True Then
                TB_Mu.Text = TB_hu_fibre.Text
                TB_Mv.Text = TB_kv_fibre.Text
                TB_Mw.Text = TB_lw_fibre.Text
                TB_Mh.Text = TB_SA_X.Text
                TB_Mk.Text = TB_SA_Y.Text
                TB_Ml.Text = TB_SA_Z.Text
            End If
            ' Range checks run only for an Euler-mode fibre. The preset test is true here, because
            ' the preset case took the first branch.
            If CB_fibre.Checked = True And RB_Euler.Checked = True And CStr(CB_Ideal.SelectedItem) <> "Beta-fibre" Then
                Dim syst As String

                Try
                    ' A failure reading the crystal system is ignored, and the checks go on.
                    syst = Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist
                Catch ex As Exception
                End Try

                ' CSng throws on empty or non-numeric text. The counter is lowered again before the
                ' exception goes on. Negative start angles are raised to 0 before any comparison.
                If CSng(TB_P1.Text) < 0 Then TB_P1.Text = "0"
                If CSng(TB_P0.Text) < 0 Then TB_P0.Text = "0"
                If CSng(TB_P2.Text) < 0 Then TB_P2.Text = "0"
                ' Called again so that any start angle raised to 0 is what it sees.
                actualiseMiller()


                'si les angles sont constant
                If CSng(TB_P1.Text) = CSng(TB_P1max.Text) And CSng(TB_P0.Text) = CSng(TB_P0max.Text) And CSng(TB_P2.Text) = CSng(TB_P2max.Text) Then
                    ' A fibre needs exactly one angle to vary. This check rejects a range where
                    ' none varies, and the three pair checks below reject any two varying
                    ' together.
                    Dim this_mesage As String = "Euler angles Do Not defined a fibre, no angle Is varying."
                    ' Whatever the user answers, the add is cancelled after the dialog closes.
                    Dim result As DialogResult = New MessageBox(this_mesage, False, False, "info").ShowDialog()

                    If (result = System.Windows.Forms.DialogResult.Yes) Then

                    ElseIf (result = System.Windows.Forms.DialogResult.No) Then

                    Else

                    End If

                    nbcomp -= 1

                    Exit Sub

                End If
                ' Example: P1 0..90, P0 45..45, P2 0..0 passes all three pair checks, because only
                ' P1 differs.
                If CSng(TB_P1.Text) <> CSng(TB_P1max.Text) And CSng(TB_P0.Text) <> CSng(TB_P0max.Text) Then
                    Dim this_mesage As String = "Euler angles Do Not defined a fibre, only one angle can varied."
                    Dim result As DialogResult = New MessageBox(this_mesage, False, False, "info").ShowDialog()

                    If (result = System.Windows.Forms.DialogResult.Yes) Then

                    ElseIf (result = System.Windows.Forms.DialogResult.No) Then

                    Else

                    End If

                    nbcomp -= 1

                    Exit Sub

                End If
                If CSng(TB_P1.Text) <> CSng(TB_P1max.Text) And CSng(TB_P2.Text) <> CSng(TB_P2max.Text) Then
                    Dim this_mesage As String = "Euler angles Do Not defined a fibre, only one angle can varied."
                    Dim result As DialogResult = New MessageBox(this_mesage, False, False, "info").ShowDialog()

                    If (result = System.Windows.Forms.DialogResult.Yes) Then

                    ElseIf (result = System.Windows.Forms.DialogResult.No) Then

                    Else

                    End If

                    nbcomp -= 1

                    Exit Sub


                End If
                If CSng(TB_P0.Text) <> CSng(TB_P0max.Text) And CSng(TB_P2.Text) <> CSng(TB_P2max.Text) Then
                    Dim this_mesage As String = "Euler angles Do Not defined a fibre, only one angle can varied."
                    Dim result As DialogResult = New MessageBox(this_mesage, False, False, "info").ShowDialog()

                    If (result = System.Windows.Forms.DialogResult.Yes) Then

                    ElseIf (result = System.Windows.Forms.DialogResult.No) Then

                    Else

                    End If

                    nbcomp -= 1

                    Exit Sub


                End If

                ' By now exactly one angle differs from its maximum, so only that angle's order
                ' check can fire. Example: P1 90..0 is refused here.
                If CSng(TB_P1.Text) > CSng(TB_P1max.Text) Then
                    Dim this_mesage As String = "Minimum angle has To be less than the maximum angle, please check the Phi1 angle."
                    Dim result As DialogResult = New MessageBox(this_mesage, False, False, "info").ShowDialog()

                    If (result = System.Windows.Forms.DialogResult.Yes) Then

                    ElseIf (result = System.Windows.Forms.DialogResult.No) Then

                    Else

                    End If

                    nbcomp -= 1

                    Exit Sub
                End If

                If CSng(TB_P0.Text) > CSng(TB_P0max.Text) Then
                    Dim this_mesage As String = "Minimum angle has To be less than the maximum angle, please check the Phi angle."
                    Dim result As DialogResult = New MessageBox(this_mesage, False, False, "info").ShowDialog()

                    If (result = System.Windows.Forms.DialogResult.Yes) Then

                    ElseIf (result = System.Windows.Forms.DialogResult.No) Then

                    Else

                    End If
                    nbcomp -= 1
                    Exit Sub
                End If
                If CSng(TB_P2.Text) > CSng(TB_P2max.Text) Then

                    Dim this_mesage As String = "Minimum angle has To be less than the maximum angle, please check the Phi2 angle."
                    Dim result As DialogResult = New MessageBox(this_mesage, False, False, "info").ShowDialog()

                    If (result = System.Windows.Forms.DialogResult.Yes) Then

                    ElseIf (result = System.Windows.Forms.DialogResult.No) Then

                    Else

                    End If

                    nbcomp -= 1
                    Exit Sub


                End If


            End If
            Catch ex As Exception
                nbcomp -= 1
                Throw
            End Try

            ' Same row and index rule as the preset loop, for a single entry.
            ListView1.Items.Add(lastring)

            ListView1.Items(nbcomp - 1).ForeColor = Btn_color.BackColor
            ListView1.Items(nbcomp - 1).Checked = True

            Dim comp As New Texture_Component

            comp.Couleur = Btn_color.BackColor
            comp.Nom = TB_NAME.Text
            comp.Symbole = CB_Symbol.SelectedItem
            ' Unlike the preset rows, the fibre flag here follows the checkbox.
            comp.Fibre = CB_fibre.Checked
            comp.Num_Phase = NUDPhase.Value
            comp.Checked = True
            comp.Spread = NUD_Spread.Value
            comp.Miller_Compo = RB_Miller.Checked
            comp.Miller_Fibre = RB_Miller.Checked
            comp.Miller_Fibre_direction = RB_mil_fibre_direction.Checked
            comp.Miller_Fibre_para = RB_parallele.Checked
            comp.uvw(0) = TB_Mu.Text
            comp.uvw(1) = TB_Mv.Text
            comp.uvw(2) = TB_Mw.Text

            comp.hkl(0) = TB_Mh.Text
            comp.hkl(1) = TB_Mk.Text
            comp.hkl(2) = TB_Ml.Text

            comp.Euler(0) = TB_P1.Text
            comp.Euler(1) = TB_P0.Text
            comp.Euler(2) = TB_P2.Text


            comp.min(0) = TB_P1.Text
            comp.min(1) = TB_P0.Text
            comp.min(2) = TB_P2.Text


            comp.max(0) = TB_P1max.Text
            comp.max(1) = TB_P0max.Text
            comp.max(2) = TB_P2max.Text
            comp.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
            lo_Components.Add(comp)

        End If

        ' Refreshes the view after either branch, and also when no mode was selected and nothing
        ' was added.
        actualise_liste_composante_new(ListView1)

    End Sub

    ''' <summary>
    ''' Removes only the last component and its view row, working from the list count rather than
    ''' from the selection.
    ''' </summary>
    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click


        ' Any exception during removal is swallowed, so the click can end with nothing removed.
        Try

            ' With no list, nbcomp is left unchanged.
            If lo_Components Is Nothing Then

                Exit Sub

            End If

            ' Example: with 3 components, entry 2 is removed from both the list and the view, and
            ' nbcomp becomes 2.
            nbcomp = lo_Components.Count
            ' The colon joins both removals to the single-line If, so neither runs on an empty
            ' list. The view removal assumes the view has as many rows as the list.
            If nbcomp > 0 Then lo_Components.RemoveAt(nbcomp - 1) : ListView1.Items.Remove(ListView1.Items(nbcomp - 1))


            nbcomp = lo_Components.Count
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btn_Rot_Click(sender As Object, e As EventArgs) Handles Btn_Rot.Click
        ' With no focused row there is no index to pass, so nothing happens.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        ' The row index is used as the component index, which holds while the view and the list
        ' stay in the same order.
        Dim indice = ListView1.FocusedItem.Index
        Rot_Comp(indice)

        ' The list view is refreshed after Rot_Comp returns.
        actualise_liste_composante_new(ListView1)
    End Sub

End Class

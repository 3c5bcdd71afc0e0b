' Event handlers of the Schmid_factor form that move component data between the form's controls
' and the shared PRM_comp_* arrays, which are indexed by each row's position in ListView1.
' Selecting a row loads that component's colour, name, phase and plane and direction indices into
' the controls. Setting the phase spinner there raises the phase handler, which refreshes the
' crystal-system label and the slip-system list. If the lattice window exists, the component's
' Euler angles and phase are then sent to it. Check states go into prm_comp_check on every check
' change and again when the form closes.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the three plane-index boxes (h, k, l) and the three direction-index boxes (u, v, w)
    ''' from the ideal system chosen in CB_Ideal. These are the same boxes that
    ''' ListView1_ItemSelectionChanged fills from PRM_comp_hkl and PRM_comp_uvw.
    ''' </summary>
    Private Sub CB_Ideal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Ideal.SelectedIndexChanged
        ' The name box is cleared because the indices written below no longer belong to the
        ' component whose name may still be shown.
        TB_NAME.Text = ""

        Dim choix As String
        choix = CB_Ideal.SelectedItem
        ' The match is on the exact item text, suffix included, so "(111)<110>" and
        ' "(111)<110>tetra" are separate cases. An item with no case reaches Case Else and leaves
        ' all six boxes unchanged.
        Select Case choix
            ' Example: h, k, l = 1, 1, 1 and u, v, w = 1, -1, 0. Their dot product is 1 - 1 + 0 =
            ' 0.
            Case "(111)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "0"
            Case "(111)<112>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-2"
            Case "(100)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "0"
                TB_Mu.Text = "0"
                TB_Mv.Text = "1"
                TB_Mw.Text = "1"
            Case "(110)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "0"
            Case "(110)<100>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "0"
            Case "(110)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "1"
            Case "(112)<111>" 'suppose a20 = 1
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "2"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-1"
            Case "(123)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "2"
                TB_Ml.Text = "3"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-1"
            Case "(332)<113>Twin"
                TB_Mh.Text = "3"
                TB_Mk.Text = "3"
                TB_Ml.Text = "-2"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "3"
            Case "(111)<121>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-2"
                TB_Mw.Text = "1"
            ' Same six values as "(111)<110>". Only the list label differs.
            Case "(111)<110>tetra"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "0"
            Case "(111)<101>tetra"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "1"
            Case "(111)<112>tetra"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "2"

            ' Hexagonal labels drop the third of four indices, shown as a dot. "(00.1)" gives h,
            ' k, l = 0, 0, 1. The signs of the direction, such as 1, -2, 0 here, are set in this
            ' code and are not read from the label.
            Case "(00.1)<12.0>"
                TB_Mh.Text = "0"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-2"
                TB_Mw.Text = "0"
            Case "(10.0)<12.0>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "0"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "2"
                TB_Mw.Text = "0"
            Case "(10.1)<12.0>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "2"
                TB_Mw.Text = "0"
            Case "(10.1)<21.3>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "2"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"
            Case "(21.2)<21.3>"
                TB_Mh.Text = "2"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "2"
                TB_Mu.Text = "2"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"

            Case "(10.2)<10.1>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "2"
                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-1"
            Case "(11.1)<11.6>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "6"
            Case "(11.2)<11.3>Twin"
                TB_Mh.Text = "-1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "2"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"
            Case "(10.1)<10.2>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-2"
            Case "(10.3)<30.2>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "3"
                TB_Mu.Text = "3"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-2"
            Case "(110)<110>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "0"
            Case "(130)<310>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "3"
                TB_Ml.Text = "0"
                TB_Mu.Text = "3"
                TB_Mv.Text = "1"
                TB_Mw.Text = "0"
            ' Only the plane triple is filled here and u, v, w are set to 0. The Type II case
            ' below does the reverse and sets h, k, l to 0.
            Case "{111}a'' Type I"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "0"
                TB_Mv.Text = "0"
                TB_Mw.Text = "0"
            Case "<112>a'' Type II"                 'si lambda = 1 et mý = 1
                TB_Mh.Text = "0"
                TB_Mk.Text = "0"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "2"
            Case Else
        End Select


    End Sub

    ''' <summary>
    ''' Copies the selected component's stored data into the form, then updates the lattice window
    ''' if it has a handle. The event fires on deselection too, with the same index.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        '0 - changer la couleur du bouton en fonction de la couleur dans le prm
        Dim i As Integer 'numero du composant
        i = e.ItemIndex

        ' Only indices inside the colour array load into the controls. A larger index leaves every
        ' box as it was.
        If i < PRM_comp_color.Length Then
            Btn_color.BackColor = PRM_comp_color(i)
            TB_NAME.Text = PRM_comp_name(i).ToString
            ' If this changes the spinner value, NUDPhase_ValueChanged runs before the next line,
            ' so the label and slip-system list follow the component's phase.
            NUDPhase.Value = PRM_comp_phase(i)
            TB_Mu.Text = PRM_comp_uvw(0, i).ToString
            TB_Mv.Text = PRM_comp_uvw(1, i).ToString
            TB_Mw.Text = PRM_comp_uvw(2, i).ToString
            TB_Mh.Text = PRM_comp_hkl(0, i).ToString
            TB_Mk.Text = PRM_comp_hkl(1, i).ToString
            TB_Ml.Text = PRM_comp_hkl(2, i).ToString
        End If


        'maj de l orientation si elle existe
        If My.Forms.m_Lattice3D IsNot Nothing AndAlso Lattice3D.IsHandleCreated = True Then

            Dim lphi1 As Single, lphi As Single, lphi2 As Single
            Dim largR As Integer, largG As Integer, largB As Integer
            Dim lparam1 As Single, lparam2 As Single, lparam3 As Single
            Dim lparam4 As Single, lparam5 As Single, lparam6 As Single
            Dim lsyms As String
            ' Row 0, 1 and 2 of PRM_comp_eul hold the three Euler angles, passed in that order to
            ' change_Orientation.
            lphi1 = PRM_comp_eul(0, i)
            lphi = PRM_comp_eul(1, i)
            lphi2 = PRM_comp_eul(2, i)
            Lattice3D.lbl_info.Text = PRM_comp_name(i).ToString & " - Orientation"
            largR = PRM_comp_color(i).R
            largG = PRM_comp_color(i).G
            largB = PRM_comp_color(i).B
            ' The spinner counts phases from 1 and les_phases from 0, so phase 1 reads index 0.
            lparam1 = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1)).latt_a
            lparam2 = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1)).Latt_b
            lparam3 = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1)).latt_c
            lparam4 = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1)).latt_al
            lparam5 = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1)).latt_be
            lparam6 = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1)).latt_ga
            lsyms = lo_EBSD.LesSyms(CInt(NUDPhase.Value - 1))
            ' la_phase_courante is a shared field, so this selection also changes the current
            ' phase seen by the other code of the form.
            la_phase_courante = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1))
            Lattice3D.change_Orientation(lphi1, lphi, lphi2, la_phase_courante, PRM_comp_color(i))
        End If
    End Sub


    ''' <summary>
    ''' Rescans every item instead of only e.Item, so the whole prm_comp_check array matches the
    ''' list after any single change.
    ''' </summary>
    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        Dim item As ListViewItem
        For Each item In ListView1.Items
            If ListView1.Items(item.Index).Checked = True Then
                prm_comp_check(item.Index) = True
            Else
                prm_comp_check(item.Index) = False
            End If
        Next
    End Sub



    Private Sub graph_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Copies the check states once more for the first nbcomp rows, so prm_comp_check holds the
        ' final state after the form is gone.
        For i = 0 To nbcomp - 1
            If ListView1.Items(i).Checked = True Then
                prm_comp_check(i) = True
            Else
                prm_comp_check(i) = False
            End If
        Next i
        GC.Collect()
        ' The lattice window is closed and disposed together with this form. It hosts WPF, which
        ' Mono lacks, so there it cannot be made and there is none to close.
        Try
            Lattice3D.Close()
            Lattice3D.Dispose()
        Catch ex As TypeLoadException
        End Try
        ' The form disposes itself only after the lattice window has been closed.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Recolours every component from one colour scale. Each row's index is passed with the range 0
    ''' to count - 1: with 5 rows, indices 0 to 4 over 0 to 4. The colour is stored in
    ''' PRM_comp_color and also shown as the row's text colour.
    ''' </summary>
    Private Sub Btn_Compcolor_Click(sender As Object, e As EventArgs) Handles Btn_Compcolor.Click
        Dim item As ListViewItem
        Dim imax As Integer
        imax = ListView1.Items.Count
        For Each item In ListView1.Items
            PRM_comp_color(item.Index) = jetcolorbarold(0, imax - 1, item.Index)
            ListView1.Items(item.Index).ForeColor = PRM_comp_color(item.Index)
        Next item
    End Sub

    Private Sub graph_Resize(sender As Object, e As EventArgs)

    End Sub

    Private Sub makepngchart(ByVal flag As Integer)

    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Checks the text of leTB, not the letext argument, and colours the box to show the result.
    ''' Being Shared, it can be called without an instance of the form.
    ''' </summary>
    Public Shared Function checkTB(letext As String, borneinf As Single, bornesup As Single, leTB As TextBox) As Boolean
        Dim letexte As String
        letexte = leTB.Text.ToString
        Dim result As Boolean
        letexte = Trim(letexte)
        ' Text is trimmed first, so " 45 " is read as 45. With bounds 0 and 90, "45" passes, while
        ' "91" and "abc" turn the box orange-red and return False.
        If IsNumeric(letexte) = False Or letexte = "" Then
            leTB.BackColor = Color.OrangeRed
            result = False
        ElseIf Val(letexte) < borneinf Or Val(letexte) > bornesup Then
            leTB.BackColor = Color.OrangeRed
            result = False

        Else
            ' The green shade marks a value that passed both checks.
            leTB.BackColor = Color.FromArgb(255, 151, 192, 62)
            result = True
        End If

        Return result
    End Function

    ''' <summary>
    ''' The label is set before inti_combobox_SS because its text is the argument that chooses the
    ''' slip systems. The spinner's 1-based value is again turned into the 0-based index of
    ''' les_phases and LesSyms.
    ''' </summary>
    Private Sub NUDPhase_ValueChanged(sender As Object, e As EventArgs) Handles NUDPhase.ValueChanged
        Label_lasym.Text = lo_EBSD.les_phases(CInt(NUDPhase.Value - 1)).SystemCrist
        inti_combobox_SS(Label_lasym.Text)
        lasymchoisi = lo_EBSD.LesSyms(CInt(NUDPhase.Value - 1))
    End Sub
End Class

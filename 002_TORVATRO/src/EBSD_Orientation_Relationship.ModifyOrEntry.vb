' Edits stored orientation relationships, which are kept in parallel csl_ arrays where one index
' is one relationship and matches the row of the same index in ListView1. Selecting a row copies
' that record into the input controls. The modify button writes the controls back into the focused
' row's record and rebuilds that row's label and colour. A user is expected to select a row,
' change its values, then click modify, so that the form and the arrays stay in step.
Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    'Definition des structures de stockages des CSL

#Region "Modification des relations d'orientations"

    Private Sub Btn_Modify_Click(sender As Object, e As EventArgs) Handles Btn_Modify.Click

        ' With no focused row there is no record to overwrite, so the click does nothing.
        If Not ListView1.FocusedItem Is Nothing Then 'verifie que la liste n'est pas vide


            ' The focused row's position is used directly as the array index, which relies on the
            ' list rows and the arrays being in the same order.
            Dim index As Integer = ListView1.FocusedItem.Index 'Renvoie l'indexde l'item sélectionné dans la listview


            'Pour tous les vecteurs modifie la valeur
            csl_h1(index) = NUD_Plane1_h.Value
            csl_k1(index) = NUD_Plane1_k.Value
            csl_l1(index) = NUD_Plane1_l.Value

            csl_h2(index) = NUD_Plane2_h.Value
            csl_k2(index) = NUD_Plane2_k.Value
            csl_l2(index) = NUD_Plane2_l.Value

            csl_u1(index) = NUD_Dir1_u.Value
            csl_v1(index) = NUD_Dir1_v.Value
            csl_w1(index) = NUD_Dir1_w.Value

            csl_u2(index) = NUD_Dir2_u.Value
            csl_v2(index) = NUD_Dir2_v.Value
            csl_w2(index) = NUD_Dir2_w.Value

            csl_pha1(index) = NUDPhase1.Value
            csl_pha2(index) = NUDPhase2.Value


            csl_col(index) = Btn_color.BackColor
            csl_id(index) = TB_NAME.Text

            csl_plane_tol(index) = NUD_Plane_Tol.Value


            'mise a jour de l'affichage

            Dim pl1, pl2, dir1, dir2 As String

            pl1 = ""
            pl2 = ""
            dir1 = ""
            dir2 = ""

            'Gere le cas des valeurs hexagonales
            If lo_EBSD.les_phases(NUDPhase1.Value - 1).SystemCrist = "Hexagonal" Then
                ' Hexagonal four-index notation adds a third index equal to -(h+k), and -(u+v) for
                ' directions. For example, h=1 and k=0 give i=-1, so the label reads {10-10}.
                Dim i As String = (-csl_h1(index) - csl_k1(index)).ToString
                Dim j As String = (-csl_u1(index) - csl_v1(index)).ToString
                ' The digits are joined with no separators, so negative values keep their minus
                ' sign and multi-digit values run together.
                pl1 = "{" + csl_h1(index).ToString + csl_k1(index).ToString + i + csl_l1(index).ToString + "}" + "ph" + csl_pha1(index).ToString
                dir1 = "<" + csl_u1(index).ToString + csl_v1(index).ToString + j + csl_w1(index).ToString + ">" + "ph" + csl_pha1(index).ToString
            Else
                pl1 = "{" + csl_h1(index).ToString + csl_k1(index).ToString + csl_l1(index).ToString + "}" + "ph" + csl_pha1(index).ToString
                dir1 = "<" + csl_u1(index).ToString + csl_v1(index).ToString + csl_w1(index).ToString + ">" + "ph" + csl_pha1(index).ToString
            End If
            If lo_EBSD.les_phases(NUDPhase2.Value - 1).SystemCrist = "Hexagonal" Then
                Dim i As String = (-csl_h2(index) - csl_k2(index)).ToString
                Dim j As String = (-csl_u2(index) - csl_v2(index)).ToString
                pl2 = "{" + csl_h2(index).ToString + csl_k2(index).ToString + i + csl_l2(index).ToString + "}" + "ph" + csl_pha2(index).ToString
                dir2 = "<" + csl_u2(index).ToString + csl_v2(index).ToString + j + csl_w2(index).ToString + ">" + "ph" + csl_pha2(index).ToString
            Else
                pl2 = "{" + csl_h2(index).ToString + csl_k2(index).ToString + csl_l2(index).ToString + "}" + "ph" + csl_pha2(index).ToString
                dir2 = "<" + csl_u2(index).ToString + csl_v2(index).ToString + csl_w2(index).ToString + ">" + "ph" + csl_pha2(index).ToString
            End If

            Dim tex As String
            ' The label takes the form name:plane1//plane2 - dir1//dir2 Tol=x°, for example
            ' KS:{111}ph1//{110}ph2 - <10-1>ph1//<11-1>ph2 Tol=5°.
            tex = TB_NAME.Text + ":" + pl1 + "//" + pl2 + " - " + dir1 + "//" + dir2 + " Tol=" + NUD_Plane_Tol.Value.ToString + "°"

            ListView1.Items(index).ForeColor = Btn_color.BackColor
            ListView1.Items(index).Text = tex

        End If


    End Sub


    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        Dim index As Integer = e.ItemIndex
        ' This guard stops a row that has no stored record from reading past the arrays. The event
        ' also fires when a row is deselected, and then it reloads that row's values.
        If index < csl_col.Length Then

            NUD_Plane1_h.Value = csl_h1(index)
            NUD_Plane1_k.Value = csl_k1(index)
            NUD_Plane1_l.Value = csl_l1(index)

            NUD_Plane2_h.Value = csl_h2(index)
            NUD_Plane2_k.Value = csl_k2(index)
            NUD_Plane2_l.Value = csl_l2(index)

            NUD_Dir1_u.Value = csl_u1(index)
            NUD_Dir1_v.Value = csl_v1(index)
            NUD_Dir1_w.Value = csl_w1(index)

            NUD_Dir2_u.Value = csl_u2(index)
            NUD_Dir2_v.Value = csl_v2(index)
            NUD_Dir2_w.Value = csl_w2(index)

            NUDPhase1.Value = csl_pha1(index)
            NUDPhase2.Value = csl_pha2(index)

            Btn_color.BackColor = csl_col(index)
            TB_NAME.Text = csl_id(index)

            NUD_Plane_Tol.Value = csl_plane_tol(index)

        End If


    End Sub


#End Region


End Class

' Appends a deformation mode from the form inputs: nbcomp grows by one and each per-mode array is
' resized with ReDim Preserve, keeping earlier entries. The new slot gets the direction, plane,
' strength and twin data, then a summary line goes into ListView1 before
' genere_equivalent_dans_datagridview runs.
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form


    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click
        Dim line As String
        ' With two modes stored, nbcomp becomes 3 and every array below is resized to upper bound
        ' 2, the new slot.
        nbcomp += 1

        ReDim Preserve tab_nb_slip_fam(nbcomp - 1)
        ReDim Preserve tab_fam_twin(nbcomp - 1)

        ' ReDim Preserve can only resize the last dimension, so the mode index sits second in
        ' these 2-D arrays.
        ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
        ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
        ReDim Preserve PRM_comp_strength(nbcomp - 1)
        ReDim Preserve PRM_comp_twin(nbcomp - 1)

        PRM_comp_uvw(0, nbcomp - 1) = TB_Mu.Text
        PRM_comp_uvw(1, nbcomp - 1) = TB_Mv.Text
        PRM_comp_uvw(2, nbcomp - 1) = TB_Mw.Text

        PRM_comp_hkl(0, nbcomp - 1) = TB_Mh.Text
        PRM_comp_hkl(1, nbcomp - 1) = TB_Mk.Text
        PRM_comp_hkl(2, nbcomp - 1) = TB_Ml.Text

        PRM_comp_strength(nbcomp - 1) = NUD_strength.Value
        If CB_twinning.Checked Then
            PRM_comp_twin(nbcomp - 1) = NUD_amountshear.Value
            tab_fam_twin(nbcomp - 1) = True
        Else
            PRM_comp_twin(nbcomp - 1) = 0
            tab_fam_twin(nbcomp - 1) = False
        End If


        If CB_twinning.Checked Then
            line = "[" & PRM_comp_uvw(0, nbcomp - 1).ToString & " " & PRM_comp_uvw(1, nbcomp - 1).ToString & " " & PRM_comp_uvw(2, nbcomp - 1).ToString & "](" & PRM_comp_hkl(0, nbcomp - 1).ToString & " " & PRM_comp_hkl(1, nbcomp - 1).ToString & " " & PRM_comp_hkl(2, nbcomp - 1).ToString & ") Strength: " & PRM_comp_strength(nbcomp - 1).ToString & " Twin. Shear: " & PRM_comp_twin(nbcomp - 1).ToString
        Else
            line = "[" & PRM_comp_uvw(0, nbcomp - 1).ToString & " " & PRM_comp_uvw(1, nbcomp - 1).ToString & " " & PRM_comp_uvw(2, nbcomp - 1).ToString & "](" & PRM_comp_hkl(0, nbcomp - 1).ToString & " " & PRM_comp_hkl(1, nbcomp - 1).ToString & " " & PRM_comp_hkl(2, nbcomp - 1).ToString & ") Strength: " & PRM_comp_strength(nbcomp - 1).ToString
        End If

        ListView1.Items.Add(line)
        ' Indexing by nbcomp - 1 reaches the new item only while ListView1 holds exactly one item
        ' per stored mode.
        ListView1.Items(nbcomp - 1).ForeColor = Drawing.Color.GhostWhite

        genere_equivalent_dans_datagridview(CB_Families.SelectedItem)
    End Sub

End Class

' Switches the three 6×6 result grids of the form (Voigt, Reuss and Hill) between two views when a
' check box is toggled, and rewrites the group captions to match. In the checked view each label
' shows an entry of a compliance array (CompliV, CompliR, CompliH), read with indices starting at
' 1 and rounded to six decimals. In the unchecked view Voigt and Hill entries come straight from
' the voigt and Hill arrays, read with indices starting at 0. Reuss entries in that view are
' computed on the spot by dividing each SSSS entry by one of three block coefficients, and all
' unchecked values are rounded to two decimals. The arrays and coefficients are form-level state
' that this handler only reads, so they must hold results before the box is toggled.
Partial Class Properties_textures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when CB_SSSS changes state, so the labels show the arrays as they were at that
    ''' moment. If the arrays are recomputed later, this handler does not refresh the labels until
    ''' the box is toggled again.
    ''' </summary>
    Private Sub CB_SSSS_CheckedChanged(sender As Object, e As EventArgs) Handles CB_SSSS.CheckedChanged
        ' Both branches write every one of the 108 result labels (36 per grid) and all three
        ' captions, so neither view leaves values behind from the other. Any label added to a grid
        ' must be set in both branches.
        If CB_SSSS.Checked Then
            GroupBoxVoigt.Text = "Voigt - Compliance"
            ' Label suffixes are a zero-based row digit followed by a column digit, while the
            ' compliance arrays are read from 1. Each array index is therefore the label digit
            ' plus one: lbl_ResV_00 gets CompliV(1,1) and lbl_ResV_03 gets CompliV(1,4).
            lbl_ResV_00.Text = Math.Round(CompliV(1, 1), 6).ToString
            lbl_ResV_10.Text = Math.Round(CompliV(2, 1), 6).ToString
            lbl_ResV_20.Text = Math.Round(CompliV(3, 1), 6).ToString
            lbl_ResV_01.Text = Math.Round(CompliV(1, 2), 6).ToString
            lbl_ResV_11.Text = Math.Round(CompliV(2, 2), 6).ToString
            lbl_ResV_21.Text = Math.Round(CompliV(3, 2), 6).ToString
            lbl_ResV_02.Text = Math.Round(CompliV(1, 3), 6).ToString
            lbl_ResV_12.Text = Math.Round(CompliV(2, 3), 6).ToString
            lbl_ResV_22.Text = Math.Round(CompliV(3, 3), 6).ToString
            ' Assignments are grouped by block rather than in strict row order; each label is
            ' independent, so the order does not affect the result.
            lbl_ResV_03.Text = Math.Round(CompliV(1, 4), 6).ToString
            lbl_ResV_04.Text = Math.Round(CompliV(1, 5), 6).ToString
            lbl_ResV_05.Text = Math.Round(CompliV(1, 6), 6).ToString
            lbl_ResV_13.Text = Math.Round(CompliV(2, 4), 6).ToString
            lbl_ResV_14.Text = Math.Round(CompliV(2, 5), 6).ToString
            lbl_ResV_15.Text = Math.Round(CompliV(2, 6), 6).ToString
            lbl_ResV_23.Text = Math.Round(CompliV(3, 4), 6).ToString
            lbl_ResV_24.Text = Math.Round(CompliV(3, 5), 6).ToString
            lbl_ResV_25.Text = Math.Round(CompliV(3, 6), 6).ToString
            ' Rows 4 to 6 of CompliV (label rows 3 to 5) fill the lower half of the grid. For
            ' example, lbl_ResV_52 receives CompliV(6,3).
            lbl_ResV_30.Text = Math.Round(CompliV(4, 1), 6).ToString
            lbl_ResV_40.Text = Math.Round(CompliV(5, 1), 6).ToString
            lbl_ResV_50.Text = Math.Round(CompliV(6, 1), 6).ToString
            lbl_ResV_31.Text = Math.Round(CompliV(4, 2), 6).ToString
            lbl_ResV_41.Text = Math.Round(CompliV(5, 2), 6).ToString
            lbl_ResV_51.Text = Math.Round(CompliV(6, 2), 6).ToString
            lbl_ResV_32.Text = Math.Round(CompliV(4, 3), 6).ToString
            lbl_ResV_42.Text = Math.Round(CompliV(5, 3), 6).ToString
            lbl_ResV_52.Text = Math.Round(CompliV(6, 3), 6).ToString
            lbl_ResV_33.Text = Math.Round(CompliV(4, 4), 6).ToString
            lbl_ResV_43.Text = Math.Round(CompliV(5, 4), 6).ToString
            lbl_ResV_53.Text = Math.Round(CompliV(6, 4), 6).ToString
            lbl_ResV_34.Text = Math.Round(CompliV(4, 5), 6).ToString
            ' Six decimals keep small entries visible: a value of 0.0004 shows as 0.0004 here, but
            ' it would show as 0 in the two-decimal view below.
            lbl_ResV_44.Text = Math.Round(CompliV(5, 5), 6).ToString
            lbl_ResV_54.Text = Math.Round(CompliV(6, 5), 6).ToString
            lbl_ResV_35.Text = Math.Round(CompliV(4, 6), 6).ToString
            lbl_ResV_45.Text = Math.Round(CompliV(5, 6), 6).ToString
            lbl_ResV_55.Text = Math.Round(CompliV(6, 6), 6).ToString

            ' The Reuss grid uses the same plus-one mapping from label digits to CompliR indices,
            ' so lbl_ResR_45 reads CompliR(5,6).
            GroupBoxReuss.Text = "Reuss - Compliance"
            lbl_ResR_00.Text = Math.Round(CompliR(1, 1), 6).ToString
            lbl_ResR_10.Text = Math.Round(CompliR(2, 1), 6).ToString
            lbl_ResR_20.Text = Math.Round(CompliR(3, 1), 6).ToString
            lbl_ResR_01.Text = Math.Round(CompliR(1, 2), 6).ToString
            lbl_ResR_11.Text = Math.Round(CompliR(2, 2), 6).ToString
            lbl_ResR_21.Text = Math.Round(CompliR(3, 2), 6).ToString
            lbl_ResR_02.Text = Math.Round(CompliR(1, 3), 6).ToString
            lbl_ResR_12.Text = Math.Round(CompliR(2, 3), 6).ToString
            lbl_ResR_22.Text = Math.Round(CompliR(3, 3), 6).ToString
            lbl_ResR_03.Text = Math.Round(CompliR(1, 4), 6).ToString
            lbl_ResR_04.Text = Math.Round(CompliR(1, 5), 6).ToString
            lbl_ResR_05.Text = Math.Round(CompliR(1, 6), 6).ToString
            lbl_ResR_13.Text = Math.Round(CompliR(2, 4), 6).ToString
            lbl_ResR_14.Text = Math.Round(CompliR(2, 5), 6).ToString
            lbl_ResR_15.Text = Math.Round(CompliR(2, 6), 6).ToString
            lbl_ResR_23.Text = Math.Round(CompliR(3, 4), 6).ToString
            lbl_ResR_24.Text = Math.Round(CompliR(3, 5), 6).ToString
            lbl_ResR_25.Text = Math.Round(CompliR(3, 6), 6).ToString
            lbl_ResR_30.Text = Math.Round(CompliR(4, 1), 6).ToString
            lbl_ResR_40.Text = Math.Round(CompliR(5, 1), 6).ToString
            lbl_ResR_50.Text = Math.Round(CompliR(6, 1), 6).ToString
            lbl_ResR_31.Text = Math.Round(CompliR(4, 2), 6).ToString
            lbl_ResR_41.Text = Math.Round(CompliR(5, 2), 6).ToString
            lbl_ResR_51.Text = Math.Round(CompliR(6, 2), 6).ToString
            lbl_ResR_32.Text = Math.Round(CompliR(4, 3), 6).ToString
            lbl_ResR_42.Text = Math.Round(CompliR(5, 3), 6).ToString
            lbl_ResR_52.Text = Math.Round(CompliR(6, 3), 6).ToString
            lbl_ResR_33.Text = Math.Round(CompliR(4, 4), 6).ToString
            lbl_ResR_43.Text = Math.Round(CompliR(5, 4), 6).ToString
            lbl_ResR_53.Text = Math.Round(CompliR(6, 4), 6).ToString
            lbl_ResR_34.Text = Math.Round(CompliR(4, 5), 6).ToString
            lbl_ResR_44.Text = Math.Round(CompliR(5, 5), 6).ToString
            lbl_ResR_54.Text = Math.Round(CompliR(6, 5), 6).ToString
            lbl_ResR_35.Text = Math.Round(CompliR(4, 6), 6).ToString
            lbl_ResR_45.Text = Math.Round(CompliR(5, 6), 6).ToString
            lbl_ResR_55.Text = Math.Round(CompliR(6, 6), 6).ToString

            ' The Hill grid follows the same mapping, reading CompliH with indices starting at 1.
            GroupBoxHill.Text = "Hill - Compliance"
            lbl_ResH_00.Text = Math.Round(CompliH(1, 1), 6).ToString
            lbl_ResH_10.Text = Math.Round(CompliH(2, 1), 6).ToString
            lbl_ResH_20.Text = Math.Round(CompliH(3, 1), 6).ToString
            lbl_ResH_01.Text = Math.Round(CompliH(1, 2), 6).ToString
            lbl_ResH_11.Text = Math.Round(CompliH(2, 2), 6).ToString
            lbl_ResH_21.Text = Math.Round(CompliH(3, 2), 6).ToString
            lbl_ResH_02.Text = Math.Round(CompliH(1, 3), 6).ToString
            lbl_ResH_12.Text = Math.Round(CompliH(2, 3), 6).ToString
            lbl_ResH_22.Text = Math.Round(CompliH(3, 3), 6).ToString
            lbl_ResH_03.Text = Math.Round(CompliH(1, 4), 6).ToString
            lbl_ResH_04.Text = Math.Round(CompliH(1, 5), 6).ToString
            lbl_ResH_05.Text = Math.Round(CompliH(1, 6), 6).ToString
            lbl_ResH_13.Text = Math.Round(CompliH(2, 4), 6).ToString
            lbl_ResH_14.Text = Math.Round(CompliH(2, 5), 6).ToString
            lbl_ResH_15.Text = Math.Round(CompliH(2, 6), 6).ToString
            lbl_ResH_23.Text = Math.Round(CompliH(3, 4), 6).ToString
            lbl_ResH_24.Text = Math.Round(CompliH(3, 5), 6).ToString
            lbl_ResH_25.Text = Math.Round(CompliH(3, 6), 6).ToString
            lbl_ResH_30.Text = Math.Round(CompliH(4, 1), 6).ToString
            lbl_ResH_40.Text = Math.Round(CompliH(5, 1), 6).ToString
            lbl_ResH_50.Text = Math.Round(CompliH(6, 1), 6).ToString
            lbl_ResH_31.Text = Math.Round(CompliH(4, 2), 6).ToString
            lbl_ResH_41.Text = Math.Round(CompliH(5, 2), 6).ToString
            lbl_ResH_51.Text = Math.Round(CompliH(6, 2), 6).ToString
            lbl_ResH_32.Text = Math.Round(CompliH(4, 3), 6).ToString
            lbl_ResH_42.Text = Math.Round(CompliH(5, 3), 6).ToString
            lbl_ResH_52.Text = Math.Round(CompliH(6, 3), 6).ToString
            lbl_ResH_33.Text = Math.Round(CompliH(4, 4), 6).ToString
            lbl_ResH_43.Text = Math.Round(CompliH(5, 4), 6).ToString
            lbl_ResH_53.Text = Math.Round(CompliH(6, 4), 6).ToString
            lbl_ResH_34.Text = Math.Round(CompliH(4, 5), 6).ToString
            lbl_ResH_44.Text = Math.Round(CompliH(5, 5), 6).ToString
            lbl_ResH_54.Text = Math.Round(CompliH(6, 5), 6).ToString
            lbl_ResH_35.Text = Math.Round(CompliH(4, 6), 6).ToString
            lbl_ResH_45.Text = Math.Round(CompliH(5, 6), 6).ToString
            ' This is the last compliance entry. At this point all three captions carry the "-
            ' Compliance" suffix, which tells the user which view is active.
            lbl_ResH_55.Text = Math.Round(CompliH(6, 6), 6).ToString

        Else
            ' The caption returns to the plain name, so the suffix is the only on-screen sign of
            ' the current view.
            GroupBoxVoigt.Text = "Voigt"
            ' Unlike the compliance arrays, voigt is read with zero-based indices that equal the
            ' label digits, so lbl_ResV_21 shows voigt(2,1). Math.Round to two decimals turns
            ' 12.3456 into 12.35. The default ToString formats the number with the current
            ' culture's decimal separator.
            lbl_ResV_00.Text = Math.Round(voigt(0, 0), 2).ToString
            lbl_ResV_10.Text = Math.Round(voigt(1, 0), 2).ToString
            lbl_ResV_20.Text = Math.Round(voigt(2, 0), 2).ToString
            lbl_ResV_01.Text = Math.Round(voigt(0, 1), 2).ToString
            lbl_ResV_11.Text = Math.Round(voigt(1, 1), 2).ToString
            lbl_ResV_21.Text = Math.Round(voigt(2, 1), 2).ToString
            lbl_ResV_02.Text = Math.Round(voigt(0, 2), 2).ToString
            lbl_ResV_12.Text = Math.Round(voigt(1, 2), 2).ToString
            lbl_ResV_22.Text = Math.Round(voigt(2, 2), 2).ToString
            lbl_ResV_03.Text = Math.Round(voigt(0, 3), 2).ToString
            lbl_ResV_04.Text = Math.Round(voigt(0, 4), 2).ToString
            lbl_ResV_05.Text = Math.Round(voigt(0, 5), 2).ToString
            lbl_ResV_13.Text = Math.Round(voigt(1, 3), 2).ToString
            lbl_ResV_14.Text = Math.Round(voigt(1, 4), 2).ToString
            lbl_ResV_15.Text = Math.Round(voigt(1, 5), 2).ToString
            lbl_ResV_23.Text = Math.Round(voigt(2, 3), 2).ToString
            lbl_ResV_24.Text = Math.Round(voigt(2, 4), 2).ToString
            lbl_ResV_25.Text = Math.Round(voigt(2, 5), 2).ToString
            ' Label rows 3 to 5 map to voigt rows 3 to 5 directly, with no offset in this branch.
            lbl_ResV_30.Text = Math.Round(voigt(3, 0), 2).ToString
            lbl_ResV_40.Text = Math.Round(voigt(4, 0), 2).ToString
            lbl_ResV_50.Text = Math.Round(voigt(5, 0), 2).ToString
            lbl_ResV_31.Text = Math.Round(voigt(3, 1), 2).ToString
            lbl_ResV_41.Text = Math.Round(voigt(4, 1), 2).ToString
            lbl_ResV_51.Text = Math.Round(voigt(5, 1), 2).ToString
            lbl_ResV_32.Text = Math.Round(voigt(3, 2), 2).ToString
            lbl_ResV_42.Text = Math.Round(voigt(4, 2), 2).ToString
            lbl_ResV_52.Text = Math.Round(voigt(5, 2), 2).ToString
            lbl_ResV_33.Text = Math.Round(voigt(3, 3), 2).ToString
            lbl_ResV_43.Text = Math.Round(voigt(4, 3), 2).ToString
            lbl_ResV_53.Text = Math.Round(voigt(5, 3), 2).ToString
            lbl_ResV_34.Text = Math.Round(voigt(3, 4), 2).ToString
            lbl_ResV_44.Text = Math.Round(voigt(4, 4), 2).ToString
            lbl_ResV_54.Text = Math.Round(voigt(5, 4), 2).ToString
            lbl_ResV_35.Text = Math.Round(voigt(3, 5), 2).ToString
            lbl_ResV_45.Text = Math.Round(voigt(4, 5), 2).ToString
            lbl_ResV_55.Text = Math.Round(voigt(5, 5), 2).ToString


            GroupBoxReuss.Text = "Reuss"
            ' Reuss values in this view are not read from a stored matrix. Each entry is SSSS
            ' (indices starting at 1) divided by a coefficient chosen by the block the entry falls
            ' in. This upper-left 3×3 block (rows and columns 1 to 3) uses coeff1R: lbl_ResR_21
            ' shows SSSS(3,2) / coeff1R. The division is done before rounding, so only the
            ' quotient is rounded.
            lbl_ResR_00.Text = Math.Round(SSSS(1, 1) / coeff1R, 2).ToString
            lbl_ResR_10.Text = Math.Round(SSSS(2, 1) / coeff1R, 2).ToString
            lbl_ResR_20.Text = Math.Round(SSSS(3, 1) / coeff1R, 2).ToString
            lbl_ResR_01.Text = Math.Round(SSSS(1, 2) / coeff1R, 2).ToString
            lbl_ResR_11.Text = Math.Round(SSSS(2, 2) / coeff1R, 2).ToString
            lbl_ResR_21.Text = Math.Round(SSSS(3, 2) / coeff1R, 2).ToString
            lbl_ResR_02.Text = Math.Round(SSSS(1, 3) / coeff1R, 2).ToString
            lbl_ResR_12.Text = Math.Round(SSSS(2, 3) / coeff1R, 2).ToString
            lbl_ResR_22.Text = Math.Round(SSSS(3, 3) / coeff1R, 2).ToString
            ' Both off-diagonal 3×3 blocks use coeff2R. That covers rows 1 to 3 with columns 4 to
            ' 6, and rows 4 to 6 with columns 1 to 3. For example, lbl_ResR_03 shows SSSS(1,4) /
            ' coeff2R, and lbl_ResR_52 shows SSSS(6,3) / coeff2R.
            lbl_ResR_03.Text = Math.Round(SSSS(1, 4) / coeff2R, 2).ToString
            lbl_ResR_04.Text = Math.Round(SSSS(1, 5) / coeff2R, 2).ToString
            lbl_ResR_05.Text = Math.Round(SSSS(1, 6) / coeff2R, 2).ToString
            lbl_ResR_13.Text = Math.Round(SSSS(2, 4) / coeff2R, 2).ToString
            lbl_ResR_14.Text = Math.Round(SSSS(2, 5) / coeff2R, 2).ToString
            lbl_ResR_15.Text = Math.Round(SSSS(2, 6) / coeff2R, 2).ToString
            lbl_ResR_23.Text = Math.Round(SSSS(3, 4) / coeff2R, 2).ToString
            lbl_ResR_24.Text = Math.Round(SSSS(3, 5) / coeff2R, 2).ToString
            lbl_ResR_25.Text = Math.Round(SSSS(3, 6) / coeff2R, 2).ToString
            ' This is the second off-diagonal block, the lower-left one. It uses the same coeff2R
            ' as the upper-right block just above, not coeff1R or coeff3R.
            lbl_ResR_30.Text = Math.Round(SSSS(4, 1) / coeff2R, 2).ToString
            lbl_ResR_40.Text = Math.Round(SSSS(5, 1) / coeff2R, 2).ToString
            lbl_ResR_50.Text = Math.Round(SSSS(6, 1) / coeff2R, 2).ToString
            lbl_ResR_31.Text = Math.Round(SSSS(4, 2) / coeff2R, 2).ToString
            lbl_ResR_41.Text = Math.Round(SSSS(5, 2) / coeff2R, 2).ToString
            lbl_ResR_51.Text = Math.Round(SSSS(6, 2) / coeff2R, 2).ToString
            lbl_ResR_32.Text = Math.Round(SSSS(4, 3) / coeff2R, 2).ToString
            lbl_ResR_42.Text = Math.Round(SSSS(5, 3) / coeff2R, 2).ToString
            lbl_ResR_52.Text = Math.Round(SSSS(6, 3) / coeff2R, 2).ToString

            ' The lower-right 3×3 block (rows and columns 4 to 6) is divided by coeff3R, so
            ' lbl_ResR_34 shows SSSS(4,5) / coeff3R. Changing one of the three coefficients
            ' affects only the labels of its own block.
            lbl_ResR_33.Text = Math.Round(SSSS(4, 4) / coeff3R, 2).ToString
            lbl_ResR_43.Text = Math.Round(SSSS(5, 4) / coeff3R, 2).ToString
            lbl_ResR_53.Text = Math.Round(SSSS(6, 4) / coeff3R, 2).ToString
            lbl_ResR_34.Text = Math.Round(SSSS(4, 5) / coeff3R, 2).ToString
            lbl_ResR_44.Text = Math.Round(SSSS(5, 5) / coeff3R, 2).ToString
            lbl_ResR_54.Text = Math.Round(SSSS(6, 5) / coeff3R, 2).ToString
            lbl_ResR_35.Text = Math.Round(SSSS(4, 6) / coeff3R, 2).ToString
            lbl_ResR_45.Text = Math.Round(SSSS(5, 6) / coeff3R, 2).ToString
            lbl_ResR_55.Text = Math.Round(SSSS(6, 6) / coeff3R, 2).ToString

            ' Hill is read like voigt, with zero-based indices equal to the label digits and
            ' two-decimal rounding, so lbl_ResH_03 shows Hill(0,3).
            GroupBoxHill.Text = "Hill"
            lbl_ResH_00.Text = Math.Round(Hill(0, 0), 2).ToString
            lbl_ResH_10.Text = Math.Round(Hill(1, 0), 2).ToString
            lbl_ResH_20.Text = Math.Round(Hill(2, 0), 2).ToString
            lbl_ResH_01.Text = Math.Round(Hill(0, 1), 2).ToString
            lbl_ResH_11.Text = Math.Round(Hill(1, 1), 2).ToString
            lbl_ResH_21.Text = Math.Round(Hill(2, 1), 2).ToString
            lbl_ResH_02.Text = Math.Round(Hill(0, 2), 2).ToString
            lbl_ResH_12.Text = Math.Round(Hill(1, 2), 2).ToString
            lbl_ResH_22.Text = Math.Round(Hill(2, 2), 2).ToString
            lbl_ResH_03.Text = Math.Round(Hill(0, 3), 2).ToString
            lbl_ResH_04.Text = Math.Round(Hill(0, 4), 2).ToString
            lbl_ResH_05.Text = Math.Round(Hill(0, 5), 2).ToString
            lbl_ResH_13.Text = Math.Round(Hill(1, 3), 2).ToString
            lbl_ResH_14.Text = Math.Round(Hill(1, 4), 2).ToString
            lbl_ResH_15.Text = Math.Round(Hill(1, 5), 2).ToString
            lbl_ResH_23.Text = Math.Round(Hill(2, 3), 2).ToString
            lbl_ResH_24.Text = Math.Round(Hill(2, 4), 2).ToString
            lbl_ResH_25.Text = Math.Round(Hill(2, 5), 2).ToString
            ' The lower half of the Hill grid reads Hill rows 3 to 5 directly. For example,
            ' lbl_ResH_40 shows Hill(4,0) rounded to two decimals.
            lbl_ResH_30.Text = Math.Round(Hill(3, 0), 2).ToString
            lbl_ResH_40.Text = Math.Round(Hill(4, 0), 2).ToString
            lbl_ResH_50.Text = Math.Round(Hill(5, 0), 2).ToString
            lbl_ResH_31.Text = Math.Round(Hill(3, 1), 2).ToString
            lbl_ResH_41.Text = Math.Round(Hill(4, 1), 2).ToString
            lbl_ResH_51.Text = Math.Round(Hill(5, 1), 2).ToString
            lbl_ResH_32.Text = Math.Round(Hill(3, 2), 2).ToString
            lbl_ResH_42.Text = Math.Round(Hill(4, 2), 2).ToString
            lbl_ResH_52.Text = Math.Round(Hill(5, 2), 2).ToString
            ' This lower-right block completes the Hill grid. After the last assignment all 36
            ' Hill labels and the caption match the unchecked view.
            lbl_ResH_33.Text = Math.Round(Hill(3, 3), 2).ToString
            lbl_ResH_43.Text = Math.Round(Hill(4, 3), 2).ToString
            lbl_ResH_53.Text = Math.Round(Hill(5, 3), 2).ToString
            lbl_ResH_34.Text = Math.Round(Hill(3, 4), 2).ToString
            lbl_ResH_44.Text = Math.Round(Hill(4, 4), 2).ToString
            lbl_ResH_54.Text = Math.Round(Hill(5, 4), 2).ToString
            lbl_ResH_35.Text = Math.Round(Hill(3, 5), 2).ToString
            lbl_ResH_45.Text = Math.Round(Hill(4, 5), 2).ToString
            lbl_ResH_55.Text = Math.Round(Hill(5, 5), 2).ToString

        End If
    End Sub
End Class

' Switches the form's three 6x6 result grids (Voigt, Reuss and Hill group boxes) between a
' compliance view and a default view whenever CB_SSSS is toggled. The handler computes nothing
' new: it reads matrices kept as fields of this partial class and writes each entry into a label.
' In the default view, voigt and Hill are shown directly, and the Reuss grid is built by dividing
' SSSS entries by one of three coefficients. In the compliance view, it shows CompliV, CompliR and
' CompliH instead. Each branch overwrites every label from those fields, so they must already be
' filled, and large enough, before the box changes. Otherwise the handler fails with a null or
' index error instead of showing stale text.
Partial Class properties_ebsd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of CB_SSSS.Checked, including changes made from code, since WinForms
    ''' raises CheckedChanged for those too. Each branch assigns all 108 labels (36 per group box),
    ''' so after either branch no grid can mix values from the two views. The group box captions are
    ''' rewritten as well, so the caption always names the view the numbers came from.
    ''' </summary>
    Private Sub CB_SSSS_CheckedChanged(sender As Object, e As EventArgs) Handles CB_SSSS.CheckedChanged
        ' The checked branch reads the Compli arrays with 1-based indices 1..6, so each must have
        ' an upper bound of at least 6 in both dimensions. The two digits in a label name are the
        ' zero-based row and column. For example, lbl_ResV_10 is row 1 + 1 = 2 and column 0 + 1 =
        ' 1, which gives CompliV(2, 1).
        If CB_SSSS.Checked Then
            GroupBoxVoigt.Text = "Voigt - Compliance"
            ' Rounding to 6 decimals keeps small entries readable that 2 decimals would flatten.
            ' For example, 0.0012347 shows as 0.001235 here but would show as 0 in the other
            ' branch. ToString uses the current culture, so the decimal separator follows the
            ' user's regional settings.
            lbl_ResV_00.Text = Math.Round(CompliV(1, 1), 6).ToString
            lbl_ResV_10.Text = Math.Round(CompliV(2, 1), 6).ToString
            lbl_ResV_20.Text = Math.Round(CompliV(3, 1), 6).ToString
            ' The first nine assignments walk the upper-left 3x3 block column by column. The
            ' assignments are independent of each other, so their order does not matter and can be
            ' changed freely.
            lbl_ResV_01.Text = Math.Round(CompliV(1, 2), 6).ToString
            lbl_ResV_11.Text = Math.Round(CompliV(2, 2), 6).ToString
            lbl_ResV_21.Text = Math.Round(CompliV(3, 2), 6).ToString
            lbl_ResV_02.Text = Math.Round(CompliV(1, 3), 6).ToString
            lbl_ResV_12.Text = Math.Round(CompliV(2, 3), 6).ToString
            lbl_ResV_22.Text = Math.Round(CompliV(3, 3), 6).ToString
            ' This is the upper-right block (rows 1..3, columns 4..6), taken row by row.
            lbl_ResV_03.Text = Math.Round(CompliV(1, 4), 6).ToString
            lbl_ResV_04.Text = Math.Round(CompliV(1, 5), 6).ToString
            lbl_ResV_05.Text = Math.Round(CompliV(1, 6), 6).ToString
            lbl_ResV_13.Text = Math.Round(CompliV(2, 4), 6).ToString
            lbl_ResV_14.Text = Math.Round(CompliV(2, 5), 6).ToString
            lbl_ResV_15.Text = Math.Round(CompliV(2, 6), 6).ToString
            lbl_ResV_23.Text = Math.Round(CompliV(3, 4), 6).ToString
            lbl_ResV_24.Text = Math.Round(CompliV(3, 5), 6).ToString
            lbl_ResV_25.Text = Math.Round(CompliV(3, 6), 6).ToString
            ' This is the lower-left block (rows 4..6, columns 1..3). It is read separately from
            ' the upper-right block, not mirrored from it, so an asymmetric CompliV is shown as it
            ' is stored.
            lbl_ResV_30.Text = Math.Round(CompliV(4, 1), 6).ToString
            lbl_ResV_40.Text = Math.Round(CompliV(5, 1), 6).ToString
            lbl_ResV_50.Text = Math.Round(CompliV(6, 1), 6).ToString
            lbl_ResV_31.Text = Math.Round(CompliV(4, 2), 6).ToString
            lbl_ResV_41.Text = Math.Round(CompliV(5, 2), 6).ToString
            lbl_ResV_51.Text = Math.Round(CompliV(6, 2), 6).ToString
            lbl_ResV_32.Text = Math.Round(CompliV(4, 3), 6).ToString
            lbl_ResV_42.Text = Math.Round(CompliV(5, 3), 6).ToString
            lbl_ResV_52.Text = Math.Round(CompliV(6, 3), 6).ToString
            ' This is the lower-right block (rows and columns 4..6), taken column by column like
            ' the first block.
            lbl_ResV_33.Text = Math.Round(CompliV(4, 4), 6).ToString
            lbl_ResV_43.Text = Math.Round(CompliV(5, 4), 6).ToString
            lbl_ResV_53.Text = Math.Round(CompliV(6, 4), 6).ToString
            lbl_ResV_34.Text = Math.Round(CompliV(4, 5), 6).ToString
            lbl_ResV_44.Text = Math.Round(CompliV(5, 5), 6).ToString
            lbl_ResV_54.Text = Math.Round(CompliV(6, 5), 6).ToString
            lbl_ResV_35.Text = Math.Round(CompliV(4, 6), 6).ToString
            lbl_ResV_45.Text = Math.Round(CompliV(5, 6), 6).ToString
            lbl_ResV_55.Text = Math.Round(CompliV(6, 6), 6).ToString
            ' The Reuss compliance is shown straight from CompliR with no coefficient division.
            ' This differs from the unchecked branch, where the Reuss grid is scaled block by
            ' block.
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
            ' The Hill compliance follows the same 1-based, 6-decimal pattern, and CompliH must
            ' also reach index 6 in both dimensions.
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
            lbl_ResH_55.Text = Math.Round(CompliH(6, 6), 6).ToString
        Else
            ' The unchecked branch reads voigt and Hill with 0-based indices 0..5, so the label
            ' digits match the array indices directly. For example, lbl_ResV_35 shows voigt(3, 5).
            ' These two arrays need an upper bound of at least 5.
            GroupBoxVoigt.Text = "Voigt"
            ' Rounding here is to 2 decimals. Math.Round without a MidpointRounding argument
            ' rounds halves to even, so 0.125 shows as 0.12 and 0.135 is subject to binary
            ' representation rather than always rounding up.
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
            ' The Reuss grid is rebuilt from SSSS, read 1-based like the Compli arrays. Each entry
            ' is divided by a coefficient chosen by its 3x3 block: coeff1R for rows and columns
            ' 1..3, coeff2R for the two mixed blocks, and coeff3R for rows and columns 4..6. The
            ' grid therefore depends on all three coefficients being set, not just on SSSS.
            lbl_ResR_00.Text = Math.Round(SSSS(1, 1) / coeff1R, 2).ToString
            lbl_ResR_10.Text = Math.Round(SSSS(2, 1) / coeff1R, 2).ToString
            lbl_ResR_20.Text = Math.Round(SSSS(3, 1) / coeff1R, 2).ToString
            lbl_ResR_01.Text = Math.Round(SSSS(1, 2) / coeff1R, 2).ToString
            lbl_ResR_11.Text = Math.Round(SSSS(2, 2) / coeff1R, 2).ToString
            lbl_ResR_21.Text = Math.Round(SSSS(3, 2) / coeff1R, 2).ToString
            lbl_ResR_02.Text = Math.Round(SSSS(1, 3) / coeff1R, 2).ToString
            lbl_ResR_12.Text = Math.Round(SSSS(2, 3) / coeff1R, 2).ToString
            lbl_ResR_22.Text = Math.Round(SSSS(3, 3) / coeff1R, 2).ToString
            ' From here on, the mixed blocks use coeff2R. For example, if SSSS(1, 4) were 3 and
            ' coeff2R were 2, lbl_ResR_03 would read 1.5. Changing which coefficient a block uses
            ' means editing every line of that block, because nothing else groups them.
            lbl_ResR_03.Text = Math.Round(SSSS(1, 4) / coeff2R, 2).ToString
            lbl_ResR_04.Text = Math.Round(SSSS(1, 5) / coeff2R, 2).ToString
            lbl_ResR_05.Text = Math.Round(SSSS(1, 6) / coeff2R, 2).ToString
            lbl_ResR_13.Text = Math.Round(SSSS(2, 4) / coeff2R, 2).ToString
            lbl_ResR_14.Text = Math.Round(SSSS(2, 5) / coeff2R, 2).ToString
            lbl_ResR_15.Text = Math.Round(SSSS(2, 6) / coeff2R, 2).ToString
            lbl_ResR_23.Text = Math.Round(SSSS(3, 4) / coeff2R, 2).ToString
            lbl_ResR_24.Text = Math.Round(SSSS(3, 5) / coeff2R, 2).ToString
            lbl_ResR_25.Text = Math.Round(SSSS(3, 6) / coeff2R, 2).ToString
            ' The lower-left mixed block also divides by coeff2R, so both off-diagonal blocks are
            ' scaled the same way even though each entry is read separately.
            lbl_ResR_30.Text = Math.Round(SSSS(4, 1) / coeff2R, 2).ToString
            lbl_ResR_40.Text = Math.Round(SSSS(5, 1) / coeff2R, 2).ToString
            lbl_ResR_50.Text = Math.Round(SSSS(6, 1) / coeff2R, 2).ToString
            lbl_ResR_31.Text = Math.Round(SSSS(4, 2) / coeff2R, 2).ToString
            lbl_ResR_41.Text = Math.Round(SSSS(5, 2) / coeff2R, 2).ToString
            lbl_ResR_51.Text = Math.Round(SSSS(6, 2) / coeff2R, 2).ToString
            lbl_ResR_32.Text = Math.Round(SSSS(4, 3) / coeff2R, 2).ToString
            lbl_ResR_42.Text = Math.Round(SSSS(5, 3) / coeff2R, 2).ToString
            lbl_ResR_52.Text = Math.Round(SSSS(6, 3) / coeff2R, 2).ToString
            ' The lower-right block divides by coeff3R. If the values and coefficients are Double,
            ' a zero coefficient produces Infinity or NaN text in these labels instead of raising
            ' an error, so a bad coefficient shows up only on screen.
            lbl_ResR_33.Text = Math.Round(SSSS(4, 4) / coeff3R, 2).ToString
            lbl_ResR_43.Text = Math.Round(SSSS(5, 4) / coeff3R, 2).ToString
            lbl_ResR_53.Text = Math.Round(SSSS(6, 4) / coeff3R, 2).ToString
            lbl_ResR_34.Text = Math.Round(SSSS(4, 5) / coeff3R, 2).ToString
            lbl_ResR_44.Text = Math.Round(SSSS(5, 5) / coeff3R, 2).ToString
            lbl_ResR_54.Text = Math.Round(SSSS(6, 5) / coeff3R, 2).ToString
            lbl_ResR_35.Text = Math.Round(SSSS(4, 6) / coeff3R, 2).ToString
            lbl_ResR_45.Text = Math.Round(SSSS(5, 6) / coeff3R, 2).ToString
            lbl_ResR_55.Text = Math.Round(SSSS(6, 6) / coeff3R, 2).ToString
            ' Hill is read 0-based like voigt, without division, and rounded to 2 decimals. This
            ' completes the full rewrite of all three grids for the default view.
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
            lbl_ResH_30.Text = Math.Round(Hill(3, 0), 2).ToString
            lbl_ResH_40.Text = Math.Round(Hill(4, 0), 2).ToString
            lbl_ResH_50.Text = Math.Round(Hill(5, 0), 2).ToString
            lbl_ResH_31.Text = Math.Round(Hill(3, 1), 2).ToString
            lbl_ResH_41.Text = Math.Round(Hill(4, 1), 2).ToString
            lbl_ResH_51.Text = Math.Round(Hill(5, 1), 2).ToString
            lbl_ResH_32.Text = Math.Round(Hill(3, 2), 2).ToString
            lbl_ResH_42.Text = Math.Round(Hill(4, 2), 2).ToString
            lbl_ResH_52.Text = Math.Round(Hill(5, 2), 2).ToString
            lbl_ResH_33.Text = Math.Round(Hill(3, 3), 2).ToString
            lbl_ResH_43.Text = Math.Round(Hill(4, 3), 2).ToString
            lbl_ResH_53.Text = Math.Round(Hill(5, 3), 2).ToString
            lbl_ResH_34.Text = Math.Round(Hill(3, 4), 2).ToString
            lbl_ResH_44.Text = Math.Round(Hill(4, 4), 2).ToString
            lbl_ResH_54.Text = Math.Round(Hill(5, 4), 2).ToString
            lbl_ResH_35.Text = Math.Round(Hill(3, 5), 2).ToString
            lbl_ResH_45.Text = Math.Round(Hill(4, 5), 2).ToString
            ' This is the last of the 36 Hill labels. Toggling the box back re-enters the handler
            ' and fully replaces these values again, so no state is carried between the two views.
            lbl_ResH_55.Text = Math.Round(Hill(5, 5), 2).ToString
        End If
    End Sub
End Class

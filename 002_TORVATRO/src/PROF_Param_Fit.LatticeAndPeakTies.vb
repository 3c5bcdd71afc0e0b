' Keeps tied fit parameters in step on the form, both for lattice deltas across four phases and
' for intensity and FWHM deltas across ten peaks. Each tick box chooses a tie. Ticking one
' disables the fields it governs and leaves one source field editable, and that field's
' ValueChanged handler copies its value into the disabled ones. Across phases, the phase-1 field
' drives phases 2 to 4 for each of b, c, alpha, beta, gamma and SF; within phases 2 to 4, the a
' field drives the other five. For peaks, peak 0 drives peaks 1 to 9, and the global peak lock
' makes Intens_0 drive all nineteen other fields. Per-quantity and global peak locks clear and
' re-apply one another through their handlers, which relies on CheckedChanged and ValueChanged
' firing only when the value really changes.
Partial Public Class PROF_Param_Fit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the phase-1 SF delta into phases 2 to 4, but only while the SF tie is ticked;
    ''' unticked, the four fields are independent. Each copied value must lie within the target
    ''' control's Minimum and Maximum, or the NumericUpDown setter throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NUD_D_SF_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_D_SF_1.ValueChanged
        If (CB_same_phase_SF.Checked = True) Then
            NUD_D_SF_2.Value = NUD_D_SF_1.Value
            NUD_D_SF_3.Value = NUD_D_SF_1.Value
            NUD_D_SF_4.Value = NUD_D_SF_1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same phase-1-to-phases-2..4 copy as the SF handler, applied to the gamma delta and gated by
    ''' its own tie box.
    ''' </summary>
    Private Sub NUD_Dgamma_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Dgamma_1.ValueChanged
        If (CB_same_phase_gamma.Checked = True) Then
            NUD_Dgamma_2.Value = NUD_Dgamma_1.Value
            NUD_Dgamma_3.Value = NUD_Dgamma_1.Value
            NUD_Dgamma_4.Value = NUD_Dgamma_1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same phase-1-to-phases-2..4 copy, for the beta delta under its own tie box.
    ''' </summary>
    Private Sub NUD_Dbeta_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Dbeta_1.ValueChanged
        If (CB_same_phase_beta.Checked = True) Then
            NUD_Dbeta_2.Value = NUD_Dbeta_1.Value
            NUD_Dbeta_3.Value = NUD_Dbeta_1.Value
            NUD_Dbeta_4.Value = NUD_Dbeta_1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same phase-1-to-phases-2..4 copy, for the alpha delta under its own tie box.
    ''' </summary>
    Private Sub NUD_Dalpha_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Dalpha_1.ValueChanged
        If (CB_same_phase_alpha.Checked = True) Then
            NUD_Dalpha_2.Value = NUD_Dalpha_1.Value
            NUD_Dalpha_3.Value = NUD_Dalpha_1.Value
            NUD_Dalpha_4.Value = NUD_Dalpha_1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same phase-1-to-phases-2..4 copy, for the c delta under its own tie box.
    ''' </summary>
    Private Sub NUD_Dc_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Dc_1.ValueChanged
        If (CB_same_phase_c.Checked = True) Then
            NUD_Dc_2.Value = NUD_Dc_1.Value
            NUD_Dc_3.Value = NUD_Dc_1.Value
            NUD_Dc_4.Value = NUD_Dc_1.Value
        End If
    End Sub

    ''' <summary>
    ''' Same phase-1-to-phases-2..4 copy, for the b delta. Example: with the b tie ticked, setting
    ''' phase 1 to 0.01 leaves all four b fields at 0.01, and later edits to phases 2 to 4 hold only
    ''' until phase 1 changes again.
    ''' </summary>
    Private Sub NUD_Db_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Db_1.ValueChanged
        If (CB_same_phase_b.Checked = True) Then
            NUD_Db_2.Value = NUD_Db_1.Value
            NUD_Db_3.Value = NUD_Db_1.Value
            NUD_Db_4.Value = NUD_Db_1.Value
        End If
    End Sub

    ''' <summary>
    ''' Ticking locks phase 1: it clears the all-phases box and disables the b, c, alpha, gamma and
    ''' beta fields of phase 1, so the user can no longer edit them. Unticking re-enables those five
    ''' fields and also the SF field.
    ''' </summary>
    Private Sub CB_same_phase_1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_same_phase_1.CheckedChanged
        If (CB_same_phase_1.Checked = True) Then
            ' A per-phase lock and the all-phases lock are kept apart from this side by clearing
            ' the latter whenever phase 1 is locked.
            CB_all_the_same_phase.Checked = False
            NUD_Db_1.Enabled = False
            NUD_Dc_1.Enabled = False
            NUD_Dalpha_1.Enabled = False
            NUD_Dgamma_1.Enabled = False
            NUD_Dbeta_1.Enabled = False
        Else
            NUD_Db_1.Enabled = True
            NUD_Dc_1.Enabled = True
            NUD_Dalpha_1.Enabled = True
            NUD_Dgamma_1.Enabled = True
            NUD_Dbeta_1.Enabled = True
            NUD_D_SF_1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same lock pattern for phase 2, including clearing the all-phases box. The a field of phase 2
    ''' stays enabled because its ValueChanged handler feeds the five disabled fields.
    ''' </summary>
    Private Sub CB_same_phase_2_CheckedChanged(sender As Object, e As EventArgs) Handles CB_same_phase_2.CheckedChanged
        If (CB_same_phase_2.Checked = True) Then
            CB_all_the_same_phase.Checked = False
            NUD_Db_2.Enabled = False
            NUD_Dc_2.Enabled = False
            NUD_Dalpha_2.Enabled = False
            NUD_Dgamma_2.Enabled = False
            NUD_Dbeta_2.Enabled = False
        Else
            NUD_Db_2.Enabled = True
            NUD_Dc_2.Enabled = True
            NUD_Dalpha_2.Enabled = True
            NUD_Dgamma_2.Enabled = True
            NUD_Dbeta_2.Enabled = True
            NUD_D_SF_2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same enable/disable pattern for phase 3; this handler leaves the all-phases box as it is.
    ''' </summary>
    Private Sub CB_same_phase_3_CheckedChanged(sender As Object, e As EventArgs) Handles CB_same_phase_3.CheckedChanged
        If (CB_same_phase_3.Checked = True) Then
            NUD_Db_3.Enabled = False
            NUD_Dc_3.Enabled = False
            NUD_Dalpha_3.Enabled = False
            NUD_Dgamma_3.Enabled = False
            NUD_Dbeta_3.Enabled = False
        Else
            NUD_Db_3.Enabled = True
            NUD_Dc_3.Enabled = True
            NUD_Dalpha_3.Enabled = True
            NUD_Dgamma_3.Enabled = True
            NUD_Dbeta_3.Enabled = True
            NUD_D_SF_3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same enable/disable pattern for phase 4, also leaving the all-phases box as it is.
    ''' </summary>
    Private Sub CB_same_phase_4_CheckedChanged(sender As Object, e As EventArgs) Handles CB_same_phase_4.CheckedChanged
        If (CB_same_phase_4.Checked = True) Then
            NUD_Db_4.Enabled = False
            NUD_Dc_4.Enabled = False
            NUD_Dalpha_4.Enabled = False
            NUD_Dgamma_4.Enabled = False
            NUD_Dbeta_4.Enabled = False
        Else
            NUD_Db_4.Enabled = True
            NUD_Dc_4.Enabled = True
            NUD_Dalpha_4.Enabled = True
            NUD_Dgamma_4.Enabled = True
            NUD_Dbeta_4.Enabled = True
            NUD_D_SF_4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' While phase 4 is locked, its a delta is the single input for that phase: every change is
    ''' copied into b, c, alpha, gamma and beta, the fields the lock disabled. Example: with the
    ''' lock ticked, setting a to 0.02 leaves all six phase-4 deltas at 0.02.
    ''' </summary>
    Private Sub NUD_Da_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Da_4.ValueChanged
        If (CB_same_phase_4.Checked = True) Then
            NUD_Db_4.Value = NUD_Da_4.Value
            NUD_Dc_4.Value = NUD_Da_4.Value
            NUD_Dalpha_4.Value = NUD_Da_4.Value
            NUD_Dgamma_4.Value = NUD_Da_4.Value
            NUD_Dbeta_4.Value = NUD_Da_4.Value
        End If
    End Sub

    ''' <summary>
    ''' Phase-3 counterpart of the phase-4 copy: a feeds the other five deltas of phase 3 while its
    ''' lock is ticked.
    ''' </summary>
    Private Sub NUD_Da_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Da_3.ValueChanged
        If (CB_same_phase_3.Checked = True) Then
            NUD_Db_3.Value = NUD_Da_3.Value
            NUD_Dc_3.Value = NUD_Da_3.Value
            NUD_Dalpha_3.Value = NUD_Da_3.Value
            NUD_Dgamma_3.Value = NUD_Da_3.Value
            NUD_Dbeta_3.Value = NUD_Da_3.Value
        End If
    End Sub


    ''' <summary>
    ''' Phase-2 counterpart: a feeds the other five deltas of phase 2 while its lock is ticked.
    ''' </summary>
    Private Sub NUD_Da_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Da_2.ValueChanged
        If (CB_same_phase_2.Checked = True) Then
            NUD_Db_2.Value = NUD_Da_2.Value
            NUD_Dc_2.Value = NUD_Da_2.Value
            NUD_Dalpha_2.Value = NUD_Da_2.Value
            NUD_Dgamma_2.Value = NUD_Da_2.Value
            NUD_Dbeta_2.Value = NUD_Da_2.Value
        End If
    End Sub

    ''' <summary>
    ''' Ticking disables every peak field except NUD_Delta_Intens_0, which becomes the single source
    ''' for all twenty through its ValueChanged handler. FWHM_0 is disabled here too, unlike under
    ''' the FWHM-only lock, because under this lock it is fed from Intens_0.
    ''' </summary>
    Private Sub CB_all_the_same_peak_CheckedChanged(sender As Object, e As EventArgs) Handles CB_all_the_same_peak.CheckedChanged
        If (CB_all_the_same_peak.Checked = True) Then
            NUD_Delta_Intens_1.Enabled = False
            NUD_Delta_Intens_2.Enabled = False
            NUD_Delta_Intens_3.Enabled = False
            NUD_Delta_Intens_4.Enabled = False
            NUD_Delta_Intens_5.Enabled = False
            NUD_Delta_Intens_6.Enabled = False
            NUD_Delta_Intens_7.Enabled = False
            NUD_Delta_Intens_8.Enabled = False
            NUD_Delta_Intens_9.Enabled = False
            NUD_Delta_FWHM_0.Enabled = False
            NUD_Delta_FWHM_1.Enabled = False
            NUD_Delta_FWHM_2.Enabled = False
            NUD_Delta_FWHM_3.Enabled = False
            NUD_Delta_FWHM_4.Enabled = False
            NUD_Delta_FWHM_5.Enabled = False
            NUD_Delta_FWHM_6.Enabled = False
            NUD_Delta_FWHM_7.Enabled = False
            NUD_Delta_FWHM_8.Enabled = False
            NUD_Delta_FWHM_9.Enabled = False
        Else
            ' Unticking re-enables all twenty peak fields; the per-quantity locks that are still
            ' ticked then disable theirs again.
            NUD_Delta_Intens_0.Enabled = True
            NUD_Delta_Intens_1.Enabled = True
            NUD_Delta_Intens_2.Enabled = True
            NUD_Delta_Intens_3.Enabled = True
            NUD_Delta_Intens_4.Enabled = True
            NUD_Delta_Intens_5.Enabled = True
            NUD_Delta_Intens_6.Enabled = True
            NUD_Delta_Intens_7.Enabled = True
            NUD_Delta_Intens_8.Enabled = True
            NUD_Delta_Intens_9.Enabled = True
            NUD_Delta_FWHM_0.Enabled = True
            NUD_Delta_FWHM_1.Enabled = True
            NUD_Delta_FWHM_2.Enabled = True
            NUD_Delta_FWHM_3.Enabled = True
            NUD_Delta_FWHM_4.Enabled = True
            NUD_Delta_FWHM_5.Enabled = True
            NUD_Delta_FWHM_6.Enabled = True
            NUD_Delta_FWHM_7.Enabled = True
            NUD_Delta_FWHM_8.Enabled = True
            NUD_Delta_FWHM_9.Enabled = True
            ' Each of these handlers sets CB_all_the_same_peak.Checked to False, which is already
            ' False here, so no further CheckedChanged is raised and the calls do not recurse.
            CB_same_peak_Dintens_CheckedChanged(CB_same_peak_Dintens, EventArgs.Empty)
            CB_same_peak_DFWHM_CheckedChanged(CB_same_peak_DFWHM, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the FWHM-only tie: FWHM_1 to FWHM_9 are disabled while it is ticked and enabled when
    ''' it is not. FWHM_0 stays editable as the source that NUD_Delta_FWHM_0_ValueChanged copies
    ''' from.
    ''' </summary>
    Private Sub CB_same_peak_DFWHM_CheckedChanged(sender As Object, e As EventArgs) Handles CB_same_peak_DFWHM.CheckedChanged
        ' Any change here, ticking or unticking, clears the global peak lock first. If that lock
        ' was ticked, its handler runs at this point, re-enables all twenty fields and re-applies
        ' both per-quantity locks; this handler then applies the FWHM state again, so the end
        ' result does not depend on that re-entry.
        CB_all_the_same_peak.Checked = False
        If (CB_same_peak_DFWHM.Checked = True) Then
            NUD_Delta_FWHM_1.Enabled = False
            NUD_Delta_FWHM_2.Enabled = False
            NUD_Delta_FWHM_3.Enabled = False
            NUD_Delta_FWHM_4.Enabled = False
            NUD_Delta_FWHM_5.Enabled = False
            NUD_Delta_FWHM_6.Enabled = False
            NUD_Delta_FWHM_7.Enabled = False
            NUD_Delta_FWHM_8.Enabled = False
            NUD_Delta_FWHM_9.Enabled = False
        Else
            NUD_Delta_FWHM_1.Enabled = True
            NUD_Delta_FWHM_2.Enabled = True
            NUD_Delta_FWHM_3.Enabled = True
            NUD_Delta_FWHM_4.Enabled = True
            NUD_Delta_FWHM_5.Enabled = True
            NUD_Delta_FWHM_6.Enabled = True
            NUD_Delta_FWHM_7.Enabled = True
            NUD_Delta_FWHM_8.Enabled = True
            NUD_Delta_FWHM_9.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for intensity deltas: Intens_1 to Intens_9 follow Intens_0 while this box is
    ''' ticked, and the global peak lock is cleared first, with the same re-entry through its
    ''' handler.
    ''' </summary>
    Private Sub CB_same_peak_Dintens_CheckedChanged(sender As Object, e As EventArgs) Handles CB_same_peak_Dintens.CheckedChanged
        CB_all_the_same_peak.Checked = False
        If (CB_same_peak_Dintens.Checked = True) Then
            NUD_Delta_Intens_1.Enabled = False
            NUD_Delta_Intens_2.Enabled = False
            NUD_Delta_Intens_3.Enabled = False
            NUD_Delta_Intens_4.Enabled = False
            NUD_Delta_Intens_5.Enabled = False
            NUD_Delta_Intens_6.Enabled = False
            NUD_Delta_Intens_7.Enabled = False
            NUD_Delta_Intens_8.Enabled = False
            NUD_Delta_Intens_9.Enabled = False
        Else
            NUD_Delta_Intens_1.Enabled = True
            NUD_Delta_Intens_2.Enabled = True
            NUD_Delta_Intens_3.Enabled = True
            NUD_Delta_Intens_4.Enabled = True
            NUD_Delta_Intens_5.Enabled = True
            NUD_Delta_Intens_6.Enabled = True
            NUD_Delta_Intens_7.Enabled = True
            NUD_Delta_Intens_8.Enabled = True
            NUD_Delta_Intens_9.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fans Intens_0 out in two independent steps. Under the global lock, it writes the same number
    ''' into the nine other intensity fields and all ten FWHM fields, so intensity and FWHM deltas
    ''' become equal. For example, setting 0.5 leaves all twenty fields at 0.5. Writing FWHM_0 also
    ''' raises NUD_Delta_FWHM_0_ValueChanged, which copies again into FWHM_1 to FWHM_9 if the FWHM
    ''' lock is ticked.
    ''' </summary>
    Private Sub NUD_Delta_Intens_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Delta_Intens_0.ValueChanged
        If (CB_all_the_same_peak.Checked = True) Then
            NUD_Delta_Intens_1.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_2.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_3.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_4.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_5.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_6.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_7.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_8.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_9.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_0.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_1.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_2.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_3.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_4.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_5.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_6.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_7.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_8.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_FWHM_9.Value = NUD_Delta_Intens_0.Value
        End If
        ' This is checked separately, not as an Else, because ticking the global lock does not
        ' untick this box. When both boxes are ticked, the nine fields get the same value twice,
        ' and the second write raises no ValueChanged because nothing changes.
        If (CB_same_peak_Dintens.Checked = True) Then
            NUD_Delta_Intens_1.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_2.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_3.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_4.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_5.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_6.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_7.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_8.Value = NUD_Delta_Intens_0.Value
            NUD_Delta_Intens_9.Value = NUD_Delta_Intens_0.Value
        End If

    End Sub

    ''' <summary>
    ''' Copies FWHM_0 into FWHM_1 to FWHM_9 while the FWHM-only tie is ticked. It runs both on user
    ''' edits and when the Intens_0 handler writes FWHM_0 under the global lock; with the tie
    ''' unticked it does nothing.
    ''' </summary>
    Private Sub NUD_Delta_FWHM_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Delta_FWHM_0.ValueChanged
        If (CB_same_peak_DFWHM.Checked = True) Then
            NUD_Delta_FWHM_1.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_2.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_3.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_4.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_5.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_6.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_7.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_8.Value = NUD_Delta_FWHM_0.Value
            NUD_Delta_FWHM_9.Value = NUD_Delta_FWHM_0.Value
        End If
    End Sub


End Class

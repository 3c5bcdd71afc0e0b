Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the loaded profile in the window: first scan selected, its phases in the phase boxes,
    ''' its fit parameters and information, then the plot. Runs after any stored parameters were
    ''' transferred into lo_PROF.
    ''' </summary>
    Private Sub InitVal_Prof()
        If lo_PROF Is Nothing OrElse lo_PROF.Nb_Scans < 1 Then Exit Sub
        Prof_Initialisation = True
        NUD_profil.Minimum = 1
        NUD_profil.Maximum = lo_PROF.Nb_Scans
        NUD_profil.Value = 1
        PRF_Profile = 1
        lo_PROF.le_scan_marque = 1
        Dim nb_phases As Integer = Math.Max(1, Math.Min(lo_PROF.les_Phases.Count, CInt(NUD_nbphase_prof.Maximum)))
        NUD_nbphase_prof.Value = nb_phases
        For i_ph As Integer = 0 To Math.Min(nb_phases, lo_PROF.les_Phases.Count) - 1
            Rempli_NUD_Phase(i_ph)
        Next
        ' The four phase boxes are read back into les_Phases(0 to 3) (Readdroites); unused ones
        ' hold the default phase, as in the import window.
        Do While lo_PROF.les_Phases.Count < 4
            Dim une_phase As New Structure_Phase()
            une_phase.Set_Phase_to_default_Cubic()
            lo_PROF.les_Phases.Add(une_phase)
        Loop
        ' The file keeps no hkl list: each phase gets the one the phase dialog gives it.
        For Each une_phase In lo_PROF.les_Phases
            une_phase.Rempli_Plan_Phase()
        Next
        ' The model and minimisation lists start on their first entries, as a fit with another
        ' model falls back to the first one.
        CB_Math_Func_prof.SelectedIndex = 0
        CB_minimethod.SelectedIndex = 0
        PROF_Lecture_Fit_Param()
        PROF_Rempli_Infos()
        Prof_Initialisation = False
        ' The summed profile is drawn with the scan; the file keeps no sum to read back.
        lo_PROF.Calcul_Somme(1, lo_PROF.Nb_Scans, CB_Sum_BGD.Checked)
        PROF_actualisegraph(PRF_Profile)
    End Sub

End Class

' Event handlers of the profile form that keep the phase count, the per-phase lattice controls and
' the fit parameters of the loaded scans consistent, and that open the strain, austenite and
' multi-profile tools. Phase edits go through the shared la_phase_courante into a modal phase
' dialog, are stored back into lo_PROF.les_Phases, and then drive the lattice fields, the 2θ
' positions and, when a fit parameter file is active, the fit parameters of every scan. The marked
' scan (lo_PROF.le_scan_marque, 1-based) is the source for copies and the one redrawn after each
' change. Enable_Phase locks lattice fields according to the crystal system. The chart can also be
' exported as a PNG image.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PROFILES
    Inherits Form

    Private Sub NUD_nbphase_prof_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nbphase_prof.ValueChanged

        Dim jj As Integer
        Try
            ' est-ce que the NBphase avait diminu?
            Dim last_nb_phase As Integer = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1).Fit_nb_phase
            Dim new_nb_phase As Integer = NUD_nbphase_prof.Value
            ' The sum and the marked scan both get the new count before the fit parameters are
            ' read back and the scans are resized.
            lo_PROF.La_Somme.Fit_nb_phase = new_nb_phase
            lo_PROF.les_scans(lo_PROF.le_scan_marque - 1).Fit_nb_phase = new_nb_phase

            PROF_Lecture_Fit_Param()

            ' Only a growing count seeds a new phase: the new last phase gets the deltas of the
            ' old last one, so going from 2 to 3 copies index 1 into index 2. When the count
            ' drops, nothing is copied. When it jumps by more than one, only the new last index is
            ' filled.
            If new_nb_phase > last_nb_phase Then
                With lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
                    .fit_delta_param_a(new_nb_phase - 1) = .fit_delta_param_a(last_nb_phase - 1)
                    .fit_delta_param_b(new_nb_phase - 1) = .fit_delta_param_b(last_nb_phase - 1)
                    .fit_delta_param_c(new_nb_phase - 1) = .fit_delta_param_c(last_nb_phase - 1)
                    .fit_delta_param_alpha(new_nb_phase - 1) = .fit_delta_param_alpha(last_nb_phase - 1)
                    .fit_delta_param_beta(new_nb_phase - 1) = .fit_delta_param_beta(last_nb_phase - 1)
                    .fit_delta_param_gamma(new_nb_phase - 1) = .fit_delta_param_gamma(last_nb_phase - 1)
                    .fit_delta_fact_form(new_nb_phase - 1) = .fit_delta_fact_form(last_nb_phase - 1)
                    ' Every column of the new phase gets the matching column of the old last
                    ' phase.
                    For jj = 0 To .fit_delta_FWHM.GetLength(1) - 1
                        .fit_delta_FWHM(new_nb_phase - 1, jj) = .fit_delta_FWHM(last_nb_phase - 1, jj)
                        .fit_delta_intens(new_nb_phase - 1, jj) = .fit_delta_intens(last_nb_phase - 1, jj)
                    Next
                End With
            End If
            'On affiche les elements de phases ou pas
            Flow_prof_phase_1.Visible = True ' la phase 1 toujours visible
            ' Every panel is first shown, and the Select below hides those above the count.
            Flow_prof_phase_2.Visible = True
            Flow_prof_phase_3.Visible = True
            Flow_prof_phase_4.Visible = True
            PROF_Param_Fit.Flow_prof_adv_ph_1.Visible = True
            PROF_Param_Fit.Flow_prof_adv_ph_2.Visible = True
            PROF_Param_Fit.Flow_prof_adv_ph_3.Visible = True
            PROF_Param_Fit.Flow_prof_adv_ph_4.Visible = True

            ' The GoTo jumps make a fall-through: Case 1 hides phase 2 and then goes on to hide 3
            ' and 4, and Case 2 hides 3 and 4. Case 4 hides nothing. Any other value, such as 0,
            ' hides phase 1 and jumps to label 1, so all four panels end up hidden.
            Select Case NUD_nbphase_prof.Value
                Case 1
1:
                    Flow_prof_phase_2.Visible = False
                    PROF_Param_Fit.Flow_prof_adv_ph_2.Visible = False
                    GoTo 2
                Case 2
2:
                    Flow_prof_phase_3.Visible = False
                    PROF_Param_Fit.Flow_prof_adv_ph_3.Visible = False
                    GoTo 3
                Case 3
3:
                    Flow_prof_phase_4.Visible = False
                    PROF_Param_Fit.Flow_prof_adv_ph_4.Visible = False
                    GoTo 4
                Case 4
4:
                Case Else
                    Flow_prof_phase_1.Visible = False
                    PROF_Param_Fit.Flow_prof_adv_ph_1.Visible = False
                    GoTo 1
            End Select
            ' The ten phase selectors are capped at the new count, so none of them can point past
            ' the last phase.
            NUD_Ph_0.Maximum = new_nb_phase
            NUD_Ph_1.Maximum = new_nb_phase
            NUD_Ph_2.Maximum = new_nb_phase
            NUD_Ph_3.Maximum = new_nb_phase
            NUD_Ph_4.Maximum = new_nb_phase
            NUD_Ph_5.Maximum = new_nb_phase
            NUD_Ph_6.Maximum = new_nb_phase
            NUD_Ph_7.Maximum = new_nb_phase
            NUD_Ph_8.Maximum = new_nb_phase
            NUD_Ph_9.Maximum = new_nb_phase
            ' The scans are resized after the delta copy and before the redraw, so the graph is
            ' drawn with arrays matching the new count.
            PROF_Redim_Les_Scans(new_nb_phase)
            PROF_actualisegraph(lo_PROF.le_scan_marque)

            ' Only the newest phase's lattice fields are re-locked, using its crystal system from
            ' les_Phases.
            Select Case NUD_nbphase_prof.Value
                Case 1
                    Enable_Phase(lo_PROF.les_Phases(new_nb_phase - 1).SystemCrist, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
                Case 2
                    Enable_Phase(lo_PROF.les_Phases(new_nb_phase - 1).SystemCrist, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
                Case 3
                    Enable_Phase(lo_PROF.les_Phases(new_nb_phase - 1).SystemCrist, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
                Case 4
                    Enable_Phase(lo_PROF.les_Phases(new_nb_phase - 1).SystemCrist, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
            End Select

        Catch ex As Exception
        End Try
    End Sub
    Private Sub btn_PROF_Austenite_Click(sender As Object, e As EventArgs) Handles btn_PROF_Austenite.Click
        ' Show on the default instance reuses the same window on repeated clicks.
        PROF_Austenite.Show()
    End Sub
    Private Sub btn_PROF_Strain_Click(sender As Object, e As EventArgs) Handles btn_PROF_Strain.Click
        ' Each strain calculation starts from phase 0 and plane 0.
        lo_PROF.Les_Strains.Quelle_Phase = 0
        lo_PROF.Les_Strains.Quel_Plan = 0

        ' For an angular chamber scan, the stored elastic constants are pushed into the strain
        ' form only when they are positive. Form_initialisation is set before each write, so the
        ' strain form can tell the write came from here.
        If lo_PROF.type_scan = type_OV.PROF_T_Chambr Then  'le scan est un mesure de diffraction angulaire
            If lo_PROF.Les_Strains.Elas_Isotrop_Nu > 0 Then
                PROF_Strain.Form_initialisation = True
                PROF_Strain.Nud_Isotrop_Nu_1.Value = lo_PROF.Les_Strains.Elas_Isotrop_Nu
            End If
            If lo_PROF.Les_Strains.Elas_Isotrop_E > 0 Then
                PROF_Strain.Form_initialisation = True
                PROF_Strain.Nud_Isotrop_E_1.Value = lo_PROF.Les_Strains.Elas_Isotrop_E
            End If
            ' The calculation runs, and the form opens, only when the first scan has a successful
            ' fit. Otherwise the click only sets the constants.
            If lo_PROF.les_scans(0).Prof_Fit_OK Then
                lo_PROF.Calcul_Strain(2)
                PROF_Strain.Show()
            End If
        End If
        ' A sin²ψ scan is computed with mode 1 and shown without checking the fit. Scan types
        ' other than these two only get the phase and plane reset.
        If lo_PROF.type_scan = type_OV.PROF_sin2psi Then  'le scan est un mesure de diffraction sin2psi
            lo_PROF.Calcul_Strain(1)
            PROF_Strain_Sin2.Show()
        End If

    End Sub
    Private Sub btn_PROF_Strain_complet_Click(sender As Object, e As EventArgs) Handles btn_PROF_Strain_complet.Click
        Prof_Strain_Complet.Show()
    End Sub
    ''' <summary>
    ''' These four handlers re-apply the lattice constraints using the crystal-system text shown in
    ''' the label of phase 4, 3, 2 and 1 respectively.
    ''' </summary>
    Private Sub CB_prof_crys_4_SelectedIndexChanged(sender As Object, e As EventArgs)
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
    End Sub
    Private Sub CB_prof_crys_3_SelectedIndexChanged(sender As Object, e As EventArgs)
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
    End Sub
    Private Sub CB_prof_crys_2_SelectedIndexChanged(sender As Object, e As EventArgs)
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
    End Sub
    Private Sub CB_prof_crys_1_SelectedIndexChanged(sender As Object, e As EventArgs)
        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
    End Sub
    ''' <summary>
    ''' All six fields are enabled first, then the fields that the crystal system fixes are set and
    ''' disabled. Hexagonal, for example, sets b = a, α = β = 90 and γ = 120, leaving a and c
    ''' editable. b is copied from a only at this call, so a later edit of a does not update it.
    ''' Triclinic and any unknown text leave all six fields enabled and unchanged.
    ''' </summary>
    Private Sub Enable_Phase(la_sym As String, nud_aa As NumericUpDown, nud_bb As NumericUpDown, nud_cc As NumericUpDown, nud_al As NumericUpDown, nud_be As NumericUpDown, nud_ga As NumericUpDown)

        nud_aa.Enabled = True : nud_bb.Enabled = True : nud_cc.Enabled = True : nud_al.Enabled = True : nud_be.Enabled = True : nud_ga.Enabled = True
        Select Case la_sym
            Case "Cubic"
                nud_bb.Value = nud_aa.Value : nud_cc.Value = nud_aa.Value : nud_al.Value = 90 : nud_be.Value = 90 : nud_ga.Value = 90
                nud_bb.Enabled = False : nud_cc.Enabled = False : nud_al.Enabled = False : nud_be.Enabled = False : nud_ga.Enabled = False
            Case "Hexagonal"
                nud_bb.Value = nud_aa.Value : nud_al.Value = 90 : nud_be.Value = 90 : nud_ga.Value = 120
                nud_bb.Enabled = False : nud_al.Enabled = False : nud_be.Enabled = False : nud_ga.Enabled = False
            Case "Tetragonal"
                nud_bb.Value = nud_aa.Value : nud_al.Value = 90 : nud_be.Value = 90 : nud_ga.Value = 90
                nud_bb.Enabled = False : nud_al.Enabled = False : nud_be.Enabled = False : nud_ga.Enabled = False
            Case "Orthorhombic"
                nud_al.Value = 90 : nud_be.Value = 90 : nud_ga.Value = 90
                nud_al.Enabled = False : nud_be.Enabled = False : nud_ga.Enabled = False
            Case "Monoclinic"
                ' Monoclinic keeps β editable. Only α and γ are fixed at 90.
                nud_al.Value = 90 : nud_ga.Value = 90
                nud_al.Enabled = False : nud_ga.Enabled = False
            Case "Triclinic"
        End Select
    End Sub
    Private Sub SaveGraphToImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveGraphToImageToolStripMenuItem.Click
        ' Any failure, including a failed save, is reported in a message.
        Try
            ' The factor is passed to Create_Image_fromChart, which renders the chart into a
            ' bitmap of the same on-screen width and height.
            Dim target_resolution As Single = 2 ' trs haute resolution
            Dim bm_PROF As Bitmap
            bm_PROF = New Bitmap(Chart_prof.Width, Chart_prof.Height)
            Create_Image_fromChart(Chart_prof, bm_PROF, target_resolution)

            SaveFileDialog_PROF.Filter = "Png files (*.png)|*.png"
            SaveFileDialog_PROF.InitialDirectory = DirName_TORVATRO
            ' The suggested name keeps at most the first 8 characters of the data file name:
            ' "sample_0042" becomes "sample_0_profile.png", and a 5-character name is kept whole.
            SaveFileDialog_PROF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & "_profile.png"

            If SaveFileDialog_PROF.ShowDialog = DialogResult.OK Then
                bm_PROF.Save(SaveFileDialog_PROF.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            ' The bitmap is released whether the dialog was confirmed or cancelled.
            bm_PROF.Dispose()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btn_help_youtube2_Click(sender As Object, e As EventArgs) Handles btn_help_youtube2.Click
        ' Process.Start with a web address opens it in the system's default browser.
        Process.Start("https://www.youtube.com/watch?v=kaCgQeLk8Ic")
    End Sub
    Private Sub btn_help_youtube_Click(sender As Object, e As EventArgs) Handles btn_help_youtube.Click
        Process.Start("https://www.youtube.com/watch?v=Qtj9yQ4KfZ8")
    End Sub
    ''' <summary>
    ''' Edits phase 1 (slot 0). The shared la_phase_courante holds the phase across the modal
    ''' dialog, and whatever it refers to after the dialog closes is rebuilt from its space group,
    ''' checked, and stored back into slot 0.
    ''' </summary>
    Private Sub Lbl_Phase_1_Click(sender As Object, e As EventArgs) Handles Lbl_Phase_1.Click

        la_phase_courante = lo_PROF.les_Phases(0)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Detect2D.Controle_Phase()

        lo_PROF.les_Phases(0) = la_phase_courante
        ' Planes are rebuilt and the atom-position flag is cleared before dθ is computed, with a
        ' tenth of the mean wavelength.
        lo_PROF.les_Phases(0).Rempli_Plan_Phase()
        lo_PROF.les_Phases(0).flag_pos_atom = 0
        Detect2D.Calcul_dtheta(lo_PROF.les_Phases(0), lo_PROF.Long_Onde_Moy / 10)
        ' Filling the fields also refreshes Lbl_Crystal_1, which Enable_Phase reads at the end of
        ' this handler, so this call must come first.
        Rempli_NUD_Phase(0)
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Nom_Phase_1, lo_PROF.les_Phases(0).Phase_infos_ToolTip)

        PROF_Lecture_Fit_Param()
        ' With a fit parameter file active, the marked scan's fit parameters are pushed to every
        ' other scan, then to the sum and the fit.
        If RB_fittinf.Checked Then
            Dim Le_premier_scan As New Scan
            Le_premier_scan = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
            Dim I As Integer = 0
            For Each scan As Scan In lo_PROF.les_scans
                I = I + 1
                If I = lo_PROF.le_scan_marque Then GoTo Suiv_scan_1
                Le_premier_scan.Copy_Fit_Parameters(scan)
Suiv_scan_1:
            Next
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.La_Somme)
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.Le_Fit)
        End If

        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
        ' The marked scan is redrawn.
        PROF_actualisegraph(lo_PROF.le_scan_marque)

    End Sub
    ''' <summary>
    ''' Same sequence as phase 1, applied to slot 1 and the phase 2 controls.
    ''' </summary>
    Private Sub Lbl_Phase_2_Click(sender As Object, e As EventArgs) Handles Lbl_Phase_2.Click

        la_phase_courante = lo_PROF.les_Phases(1)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Detect2D.Controle_Phase()

        lo_PROF.les_Phases(1) = la_phase_courante
        lo_PROF.les_Phases(1).Rempli_Plan_Phase()
        lo_PROF.les_Phases(1).flag_pos_atom = 0
        Detect2D.Calcul_dtheta(lo_PROF.les_Phases(1), lo_PROF.Long_Onde_Moy / 10)
        Rempli_NUD_Phase(1)
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Nom_Phase_2, lo_PROF.les_Phases(1).Phase_infos_ToolTip)

        PROF_Lecture_Fit_Param()
        If RB_fittinf.Checked Then   'il y a un fichier de param de fit charg
            Dim Le_premier_scan As New Scan
            Le_premier_scan = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
            Dim I As Integer = 0
            For Each scan As Scan In lo_PROF.les_scans
                I = I + 1
                If I = lo_PROF.le_scan_marque Then GoTo Suiv_scan_2
                Le_premier_scan.Copy_Fit_Parameters(scan)
Suiv_scan_2:
            Next
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.La_Somme)
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.Le_Fit)

        End If
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_actualisegraph(lo_PROF.le_scan_marque)

    End Sub
    ''' <summary>
    ''' Same sequence as phase 1, applied to slot 2 and the phase 3 controls.
    ''' </summary>
    Private Sub Lbl_Phase_3_Click(sender As Object, e As EventArgs) Handles Lbl_Phase_3.Click

        la_phase_courante = lo_PROF.les_Phases(2)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Detect2D.Controle_Phase()

        lo_PROF.les_Phases(2) = la_phase_courante
        lo_PROF.les_Phases(2).Rempli_Plan_Phase()
        lo_PROF.les_Phases(2).flag_pos_atom = 0
        Detect2D.Calcul_dtheta(lo_PROF.les_Phases(2), lo_PROF.Long_Onde_Moy / 10)
        Rempli_NUD_Phase(2)
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Nom_Phase_3, lo_PROF.les_Phases(2).Phase_infos_ToolTip)

        PROF_Lecture_Fit_Param()
        If RB_fittinf.Checked Then   'il y a un fichier de param de fit charg
            Dim Le_premier_scan As New Scan
            Le_premier_scan = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
            Dim I As Integer = 0
            For Each scan As Scan In lo_PROF.les_scans
                I = I + 1
                If I = lo_PROF.le_scan_marque Then GoTo Suiv_scan_3
                Le_premier_scan.Copy_Fit_Parameters(scan)
Suiv_scan_3:
            Next
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.La_Somme)
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.Le_Fit)

        End If
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_actualisegraph(lo_PROF.le_scan_marque)

    End Sub
    ''' <summary>
    ''' Same sequence as phase 1, applied to slot 3 and the phase 4 controls.
    ''' </summary>
    Private Sub Lbl_Phase_4_Click(sender As Object, e As EventArgs) Handles Lbl_Phase_4.Click

        la_phase_courante = lo_PROF.les_Phases(3)
        phases_test.ShowDialog()
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Detect2D.Controle_Phase()

        lo_PROF.les_Phases(3) = la_phase_courante
        lo_PROF.les_Phases(3).Rempli_Plan_Phase()
        lo_PROF.les_Phases(3).flag_pos_atom = 0
        Detect2D.Calcul_dtheta(lo_PROF.les_Phases(3), lo_PROF.Long_Onde_Moy / 10)
        Rempli_NUD_Phase(3)
        Trouve_2theta()
        ToolTip1.SetToolTip(Lbl_Nom_Phase_4, lo_PROF.les_Phases(3).Phase_infos_ToolTip)

        PROF_Lecture_Fit_Param()
        If RB_fittinf.Checked Then   'il y a un fichier de param de fit charg
            Dim Le_premier_scan As New Scan
            Le_premier_scan = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
            Dim I As Integer = 0
            For Each scan As Scan In lo_PROF.les_scans
                I = I + 1
                If I = lo_PROF.le_scan_marque Then GoTo Suiv_scan_4
                Le_premier_scan.Copy_Fit_Parameters(scan)
Suiv_scan_4:
            Next
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.La_Somme)
            Le_premier_scan.Copy_Fit_Parameters(lo_PROF.Le_Fit)

        End If
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_actualisegraph(lo_PROF.le_scan_marque)

    End Sub
    ''' <summary>
    ''' Copies lattice constants, name and crystal system of phase I_Ph (0 to 3) into that phase's
    ''' controls. The form factor comes from the scan at PRF_Profile, which is 1-based. I_Ph is only
    ''' read, despite ByRef. Any index outside 0 to 3 changes nothing.
    ''' </summary>
    Private Sub Rempli_NUD_Phase(ByRef I_Ph As Integer)

        Select Case I_Ph
            Case 0 ' phase 1
                ' Saute_NUD stays True while the fields are written and returns to False after the
                ' last one, so the field changes made here can be told apart from user edits.
                Saute_NUD = True
                NUD_a_1.Value = lo_PROF.les_Phases(I_Ph).latt_a
                NUD_b_1.Value = lo_PROF.les_Phases(I_Ph).Latt_b
                NUD_c_1.Value = lo_PROF.les_Phases(I_Ph).latt_c
                NUD_alpha_1.Value = lo_PROF.les_Phases(I_Ph).latt_al
                NUD_beta_1.Value = lo_PROF.les_Phases(I_Ph).latt_be
                NUD_gamma_1.Value = lo_PROF.les_Phases(I_Ph).latt_ga
                NUD_SF_1.Value = lo_PROF.les_scans(PRF_Profile - 1).Fit_fact_form(I_Ph)
                Lbl_Nom_Phase_1.Text = lo_PROF.les_Phases(I_Ph).Nom
                Lbl_Crystal_1.Text = lo_PROF.les_Phases(I_Ph).SystemCrist
                Saute_NUD = False
            Case 1 ' phase2
                Saute_NUD = True
                NUD_a_2.Value = lo_PROF.les_Phases(I_Ph).latt_a
                NUD_b_2.Value = lo_PROF.les_Phases(I_Ph).Latt_b
                NUD_c_2.Value = lo_PROF.les_Phases(I_Ph).latt_c
                NUD_alpha_2.Value = lo_PROF.les_Phases(I_Ph).latt_al
                NUD_beta_2.Value = lo_PROF.les_Phases(I_Ph).latt_be
                NUD_gamma_2.Value = lo_PROF.les_Phases(I_Ph).latt_ga
                NUD_SF_2.Value = lo_PROF.les_scans(PRF_Profile - 1).Fit_fact_form(I_Ph)
                Lbl_Nom_Phase_2.Text = lo_PROF.les_Phases(I_Ph).Nom
                Lbl_Crystal_2.Text = lo_PROF.les_Phases(I_Ph).SystemCrist
                Saute_NUD = False
            Case 2 ' phase3
                Saute_NUD = True
                NUD_a_3.Value = lo_PROF.les_Phases(I_Ph).latt_a
                NUD_b_3.Value = lo_PROF.les_Phases(I_Ph).Latt_b
                NUD_c_3.Value = lo_PROF.les_Phases(I_Ph).latt_c
                NUD_alpha_3.Value = lo_PROF.les_Phases(I_Ph).latt_al
                NUD_beta_3.Value = lo_PROF.les_Phases(I_Ph).latt_be
                NUD_gamma_3.Value = lo_PROF.les_Phases(I_Ph).latt_ga
                NUD_SF_3.Value = lo_PROF.les_scans(PRF_Profile - 1).Fit_fact_form(I_Ph)
                Lbl_Nom_Phase_3.Text = lo_PROF.les_Phases(I_Ph).Nom
                Lbl_Crystal_3.Text = lo_PROF.les_Phases(I_Ph).SystemCrist
                Saute_NUD = False
            Case 3 ' phase4
                Saute_NUD = True
                NUD_a_4.Value = lo_PROF.les_Phases(I_Ph).latt_a
                NUD_b_4.Value = lo_PROF.les_Phases(I_Ph).Latt_b
                NUD_c_4.Value = lo_PROF.les_Phases(I_Ph).latt_c
                NUD_alpha_4.Value = lo_PROF.les_Phases(I_Ph).latt_al
                NUD_beta_4.Value = lo_PROF.les_Phases(I_Ph).latt_be
                NUD_gamma_4.Value = lo_PROF.les_Phases(I_Ph).latt_ga
                NUD_SF_4.Value = lo_PROF.les_scans(PRF_Profile - 1).Fit_fact_form(I_Ph)
                Lbl_Nom_Phase_4.Text = lo_PROF.les_Phases(I_Ph).Nom
                Lbl_Crystal_4.Text = lo_PROF.les_Phases(I_Ph).SystemCrist
                Saute_NUD = False
            Case Else
                Exit Sub
        End Select

    End Sub

    Private Sub Btn_Multi_Profile_Click(sender As Object, e As EventArgs) Handles Btn_Multi_Profile.Click
        ' The multi-profile window is the default instance, so repeated clicks bring up the same
        ' one.
        PROF_Multi_Graph.Show()
    End Sub

    Private Sub RdB_PROF_PoleFigure_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_PROF_PoleFigure.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking, so the first-trace flag and the
        ' 180 scale limit are set either way.
        PULSETEC_Premier_trace = True
        NUD_scale_WRP.Maximum = 180
    End Sub
End Class

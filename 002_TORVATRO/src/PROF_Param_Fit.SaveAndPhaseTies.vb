' Lets the user set the delta values for lattice parameters, scale factor and peak intensity/FWHM,
' optionally tie them together, and on confirmation store them on the marked scan of lo_PROF. The
' CheckedChanged handlers disable tied fields and copy the master value into them.
' NUD_Da_1_ValueChanged pushes new Da_1 values into tied fields as the user types. Btn_Save_Click
' applies every tie again in a fixed order, asks for confirmation, and then writes wavelengths,
' loop settings and deltas. All writes go to lo_PROF.les_scans at index le_scan_marque - 1, so the
' marked scan number is one-based, and the fit executable name is set on PROFILES.
Imports System
Imports System.Math
Imports Microsoft.Win32
Imports System.Management
Imports NationalInstruments.DAQmx
Imports Accord.Video.FFMPEG


Imports System.Speech.Synthesis
Imports System.Data.OleDb


Imports System.Windows.Forms
Imports System.Runtime.Remoting.Messaging
Imports Accord.Math

Partial Public Class PROF_Param_Fit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies every tie checkbox to the controls first and only then asks for confirmation. Only
    ''' Yes writes to lo_PROF and closes the form. Because the ties run before the dialog, the
    ''' controls keep their tied values even after No.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Save.Click


        ' Global tie: Da_1 becomes the single master for a, b, c, alpha, beta and gamma of all
        ' four phases. The scale-factor deltas are tied among themselves to D_SF_1, not to Da_1.
        ' Each target NumericUpDown must accept the copied value within its Minimum/Maximum, or
        ' the assignment throws.
        If CB_all_the_same_phase.Checked = True Then
            Me.NUD_Da_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Db_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Db_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Db_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Db_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Dc_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dc_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dc_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dc_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Dalpha_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dalpha_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dalpha_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dalpha_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Dgamma_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dgamma_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dgamma_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dgamma_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Dbeta_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dbeta_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dbeta_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dbeta_4.Value = Me.NUD_Da_1.Value
            Me.NUD_D_SF_2.Value = Me.NUD_D_SF_1.Value
            Me.NUD_D_SF_3.Value = Me.NUD_D_SF_1.Value
            Me.NUD_D_SF_4.Value = Me.NUD_D_SF_1.Value

        Else


            ' Per-parameter ties are checked only when the global tie is off. Each one copies its
            ' phase-1 value into phases 2-4.
            If Me.CB_same_phase_a.Checked = True Then
                Me.NUD_Da_2.Value = Me.NUD_Da_1.Value
                Me.NUD_Da_3.Value = Me.NUD_Da_1.Value
                Me.NUD_Da_4.Value = Me.NUD_Da_1.Value
            End If

            If Me.CB_same_phase_b.Checked = True Then
                Me.NUD_Db_2.Value = Me.NUD_Db_1.Value
                Me.NUD_Db_3.Value = Me.NUD_Db_1.Value
                Me.NUD_Db_4.Value = Me.NUD_Db_1.Value
            End If

            If Me.CB_same_phase_c.Checked = True Then
                Me.NUD_Dc_2.Value = Me.NUD_Dc_1.Value
                Me.NUD_Dc_3.Value = Me.NUD_Dc_1.Value
                Me.NUD_Dc_4.Value = Me.NUD_Dc_1.Value
            End If

            If Me.CB_same_phase_alpha.Checked = True Then
                Me.NUD_Dalpha_2.Value = Me.NUD_Dalpha_1.Value
                Me.NUD_Dalpha_3.Value = Me.NUD_Dalpha_1.Value
                Me.NUD_Dalpha_4.Value = Me.NUD_Dalpha_1.Value
            End If

            If Me.CB_same_phase_beta.Checked = True Then
                Me.NUD_Dbeta_2.Value = Me.NUD_Dbeta_1.Value
                Me.NUD_Dbeta_3.Value = Me.NUD_Dbeta_1.Value
                Me.NUD_Dbeta_4.Value = Me.NUD_Dbeta_1.Value
            End If

            If Me.CB_same_phase_gamma.Checked = True Then
                Me.NUD_Dgamma_2.Value = Me.NUD_Dgamma_1.Value
                Me.NUD_Dgamma_3.Value = Me.NUD_Dgamma_1.Value
                Me.NUD_Dgamma_4.Value = Me.NUD_Dgamma_1.Value
            End If

        End If

        ' The scale-factor tie sits outside the If/Else, so it applies in both branches; under the
        ' global tie it repeats the copy already made.
        If Me.CB_same_phase_SF.Checked = True Then
            Me.NUD_D_SF_2.Value = Me.NUD_D_SF_1.Value
            Me.NUD_D_SF_3.Value = Me.NUD_D_SF_1.Value
            Me.NUD_D_SF_4.Value = Me.NUD_D_SF_1.Value
        End If


        ' Per-phase ties run after the per-parameter ties and override them. For example, with
        ' CB_same_phase_b and CB_same_phase_2 both checked, Db_2 first takes Db_1 and then ends up
        ' equal to Da_2. The scale-factor delta is not part of these per-phase ties.
        If Me.CB_same_phase_2.Checked = True Then
            Me.NUD_Db_2.Value = Me.NUD_Da_2.Value
            Me.NUD_Dc_2.Value = Me.NUD_Da_2.Value
            Me.NUD_Dalpha_2.Value = Me.NUD_Da_2.Value
            Me.NUD_Dgamma_2.Value = Me.NUD_Da_2.Value
            Me.NUD_Dbeta_2.Value = Me.NUD_Da_2.Value
        End If


        If Me.CB_same_phase_3.Checked = True Then
            Me.NUD_Db_3.Value = Me.NUD_Da_3.Value
            Me.NUD_Dc_3.Value = Me.NUD_Da_3.Value
            Me.NUD_Dalpha_3.Value = Me.NUD_Da_3.Value
            Me.NUD_Dgamma_3.Value = Me.NUD_Da_3.Value
            Me.NUD_Dbeta_3.Value = Me.NUD_Da_3.Value
        End If

        If Me.CB_same_phase_4.Checked = True Then
            Me.NUD_Db_4.Value = Me.NUD_Da_4.Value
            Me.NUD_Dc_4.Value = Me.NUD_Da_4.Value
            Me.NUD_Dalpha_4.Value = Me.NUD_Da_4.Value
            Me.NUD_Dgamma_4.Value = Me.NUD_Da_4.Value
            Me.NUD_Dbeta_4.Value = Me.NUD_Da_4.Value
        End If


        ' Global peak tie: Delta_Intens_0 feeds intensity deltas 1-9 and all ten FWHM deltas,
        ' FWHM_0 included.
        If Me.CB_all_the_same_peak.Checked = True Then
            Me.NUD_Delta_Intens_1.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_2.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_3.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_4.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_5.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_6.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_7.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_8.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_9.Value = Me.NUD_Delta_Intens_0.Value

            Me.NUD_Delta_FWHM_0.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_1.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_2.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_3.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_4.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_5.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_6.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_7.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_8.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_FWHM_9.Value = Me.NUD_Delta_Intens_0.Value

        End If

        If Me.CB_same_peak_Dintens.Checked = True Then
            Me.NUD_Delta_Intens_1.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_2.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_3.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_4.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_5.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_6.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_7.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_8.Value = Me.NUD_Delta_Intens_0.Value
            Me.NUD_Delta_Intens_9.Value = Me.NUD_Delta_Intens_0.Value
        End If

        ' The FWHM tie runs last. If the global peak tie is also checked, FWHM_0 already equals
        ' Delta_Intens_0, so every FWHM delta still ends up with that value.
        If Me.CB_same_peak_DFWHM.Checked = True Then
            Me.NUD_Delta_FWHM_1.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_2.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_3.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_4.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_5.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_6.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_7.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_8.Value = Me.NUD_Delta_FWHM_0.Value
            Me.NUD_Delta_FWHM_9.Value = Me.NUD_Delta_FWHM_0.Value
        End If

        Dim oui_ou_non As Windows.Forms.DialogResult

        ' Only a Yes result commits; any other result falls through with nothing written and the
        ' form left open.
        oui_ou_non = New MessageBox("Did you agree with these data?", False, True, "succes").ShowDialog   'affiche la boite de dialogue

        Select Case oui_ou_non
            Case Windows.Forms.DialogResult.Yes
                ' Only the executable name is recorded on PROFILES here; nothing is launched by
                ' this method.
                If CB_use_old_fit_routine.Checked = True Then
                    PROFILES.prof_Nom_Fit_exe = "Lect_JTEX.exe"
                Else
                    PROFILES.prof_Nom_Fit_exe = "lect_intel.exe"
                End If


                ' le_scan_marque is used as one-based. A value of 0 gives index -1, which throws
                ' here before any wavelength or scan data is written.
                Dim le_max_phase As Integer = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1).Fit_nb_phase
                Dim le_max_pic_phase As Integer = lo_PROF.les_Phases.Count

                ' The wavelength settings are stored both on lo_PROF itself and again on the
                ' marked scan below.
                lo_PROF.Long_Onde_Moy = NUD_Param_Lambda.Value
                lo_PROF.Long_Onde_Ka1 = NUD_Param_Long_Onde_K1.Value
                lo_PROF.Long_Onde_Ka2 = NUD_Param_Long_Onde_K2.Value
                lo_PROF.Ratio_Long_Onde = NUD_Param_Long_Onde_Ratio.Value


                ' Only the marked scan receives loop counts, precision and deltas; other scans in
                ' les_scans are left unchanged.
                With lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
                    .Fit_Loops = NUD_Nb_Loops.Value
                    .Fit_Nb_Calls = NUD_Nb_calls.Value
                    .Fit_Big_Loops = NUD_Nb_Big_Loops.Value
                    .Fit_precision = NUD_Precision.Value
                    .Long_Onde_Moy = NUD_Param_Lambda.Value
                    .Long_Onde_Ka1 = NUD_Param_Long_Onde_K1.Value
                    .Long_Onde_Ka2 = NUD_Param_Long_Onde_K2.Value
                    .Ratio_Long_Onde = NUD_Param_Long_Onde_Ratio.Value

                    ' Array slots 0-3 match the controls suffixed _1 to _4, so each delta array on
                    ' the scan must hold at least four elements.
                    .fit_delta_param_a(0) = NUD_Da_1.Value
                    .fit_delta_param_b(0) = NUD_Db_1.Value
                    .fit_delta_param_c(0) = NUD_Dc_1.Value
                    .fit_delta_param_alpha(0) = NUD_Dalpha_1.Value
                    .fit_delta_param_beta(0) = NUD_Dbeta_1.Value
                    .fit_delta_param_gamma(0) = NUD_Dgamma_1.Value
                    '======================================================================================================================
                    .fit_delta_fact_form(0) = NUD_D_SF_1.Value

                    .fit_delta_param_a(1) = NUD_Da_2.Value
                    .fit_delta_param_b(1) = NUD_Db_2.Value
                    .fit_delta_param_c(1) = NUD_Dc_2.Value
                    .fit_delta_param_alpha(1) = NUD_Dalpha_2.Value
                    .fit_delta_param_beta(1) = NUD_Dbeta_2.Value
                    .fit_delta_param_gamma(1) = NUD_Dgamma_2.Value
                    '======================================================================================================================
                    .fit_delta_fact_form(1) = NUD_D_SF_2.Value

                    .fit_delta_param_a(2) = NUD_Da_3.Value
                    .fit_delta_param_b(2) = NUD_Db_3.Value
                    .fit_delta_param_c(2) = NUD_Dc_3.Value
                    .fit_delta_param_alpha(2) = NUD_Dalpha_3.Value
                    .fit_delta_param_beta(2) = NUD_Dbeta_3.Value
                    .fit_delta_param_gamma(2) = NUD_Dgamma_3.Value
                    '======================================================================================================================
                    .fit_delta_fact_form(2) = NUD_D_SF_3.Value

                    .fit_delta_param_a(3) = NUD_Da_4.Value
                    .fit_delta_param_b(3) = NUD_Db_4.Value
                    .fit_delta_param_c(3) = NUD_Dc_4.Value
                    .fit_delta_param_alpha(3) = NUD_Dalpha_4.Value
                    .fit_delta_param_beta(3) = NUD_Dbeta_4.Value
                    .fit_delta_param_gamma(3) = NUD_Dgamma_4.Value
                    '======================================================================================================================
                    .fit_delta_fact_form(3) = NUD_D_SF_4.Value
                    '==============================================================================================================

                    Dim compteur_photos As Integer = 0
                    ' Reflections are numbered across all phases in order, and the k-th one takes
                    ' the controls suffixed k-1. For example, with Fit_nb_phase = 2 and
                    ' Fit_nb_planParPhase = {3, 2}, the pairs (0,0), (0,1), (0,2), (1,0), (1,1)
                    ' take _0 through _4.
                    For i As Integer = 0 To .Fit_nb_phase - 1
                        For j As Integer = 0 To .Fit_nb_planParPhase(i) - 1
                            compteur_photos += 1
                            ' There is no Case Else, so a reflection past the tenth matches no
                            ' case and keeps whatever deltas it already had.
                            Select Case compteur_photos
                                Case 1
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_0.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_0.Value
                                Case 2
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_1.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_1.Value
                                Case 3
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_2.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_2.Value
                                Case 4
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_3.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_3.Value
                                Case 5
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_4.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_4.Value
                                Case 6
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_5.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_5.Value
                                Case 7
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_6.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_6.Value
                                Case 8
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_7.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_7.Value
                                Case 9
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_8.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_8.Value
                                Case 10
                                    .fit_delta_FWHM(i, j) = NUD_Delta_FWHM_9.Value
                                    .fit_delta_intens(i, j) = NUD_Delta_Intens_9.Value
                            End Select
                        Next
                    Next

                End With

                ' The form closes only on the Yes path; the No case below does nothing.
                Me.Close()


            Case Windows.Forms.DialogResult.No


        End Select


    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler or called directly. It
    ''' reads the phase count from PROFILES.NUD_nbphase_prof, not from this form.
    ''' </summary>
    Private Sub NUD_nbphase_prof_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        ' Any exception is swallowed. If the scan lookup on the first line throws, panel
        ' visibility and the NUD_Ph maxima are not updated at all.
        Try
            lo_PROF.les_scans(lo_PROF.le_scan_marque - 1).Fit_nb_phase = PROFILES.NUD_nbphase_prof.Value


            ' All four panels are shown first and then trimmed: a count of 1-3 hides the panels
            ' above it and 4 keeps all of them. Any other count, such as 0 or 5, hides every
            ' panel.
            Flow_prof_adv_ph_1.Visible = True

            Flow_prof_adv_ph_2.Visible = True

            Flow_prof_adv_ph_3.Visible = True

            Flow_prof_adv_ph_4.Visible = True


            Select Case PROFILES.NUD_nbphase_prof.Value

                Case 1
                    Flow_prof_adv_ph_2.Visible = False
                    Flow_prof_adv_ph_3.Visible = False
                    Flow_prof_adv_ph_4.Visible = False
                Case 2
                    Flow_prof_adv_ph_3.Visible = False
                    Flow_prof_adv_ph_4.Visible = False
                Case 3
                    Flow_prof_adv_ph_4.Visible = False
                Case 4

                Case Else
                    Flow_prof_adv_ph_1.Visible = False
                    Flow_prof_adv_ph_2.Visible = False
                    Flow_prof_adv_ph_3.Visible = False
                    Flow_prof_adv_ph_4.Visible = False
            End Select

            ' The phase count also becomes the upper bound of the ten NUD_Ph selectors on
            ' PROFILES, so a reflection cannot be given a phase number above the current count.
            Dim max_nb_ph As Integer = PROFILES.NUD_nbphase_prof.Value
            PROFILES.NUD_Ph_0.Maximum = max_nb_ph
            PROFILES.NUD_Ph_1.Maximum = max_nb_ph
            PROFILES.NUD_Ph_2.Maximum = max_nb_ph
            PROFILES.NUD_Ph_3.Maximum = max_nb_ph
            PROFILES.NUD_Ph_4.Maximum = max_nb_ph
            PROFILES.NUD_Ph_5.Maximum = max_nb_ph
            PROFILES.NUD_Ph_6.Maximum = max_nb_ph
            PROFILES.NUD_Ph_7.Maximum = max_nb_ph
            PROFILES.NUD_Ph_8.Maximum = max_nb_ph
            PROFILES.NUD_Ph_9.Maximum = max_nb_ph

        Catch exp As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Maps a crystal-system name to an index from 0 to 5, in the order Cubic, Hexagonal,
    ''' Tetragonal, Orthorhombic, Monoclinic, Triclinic.
    ''' </summary>
    Private Function indice_sym(ByVal Lasym As String) As Integer
        Dim Compteur_sym As Integer = 0
        Select Case Lasym

            Case "Cubic"
                Compteur_sym = 0

            Case "Hexagonal"
                Compteur_sym = 1

            Case "Tetragonal"
                Compteur_sym = 2

            Case "Orthorhombic"
                Compteur_sym = 3

            Case "Monoclinic"
                Compteur_sym = 4

            Case "Triclinic"
                Compteur_sym = 5

        End Select

        ' Any name that matches no case, including Nothing, also returns 0, the same value as
        ' Cubic, so callers cannot tell an unknown name from Cubic by the result.
        Return Compteur_sym

    End Function

    ''' <summary>
    ''' Propagates Da_1 live while the user edits it, using the same checkboxes that Save applies
    ''' again later.
    ''' </summary>
    Private Sub NUD_Da_1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_Da_1.ValueChanged
        ' Unlike Save, this global tie also writes Da_1 into D_SF_1 to D_SF_4. Save's global
        ' branch ties the scale-factor deltas to D_SF_1 instead, so the two can leave different
        ' values.
        If CB_all_the_same_phase.Checked = True Then
            Me.NUD_Da_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Db_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Db_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Db_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Db_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Dc_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dc_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dc_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dc_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Dalpha_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dalpha_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dalpha_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dalpha_4.Value = Me.NUD_Da_1.Value


            Me.NUD_Dbeta_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dbeta_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dbeta_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dbeta_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Dgamma_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dgamma_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Dgamma_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Dgamma_4.Value = Me.NUD_Da_1.Value

            Me.NUD_D_SF_1.Value = Me.NUD_Da_1.Value
            Me.NUD_D_SF_2.Value = Me.NUD_Da_1.Value
            Me.NUD_D_SF_3.Value = Me.NUD_Da_1.Value
            Me.NUD_D_SF_4.Value = Me.NUD_Da_1.Value

        End If

        ' Runs even when the global tie has already set Da_2-4, which gives the same values again.
        If Me.CB_same_phase_a.Checked = True Then
            Me.NUD_Da_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_4.Value = Me.NUD_Da_1.Value
        End If

        ' CB_same_phase_1 is read only in this handler, not in Save. Its phase-1 tie includes the
        ' scale factor D_SF_1, which Save's per-phase ties for phases 2-4 leave out.
        If CB_same_phase_1.Checked = True Then
            Me.NUD_Db_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dc_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dalpha_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dgamma_1.Value = Me.NUD_Da_1.Value
            Me.NUD_Dbeta_1.Value = Me.NUD_Da_1.Value
            Me.NUD_D_SF_1.Value = Me.NUD_Da_1.Value
        End If


    End Sub

    ''' <summary>
    ''' Checking this box clears the global tie first. If the global tie was set, that raises
    ''' CB_all_the_same_phase_CheckedChanged, which re-enables every field, and only afterwards are
    ''' phases 2-4 disabled here. Reversing the order would leave them enabled. Unchecking
    ''' re-enables phases 2-4 but keeps the copied values.
    ''' </summary>
    Private Sub CB_same_phase_a_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_same_phase_a.CheckedChanged
        If Me.CB_same_phase_a.Checked = True Then
            Me.CB_all_the_same_phase.Checked = False
            Me.NUD_Da_2.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_3.Value = Me.NUD_Da_1.Value
            Me.NUD_Da_4.Value = Me.NUD_Da_1.Value

            Me.NUD_Da_2.Enabled = False
            Me.NUD_Da_3.Enabled = False
            Me.NUD_Da_4.Enabled = False
        Else
            Me.NUD_Da_2.Enabled = True
            Me.NUD_Da_3.Enabled = True
            Me.NUD_Da_4.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Follows the same order as the a tie: clear the global tie, copy Db_1, then disable Db_2-4,
    ''' so the disabling is not undone by the global handler.
    ''' </summary>
    Private Sub CB_same_phase_b_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_same_phase_b.CheckedChanged

        If Me.CB_same_phase_b.Checked = True Then
            Me.CB_all_the_same_phase.Checked = False
            Me.NUD_Db_2.Value = Me.NUD_Db_1.Value
            Me.NUD_Db_3.Value = Me.NUD_Db_1.Value
            Me.NUD_Db_4.Value = Me.NUD_Db_1.Value

            Me.NUD_Db_2.Enabled = False
            Me.NUD_Db_3.Enabled = False
            Me.NUD_Db_4.Enabled = False
        Else
            Me.NUD_Db_2.Enabled = True
            Me.NUD_Db_3.Enabled = True
            Me.NUD_Db_4.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Same pattern for c; copies happen only at the moment of checking, so later edits to Dc_1
    ''' reach Dc_2-4 only through Save.
    ''' </summary>
    Private Sub CB_same_phase_c_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_same_phase_c.CheckedChanged


        If Me.CB_same_phase_c.Checked = True Then
            Me.CB_all_the_same_phase.Checked = False
            Me.NUD_Dc_2.Value = Me.NUD_Dc_1.Value
            Me.NUD_Dc_3.Value = Me.NUD_Dc_1.Value
            Me.NUD_Dc_4.Value = Me.NUD_Dc_1.Value

            Me.NUD_Dc_2.Enabled = False
            Me.NUD_Dc_3.Enabled = False
            Me.NUD_Dc_4.Enabled = False
        Else
            Me.NUD_Dc_2.Enabled = True
            Me.NUD_Dc_3.Enabled = True
            Me.NUD_Dc_4.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Clearing the global tie here also re-enables D_SF_1, which the global tie had disabled, so
    ''' the scale-factor master becomes editable again.
    ''' </summary>
    Private Sub CB_same_phase_SF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_same_phase_SF.CheckedChanged


        If Me.CB_same_phase_SF.Checked = True Then
            Me.CB_all_the_same_phase.Checked = False
            Me.NUD_D_SF_2.Value = Me.NUD_D_SF_1.Value
            Me.NUD_D_SF_3.Value = Me.NUD_D_SF_1.Value
            Me.NUD_D_SF_4.Value = Me.NUD_D_SF_1.Value

            Me.NUD_D_SF_2.Enabled = False
            Me.NUD_D_SF_3.Enabled = False
            Me.NUD_D_SF_4.Enabled = False
        Else
            Me.NUD_D_SF_2.Enabled = True
            Me.NUD_D_SF_3.Enabled = True
            Me.NUD_D_SF_4.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for alpha; disabled controls still hold values, and Save reads them as they
    ''' are.
    ''' </summary>
    Private Sub CB_same_phase_alpha_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_same_phase_alpha.CheckedChanged


        If Me.CB_same_phase_alpha.Checked = True Then
            Me.CB_all_the_same_phase.Checked = False
            Me.NUD_Dalpha_2.Value = Me.NUD_Dalpha_1.Value
            Me.NUD_Dalpha_3.Value = Me.NUD_Dalpha_1.Value
            Me.NUD_Dalpha_4.Value = Me.NUD_Dalpha_1.Value

            Me.NUD_Dalpha_2.Enabled = False
            Me.NUD_Dalpha_3.Enabled = False
            Me.NUD_Dalpha_4.Enabled = False
        Else
            Me.NUD_Dalpha_2.Enabled = True
            Me.NUD_Dalpha_3.Enabled = True
            Me.NUD_Dalpha_4.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Same pattern for beta: clearing the global tie before disabling Dbeta_2-4 keeps them
    ''' disabled once the global handler has run.
    ''' </summary>
    Private Sub CB_same_phase_beta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_same_phase_beta.CheckedChanged

        If Me.CB_same_phase_beta.Checked = True Then
            Me.CB_all_the_same_phase.Checked = False
            Me.NUD_Dbeta_2.Value = Me.NUD_Dbeta_1.Value
            Me.NUD_Dbeta_3.Value = Me.NUD_Dbeta_1.Value
            Me.NUD_Dbeta_4.Value = Me.NUD_Dbeta_1.Value

            Me.NUD_Dbeta_2.Enabled = False
            Me.NUD_Dbeta_3.Enabled = False
            Me.NUD_Dbeta_4.Enabled = False
        Else
            Me.NUD_Dbeta_2.Enabled = True
            Me.NUD_Dbeta_3.Enabled = True
            Me.NUD_Dbeta_4.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for gamma; unchecking only re-enables the fields and leaves the copied values
    ''' in place.
    ''' </summary>
    Private Sub CB_same_phase_gamma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_same_phase_gamma.CheckedChanged

        If Me.CB_same_phase_gamma.Checked = True Then
            Me.CB_all_the_same_phase.Checked = False
            Me.NUD_Dgamma_2.Value = Me.NUD_Dgamma_1.Value
            Me.NUD_Dgamma_3.Value = Me.NUD_Dgamma_1.Value
            Me.NUD_Dgamma_4.Value = Me.NUD_Dgamma_1.Value

            Me.NUD_Dgamma_2.Enabled = False
            Me.NUD_Dgamma_3.Enabled = False
            Me.NUD_Dgamma_4.Enabled = False
        Else
            Me.NUD_Dgamma_2.Enabled = True
            Me.NUD_Dgamma_3.Enabled = True
            Me.NUD_Dgamma_4.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Checking this box disables 27 fields, leaving only Da_1 editable as the master. It copies no
    ''' values and leaves the per-parameter boxes as they are; the copying happens when Da_1 changes
    ''' or on Save.
    ''' </summary>
    Private Sub CB_all_the_same_phase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_all_the_same_phase.CheckedChanged

        If CB_all_the_same_phase.Checked = True Then


            NUD_Da_2.Enabled = False
            NUD_Da_3.Enabled = False
            NUD_Da_4.Enabled = False
            NUD_Db_1.Enabled = False
            NUD_Db_2.Enabled = False
            NUD_Db_3.Enabled = False
            NUD_Db_4.Enabled = False
            NUD_Dc_1.Enabled = False
            NUD_Dc_2.Enabled = False
            NUD_Dc_3.Enabled = False
            NUD_Dc_4.Enabled = False
            NUD_Dalpha_1.Enabled = False
            NUD_Dalpha_2.Enabled = False
            NUD_Dalpha_3.Enabled = False
            NUD_Dalpha_4.Enabled = False
            NUD_Dgamma_1.Enabled = False
            NUD_Dgamma_2.Enabled = False
            NUD_Dgamma_3.Enabled = False
            NUD_Dgamma_4.Enabled = False
            NUD_Dbeta_1.Enabled = False
            NUD_Dbeta_2.Enabled = False
            NUD_Dbeta_3.Enabled = False
            NUD_Dbeta_4.Enabled = False

            NUD_D_SF_1.Enabled = False
            NUD_D_SF_2.Enabled = False
            NUD_D_SF_3.Enabled = False
            NUD_D_SF_4.Enabled = False
        Else
            NUD_Da_2.Enabled = True
            NUD_Da_3.Enabled = True
            NUD_Da_4.Enabled = True
            NUD_Db_1.Enabled = True
            NUD_Db_2.Enabled = True
            NUD_Db_3.Enabled = True
            NUD_Db_4.Enabled = True
            NUD_Dc_1.Enabled = True
            NUD_Dc_2.Enabled = True
            NUD_Dc_3.Enabled = True
            NUD_Dc_4.Enabled = True
            NUD_Dalpha_1.Enabled = True
            NUD_Dalpha_2.Enabled = True
            NUD_Dalpha_3.Enabled = True
            NUD_Dalpha_4.Enabled = True
            NUD_Dgamma_1.Enabled = True
            NUD_Dgamma_2.Enabled = True
            NUD_Dgamma_3.Enabled = True
            NUD_Dgamma_4.Enabled = True
            NUD_Dbeta_1.Enabled = True
            NUD_Dbeta_2.Enabled = True
            NUD_Dbeta_3.Enabled = True
            NUD_Dbeta_4.Enabled = True

            NUD_D_SF_1.Enabled = True
            NUD_D_SF_2.Enabled = True
            NUD_D_SF_3.Enabled = True
            NUD_D_SF_4.Enabled = True
        End If


    End Sub

End Class

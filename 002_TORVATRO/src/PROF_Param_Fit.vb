' Fills a fitting-parameter dialog from the currently marked scan of lo_PROF and keeps its lattice
' controls consistent. On load the form hides Panel14, fixes its width and calls
' Claque_dans_les_NUD. That method copies the scan's loop counts, precision, wavelengths,
' per-phase lattice deltas and per-peak FWHM and intensity deltas into numbered NumericUpDown
' controls. It then shows only as many phase and peak panels as the scan holds. Enable_Phase ties
' one phase's lattice controls together according to a crystal-system name, and Panel1's two mouse
' handlers share the cursor offset in leX and leY so the window can be dragged by that panel.
Imports TensileTest
Imports Accord.Math
Imports System.Windows.Media.Media3D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System
Imports Microsoft.Win32.SafeHandles

Partial Public Class PROF_Param_Fit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records where the cursor sits relative to the form's top-left corner, in screen coordinates,
    ''' so MouseMove can keep that same offset while dragging.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Moves the form while the left button is held: subtracting the stored offset from the current
    ''' cursor position keeps the grab point under the cursor. Example: with the form at (100,50)
    ''' and a press at (130,60), the offset is (30,10); moving the cursor to (200,90) places the
    ''' form at (170,80).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PROF_Param_Fit_Load(sender As Object, e As EventArgs)

        ' Load hides Panel14 and fixes the width at 777 pixels, then fills every control from the
        ' marked scan.
        Panel14.Visible = False
        Me.Width = 777
        Claque_dans_les_NUD()


    End Sub

    ''' <summary>
    ''' Reads the marked scan and writes its fit settings into the form. Assigning a NumericUpDown
    ''' Value outside that control's Minimum to Maximum range throws ArgumentOutOfRangeException, so
    ''' the designer ranges must cover the stored values.
    ''' </summary>
    Sub Claque_dans_les_NUD()

        ' le_peak starts at -1 so the first increment in the peak loop yields index 0. After the
        ' loops it holds the total peak count minus one, and it stays -1 when the scan has no
        ' peaks.
        Dim le_peak As Integer = -1

        Dim le_nb_phase As Integer 'nb phases à fitter
        ' le_scan_marque is 1-based, hence the -1 on every access to les_scans, khi and phi.
        le_nb_phase = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1).Fit_nb_phase

        ' The checkbox mirrors which fitting executable is configured. The string match is exact
        ' and case-sensitive, and any other name leaves the checkbox as it was.
        Select Case PROFILES.prof_Nom_Fit_exe
            Case Is = "Lect_JTEX.exe"
                CB_use_old_fit_routine.Checked = True
            Case Is = "lect_intel.exe"
                CB_use_old_fit_routine.Checked = False
        End Select

        With lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
            NUD_Nb_Loops.Value = .Fit_Loops
            NUD_Nb_calls.Value = .Fit_Nb_Calls
            NUD_Nb_Big_Loops.Value = .Fit_Big_Loops

            NUD_Precision.Value = .Fit_precision

            NUD_Param_Lambda.Value = .Long_Onde_Moy
            NUD_Param_Long_Onde_K1.Value = .Long_Onde_Ka1
            NUD_Param_Long_Onde_K2.Value = .Long_Onde_Ka2
            NUD_Param_Long_Onde_Ratio.Value = .Ratio_Long_Onde

            ' Only phases 0 to 3 have delta controls, so a phase index of 4 or more matches no
            ' Case and is skipped. A count of zero or less runs no iteration.
            For le_test_loop_phase = 0 To .Fit_nb_phase - 1
                Select Case le_test_loop_phase
                    Case Is = 0
                        NUD_Da_1.Value = .fit_delta_param_a(0)
                        NUD_Db_1.Value = .fit_delta_param_b(0)
                        NUD_Dc_1.Value = .fit_delta_param_c(0)
                        NUD_Dalpha_1.Value = .fit_delta_param_alpha(0)
                        NUD_Dbeta_1.Value = .fit_delta_param_beta(0)
                        NUD_Dgamma_1.Value = .fit_delta_param_gamma(0)
                        NUD_D_SF_1.Value = .fit_delta_fact_form(0)
                    Case Is = 1
                        NUD_Da_2.Value = .fit_delta_param_a(1)
                        NUD_Db_2.Value = .fit_delta_param_b(1)
                        NUD_Dc_2.Value = .fit_delta_param_c(1)
                        NUD_Dalpha_2.Value = .fit_delta_param_alpha(1)
                        NUD_Dbeta_2.Value = .fit_delta_param_beta(1)
                        NUD_Dgamma_2.Value = .fit_delta_param_gamma(1)
                        NUD_D_SF_2.Value = .fit_delta_fact_form(1)
                    Case Is = 2
                        NUD_Da_3.Value = .fit_delta_param_a(2)
                        NUD_Db_3.Value = .fit_delta_param_b(2)
                        NUD_Dc_3.Value = .fit_delta_param_c(2)
                        NUD_Dalpha_3.Value = .fit_delta_param_alpha(2)
                        NUD_Dbeta_3.Value = .fit_delta_param_beta(2)
                        NUD_Dgamma_3.Value = .fit_delta_param_gamma(2)
                        NUD_D_SF_3.Value = .fit_delta_fact_form(2)
                    Case Is = 3
                        NUD_Da_4.Value = .fit_delta_param_a(3)
                        NUD_Db_4.Value = .fit_delta_param_b(3)
                        NUD_Dc_4.Value = .fit_delta_param_c(3)
                        NUD_Dalpha_4.Value = .fit_delta_param_alpha(3)
                        NUD_Dbeta_4.Value = .fit_delta_param_beta(3)
                        NUD_Dgamma_4.Value = .fit_delta_param_gamma(3)
                        NUD_D_SF_4.Value = .fit_delta_fact_form(3)
                End Select
            Next

            ' All four phase groups are made visible first and the surplus ones hidden afterwards,
            ' so the result depends only on Fit_nb_phase and not on earlier visibility.
            Flow_prof_adv_ph_1.Visible = True
            Flow_prof_adv_ph_2.Visible = True
            Flow_prof_adv_ph_3.Visible = True
            Flow_prof_adv_ph_4.Visible = True

            ' Example: Fit_nb_phase = 2 leaves groups 1 and 2 visible. A count of 0, a negative
            ' count or anything above 4 falls to Case Else and hides all four groups.
            Select Case .Fit_nb_phase
                Case Is = 1
                    Flow_prof_adv_ph_2.Visible = False
                    Flow_prof_adv_ph_3.Visible = False
                    Flow_prof_adv_ph_4.Visible = False
                Case Is = 2
                    Flow_prof_adv_ph_3.Visible = False
                    Flow_prof_adv_ph_4.Visible = False
                Case Is = 3
                    Flow_prof_adv_ph_4.Visible = False
                Case Is = 4
                    ''RAS
                Case Else
                    Flow_prof_adv_ph_1.Visible = False
                    Flow_prof_adv_ph_2.Visible = False
                    Flow_prof_adv_ph_3.Visible = False
                    Flow_prof_adv_ph_4.Visible = False
            End Select

            le_peak = -1
            ' Peaks are numbered across phases in order. With two phases of 3 and 2 planes, phase
            ' 1's planes take indices 0 to 2 and phase 2's take 3 and 4.
            For le_test_loop_phase = 0 To .Fit_nb_phase - 1
                For le_test_loop_plan = 0 To .Fit_nb_planParPhase(le_test_loop_phase) - 1
                    le_peak += 1

                    ' Peak indices 0 to 9 map to the ten numbered FWHM, intensity and label
                    ' controls. Later peaks still advance le_peak but are written nowhere.
                    Select Case le_peak
                        Case Is = 0
                            NUD_Delta_FWHM_0.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_0.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            ' The label joins hkl components 0, 1 and 3 without separators, then
                            ' adds " _" and the 1-based phase number; components 1, 1 and 0 in the
                            ' first phase give "(110) _1".
                            Lbl_hkl_0.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 1
                            NUD_Delta_FWHM_1.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_1.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_1.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 2
                            NUD_Delta_FWHM_2.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_2.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_2.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 3
                            NUD_Delta_FWHM_3.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_3.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_3.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 4
                            NUD_Delta_FWHM_4.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_4.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_4.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 5
                            NUD_Delta_FWHM_5.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_5.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_5.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 6
                            NUD_Delta_FWHM_6.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_6.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_6.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 7
                            NUD_Delta_FWHM_7.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_7.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_7.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 8
                            NUD_Delta_FWHM_8.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_8.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_8.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString
                        Case Is = 9
                            NUD_Delta_FWHM_9.Value = .fit_delta_FWHM(le_test_loop_phase, le_test_loop_plan)
                            NUD_Delta_Intens_9.Value = .fit_delta_intens(le_test_loop_phase, le_test_loop_plan)
                            Lbl_hkl_9.Text = "(" + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 0).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 1).ToString + .Fit_hkl(le_test_loop_phase, le_test_loop_plan, 3).ToString + ") _" + (le_test_loop_phase + 1).ToString


                    End Select

                Next
            Next

        End With


        ' The ten peak panels follow the same show-then-hide pattern; le_peak = 4 (five peaks)
        ' keeps Pan_0 to Pan_4 visible.
        Pan_0.Visible = True
        Pan_1.Visible = True
        Pan_2.Visible = True
        Pan_3.Visible = True
        Pan_4.Visible = True
        Pan_5.Visible = True
        Pan_6.Visible = True
        Pan_7.Visible = True
        Pan_8.Visible = True
        Pan_9.Visible = True

        ' An le_peak of -1 (no peaks) or above 9 (more than ten peaks) reaches Case Else and hides
        ' every peak panel.
        Select Case le_peak
            Case Is = 0
                Pan_1.Visible = False
                Pan_2.Visible = False
                Pan_3.Visible = False
                Pan_4.Visible = False
                Pan_5.Visible = False
                Pan_6.Visible = False
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 1
                Pan_2.Visible = False
                Pan_3.Visible = False
                Pan_4.Visible = False
                Pan_5.Visible = False
                Pan_6.Visible = False
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 2
                Pan_3.Visible = False
                Pan_4.Visible = False
                Pan_5.Visible = False
                Pan_6.Visible = False
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 3
                Pan_4.Visible = False
                Pan_5.Visible = False
                Pan_6.Visible = False
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 4
                Pan_5.Visible = False
                Pan_6.Visible = False
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 5
                Pan_6.Visible = False
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 6
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 7
                Pan_8.Visible = False
                Pan_9.Visible = False
            Case Is = 8
                Pan_9.Visible = False
            Case Is = 9
                ''rien à cacher
            Case Else
                Pan_0.Visible = False
                Pan_1.Visible = False
                Pan_2.Visible = False
                Pan_3.Visible = False
                Pan_4.Visible = False
                Pan_5.Visible = False
                Pan_6.Visible = False
                Pan_7.Visible = False
                Pan_8.Visible = False
                Pan_9.Visible = False
        End Select

        ' The header shows the 1-based scan number with khi and phi rounded to two decimals; a khi
        ' of 12.3456 appears as 12.35.
        Lbl_le_scan_marque.Text = "# Scan " + lo_PROF.le_scan_marque.ToString + ", khi = " + Math.Round(CDbl(lo_PROF.khi(lo_PROF.le_scan_marque - 1)), 2).ToString + "°, phi = " + Math.Round(CDbl(lo_PROF.phi(lo_PROF.le_scan_marque - 1)), 2).ToString + "°"
        ' le_peak + 1 is the total peak count, including peaks beyond the ten panels shown; it
        ' reads 0 when the scan has none.
        lbl_prof_adv_peaks.Text = "Nb. Of Peaks: " + (le_peak + 1).ToString
        lbl_nbphase_adv.Text = "Nb. Of Phases: " + lo_PROF.les_scans(lo_PROF.le_scan_marque - 1).Fit_nb_phase.ToString

    End Sub

    ''' <summary>
    ''' Applies a crystal-system constraint to one phase's six lattice controls and their six delta
    ''' controls. Everything is re-enabled first. Parameters fixed by the symmetry then get their
    ''' values forced, and both the value control and its delta control are disabled.
    ''' </summary>
    Private Sub Enable_Phase(la_sym As String, nud_aa As NumericUpDown, nud_bb As NumericUpDown, nud_cc As NumericUpDown, nud_al As NumericUpDown, nud_be As NumericUpDown, nud_ga As NumericUpDown, nud_Da As NumericUpDown, nud_Db As NumericUpDown, nud_Dc As NumericUpDown, nud_Dl As NumericUpDown, nud_De As NumericUpDown, nud_Dg As NumericUpDown, nud_SF As NumericUpDown, nud_DF As NumericUpDown)
        ' Without this re-enabling step, controls disabled by an earlier call would stay locked.
        ' With it, switching from a stricter system, for example from Cubic to Orthorhombic, frees
        ' b and c again.
        nud_aa.Enabled = True
        nud_bb.Enabled = True
        nud_cc.Enabled = True
        nud_al.Enabled = True
        nud_be.Enabled = True
        nud_ga.Enabled = True

        ' The a-delta control stays enabled under every system, since a is never tied to another
        ' parameter here.
        nud_Da.Enabled = True
        nud_Db.Enabled = True
        nud_Dc.Enabled = True
        nud_Dl.Enabled = True
        nud_De.Enabled = True
        nud_Dg.Enabled = True

        ' The match is exact and case-sensitive. "Triclinic" and any unrecognised name leave all
        ' twelve controls enabled and their values untouched.
        Select Case la_sym
            ' Cubic: b and c copy a and all three angles become 90, so only a and its delta remain
            ' editable.
            Case Is = "Cubic"

                nud_bb.Value = nud_aa.Value
                nud_cc.Value = nud_aa.Value
                ' Forcing 90 requires each angle control's range to include 90, otherwise the
                ' assignment throws. A changed Value also raises that control's ValueChanged event
                ' before it is disabled.
                nud_al.Value = 90
                nud_be.Value = 90
                nud_ga.Value = 90


                nud_bb.Enabled = False
                nud_cc.Enabled = False
                nud_al.Enabled = False
                nud_be.Enabled = False
                nud_ga.Enabled = False

                nud_Db.Enabled = False
                nud_Dc.Enabled = False
                nud_Dl.Enabled = False
                nud_De.Enabled = False
                nud_Dg.Enabled = False

            ' Hexagonal: b copies a, alpha and beta become 90 and gamma becomes 120, leaving a and
            ' c with their deltas editable.
            Case Is = "Hexagonal"
                nud_bb.Value = nud_aa.Value
                nud_al.Value = 90
                nud_be.Value = 90
                nud_ga.Value = 120

                nud_bb.Enabled = False
                nud_al.Enabled = False
                nud_be.Enabled = False
                nud_ga.Enabled = False

                nud_Db.Enabled = False
                nud_Dl.Enabled = False
                nud_De.Enabled = False
                nud_Dg.Enabled = False

            ' Tetragonal locks the same controls as Hexagonal, but gamma is forced to 90 instead
            ' of 120.
            Case Is = "Tetragonal"

                nud_bb.Value = nud_aa.Value
                nud_al.Value = 90
                nud_be.Value = 90
                nud_ga.Value = 90

                nud_bb.Enabled = False
                nud_al.Enabled = False
                nud_be.Enabled = False
                nud_ga.Enabled = False

                nud_Db.Enabled = False
                nud_Dl.Enabled = False
                nud_De.Enabled = False
                nud_Dg.Enabled = False

            ' Orthorhombic: the three edges stay free, while all three angles are fixed at 90 and
            ' their deltas are disabled.
            Case Is = "Orthorhombic"

                nud_al.Value = 90
                nud_be.Value = 90
                nud_ga.Value = 90

                nud_al.Enabled = False
                nud_be.Enabled = False
                nud_ga.Enabled = False

                nud_Dl.Enabled = False
                nud_De.Enabled = False
                nud_Dg.Enabled = False

            ' Monoclinic keeps beta free alongside the three edges; only alpha and gamma are
            ' forced to 90 and locked with their deltas.
            Case Is = "Monoclinic"

                nud_al.Value = 90
                nud_ga.Value = 90

                nud_al.Enabled = False
                nud_ga.Enabled = False

                nud_Dl.Enabled = False
                nud_Dg.Enabled = False
            Case Is = "Triclinic"
                ''default
            Case Else

        End Select

    End Sub

End Class

' Copies the fit settings of one scan from lo_PROF into the PROFILES form's controls: the region
' of interest, up to five background intervals, the lattice values of up to four phases and up to
' ten peak rows. One routine does all of it while Prof_Initialisation is held True, and it puts
' the caller's value back at the end. Data flows from the selected scan's arrays into
' NumericUpDown values, labels and tooltips. The only values written back into the scan are the
' corrected ROI bounds, the clamped scan number and a rebuilt Code_Phase array. Code_Phase is
' built from the crystal-system labels before each peak angle is computed, so those labels must
' already hold their text when this runs.
Imports System.IO
Imports System.Convert
Imports System.Math
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Math.Optimization

Imports TORVATRO.ModulepublicDeclarations

Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

#Region "Gestion file sys"

    ''' <summary>
    ''' Fills the form from the marked scan in a fixed order: ROI limits and values, background
    ''' panels, phase rows, crystal codes, then peak rows. When lo_PROF is Nothing, only the flag
    ''' save and restore happen.
    ''' </summary>
    Private Sub PROF_Ecriture_Fit_Param()
        ' After it is set to -1 further down, this counts peak rows across all phases and picks
        ' which of the ten peak panels a plane goes to; it does not count phases.
        Dim scan_Nb_phases As Integer
        Dim p As Integer
        Dim Count_phases As Integer
        ' Starts at 0 and counts only background entries whose start index is at least 1 and whose
        ' end index is above 1.
        Dim nb_interval_bkg As Integer

        ' Keeps the caller's flag so it can be put back at the end; a nested call that finds the
        ' flag already True leaves it True when it returns.
        Dim Bool_Init As Boolean = Prof_Initialisation
        ' Setting NumericUpDown.Value raises ValueChanged synchronously, so any handler run during
        ' the assignments below sees this flag as True.
        Prof_Initialisation = True

        If lo_PROF IsNot Nothing Then
        With lo_PROF

            ' Clamps the 1-based marked scan number into 1..Nb_Scans and stores it back, e.g. 0
            ' becomes 1, and 7 with five scans becomes 5; the With below subtracts 1 to index
            ' les_scans.
            .le_scan_marque = Math.Max(1, .le_scan_marque)
            .le_scan_marque = Math.Min(.Nb_Scans, .le_scan_marque)
            With .les_scans(.le_scan_marque - 1)
                ' ROI and background controls are refreshed only when there is more than one zone;
                ' otherwise they keep what they showed, and the ROI_deb and ROI_fin tested against
                ' peak angles are used as stored.
                If lo_PROF.NB_Zones > 1 Then
                    ' Minimum and Maximum are set before Value is assigned because a NumericUpDown
                    ' throws when Value falls outside its limits.
                    NUD_Interest_min.Minimum = CDec(Accord.Math.Matrix.Min(.Deux_theta))
                    NUD_Interest_min.Maximum = CDec(Accord.Math.Matrix.Max(.Deux_theta))

                    ' A start outside the scan's angle range is reset to the lowest angle and
                    ' stored back in the scan: with 2θ running from 20 to 80, a stored start of 10
                    ' becomes 20.
                    If .ROI_deb < NUD_Interest_min.Minimum Or .ROI_deb > NUD_Interest_min.Maximum Then
                        .ROI_deb = CSng(NUD_Interest_min.Minimum)
                    End If
                    NUD_Interest_min.Value = CDec(.ROI_deb)

                    ' The end control takes the same limits as the start control, so both span the
                    ' whole scan.
                    NUD_Interest_max.Minimum = NUD_Interest_min.Minimum
                    NUD_Interest_max.Maximum = NUD_Interest_min.Maximum
                    ' An end outside the range is moved to the highest angle and stored back: for
                    ' the same scan, 95 becomes 80.
                    If .ROI_fin < NUD_Interest_max.Minimum Or .ROI_fin > NUD_Interest_max.Maximum Then
                        .ROI_fin = CSng(NUD_Interest_max.Maximum)
                    End If
                    NUD_Interest_max.Value = CDec(.ROI_fin)

                    ' Background controls are touched only when a background type is set and at
                    ' least one interval is stored; otherwise the degree, count and panels keep
                    ' their current state.
                    If .BkGd_type > 0 And .BkGd_zones_debut.Count > 0 Then
                        For i = 0 To .BkGd_zones_debut.Count - 1 'ajout pour bug rencontré lors de la recopie des patterns, et pour certains fichiers
                            ' Start at least 1 and end at least 2; for instance (0,0) or (3,1) is
                            ' not counted.
                            If .BkGd_zones_debut(i) >= 1 And .BkGd_zones_fin(i) > 1 Then
                                nb_interval_bkg = nb_interval_bkg + 1
                            End If
                        Next
                        ' Panels are filled in order from the usable entries only. Only five
                        ' panels exist, so a count above five still sets
                        ' NUD_interval_bgd but shows no extra panels.
                        Dim n_bkg As Integer = -1
                        ' The skip test here is the exact negation of the counting test above, so
                        ' the panels filled match nb_interval_bkg up to the fifth.
                        For i = 0 To .BkGd_zones_debut.Count - 1
                            If .BkGd_zones_debut(i) < 1 Or .BkGd_zones_fin(i) <= 1 Then Continue For
                            ' n_bkg counts usable entries only, so a skipped entry leaves no gap:
                            ' entries (0,0) then (4,20) put the second one into panel 0.
                            n_bkg = n_bkg + 1
                            Select Case n_bkg
                                Case 0
                                    pan_bg_0.Visible = True
                                    ' Zone bounds are 1-based indices into Deux_theta, hence the
                                    ' -1: a start index of 4 shows Deux_theta(3), the fourth angle
                                    ' of the scan.
                                    NUD_bgd_sta_0.Value = CDec(.Deux_theta(.BkGd_zones_debut(i) - 1))
                                    NUD_bgd_end_0.Value = CDec(.Deux_theta(.BkGd_zones_fin(i) - 1))
                                Case 1
                                    pan_bg_1.Visible = True
                                    NUD_bgd_sta_1.Value = CDec(.Deux_theta(.BkGd_zones_debut(i) - 1))
                                    NUD_bgd_end_1.Value = CDec(.Deux_theta(.BkGd_zones_fin(i) - 1))
                                Case 2
                                    pan_bg_2.Visible = True
                                    NUD_bgd_sta_2.Value = CDec(.Deux_theta(.BkGd_zones_debut(i) - 1))
                                    NUD_bgd_end_2.Value = CDec(.Deux_theta(.BkGd_zones_fin(i) - 1))
                                Case 3
                                    pan_bg_3.Visible = True
                                    NUD_bgd_sta_3.Value = CDec(.Deux_theta(.BkGd_zones_debut(i) - 1))
                                    NUD_bgd_end_3.Value = CDec(.Deux_theta(.BkGd_zones_fin(i) - 1))
                                Case 4
                                    pan_bg_4.Visible = True
                                    NUD_bgd_sta_4.Value = CDec(.Deux_theta(.BkGd_zones_debut(i) - 1))
                                    NUD_bgd_end_4.Value = CDec(.Deux_theta(.BkGd_zones_fin(i) - 1))
                            End Select
                        Next
                        ' The degree is copied without a check; it must lie within the control's
                        ' limits like every other value set here.
                        NUD_degree.Value = CDec(.BkGd_degree)
                        ' The count written here is the number of usable entries, computed by the
                        ' first loop, not the number of panels shown.
                        NUD_interval_bgd.Value = CDec(nb_interval_bkg)
                    End If
                End If

                ' One block of controls per phase, for indices 0 to 3; each index above 3 has no
                ' controls and shows one message box, while the loop carries on with the next
                ' index.
                For p = 0 To .Fit_nb_phase - 1
                    Select Case p
                        Case 0

                            ' Lattice values and the form factor are copied straight from the
                            ' scan's per-phase arrays.
                            NUD_a_1.Value = CDec(.Fit_param_a(p))
                            NUD_b_1.Value = CDec(.Fit_param_b(p))
                            NUD_c_1.Value = CDec(.Fit_param_c(p))
                            NUD_alpha_1.Value = CDec(.Fit_param_alpha(p))
                            NUD_beta_1.Value = CDec(.Fit_param_beta(p))
                            NUD_gamma_1.Value = CDec(.Fit_param_gamma(p))
                            NUD_SF_1.Value = CDec(.Fit_fact_form(p))
                            Lbl_Nom_Phase_1.Text = lo_PROF.les_Phases(p).Nom

                            ' Calcul_dtheta gets the phase object and the mean wavelength divided
                            ' by 10, the same scaling passed to Dtheta for the peak angles below.
                            Detect2D.Calcul_dtheta(lo_PROF.les_Phases(p), CSng(lo_PROF.Long_Onde_Moy) / 10)

                            ' The name label's tooltip shows the phase's information text.
                            ToolTip1.SetToolTip(Lbl_Nom_Phase_1, lo_PROF.les_Phases(p).Phase_infos_ToolTip)

                        Case 1

                            NUD_a_2.Value = CDec(.Fit_param_a(p))
                            NUD_b_2.Value = CDec(.Fit_param_b(p))
                            NUD_c_2.Value = CDec(.Fit_param_c(p))
                            NUD_alpha_2.Value = CDec(.Fit_param_alpha(p))
                            NUD_beta_2.Value = CDec(.Fit_param_beta(p))
                            NUD_gamma_2.Value = CDec(.Fit_param_gamma(p))
                            NUD_SF_2.Value = CDec(.Fit_fact_form(p))
                            Lbl_Nom_Phase_2.Text = lo_PROF.les_Phases(p).Nom
                            Detect2D.Calcul_dtheta(lo_PROF.les_Phases(p), CSng(lo_PROF.Long_Onde_Moy) / 10)
                            ToolTip1.SetToolTip(Lbl_Nom_Phase_2, lo_PROF.les_Phases(p).Phase_infos_ToolTip)
                        Case 2
                            NUD_a_3.Value = CDec(.Fit_param_a(p))
                            NUD_b_3.Value = CDec(.Fit_param_b(p))
                            NUD_c_3.Value = CDec(.Fit_param_c(p))
                            NUD_alpha_3.Value = CDec(.Fit_param_alpha(p))
                            NUD_beta_3.Value = CDec(.Fit_param_beta(p))
                            NUD_gamma_3.Value = CDec(.Fit_param_gamma(p))
                            NUD_SF_3.Value = CDec(.Fit_fact_form(p))
                            Lbl_Nom_Phase_3.Text = lo_PROF.les_Phases(p).Nom
                            Detect2D.Calcul_dtheta(lo_PROF.les_Phases(p), CSng(lo_PROF.Long_Onde_Moy) / 10)
                            ToolTip1.SetToolTip(Lbl_Nom_Phase_3, lo_PROF.les_Phases(p).Phase_infos_ToolTip)

                        Case 3
                            NUD_a_4.Value = CDec(.Fit_param_a(p))
                            NUD_b_4.Value = CDec(.Fit_param_b(p))
                            NUD_c_4.Value = CDec(.Fit_param_c(p))
                            NUD_alpha_4.Value = CDec(.Fit_param_alpha(p))
                            NUD_beta_4.Value = CDec(.Fit_param_beta(p))
                            NUD_gamma_4.Value = CDec(.Fit_param_gamma(p))
                            NUD_SF_4.Value = CDec(.Fit_fact_form(p))
                            Lbl_Nom_Phase_4.Text = lo_PROF.les_Phases(p).Nom
                            Detect2D.Calcul_dtheta(lo_PROF.les_Phases(p), CSng(lo_PROF.Long_Onde_Moy) / 10)
                            ToolTip1.SetToolTip(Lbl_Nom_Phase_4, lo_PROF.les_Phases(p).Phase_infos_ToolTip)
                        Case Else
                            MsgBox("Too much phases in the scan.")
                    End Select
                Next


                ' Starts at -1 so the first plane reached lands on row 0; it is not reset per
                ' phase, so rows run on across phases: with two planes in the first phase and
                ' three in the second, the second phase uses rows 2, 3 and 4.
                scan_Nb_phases = -1


                ' ReDim without Preserve gives a fresh zero-filled array sized to the phase count,
                ' so a phase whose label matches none of the six names below keeps code 0.
                ReDim .Code_Phase(.Fit_nb_phase - 1)

                ' Code_Phase for a phase is set in the same pass just before its plane loop,
                ' because Dtheta reads that code for every plane.
                For Count_phases = 0 To .Fit_nb_phase - 1
                    Select Case Count_phases
                        Case 0
                            ' Crystal-system label text maps to a code: Cubic 7, Hexagonal 6,
                            ' Tetragonal 5, Orthorhombic 3, Monoclinic 2, Triclinic 1.
                            If Lbl_Crystal_1.Text = "Cubic" Then : .Code_Phase(Count_phases) = 7
                            End If
                            If Lbl_Crystal_1.Text = "Hexagonal" Then : .Code_Phase(Count_phases) = 6
                            End If
                            If Lbl_Crystal_1.Text = "Tetragonal" Then : .Code_Phase(Count_phases) = 5
                            End If
                            If Lbl_Crystal_1.Text = "Orthorhombic" Then : .Code_Phase(Count_phases) = 3
                            End If
                            If Lbl_Crystal_1.Text = "Monoclinic" Then : .Code_Phase(Count_phases) = 2
                            End If
                            If Lbl_Crystal_1.Text = "Triclinic" Then : .Code_Phase(Count_phases) = 1
                            End If
                        ' The second phase uses the same mapping on its own label.
                        Case 1
                            If Lbl_Crystal_2.Text = "Cubic" Then : .Code_Phase(Count_phases) = 7
                            End If
                            If Lbl_Crystal_2.Text = "Hexagonal" Then : .Code_Phase(Count_phases) = 6
                            End If
                            If Lbl_Crystal_2.Text = "Tetragonal" Then : .Code_Phase(Count_phases) = 5
                            End If
                            If Lbl_Crystal_2.Text = "Orthorhombic" Then : .Code_Phase(Count_phases) = 3
                            End If
                            If Lbl_Crystal_2.Text = "Monoclinic" Then : .Code_Phase(Count_phases) = 2
                            End If
                            If Lbl_Crystal_2.Text = "Triclinic" Then : .Code_Phase(Count_phases) = 1
                            End If

                        Case 2
                            If Lbl_Crystal_3.Text = "Cubic" Then : .Code_Phase(Count_phases) = 7
                            End If
                            If Lbl_Crystal_3.Text = "Hexagonal" Then : .Code_Phase(Count_phases) = 6
                            End If
                            If Lbl_Crystal_3.Text = "Tetragonal" Then : .Code_Phase(Count_phases) = 5
                            End If
                            If Lbl_Crystal_3.Text = "Orthorhombic" Then : .Code_Phase(Count_phases) = 3
                            End If
                            If Lbl_Crystal_3.Text = "Monoclinic" Then : .Code_Phase(Count_phases) = 2
                            End If
                            If Lbl_Crystal_3.Text = "Triclinic" Then : .Code_Phase(Count_phases) = 1
                            End If


                        ' Only four crystal labels exist; for a fifth or later phase no case
                        ' matches and its code stays 0.
                        Case 3
                            If Lbl_Crystal_4.Text = "Cubic" Then : .Code_Phase(Count_phases) = 7
                            End If
                            If Lbl_Crystal_4.Text = "Hexagonal" Then : .Code_Phase(Count_phases) = 6
                            End If
                            If Lbl_Crystal_4.Text = "Tetragonal" Then : .Code_Phase(Count_phases) = 5
                            End If
                            If Lbl_Crystal_4.Text = "Orthorhombic" Then : .Code_Phase(Count_phases) = 3
                            End If
                            If Lbl_Crystal_4.Text = "Monoclinic" Then : .Code_Phase(Count_phases) = 2
                            End If
                            If Lbl_Crystal_4.Text = "Triclinic" Then : .Code_Phase(Count_phases) = 1
                            End If

                    End Select


                    ' Walks the planes stored for this phase; Fit_hkl, Fit_peak_deb, Fit_peak_fin,
                    ' Fit_intens and Fit_FWHM are all indexed by phase, then plane.
                    For i = 0 To .Fit_nb_planParPhase(Count_phases) - 1
                        ' The row number advances before the ROI test, so a plane outside the ROI
                        ' still uses up a row and that panel is left as it was: if the first of
                        ' three planes is outside, the other two go to rows 1 and 2.
                        scan_Nb_phases = scan_Nb_phases + 1
                        ' Angle from wavelength/10, the phase's six lattice values, its crystal
                        ' code and h, k, l; l is read from slot 3 of Fit_hkl's last dimension, and
                        ' slot 2 is not read here.
                        Dim DTH As Single = Dtheta(CSng(lo_PROF.Long_Onde_Moy / 10.0), .Fit_param_a(Count_phases), .Fit_param_b(Count_phases), .Fit_param_c(Count_phases), .Fit_param_alpha(Count_phases), .Fit_param_beta(Count_phases), .Fit_param_gamma(Count_phases), .Code_Phase(Count_phases), .Fit_hkl(Count_phases, i, 0), .Fit_hkl(Count_phases, i, 1), .Fit_hkl(Count_phases, i, 3))
                        ' Both comparisons are strict, so a peak lying exactly on ROI_deb or
                        ' ROI_fin gets no row.
                        If DTH > .ROI_deb And DTH < .ROI_fin Then
                            ' Only rows 0 to 9 have controls; row numbers from 10 on match no case
                            ' and those planes are not shown.
                            Select Case scan_Nb_phases
                                Case 0
                                    ' Panels are only switched on here; a panel made visible by an
                                    ' earlier call stays visible.
                                    Pan_0.Visible = True
                                    If Prof_Fit_OK Then
                                        ' Peak start and end are copied as stored, for either
                                        ' value of Prof_Fit_OK.
                                        NUD_pic_sta_0.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_0.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_0.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_0.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    ' h, k and l are shown from the same Fit_hkl slots used for
                                    ' the angle test.
                                    NUD_h_0.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_0.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_0.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    ' The phase number is shown 1-based: Count_phases 0 shows 1.
                                    NUD_Ph_0.Value = CDec(Count_phases + 1)
                                    ' Every row gets the Zone_Index of the selected scan, whatever
                                    ' its phase.
                                    NUD_Zone_0.Value = CDec(.Zone_Index)
                                    ' Intensity and FWHM pass through Borne_Nud with their target
                                    ' control before assignment, unlike the other fields, which
                                    ' are assigned directly.
                                    NUD_intens_0.Value = CDec(Borne_Nud(NUD_intens_0, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_0.Value = CDec(Borne_Nud(NUD_FWHM_0, .Fit_FWHM(Count_phases, i)))
                                Case 1
                                    ' Rows 1 to 9 repeat row 0 with their own panel and controls.
                                    Pan_1.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_1.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_1.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_1.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_1.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_1.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_1.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_1.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_1.Value = CDec(Count_phases + 1)
                                    NUD_Zone_1.Value = CDec(.Zone_Index)
                                    NUD_intens_1.Value = CDec(Borne_Nud(NUD_intens_1, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_1.Value = CDec(Borne_Nud(NUD_FWHM_1, .Fit_FWHM(Count_phases, i)))
                                Case 2
                                    Pan_2.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_2.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_2.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_2.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_2.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_2.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_2.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_2.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_2.Value = CDec(Count_phases + 1)
                                    NUD_Zone_2.Value = CDec(.Zone_Index)
                                    NUD_intens_2.Value = CDec(Borne_Nud(NUD_intens_2, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_2.Value = CDec(Borne_Nud(NUD_FWHM_2, .Fit_FWHM(Count_phases, i)))
                                Case 3
                                    Pan_3.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_3.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_3.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_3.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_3.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_3.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_3.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_3.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_3.Value = CDec(Count_phases + 1)
                                    NUD_Zone_3.Value = CDec(.Zone_Index)
                                    NUD_intens_3.Value = CDec(Borne_Nud(NUD_intens_3, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_3.Value = CDec(Borne_Nud(NUD_FWHM_3, .Fit_FWHM(Count_phases, i)))
                                Case 4
                                    Pan_4.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_4.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_4.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_4.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_4.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_4.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_4.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_4.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_4.Value = CDec(Count_phases + 1)
                                    NUD_Zone_4.Value = CDec(.Zone_Index)
                                    NUD_intens_4.Value = CDec(Borne_Nud(NUD_intens_4, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_4.Value = CDec(Borne_Nud(NUD_FWHM_4, .Fit_FWHM(Count_phases, i)))
                                Case 5
                                    Pan_5.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_5.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_5.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_5.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_5.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_5.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_5.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_5.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_5.Value = CDec(Count_phases + 1)
                                    NUD_Zone_5.Value = CDec(.Zone_Index)
                                    NUD_intens_5.Value = CDec(Borne_Nud(NUD_intens_5, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_5.Value = CDec(Borne_Nud(NUD_FWHM_5, .Fit_FWHM(Count_phases, i)))
                                Case 6
                                    Pan_6.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_6.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_6.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_6.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_6.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_6.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_6.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_6.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_6.Value = CDec(Count_phases + 1)
                                    NUD_Zone_6.Value = CDec(.Zone_Index)
                                    NUD_intens_6.Value = CDec(Borne_Nud(NUD_intens_6, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_6.Value = CDec(Borne_Nud(NUD_FWHM_6, .Fit_FWHM(Count_phases, i)))
                                Case 7
                                    Pan_7.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_7.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_7.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_7.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_7.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_7.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_7.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_7.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_7.Value = CDec(Count_phases + 1)
                                    NUD_Zone_7.Value = CDec(.Zone_Index)
                                    NUD_intens_7.Value = CDec(Borne_Nud(NUD_intens_7, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_7.Value = CDec(Borne_Nud(NUD_FWHM_7, .Fit_FWHM(Count_phases, i)))
                                Case 8
                                    Pan_8.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_8.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_8.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_8.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_8.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_8.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_8.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_8.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_8.Value = CDec(Count_phases + 1)
                                    NUD_Zone_8.Value = CDec(.Zone_Index)
                                    NUD_intens_8.Value = CDec(Borne_Nud(NUD_intens_8, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_8.Value = CDec(Borne_Nud(NUD_FWHM_8, .Fit_FWHM(Count_phases, i)))
                                Case 9
                                    Pan_9.Visible = True
                                    If Prof_Fit_OK Then
                                        NUD_pic_sta_9.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_9.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    Else
                                        NUD_pic_sta_9.Value = CDec(.Fit_peak_deb(Count_phases, i))
                                        NUD_pic_end_9.Value = CDec(.Fit_peak_fin(Count_phases, i))
                                    End If
                                    NUD_h_9.Value = CDec(.Fit_hkl(Count_phases, i, 0))
                                    NUD_k_9.Value = CDec(.Fit_hkl(Count_phases, i, 1))
                                    NUD_l_9.Value = CDec(.Fit_hkl(Count_phases, i, 3))
                                    NUD_Ph_9.Value = CDec(Count_phases + 1)
                                    NUD_Zone_9.Value = CDec(.Zone_Index)
                                    NUD_intens_9.Value = CDec(Borne_Nud(NUD_intens_9, .Fit_intens(Count_phases, i)))
                                    NUD_FWHM_9.Value = CDec(Borne_Nud(NUD_FWHM_9, .Fit_FWHM(Count_phases, i)))

                            End Select


                        End If

                    Next i
                Next Count_phases
            End With

        End With ' with parametres fits
        End If

        ' Restores the caller's flag; an exception raised above, such as an out-of-range Value,
        ' leaves this line unrun and the flag True.
        Prof_Initialisation = Bool_Init
    End Sub


#End Region

End Class

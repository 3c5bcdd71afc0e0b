' Computes the austenite fraction of a ferrite–austenite sample from a series of fitted
' diffraction scans, and provides chart helpers for the form. Calculate_Austenite reads form
' controls, checks the tube target and the two-phase fit of the scans, and decides which fitted
' phase is ferrite and which is austenite from the first scan's lattice parameters. It then fills
' per-scan theta, width and intensity arrays for both phases and computes raw and fitted intensity
' and volume ratios, shown as means in four labels. Gammln supplies the log-gamma used in the
' closed-form peak area, and the remaining methods style series, add callouts, report a min/max in
' a label and export the chart image.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports PureHDF
Imports PureHDF.Filters

Partial Public Class PROF_Austenite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the marker style of series la_serie from a name; "Star" maps to the six-pointed star,
    ''' and a name not listed leaves the series' current style unchanged.
    ''' </summary>
    Private Sub markertype(ByRef la_serie As Integer, ByRef le_texte As String, ByRef le_chart As DataVisualization.Charting.Chart)
        Select Case le_texte
            Case "Circle"
                le_chart.Series(la_serie).MarkerStyle = MarkerStyle.Circle
            Case "Cross"
                le_chart.Series(la_serie).MarkerStyle = MarkerStyle.Cross
            Case "Triangle"
                le_chart.Series(la_serie).MarkerStyle = MarkerStyle.Triangle
            Case "Square"
                le_chart.Series(la_serie).MarkerStyle = MarkerStyle.Square
            Case "Star"
                le_chart.Series(la_serie).MarkerStyle = MarkerStyle.Star6
            Case "Diamond"
                le_chart.Series(la_serie).MarkerStyle = MarkerStyle.Diamond
        End Select
    End Sub

    ''' <summary>
    ''' Adds a movable, selectable callout to the chart, anchored on data point leNumPoint of series
    ''' la_serie; the one colour drives text, dotted leader line and a background at alpha 64 of
    ''' 255, so the fill is about a quarter opaque.
    ''' </summary>
    Private Sub Mets_Une_Annotation(ByRef letext As String, ByRef leX As Single, ByRef leY As Single, ByRef leNumPoint As Integer, _
                ByRef lacouleur As Color, ByRef lafonttaille As Integer, ByRef la_serie As Integer, ByRef lechart As DataVisualization.Charting.Chart)

        Dim CA1 As New CalloutAnnotation
        CA1.AnchorDataPoint = lechart.Series(la_serie).Points(leNumPoint)
        CA1.AnchorX = leX
        CA1.AnchorY = leY
        CA1.Text = letext
        CA1.BackColor = Color.FromArgb(64, lacouleur.R, lacouleur.G, lacouleur.B)
        CA1.ClipToChartArea = "Default"
        CA1.LineWidth = 1
        CA1.LineDashStyle = ChartDashStyle.Dot
        CA1.LineColor = lacouleur
        CA1.TextStyle = TextStyle.Default
        CA1.Font = New Font("Arial", lafonttaille, FontStyle.Bold)
        CA1.ForeColor = lacouleur

        CA1.AllowMoving = True
        CA1.AllowAnchorMoving = True
        CA1.AllowSelecting = True
        lechart.Annotations.Add(CA1)
    End Sub

    ''' <summary>
    ''' Writes into le_label the largest and smallest y value with the x value at the same index.
    ''' Strict comparisons keep the first index on ties, and the indices start at 0, so an extreme
    ''' at element 0 is reported correctly. Example: y = {3, 7, 1}, x = {10, 20, 30} gives "Max = 7
    ''' at 20" and "Min = 1 at 30", with formats and units applied. An empty y array fails on the
    ''' first read, and x must be at least as long as y.
    ''' </summary>
    Private Sub max_min_loc(ByRef le_label As Label, ByRef valeurs_x() As Single, ByRef valeurs_y() As Single, _
     ByRef texte_x As String, ByRef texte_y As String, ByRef unit_x As String, ByRef unit_y As String, _
                                                    ByRef Format_X As String, ByRef Format_Y As String)
        Dim leMax As Single
        Dim leMin As Single
        Dim locmax As Integer
        Dim locmin As Integer

        leMax = valeurs_y(0)
        leMin = valeurs_y(0)

        For id = 0 To valeurs_y.GetLength(0) - 1
            If leMax < valeurs_y(id) Then
                leMax = valeurs_y(id)
                locmax = id
            End If

            If leMin > valeurs_y(id) Then
                leMin = valeurs_y(id)
                locmin = id
            End If

        Next

        Dim txt_Min As String
        Dim txt_Max As String
        ' With no x caption the text reads "at value", otherwise "at caption = value"; only the
        ' max part is prefixed with the y caption.
        If texte_x = "" Then
            txt_Max = texte_y & ": Max = " & leMax.ToString(Format_Y) & unit_y & " at " & valeurs_x(locmax).ToString(Format_X) & unit_x
            txt_Min = "Min = " & leMin.ToString(Format_Y) & unit_y & " at " & valeurs_x(locmin).ToString(Format_X) & unit_x
        Else
            txt_Max = texte_y & ": Max = " & leMax.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(locmax).ToString(Format_X) & unit_x
            txt_Min = "Min = " & leMin.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(locmin).ToString(Format_X) & unit_x
        End If

        le_label.Text = txt_Max & "  _  " & txt_Min

        le_label.Visible = True

    End Sub


    ''' <summary>
    ''' Calculate_Austenite_OK stays False on every early exit and becomes True only after the four
    ''' mean labels are filled, so it shows whether the ratio and strain arrays hold a complete
    ''' result.
    ''' </summary>
    Private Sub Calculate_Austenite()
        Calculate_Austenite_OK = False
        Dim R_Ferr As Single
        Dim R_gamma As Single
        ' Detector distance, spiral correction and angle range go into Le_strain_Ferr only; the
        ' austenite pass below reuses this distance. R_Ferr and R_gamma weight the two intensities
        ' in the volume ratios.
        With Le_strain_Ferr
            R_Ferr = Nud_R_Ferrite.Value
            R_gamma = Nud_R_Gamma.Value
            .Incidence_Angle = Nud_Incidence_angle.Value
            .Corr_Spirale = CB_Spiral_Correction.SelectedIndex
            .Alpha_deb = NUD_alpha_inf.Value
            .Alpha_fin = Nud_alpha_sup.Value
            .Distance_Detec_Sample = Nud_Distance_Detec_Sample.Value
        End With

        Dim An_Intens_Ferr As Single
        Dim An_Intens_Aust As Single
        Dim Intens_Raw_Ferr As Single
        Dim Intens_Raw_Aust As Single
        Dim la_moyenne As Single
        Dim id As Integer
        ' The check is case-insensitive and looks for "cr" anywhere in the target text; whatever
        ' the answer, the calculation continues past this block.
        If InStr(StrConv(lo_PROF.tube, vbLowerCase), "cr") <= 0 Then
            Dim msg As New MessageBox("The Xay target should be 'Cr', actual value is: " & lo_PROF.tube, True, False, "info")
            Dim Reponse As DialogResult = msg.ShowDialog
            If Reponse = DialogResult.Yes Then
                ' On Yes the target is replaced by the four characters C, r, space, space.
                ReDim lo_PROF.tube(3)
                lo_PROF.tube(0) = "C"
                lo_PROF.tube(1) = "r"
                lo_PROF.tube(2) = " "
                lo_PROF.tube(3) = " "

            ElseIf Reponse = DialogResult.No Then
            End If
        End If

        ' A scan with fewer than two phases (count or phase codes, the codes being set for the scan
        ' shown only) ends the calculation whatever the answer to the message.
        If lo_PROF.les_scans.Any(Function(s) s.Fit_nb_phase < 2 Or s.Code_Phase.Length < 2) Then
            Dim msg As New MessageBox("Two phases should be present (ferrite and austenite), only one is listed. The austenite fraction cannot be calculated.", False, False, "echec")
            Dim Reponse As DialogResult = msg.ShowDialog
            If Reponse = DialogResult.Yes Then
            ElseIf Reponse = DialogResult.No Then
            End If
            Calculate_Austenite_OK = False
            Exit Sub
        End If

        ' Both indices start at -1 so an unmatched phase can be detected below. Only the first
        ' scan's lattice parameter a of fitted phases 0 and 1 is compared with the two reference
        ' values, within 0.034; the references differ by 0.07262, more than twice the tolerance,
        ' so a value can match one reference at most. Example: a(0) = 0.2870 and a(1) = 0.3600
        ' give Phase_ferr = 0 and Phase_aust = 1.
        Phase_ferr = -1
        Phase_aust = -1
        If Math.Abs(lo_PROF.les_scans(0).Fit_param_a(0) - 0.28664) < 0.034 Then
            Phase_ferr = 0
            If Math.Abs(lo_PROF.les_scans(0).Fit_param_a(1) - 0.35926) < 0.034 Then
                Phase_aust = 1
            End If
        ElseIf Math.Abs(lo_PROF.les_scans(0).Fit_param_a(0) - 0.35926) < 0.034 Then
            Phase_aust = 0
            If Math.Abs(lo_PROF.les_scans(0).Fit_param_a(1) - 0.28664) < 0.034 Then
                Phase_ferr = 1
            End If
        End If

        ' Yes and No abort; Cancel forces phase 0 as ferrite and phase 1 as austenite and
        ' continues.
        If Phase_ferr < 0 Or Phase_aust < 0 Then
            Dim msg As New MessageBox("The lattice parameters found in the data do not match with ferrite or austenite.", True, False, "info")
            Dim Reponse As DialogResult = msg.ShowDialog
            If Reponse = DialogResult.Yes Then
                Calculate_Austenite_OK = False
                Exit Sub
            ElseIf Reponse = DialogResult.No Then
                Calculate_Austenite_OK = False
                Exit Sub
            ElseIf Reponse = DialogResult.Cancel Then
                Phase_ferr = 0
                Phase_aust = 1
            End If
        End If

        ' The arrays are reallocated with one slot per scan on each call, discarding earlier
        ' results.
        With Le_strain_Ferr
            ReDim .Dtheta(lo_PROF.Nb_Scans - 1)
            ReDim .FWHM(lo_PROF.Nb_Scans - 1)
            ReDim .Rwp(lo_PROF.Nb_Scans - 1)
            ReDim .Rp(lo_PROF.Nb_Scans - 1)
            ReDim .Intens(lo_PROF.Nb_Scans - 1)
            ReDim .theta(lo_PROF.Nb_Scans - 1)
            ReDim .alpha(lo_PROF.Nb_Scans - 1)
            ReDim .epsilon_alpha(lo_PROF.Nb_Scans - 1)
        End With

        Dim anlambda As Single
        Dim la_val As Single
        Dim la_Majoration As Single
        ' The mean wavelength is divided by 10 before it is passed to Fonct_Dtheta.
        anlambda = lo_PROF.Long_Onde_Moy / 10

        Dim leincrement As Integer = -1
        For Each le_scan As Scan In lo_PROF.les_scans
            leincrement += 1
            With le_scan

                ' quel_plan selects which reflection's width, height and Miller indices are used;
                ' Rp and Rwp take the scan's fit quality values, the same for both phases.
                Le_strain_Ferr.FWHM(leincrement) = .Fit_FWHM(Phase_ferr, quel_plan)
                Le_strain_Ferr.Rp(leincrement) = .Fit_Wrp
                Le_strain_Ferr.Rwp(leincrement) = .Fit_Wrp_bas

                ' Dtheta receives the fitted lattice parameter a, not an angle.
                Le_strain_Ferr.Dtheta(leincrement) = .Fit_param_a(Phase_ferr)
                Le_strain_Ferr.Intens(leincrement) = .Fit_intens(Phase_ferr, quel_plan)
                ' Fonct_Dtheta returns an angle that is halved to give theta for the chosen
                ' reflection, from the lattice parameters, the phase code and entries 0, 1 and 3
                ' of Fit_hkl.
                Le_strain_Ferr.theta(leincrement) = 0.5 * lo_PROF.Fonct_Dtheta(anlambda, .Fit_param_a(Phase_ferr), .Fit_param_b(Phase_ferr), .Fit_param_c(Phase_ferr), .Fit_param_alpha(Phase_ferr), .Fit_param_beta(Phase_ferr), .Fit_param_gamma(Phase_ferr), .Code_Phase(Phase_ferr), .Fit_hkl(Phase_ferr, quel_plan, 0), .Fit_hkl(Phase_ferr, quel_plan, 1), .Fit_hkl(Phase_ferr, quel_plan, 3))
            End With
        Next
        'la majoration du théta
        la_Majoration = lo_PROF.Rayon_gonio / Le_strain_Ferr.Distance_Detec_Sample

        ' Rescales each theta for a detector away from the goniometer radius: the deviation of 2θ
        ' from 180° goes through tan, is multiplied by Rayon_gonio / Distance_Detec_Sample and
        ' mapped back with atan. Example: θ = 78° gives 24°, tan 24° = 0.4452; with a ratio of 1.1
        ' this becomes 0.4897, atan 26.09°, and θ = (180 − 26.09)/2 = 76.95°. A ratio of 1 leaves
        ' θ unchanged for 2θ above 90°.
        For id = 0 To leincrement
            Le_strain_Ferr.theta(id) = (180.0# - Math.Atan(Math.Tan((180 - 2 * Le_strain_Ferr.theta(id)) * Math.PI / 180) * la_Majoration) * 180.0# / Math.PI) / 2.0#
        Next
        'on calcule les valeurs de mu
        la_val = 2.0# * Math.PI / lo_PROF.Nb_Scans
        ' Scans are spread evenly over one full turn in radians: with 8 scans alpha steps by 0.785
        ' (45°).
        For id = 0 To lo_PROF.Nb_Scans - 1
            Le_strain_Ferr.alpha(id) = id * la_val
        Next
        ' Removes a linear drift of theta across the scans. Case 1 keeps the first value and
        ' brings the last to it, case 2 keeps the last and brings the first to it, case 3 moves
        ' both ends to their mean, and case 0 leaves theta as is. Example: first 78.0 and last
        ' 78.4 over five scans (leincrement 4): case 1 subtracts 0.1 per step so the last becomes
        ' 78.0, and case 3 gives 78.2 at both ends.
        Select Case Le_strain_Ferr.Corr_Spirale
            Case 1
                la_val = (Le_strain_Ferr.theta(leincrement) - Le_strain_Ferr.theta(0)) / leincrement
                For id = 0 To leincrement
                    Le_strain_Ferr.theta(id) -= id * la_val
                Next
            Case 2
                la_val = (Le_strain_Ferr.theta(0) - Le_strain_Ferr.theta(leincrement)) / leincrement
                For id = 0 To leincrement
                    Le_strain_Ferr.theta(id) -= (leincrement - id) * la_val
                Next
            Case 3
                la_val = (Le_strain_Ferr.theta(leincrement) - Le_strain_Ferr.theta(0)) / 2 / leincrement
                For id = 0 To leincrement
                    Le_strain_Ferr.theta(id) -= (2 * id - leincrement) * la_val
                Next
            Case 0
        End Select


        ' The austenite arrays are filled by the same steps as the ferrite ones, using Phase_aust.
        With le_strain_Aust
            ReDim .Dtheta(lo_PROF.Nb_Scans - 1)
            ReDim .FWHM(lo_PROF.Nb_Scans - 1)
            ReDim .Rwp(lo_PROF.Nb_Scans - 1)
            ReDim .Rp(lo_PROF.Nb_Scans - 1)
            ReDim .Intens(lo_PROF.Nb_Scans - 1)
            ReDim .theta(lo_PROF.Nb_Scans - 1)
            ReDim .alpha(lo_PROF.Nb_Scans - 1)
            ReDim .epsilon_alpha(lo_PROF.Nb_Scans - 1)
        End With
        anlambda = lo_PROF.Long_Onde_Moy / 10

        leincrement = -1
        For Each le_scan As Scan In lo_PROF.les_scans
            leincrement += 1
            With le_scan

                le_strain_Aust.FWHM(leincrement) = .Fit_FWHM(Phase_aust, quel_plan)
                le_strain_Aust.Rp(leincrement) = .Fit_Wrp
                le_strain_Aust.Rwp(leincrement) = .Fit_Wrp_bas

                le_strain_Aust.Dtheta(leincrement) = .Fit_param_a(Phase_aust)
                le_strain_Aust.Intens(leincrement) = .Fit_intens(Phase_aust, quel_plan)
                le_strain_Aust.theta(leincrement) = 0.5 * lo_PROF.Fonct_Dtheta(anlambda, .Fit_param_a(Phase_aust), .Fit_param_b(Phase_aust), .Fit_param_c(Phase_aust), .Fit_param_alpha(Phase_aust), .Fit_param_beta(Phase_aust), .Fit_param_gamma(Phase_aust), .Code_Phase(Phase_aust), .Fit_hkl(Phase_aust, quel_plan, 0), .Fit_hkl(Phase_aust, quel_plan, 1), .Fit_hkl(Phase_aust, quel_plan, 3))
            End With

        Next
        'la majoration du théta
        la_Majoration = lo_PROF.Rayon_gonio / Le_strain_Ferr.Distance_Detec_Sample

        ' Uses the same ratio as the ferrite pass, because Distance_Detec_Sample is read only into
        ' Le_strain_Ferr.
        For id = 0 To leincrement
            le_strain_Aust.theta(id) = (180.0# - Math.Atan(Math.Tan((180 - 2 * le_strain_Aust.theta(id)) * Math.PI / 180) * la_Majoration) * 180.0# / Math.PI) / 2.0#
        Next
        'on calcule les valeurs de mu
        la_val = 2.0# * Math.PI / lo_PROF.Nb_Scans
        For id = 0 To lo_PROF.Nb_Scans - 1
            le_strain_Aust.alpha(id) = id * la_val
        Next
        ' Same three drift corrections as for ferrite.
        Select Case le_strain_Aust.Corr_Spirale
            Case 1
                la_val = (le_strain_Aust.theta(leincrement) - le_strain_Aust.theta(0)) / leincrement
                For id = 0 To leincrement
                    le_strain_Aust.theta(id) -= id * la_val
                Next
            Case 2
                la_val = (le_strain_Aust.theta(0) - le_strain_Aust.theta(leincrement)) / leincrement
                For id = 0 To leincrement
                    le_strain_Aust.theta(id) -= (leincrement - id) * la_val
                Next
            Case 3
                la_val = (le_strain_Aust.theta(leincrement) - le_strain_Aust.theta(0)) / 2 / leincrement
                For id = 0 To leincrement
                    le_strain_Aust.theta(id) -= (2 * id - leincrement) * la_val
                Next
            Case 0
        End Select

        ' One value per scan for each of the four results: an intensity or a volume ratio, from
        ' the raw integration or from the fit.
        ReDim Ratio_Int_Simple(lo_PROF.Nb_Scans - 1)
        ReDim Ratio_Vol_Simple(lo_PROF.Nb_Scans - 1)
        ReDim Ratio_Int_Fit(lo_PROF.Nb_Scans - 1)
        ReDim Ratio_Vol_Fit(lo_PROF.Nb_Scans - 1)
        Dim low_bgd As Integer = 0
        Dim up_bgd As Integer = lo_PROF.Nb_Donnees_lu - 1

        Dim lenum_Ferr_deb, lenum_Ferr_fin As Integer
        Dim lenum_Aust_deb, lenum_Aust_fin As Integer

        ' Finds the first point of scan 0 at or beyond the region start; if there is none, the
        ' loop counter ends one past the last index, at Nb_Donnees_lu. low_bgd and up_bgd bound
        ' the fitted-profile sums below and come from scan 0 for every scan.
        For id = 0 To lo_PROF.Nb_Donnees_lu - 1
            If lo_PROF.les_scans(0).ROI_deb <= lo_PROF.les_scans(0).Deux_theta(id) Then Exit For
        Next
        low_bgd = id
        For id = 0 To lo_PROF.Nb_Donnees_lu - 1
            If lo_PROF.les_scans(0).ROI_fin <= lo_PROF.les_scans(0).Deux_theta(id) Then Exit For
        Next
        up_bgd = id

        For n_scan = 0 To lo_PROF.Nb_Scans - 1

            ' lenum_Ferr_deb is the last point not beyond the fitted peak start: the first point
            ' strictly past it, minus one. Example: points at 150.0, 150.1 and 150.2 with a start
            ' of 150.15 give index 1.
            For id = 0 To lo_PROF.Nb_Donnees_lu - 1
                If lo_PROF.les_scans(n_scan).Fit_peak_deb(Phase_ferr, quel_plan) < lo_PROF.les_scans(n_scan).Deux_theta(id) Then Exit For
            Next
            lenum_Ferr_deb = id - 1
            For id = 0 To lo_PROF.Nb_Donnees_lu - 1
                If lo_PROF.les_scans(n_scan).Fit_peak_fin(Phase_ferr, quel_plan) < lo_PROF.les_scans(n_scan).Deux_theta(id) Then Exit For
            Next
            lenum_Ferr_fin = id - 1
            Intens_Raw_Ferr = 0.0#
            ' Fit_Bgd is called before each sum that reads BkGd_intens.
            lo_PROF.les_scans(n_scan).Fit_Bgd()
            ' Background-subtracted area by a left-rectangle sum: each point's net intensity times
            ' the step to the next point, from the peak's start index to the one before its end
            ' index.
            For id = lenum_Ferr_deb To lenum_Ferr_fin - 1
                Intens_Raw_Ferr += (lo_PROF.les_scans(n_scan).X_intensTOUT(id) - lo_PROF.les_scans(n_scan).BkGd_intens(id)) * _
                    (lo_PROF.les_scans(n_scan).Deux_theta(id + 1) - lo_PROF.les_scans(n_scan).Deux_theta(id))
            Next

            For id = 0 To lo_PROF.Nb_Donnees_lu - 1
                If lo_PROF.les_scans(n_scan).Fit_peak_deb(Phase_aust, quel_plan) < lo_PROF.les_scans(n_scan).Deux_theta(id) Then Exit For
            Next
            lenum_Aust_deb = id - 1
            For id = 0 To lo_PROF.Nb_Donnees_lu - 1
                If lo_PROF.les_scans(n_scan).Fit_peak_fin(Phase_aust, quel_plan) < lo_PROF.les_scans(n_scan).Deux_theta(id) Then Exit For
            Next
            lenum_Aust_fin = id - 1
            Intens_Raw_Aust = 0.0#
            lo_PROF.les_scans(n_scan).Fit_Bgd()
            For id = lenum_Aust_deb To lenum_Aust_fin - 1
                Intens_Raw_Aust += (lo_PROF.les_scans(n_scan).X_intensTOUT(id) - lo_PROF.les_scans(n_scan).BkGd_intens(id)) * _
                    (lo_PROF.les_scans(n_scan).Deux_theta(id + 1) - lo_PROF.les_scans(n_scan).Deux_theta(id))
            Next

            ' Share of austenite in the summed raw areas, in percent: areas of 300 for ferrite and
            ' 100 for austenite give 25.
            Ratio_Int_Simple(n_scan) = Intens_Raw_Aust / (Intens_Raw_Ferr + Intens_Raw_Aust) * 100

            ' Equals (A/R_gamma)/(F/R_Ferr + A/R_gamma) × 100, each area divided by its factor.
            ' Example: F = 300, A = 100, R_Ferr = 2, R_gamma = 1 gives 300·1/100/2 = 1.5 and 1/2.5
            ' = 40%. Single arithmetic makes a zero austenite area with a positive ferrite area
            ' give 0% rather than an exception.
            Ratio_Vol_Simple(n_scan) = 1 / (Intens_Raw_Ferr * R_gamma / Intens_Raw_Aust / R_Ferr + 1) * 100


            ' Above 5000 the method code selects a numerically built profile: Calcul_Gauss_un_Pic
            ' fills BIN_Y, indexed from low_bgd, which is summed over the region with the same
            ' rectangle rule. Otherwise the area comes from a closed form.
            If lo_PROF.les_scans(n_scan).laMethode > 5000 Then
                lo_PROF.Calcul_Gauss_un_Pic(n_scan, Phase_ferr, 0)
                An_Intens_Ferr = 0.0#
                For id = low_bgd To up_bgd - 1
                    An_Intens_Ferr += lo_PROF.BIN_Y(id - low_bgd) * (lo_PROF.les_scans(n_scan).Deux_theta(id + 1) - lo_PROF.les_scans(n_scan).Deux_theta(id))
                Next
            Else
                ' Closed-form area √π · height · FWHM · Γ(m − 0.5)/Γ(m), with m the form factor,
                ' for reflection index 0. m must exceed 0.5 so that Gammln gets a positive
                ' argument. Example: m = 1.5 gives 1.7725 × 1/Γ(1.5) = 1.7725 × 1.1284 ≈ 2.0, so
                ' the area is twice the height times the FWHM.
                An_Intens_Ferr = Sqrt(PI) * lo_PROF.les_scans(n_scan).Fit_intens(Phase_ferr, 0) * lo_PROF.les_scans(n_scan).Fit_FWHM(Phase_ferr, 0)
                An_Intens_Ferr *= Exp(Gammln(lo_PROF.les_scans(n_scan).Fit_fact_form(Phase_ferr) - 0.5) - Gammln(lo_PROF.les_scans(n_scan).Fit_fact_form(Phase_ferr)))
            End If

            If lo_PROF.les_scans(n_scan).laMethode > 5000 Then
                lo_PROF.Calcul_Gauss_un_Pic(n_scan, Phase_aust, 0)
                An_Intens_Aust = 0.0#
                For id = low_bgd To up_bgd - 1
                    An_Intens_Aust += lo_PROF.BIN_Y(id - low_bgd) * (lo_PROF.les_scans(n_scan).Deux_theta(id + 1) - lo_PROF.les_scans(n_scan).Deux_theta(id))
                Next
            Else
                An_Intens_Aust = Sqrt(PI) * lo_PROF.les_scans(n_scan).Fit_intens(Phase_aust, 0) * lo_PROF.les_scans(n_scan).Fit_FWHM(Phase_aust, 0)
                An_Intens_Aust *= Exp(Gammln(lo_PROF.les_scans(n_scan).Fit_fact_form(Phase_aust) - 0.5) - Gammln(lo_PROF.les_scans(n_scan).Fit_fact_form(Phase_aust)))
            End If

            ' Same two ratios as the raw ones, but from the fitted areas.
            Ratio_Int_Fit(n_scan) = An_Intens_Aust / (An_Intens_Ferr + An_Intens_Aust) * 100

            Ratio_Vol_Fit(n_scan) = 1 / (An_Intens_Ferr * R_gamma / An_Intens_Aust / R_Ferr + 1) * 100

        Next

        ' Each mean is the plain sum over the scans divided by Nb_Scans, shown with two decimals;
        ' a NaN ratio in any scan makes that mean NaN.
        la_moyenne = Ratio_Int_Simple.AsParallel().Sum() / lo_PROF.Nb_Scans
        lbl_Moyenne_Intens_Raw.Text = "Mean raw Intens Ratio: " & la_moyenne.ToString("#0.00") & " %"
        la_moyenne = Ratio_Int_Fit.AsParallel().Sum() / lo_PROF.Nb_Scans
        lbl_Moyenne_Intens_Fit.Text = "Mean fit Intens Ratio: " & la_moyenne.ToString("#0.00") & " %"

        la_moyenne = Ratio_Vol_Simple.AsParallel().Sum() / lo_PROF.Nb_Scans
        Lbl_Moyenne_Volume_Raw.Text = "Mean raw Volume Ratio: " & la_moyenne.ToString("#0.00") & " %"
        la_moyenne = Ratio_Vol_Fit.AsParallel().Sum() / lo_PROF.Nb_Scans
        Lbl_Moyenne_Volume_Fit.Text = "Mean fit Volume Ratio: " & la_moyenne.ToString("#0.00") & " %"

        lbl_Moyenne_Intens_Raw.Visible = True
        lbl_Moyenne_Intens_Fit.Visible = True
        Lbl_Moyenne_Volume_Raw.Visible = True
        Lbl_Moyenne_Volume_Fit.Visible = True
        Calculate_Austenite_OK = True
    End Sub

    ''' <summary>
    ''' Computes the log of the gamma function with a six-term Lanczos series, in Double, and
    ''' returns it as Single. Checks: Gammln(1) ≈ 0 and Gammln(0.5) ≈ 0.5724, the log of √π.
    ''' </summary>
    Private Function Gammln(ByRef xx As Single) As Single
        '	Gammln=ln(Gamma(xx)) For xx >0.

        Dim x, y, tmp, ser As Double
        Dim cof() As Double = {76.18009172947146, -86.50532032941678, _
            24.01409824083091, -1.231739572450155, 0.001208650973866179, -0.000005395239384953}

        Dim j As Integer

        ' stp is √(2π).
        Dim stp As Double = 2.5066282746310007
        y = xx
        x = y
        tmp = x + 5.5
        tmp = (x + 0.5) * Log(tmp) - tmp
        ser = 1.000000000190015
        'loop on j from 0 to 5
        'Main do loop
        For j = 0 To 5
            ' y is raised by 1 before each term, so the coefficients divide x+1 through x+6.
            y += 1.0#
            ser += cof(j) / y
        Next
        ' Dividing by x turns the series for Γ(x+1) into Γ(x).
        Gammln = tmp + Log(stp * ser / x)
    End Function

    ''' <summary>
    ''' Renders Chart1 at its on-screen size into a bitmap and offers to save it as PNG. The
    ''' proposed name is the first 8 characters of FileSansExt, an underscore and the first chart
    ''' area's name. The bitmap is disposed after the dialog whether or not the user saved, and any
    ''' error is shown in a message.
    ''' </summary>
    Private Sub SaveAsImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Try

            Dim ratio As Single = 1.0F
            Dim bmp As Bitmap = New Bitmap(Chart1.Width, Chart1.Height)
            Create_Image_fromChart(Chart1, bmp, ratio)
            SaveFileDialog_Prof.Filter = "Png files (*.png)|*.png"
            SaveFileDialog_Prof.InitialDirectory = DirName_TORVATRO

            SaveFileDialog_Prof.FileName = Strings.Left(FileSansExt, 8) & "_" & Chart1.ChartAreas(0).Name & ".png"

            If SaveFileDialog_Prof.ShowDialog = Windows.Forms.DialogResult.OK Then
                bmp.Save(SaveFileDialog_Prof.FileName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            bmp.Dispose()
        Catch ex As Exception
            Dim msg As New MessageBox("The chart image could not be saved: " & ex.Message, False, False, "echec")
            msg.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same rendering at ratio 1, placed on the clipboard; unlike the save handler, this one has no
    ''' error handling.
    ''' </summary>
    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        Dim ratio As Single = 1.0F
        Dim bmp As Bitmap = New Bitmap(Chart1.Width, Chart1.Height)
        Create_Image_fromChart(Chart1, bmp, ratio)
        Clipboard.SetImage(bmp)
    End Sub

End Class

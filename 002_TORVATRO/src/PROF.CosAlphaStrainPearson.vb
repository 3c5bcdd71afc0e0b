' Turns fitted diffraction peaks from a ring of scans into strains and stresses, and builds model
' profiles for one scan. Calcul_Strain_Cos_Alpha reads each scan's fitted cell parameters, widths
' and intensities from les_scans and converts them to a Bragg angle per azimuth. It applies
' detector geometry, calibration and optional drift corrections, fits strain combinations against
' cos α and sin α through the origin, and scales the slopes into Sigma entries of Les_Strains.
' Calcul_Spectre sends a scan to a profile routine by code and flags it fitted; Calcul_Pearson
' fills the shared BIN_X/BIN_Y curve and the scan's agreement factors. Regression_Circulaire is a
' standalone least-squares circle fit.
Partial Public Class PROF

    ''' <summary>
    ''' Needs les_scans to hold Nb_Scans fitted scans ordered by azimuth, because scan i is given α
    ''' = 2πi/Nb_Scans; it reads phase Quelle_Phase and plane Quel_Plan of each scan. Results go
    ''' into Les_Strains: per-scan arrays, Theta_Moyen, Theta_0, two through-origin slopes with
    ''' their residual errors, and Sigma entries. VB is case-insensitive, so les_Strains and
    ''' Les_Strains are the same member.
    ''' </summary>
    Private Sub Calcul_Strain_Cos_Alpha()
        Dim indice, indice1, indice2 As Integer
        Dim i, nb_bornes, iii As Integer
        Dim les_i_cos(), les_eps_cos(), les_i_sin(), les_eps_sin() As Single
        Dim somme_cos, somme_sin As Single
        Dim som2_cos, som2_sin As Single
        Dim somCROIs_cos, somCROIs_sin As Single
        Dim sommeX_cos, sommeX_sin As Single
        Dim sommeY_cos, sommeY_sin As Single
        Dim moy_cos, moy_sin As Single
        Dim residu As Single

        ' indice1 and indice2 count the points kept for the cos and sin regressions; starting at
        ' -1 makes the first kept point land at index 0.
        indice1 = -1
        indice2 = -1
        Dim Quelle_phase As Single = les_Strains.Quelle_Phase
        Dim Quel_Plan As Integer = les_Strains.Quel_Plan

        ' With no scans there is nothing to size or fit, so Les_Strains is left as it was.
        If Nb_Scans < 1 Then
            Exit Sub
        End If

        With les_Strains
            ' Every per-scan array is resized to Nb_Scans, which discards the results of any
            ' earlier run.
            ReDim .Dtheta(Nb_Scans - 1)
            ReDim .FWHM(Nb_Scans - 1)
            ReDim .Intens(Nb_Scans - 1)
            ReDim .theta(Nb_Scans - 1)
            ReDim .alpha(Nb_Scans - 1)
            ReDim .epsilon_alpha(Nb_Scans - 1)
            ReDim .Rwp(Nb_Scans - 1)
            ReDim .Rp(Nb_Scans - 1)
        End With

        ' Uses the same /10 scaling that Calcul_Pearson applies before calling Fonct_Dtheta.
        ' Long_Onde_Used records the wavelength that actually produced the angles, including after
        ' the restart below.
        Dim lambda_echant As Single = Long_Onde_Moy / 10

        Long_Onde_Used = lambda_echant

        '_____________________________________________________________
        '_____________________________________________________________

Haut1:

        ' Restart point: the jump taken on the first scan resets indice, so every array refills
        ' from scan 0 with the new wavelength.
        indice = -1
        For Each le_scan As Scan In les_scans
            indice += 1
            With le_scan
                ' Rwp takes the 1/obs-weighted factor Fit_Wrp_bas and Rp the unweighted Fit_Wrp,
                ' as Calcul_Pearson computes them.
                Les_Strains.FWHM(indice) = .Fit_FWHM(Quelle_phase, Quel_Plan)
                Les_Strains.Rwp(indice) = .Fit_Wrp_bas
                Les_Strains.Rp(indice) = .Fit_Wrp
                Les_Strains.Dtheta(indice) = .Fit_param_a(Quelle_phase)
                Les_Strains.Intens(indice) = .Fit_intens(Quelle_phase, Quel_Plan)
                ' Code_Phase is refreshed from les_Phases before it is passed to Fonct_Dtheta, so
                ' the angle uses the phase's current code.
                .Code_Phase(Quelle_phase) = .detectCode_Phase(les_Phases(Quelle_phase))
                ' Fonct_Dtheta returns a 2θ position in degrees (Calcul_Pearson compares it with
                ' Deux_theta), so halving it gives θ. The hkl components passed are slots 0, 1 and
                ' 3 of Fit_hkl.
                Les_Strains.theta(indice) = 0.5 * Fonct_Dtheta(lambda_echant, .Fit_param_a(Quelle_phase), .Fit_param_b(Quelle_phase), .Fit_param_c(Quelle_phase), .Fit_param_alpha(Quelle_phase), .Fit_param_beta(Quelle_phase), .Fit_param_gamma(Quelle_phase), .Code_Phase(Quelle_phase), .Fit_hkl(Quelle_phase, Quel_Plan, 0), .Fit_hkl(Quelle_phase, Quel_Plan, 1), .Fit_hkl(Quelle_phase, Quel_Plan, 3))
                If Les_Strains.theta(indice) < 0 Then
                    MsgBox("Theta angle could not be set.")
                End If
                ' If the first scan's θ exceeds 89.9° at the mean wavelength, the whole pass
                ' restarts with Long_Onde_Kb. After the switch the difference from Kb/10 is zero,
                ' so the restart can happen only once. Only indice 0 is tested, so later scans
                ' never trigger it.
                If Les_Strains.theta(indice) > 89.9 And Math.Abs(lambda_echant - Long_Onde_Kb / 10) > 0.001 And indice = 0 Then
                    lambda_echant = Long_Onde_Kb / 10
                    Long_Onde_Used = lambda_echant
                    GoTo Haut1
                End If

            End With
        Next

        With Les_Strains
            ' a rescales the detector-side tangent by Rayon_gonio/Distance_Detec_Sample. Example:
            ' θ = 80° gives tan 20° ≈ 0.364; with a = 1.1 this becomes 0.400, atan ≈ 21.8°, so θ
            ' becomes (180 − 21.8)/2 ≈ 79.1°.
            Dim a As Single = Rayon_gonio / .Distance_Detec_Sample
            ' nb_bornes is the last index filled, that is, the count of les_scans minus one. Later
            ' loops use both it and Nb_Scans − 1, so the two counts are expected to match.
            nb_bornes = indice

            For i = 0 To nb_bornes
                .theta(i) = (180 - Math.Atan(Math.Tan((180 - 2 * .theta(i)) * Math.PI / 180) * a) * 180 / Math.PI) / 2
            Next

            ' Azimuths are evenly spaced in radians over a full turn. With 36 scans, scan 9 sits
            ' at π/2 and scan 18 at π.
            a = 2.0 * Math.PI / Nb_Scans

            For i = 0 To Nb_Scans - 1
                .alpha(i) = i * a
            Next

            Dim radius(), delta_tan() As Double
            ReDim radius(Nb_Scans - 1)
            ReDim delta_tan(Nb_Scans - 1)

            Dim R_CC, Xc, Yc, DTa As Double

            Dim l As Double
            ' R_CC is the mean ring radius on the detector, with each scan contributing
            ' Distance_Detec_Sample·tan(180° − 2θ).
            For i = 0 To Nb_Scans - 1
                l = .Distance_Detec_Sample * Math.Tan((180 - 2 * .theta(i)) * Math.PI / 180)
                R_CC += l
            Next
            R_CC /= Nb_Scans
            Xc = R_CC
            ' A linear calibration in R_CC gives the ring-centre offsets DTa (along cos α) and Yc
            ' (along sin α), taken from Coeff_Calibration_Pulstec slots 0–1 and 2–3.
            DTa = .Coeff_Calibration_Pulstec(0) * R_CC + .Coeff_Calibration_Pulstec(1)
            Yc = .Coeff_Calibration_Pulstec(2) * R_CC + .Coeff_Calibration_Pulstec(3)
            For i = 0 To Nb_Scans - 1
                l = .Distance_Detec_Sample * Math.Tan((180 - 2 * .theta(i)) * Math.PI / 180)
                ' delta_tan is the distance from the offset centre to the point at radius Xc and
                ' angle α, and Xc + l − delta_tan corrects each radius for that offset. With zero
                ' offsets and positive Xc, delta_tan equals Xc, so the radius stays l and θ is
                ' unchanged.
                delta_tan(i) = Math.Sqrt((Xc * Math.Cos(.alpha(i)) + DTa) ^ 2 + (Xc * Math.Sin(.alpha(i)) + Yc) ^ 2)
                .theta(i) = 0.5 * (180 - Math.Atan((Xc + l - delta_tan(i)) / .Distance_Detec_Sample) * 180 / Math.PI)
            Next

            ' Removes a linear θ drift across the turn so the first and last scans agree: 1 pulls
            ' toward θ(0), 2 toward θ(last), 3 meets halfway; 0 and other values leave θ as it is.
            ' Example with 8 scans, θ(0) = 78.0 and θ(7) = 78.2: case 1 makes θ(7) 78.0, case 2
            ' makes θ(0) 78.2, and case 3 makes both 78.1.
            Select Case .Corr_Spirale
                Case 1
                    a = (.theta(nb_bornes) - .theta(0)) / nb_bornes
                    For i = 0 To nb_bornes
                        .theta(i) = .theta(i) - i * a
                    Next
                Case 2
                    a = (.theta(0) - .theta(nb_bornes)) / nb_bornes
                    For i = 0 To nb_bornes
                        .theta(i) = .theta(i) - (nb_bornes - i) * a
                    Next
                Case 3
                    a = (.theta(nb_bornes) - .theta(0)) / 2 / nb_bornes
                    For i = 0 To nb_bornes
                        .theta(i) = .theta(i) - (2 * i - nb_bornes) * a
                    Next
                Case 0
            End Select



            ' The mean θ is multiplied by Modulepublicfunction.rad, the same factor applied to
            ' each θ before Sin below, so Theta_0 and the scaled θ values share one unit. The
            ' stress formulas later combine Theta_0 with Math.PI inside Sin.
            Dim Theta_Moy_temp As Single = .theta.AsParallel.Sum / (nb_bornes + 1) * Modulepublicfunction.rad
            .Theta_Moyen = Theta_Moy_temp

            ' Quel_Theta_0 selects the reference angle: 0 takes the ring mean and 1 takes
            ' Theta_lu. Any other value keeps whatever Theta_0 already holds.
            If .Quel_Theta_0 = 0 Then
                .Theta_0 = .Theta_Moyen
            End If

            If .Quel_Theta_0 = 1 Then
                .Theta_0 = .Theta_lu
            End If


            ' Log strain from Bragg's law: d is proportional to 1/sin θ, so ln(sin θ0/sin θ) =
            ' ln(d/d0). Example: θ0 = 78.000° and θ = 77.990° give about +3.7e-5.
            For i = 0 To nb_bornes
                .epsilon_alpha(i) = Math.Log(Math.Sin(.Theta_0) / Math.Sin(.theta(i) * Modulepublicfunction.rad))
            Next

            ' Only the first quarter of the ring is needed, because each term combines four
            ' symmetric azimuths. VB's / gives a Double that is rounded into the Integer: 36 scans
            ' give 9 − 1 = 8, so indices 0 to 8 cover 0° to 80°.
            indice = (nb_bornes + 1) / 4 - 1
            ReDim .epsilon_1(indice)
            ReDim .epsilon_2(indice)
            ReDim .cos_alpha(indice)
            ReDim .sin_alpha(indice)

            ReDim les_i_cos(indice)
            ReDim les_eps_cos(indice)
            ReDim les_i_sin(indice)
            ReDim les_eps_sin(indice)

            ' For an even N = nb_bornes + 1, index i + N\2 is α + π, (N − i) Mod N is −α (the Mod
            ' maps i = 0 back to 0), and N\2 − i is π − α. epsilon_1 is even in α and changes sign
            ' under α + π, which is the cos α part; epsilon_2 is odd in α, the sin α part. At i =
            ' 0, epsilon_1 is ε(0) − ε(π) and epsilon_2 is 0.
            For i = 0 To indice
                .epsilon_1(i) = 0.5 * (.epsilon_alpha(i) - .epsilon_alpha(i + (nb_bornes + 1) \ 2) + .epsilon_alpha((nb_bornes + 1 - i) Mod (nb_bornes + 1)) - .epsilon_alpha((nb_bornes + 1) \ 2 - i))
                .epsilon_2(i) = 0.5 * (.epsilon_alpha(i) - .epsilon_alpha(i + (nb_bornes + 1) \ 2) - .epsilon_alpha((nb_bornes + 1 - i) Mod (nb_bornes + 1)) + .epsilon_alpha((nb_bornes + 1) \ 2 - i))
                .cos_alpha(i) = Math.Cos(.alpha(i))
                .sin_alpha(i) = Math.Sin(.alpha(i))
                ' Keeps only azimuths strictly between Alpha_deb and Alpha_fin degrees. Within the
                ' first quadrant |cos α| falls as α grows, which is why the comparisons are
                ' reversed. Example: 10 and 80 keep α from just above 10° to just below 80°.
                If Math.Abs(.cos_alpha(i)) < Math.Cos(Les_Strains.Alpha_deb * Modulepublicfunction.rad) Then
                    If Math.Abs(.cos_alpha(i)) > Math.Cos(Les_Strains.Alpha_fin * Modulepublicfunction.rad) Then
                        indice1 += 1
                        les_eps_cos(indice1) = .epsilon_1(i)
                        les_i_cos(indice1) = .cos_alpha(i)
                    End If
                End If
                ' Applies the same window through sin α, which rises over the quadrant; kept
                ' points are packed at positions indice1 and indice2.
                If Math.Abs(.sin_alpha(i)) > Math.Sin(Les_Strains.Alpha_deb * Modulepublicfunction.rad) Then
                    If Math.Abs(.sin_alpha(i)) < Math.Sin(Les_Strains.Alpha_fin * Modulepublicfunction.rad) Then
                        indice2 += 1
                        les_eps_sin(indice2) = .epsilon_2(i)
                        les_i_sin(indice2) = .sin_alpha(i)
                    End If
                End If
            Next
        End With

        ' Shrinks the candidate arrays to the points actually kept; indice1 and indice2 are the
        ' last filled positions.
        ReDim Preserve les_i_cos(0 To indice1)
        ReDim Preserve les_eps_cos(0 To indice1)
        ReDim Preserve les_i_sin(0 To indice2)
        ReDim Preserve les_eps_sin(0 To indice2)

        ' Least-squares line through the origin, slope = Σxy/Σx², with x = cos α and y =
        ' epsilon_1. Example: x = 0.9 and 0.5 with y = 1.8e-4 and 1.0e-4 give (1.62e-4 +
        ' 0.5e-4)/(0.81 + 0.25) = 2.0e-4.
        nb_bornes = les_eps_cos.GetLength(0)
        For i = 0 To nb_bornes - 1
            somme_cos += les_i_cos(i)
            som2_cos += les_i_cos(i) * les_i_cos(i)
            somme_sin += les_eps_cos(i)
            som2_sin += les_eps_cos(i) * les_eps_cos(i)
            somCROIs_cos += les_i_cos(i) * les_eps_cos(i)
        Next

        Les_Strains.Regress_Lin_Eps1_a = somCROIs_cos / som2_cos
        Les_Strains.Regress_Lin_Eps1_b = 0
        For i = 0 To nb_bornes - 1
            residu = residu + (les_eps_cos(i) - Les_Strains.Regress_Lin_Eps1_a * les_i_cos(i)) ^ 2
        Next

        ' Residual standard error with n − 2 degrees of freedom, in strain units until it is
        ' scaled into stress below; it needs at least three kept points.
        Les_Strains.Regress_Lin_Eps1_corr = Math.Sqrt(residu / (nb_bornes - 2))

        '---------------------
        somme_cos = 0
        somme_sin = 0
        somCROIs_cos = 0
        som2_sin = 0
        som2_cos = 0
        residu = 0
        ' The accumulators named _cos are reused for the sin series, with x = sin α and y =
        ' epsilon_2.
        nb_bornes = les_eps_sin.GetLength(0)

        For i = 0 To nb_bornes - 1
            somme_cos += les_i_sin(i)
            som2_cos += les_i_sin(i) * les_i_sin(i)
            somme_sin += les_eps_sin(i)
            som2_sin += les_eps_sin(i) * les_eps_sin(i)
            somCROIs_cos += les_i_sin(i) * les_eps_sin(i)
        Next

        ' Slope of epsilon_2 against sin α, again through the origin. Only the Eps1 error is
        ' converted into stress units later.
        Les_Strains.Regress_Lin_Eps2_a = somCROIs_cos / som2_cos
        Les_Strains.Regress_Lin_Eps2_b = 0
        For i = 0 To nb_bornes - 1
            residu = residu + (les_eps_sin(i) - Les_Strains.Regress_Lin_Eps2_a * les_i_sin(i)) ^ 2
        Next

        Les_Strains.Regress_Lin_Eps2_corr = Math.Sqrt(residu / (nb_bornes - 2))

        Dim Fact_Xcos As Single
        Dim Fact_Ysin As Single

        ' An incidence angle within 1e-4 degrees of zero selects the normal-incidence formulas.
        ' The tilted formulas divide by sin and tan of Incidence_Angle, taken in degrees, so they
        ' cannot be used at zero.
        If Math.Abs(Les_Strains.Incidence_Angle) < 0.0001 Then
            ' Converts a slope into stress through E/(1+ν) and sin(π − 2θ0). The sin slope enters
            ' Sigma(1,2) with the opposite sign.
            Dim sigma_11 As Single = -1000 * Les_Strains.Elas_Isotrop_E / 2 / (1 + Les_Strains.Elas_Isotrop_Nu) / Math.Sin(Math.PI - 2 * Les_Strains.Theta_0)
            Les_Strains.Sigma(0, 2) = sigma_11 * Les_Strains.Regress_Lin_Eps1_a
            Les_Strains.Sigma(1, 2) = -sigma_11 * Les_Strains.Regress_Lin_Eps2_a
            ' The cos-fit error is rescaled by the same factor so it reads in stress units. Abs
            ' keeps it positive, since sigma_11 is negative for positive E and ν and θ0 below π/2.
            Les_Strains.Regress_Lin_Eps1_corr = Math.Abs(Les_Strains.Regress_Lin_Eps1_corr * sigma_11)
        Else
            ' Tilted case: the cos slope is divided by sin 2ψ0 and the sin slope by sin ψ0, where
            ' ψ0 is Incidence_Angle.
            Fact_Xcos = -1000 * Les_Strains.Elas_Isotrop_E / (1 + Les_Strains.Elas_Isotrop_Nu) / Math.Sin(Math.PI - 2 * Les_Strains.Theta_0) / Math.Sin(2 * Les_Strains.Incidence_Angle * Math.PI / 180)
            Fact_Ysin = 1000 * Les_Strains.Elas_Isotrop_E / 2 / (1 + Les_Strains.Elas_Isotrop_Nu) / Math.Sin(Math.PI - 2 * Les_Strains.Theta_0) / Math.Sin(Les_Strains.Incidence_Angle * Math.PI / 180)
            Les_Strains.Sigma(0, 0) = Les_Strains.Regress_Lin_Eps1_a * Fact_Xcos
            Les_Strains.Regress_Lin_Eps1_corr = Math.Abs(Les_Strains.Regress_Lin_Eps1_corr * Fact_Xcos)
            ' Sigma(1,2) and Sigma(0,2) are read as they are already stored in Les_Strains; this
            ' branch does not assign them.
            Les_Strains.Sigma(0, 1) = Fact_Ysin * Les_Strains.Regress_Lin_Eps2_a - Les_Strains.Sigma(1, 2) / Math.Tan(Les_Strains.Incidence_Angle * Math.PI / 180)
            Les_Strains.Sigma_Diff = Fact_Xcos * Les_Strains.Regress_Lin_Eps1_a - 2 * Les_Strains.Sigma(0, 2) / Math.Tan(2 * Les_Strains.Incidence_Angle * Math.PI / 180)

        End If

    End Sub

    ''' <summary>
    ''' Algebraic least-squares circle fit: minimising Σ((x−Xc)² + (y−Yc)² − R²)² gives a 2×2 linear
    ''' system in Xc and Yc, solved here by Cramer's rule. Results return through the ByRef Xc, Yc
    ''' and RR. XXX and YYY are only read, and YYY needs at least as many entries as XXX.
    ''' </summary>
    Public Sub Regression_Circulaire(ByRef XXX() As Double, ByRef YYY() As Double, ByRef Xc As Double, ByRef Yc As Double, ByRef RR As Double)

        Dim NbPts As Integer = XXX.GetLength(0)
        Dim I1, J1, K1, L1, M1, N1, P1, Q1 As Double
        Dim R1, S1 As Double
        Dim XXX_carre As Double
        Dim YYY_carre As Double
        Dim XXX_CROIs_YYY As Double
        Dim XXX_carre_YYY As Double
        Dim XXX_YYY_carre As Double
        Dim XXX_CUBE As Double
        Dim YYY_CUBE As Double

        N1 = NbPts

        For i = 0 To NbPts - 1
            I1 += XXX(i)
            J1 += YYY(i)
            XXX_carre += XXX(i) * XXX(i)
            YYY_carre += YYY(i) * YYY(i)
            XXX_CUBE += XXX(i) * XXX(i) * XXX(i)
            YYY_CUBE += YYY(i) * YYY(i) * YYY(i)
            XXX_CROIs_YYY += XXX(i) * YYY(i)
            XXX_carre_YYY += XXX(i) * XXX(i) * YYY(i)
            XXX_YYY_carre += XXX(i) * YYY(i) * YYY(i)
        Next

        ' K1, L1 and M1 are N² times the covariance and variances of x and y. P1, Q1, R1 and S1
        ' are the matching third-order terms that form the right-hand side.
        K1 = N1 * XXX_CROIs_YYY - I1 * J1
        L1 = N1 * XXX_carre - I1 * I1
        M1 = N1 * YYY_carre - J1 * J1
        P1 = N1 * XXX_CUBE - XXX_carre * I1
        Q1 = N1 * YYY_CUBE - YYY_carre * J1

        R1 = N1 * XXX_carre_YYY - XXX_carre * J1
        S1 = N1 * XXX_YYY_carre - I1 * YYY_carre

        Xc = (P1 + S1) * M1 - (Q1 + R1) * K1
        ' L1·M1 − K1² is zero when all points lie on one line, so at least three non-collinear
        ' points are needed.
        Xc = Xc / 2 / (L1 * M1 - K1 * K1)
        Yc = (Q1 + R1) * L1 - (P1 + S1) * K1
        Yc = Yc / 2 / (L1 * M1 - K1 * K1)

        Dim BB As Double
        ' BB + Xc² + Yc² equals the mean of (x−Xc)² + (y−Yc)², so RR is the root-mean-square
        ' distance to the centre. Example: (1,0), (0,1), (−1,0) and (0,−1) give zero cross sums,
        ' L1 = M1 = 8, Xc = Yc = 0 and RR = √(4/4) = 1.
        BB = ((XXX_carre + YYY_carre - 2 * Xc * I1 - 2 * Yc * J1) / N1)
        RR = BB + Xc * Xc + Yc * Yc
        RR = Math.Sqrt(RR)

    End Sub

    ''' <summary>
    ''' le_code picks the profile shape: 1 Pearson, 2 Voigt, 21 pseudo-Voigt, 3 Lorentz, 4 Gauss.
    ''' Prof_Fit_OK is set for every code, including one that matches no case and computes nothing.
    ''' </summary>
    Public Sub Calcul_Spectre(ByVal le_scan As Integer, ByVal le_code As Integer)
        Select Case le_code
            Case 1
                Calcul_Pearson(le_scan)
            Case 2
                Calcul_Voigt(le_scan)
            Case 21
                Calcul_Pseudo_Voigt(le_scan)
            Case 3
                Calcul_Lorentz(le_scan)
            Case 4
                Calcul_Gauss(le_scan)
        End Select
        les_scans(le_scan).Prof_Fit_OK = True
    End Sub

    ''' <summary>
    ''' Rebuilds the modelled profile of scan le_scan over its ROI into BIN_X/BIN_Y and stores
    ''' agreement factors on the scan. Each plane's peak is I·(1 + v²)^(−m), with v = (2θ −
    ''' position)/Fit_FWHM and m = Fit_fact_form of the phase, added to BkGd_intens. Strip_K_alpha2
    ''' picks the lines: 0 gives one mean line, 1 gives Kα1 plus Kα2, and 2 gives the mean line plus
    ''' Kβ.
    ''' </summary>
    Private Sub Calcul_Pearson(ByVal le_scan As Integer)

        '_____________________________________________
        '_____________________________________________
        '_____________________________________________
        '_____________________________________________
        'CALCUL DES COMPOSANTES K alpha 1 et 2 et Beta
        '_____________________________________________
        '_____________________________________________
        '_____________________________________________
        '_____________________________________________

        Dim lambda, param_a, param_b, param_c, param_alpha, param_beta, param_gamma As Single
        Dim code_phase As Integer
        Dim nb_phase, indice_phase, indice_plan As Integer
        ' These fixed arrays allow at most ten phases with ten planes each.
        Dim code_phases(9) As Integer
        Dim position_phases(9, 9) As Single
        Dim Numerateur, Denominateur, val, SOMM0, SOMM1, SOMM2, SOMM3 As Double
        Dim VAL1, SOMME_TEMP2 As Double
        Dim i, Indice1, Indice2, Indice_Bas, Indice_Haut As Integer

        Indice1 = 0
        Indice2 = Nb_Donnees_lu - 1

        ' Deux_theta must rise with index; Indice1 becomes the first sample at or past ROI_deb. If
        ' no sample qualifies, i ends at Nb_Donnees_lu after the loop.
        For i = 0 To Nb_Donnees_lu - 1
            If les_scans(le_scan).ROI_deb <= les_scans(le_scan).Deux_theta(i) Then
                Exit For
            End If
        Next

        Indice1 = i

        For i = 0 To Nb_Donnees_lu - 1
            If les_scans(le_scan).ROI_fin <= les_scans(le_scan).Deux_theta(i) Then
                Exit For
            End If
        Next

        ' Indice2 is the first sample at or past ROI_fin, clamped to the last sample when ROI_fin
        ' lies beyond the data.
        Indice2 = Math.Min(i, Nb_Donnees_lu - 1)

        ' The BIN arrays hold Indice2 − Indice1 + 1 entries, one per ROI sample. They are resized
        ' for every Strip_K_alpha2 value, so a value outside 0–2 leaves them zero-filled.
        ReDim BIN_X(0 To Indice2 - Indice1)
        ReDim BIN_Y(0 To Indice2 - Indice1)


        Dim Somme_carres, Somme_denom, Somme_carres_BdF, Somme_denom_BdF As Double

        Dim scn As Scan

        ' Mode 0: one peak per plane at the mean wavelength.
        If les_scans(le_scan).Strip_K_alpha2 = 0 Then
            Dim nb_param As Integer
            scn = les_scans(le_scan)

            For indice_phase = 0 To scn.Fit_nb_phase - 1
                code_phases(indice_phase) = scn.Code_Phase(indice_phase)
            Next

            lambda = Long_Onde_Moy / 10
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                param_a = scn.Fit_param_a(indice_phase)
                param_b = scn.Fit_param_b(indice_phase)
                param_c = scn.Fit_param_c(indice_phase)
                param_alpha = scn.Fit_param_alpha(indice_phase)
                param_beta = scn.Fit_param_beta(indice_phase)
                param_gamma = scn.Fit_param_gamma(indice_phase)
                code_phase = code_phases(indice_phase)
                For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                    position_phases(indice_phase, indice_plan) = Fonct_Dtheta(lambda, param_a, param_b, param_c, param_alpha, param_beta, param_gamma, code_phase, scn.Fit_hkl(indice_phase, indice_plan, 0), scn.Fit_hkl(indice_phase, indice_plan, 1), scn.Fit_hkl(indice_phase, indice_plan, 3))
                    ' A 2θ position at or near 180° is out of reach, so that plane's intensity is
                    ' zeroed and it adds nothing below.
                    If position_phases(indice_phase, indice_plan) > 179.99 Then
                        scn.Fit_intens(indice_phase, indice_plan) = 0
                    End If
                Next
            Next

            SOMM3 = 0
            SOMM2 = 0
            SOMM1 = 0
            SOMM0 = 0
            ' Normalising sums over the ROI: SOMM2 = Σ(obs − bkg)² and SOMM0 = Σobs². SOMM3 =
            ' Σ(obs − bkg)²/obs and SOMM1 = Σobs are taken only where obs > 1, which keeps the
            ' 1/obs weight bounded.
            For Indice_Haut = Indice1 To Indice2
                SOMM2 += (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut)) ^ 2
                SOMM0 += scn.X_intensTOUT(Indice_Haut) ^ 2
                If scn.X_intensTOUT(Indice_Haut) > 1 Then
                    SOMM3 += (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut)) ^ 2 / scn.X_intensTOUT(Indice_Haut)
                    SOMM1 += scn.X_intensTOUT(Indice_Haut)
                End If
            Next

            Denominateur = 0
            Numerateur = 0
            For Indice_Haut = Indice1 To Indice2
                SOMME_TEMP2 = 0
                For indice_phase = 0 To scn.Fit_nb_phase - 1
                    For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                        ' At the peak centre the term is Fit_intens. One Fit_FWHM away, v = 1
                        ' gives Fit_intens·2^(−m), which is half for m = 1.
                        val = (scn.Deux_theta(Indice_Haut) - position_phases(indice_phase, indice_plan)) / scn.Fit_FWHM(indice_phase, indice_plan)
                        SOMME_TEMP2 = SOMME_TEMP2 + scn.Fit_intens(indice_phase, indice_plan) * (1 + val * val) ^ (-scn.Fit_fact_form(indice_phase))
                    Next
                Next
                ' VAL1 is the residual after removing background and model. Numerateur sums its
                ' square and Denominateur sums the 1/obs-weighted square.
                VAL1 = (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut) - SOMME_TEMP2)
                Numerateur = Numerateur + VAL1 * VAL1
                If scn.X_intensTOUT(Indice_Haut) > 1 Then
                    Denominateur = Denominateur + VAL1 * VAL1 / scn.X_intensTOUT(Indice_Haut)
                End If
                BIN_Y(Indice_Haut - Indice1) = SOMME_TEMP2 + scn.BkGd_intens(Indice_Haut)
                BIN_X(Indice_Haut - Indice1) = scn.Deux_theta(Indice_Haut)
            Next
            ' The last ROI sample is modelled too, so these lines repeat its value.
            BIN_Y(Indice2 - Indice1) = SOMME_TEMP2 + scn.BkGd_intens(Indice2)
            BIN_X(Indice2 - Indice1) = scn.Deux_theta(Indice2)

            ' Fit_Wrp = √(Σres²/Σ(obs−bkg)²), and Fit_Wrp_bas is its 1/obs-weighted form. The _BdF
            ' variants divide by sums of raw counts instead. Example: Σres² = 400 against 40000
            ' gives 0.1.
            scn.Fit_Wrp = Math.Sqrt(Numerateur / SOMM2)
            scn.Fit_Wrp_bas = Math.Sqrt(Denominateur / SOMM3)
            scn.Fit_Wrp_BdF = Math.Sqrt(Numerateur / SOMM0)
            scn.Fit_Wrp_bas_BdF = Math.Sqrt(Denominateur / SOMM1)

            ' Counts refined parameters: code 6 adds 3, code 7 adds 2, other codes add none, plus
            ' 2 per plane. Example: one code-7 phase with three planes gives 2 + 6 = 8.
            nb_param = 0
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                Select Case scn.Code_Phase(indice_phase)
                    Case 6 'Monoclinique/triclinique
                        nb_param = nb_param + 3
                    Case 7 'orthorhombique
                        nb_param = nb_param + 2
                    Case 1 'cubique
                    Case 2 'tetragonal
                    Case 3 'hexagonal
                    Case 4 'rhomboedrique
                    Case 5
                End Select
                For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                    nb_param = nb_param + 2
                Next
            Next
            ' Expected factor from the degrees of freedom over SOMM3, where Indice2 − Indice1 is
            ' the sample count minus one. Only mode 0 updates Fit_R_exp.
            scn.Fit_R_exp = Math.Sqrt((Indice2 - Indice1 - nb_param) / SOMM3)
            ' Clears the local variable only; les_scans still holds the scan.
            scn = Nothing
        End If

        If les_scans(le_scan).Strip_K_alpha2 = 1 Then
            ' Mode 1: each plane gets a Kα1 peak and a Kα2 peak with the same width and shape, the
            ' Kα2 peak scaled by Ratio_Long_Onde. This buffer keeps the Kα1 profile per ROI sample
            ' while positions are recomputed for Kα2.
            Dim allongement_deux_1_K_alpha2(Indice2 - Indice1) As Double
            scn = les_scans(le_scan)
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                code_phases(indice_phase) = scn.Code_Phase(indice_phase)
            Next

            lambda = Long_Onde_Ka1 / 10
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                param_a = scn.Fit_param_a(indice_phase)
                param_b = scn.Fit_param_b(indice_phase)
                param_c = scn.Fit_param_c(indice_phase)
                param_alpha = scn.Fit_param_alpha(indice_phase)
                param_beta = scn.Fit_param_beta(indice_phase)
                param_gamma = scn.Fit_param_gamma(indice_phase)
                code_phase = code_phases(indice_phase)
                For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                    position_phases(indice_phase, indice_plan) = Fonct_Dtheta(lambda, param_a, param_b, param_c, param_alpha, param_beta, param_gamma, code_phase, scn.Fit_hkl(indice_phase, indice_plan, 0), scn.Fit_hkl(indice_phase, indice_plan, 1), scn.Fit_hkl(indice_phase, indice_plan, 3))
                Next
            Next
            SOMM2 = 0
            SOMM3 = 0
            ' Allongement des deux raies K alpha 2 et mesure du F courant-rayon K alpha 1

            For Indice_Haut = Indice1 To Indice2
                SOMME_TEMP2 = 0
                For indice_phase = 0 To scn.Fit_nb_phase - 1
                    For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                        val = (scn.Deux_theta(Indice_Haut) - position_phases(indice_phase, indice_plan)) / scn.Fit_FWHM(indice_phase, indice_plan)
                        SOMME_TEMP2 = SOMME_TEMP2 + scn.Fit_intens(indice_phase, indice_plan) * (1 + val * val) ^ (-scn.Fit_fact_form(indice_phase))
                    Next
                Next
                allongement_deux_1_K_alpha2(Indice_Haut - Indice1) = SOMME_TEMP2
            Next


            lambda = Long_Onde_Ka2 / 10
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                param_a = scn.Fit_param_a(indice_phase)
                param_b = scn.Fit_param_b(indice_phase)
                param_c = scn.Fit_param_c(indice_phase)
                param_alpha = scn.Fit_param_alpha(indice_phase)
                param_beta = scn.Fit_param_beta(indice_phase)
                param_gamma = scn.Fit_param_gamma(indice_phase)
                code_phase = code_phases(indice_phase)
                For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                    position_phases(indice_phase, indice_plan) = Fonct_Dtheta(lambda, param_a, param_b, param_c, param_alpha, param_beta, param_gamma, code_phase, scn.Fit_hkl(indice_phase, indice_plan, 0), scn.Fit_hkl(indice_phase, indice_plan, 1), scn.Fit_hkl(indice_phase, indice_plan, 3))
                Next
            Next
            ' The residual sums are filled only in this pass, which sees the full two-line model.
            SOMM2 = 0
            SOMM3 = 0
            For Indice_Haut = Indice1 To Indice2
                SOMME_TEMP2 = allongement_deux_1_K_alpha2(Indice_Haut - Indice1)
                For indice_phase = 0 To scn.Fit_nb_phase - 1
                    For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                        val = (scn.Deux_theta(Indice_Haut) - position_phases(indice_phase, indice_plan)) / scn.Fit_FWHM(indice_phase, indice_plan)
                        SOMME_TEMP2 = SOMME_TEMP2 + scn.Fit_intens(indice_phase, indice_plan) * scn.Ratio_Long_Onde * (1 + val * val) ^ (-scn.Fit_fact_form(indice_phase))
                    Next
                Next
                VAL1 = (scn.X_intensTOUT(Indice_Haut) - SOMME_TEMP2 - scn.BkGd_intens(Indice_Haut))
                SOMM2 = SOMM2 + VAL1 * VAL1
                ' Here the weight applies where the background-subtracted count exceeds 1, while
                ' Somme_denom below tests raw obs > 1.
                If scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut) > 1 Then
                    SOMM3 = SOMM3 + VAL1 * VAL1 / (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut))
                End If
                BIN_Y(Indice_Haut - Indice1) = SOMME_TEMP2 + scn.BkGd_intens(Indice_Haut)
                BIN_X(Indice_Haut - Indice1) = scn.Deux_theta(Indice_Haut)
            Next
            ' As in mode 0, the last ROI sample is rewritten with the value already left in
            ' SOMME_TEMP2.
            BIN_Y(Indice2 - Indice1) = SOMME_TEMP2 + scn.BkGd_intens(Indice2)
            BIN_X(Indice2 - Indice1) = scn.Deux_theta(Indice2)

            Somme_denom = 0
            Somme_carres = 0
            Somme_carres_BdF = 0
            Somme_denom_BdF = 0
            ' These are the same normalising sums as SOMM2, SOMM0, SOMM3 and SOMM1 in mode 0,
            ' under new names.
            For Indice_Haut = Indice1 To Indice2
                Somme_carres += (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut)) ^ 2
                Somme_carres_BdF += scn.X_intensTOUT(Indice_Haut) ^ 2
                If scn.X_intensTOUT(Indice_Haut) > 1 Then
                    Somme_denom += (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut)) ^ 2 / scn.X_intensTOUT(Indice_Haut)
                    Somme_denom_BdF += scn.X_intensTOUT(Indice_Haut)
                End If
            Next
            scn.Fit_Wrp = Math.Sqrt(SOMM2 / Somme_carres)
            scn.Fit_Wrp_bas = Math.Sqrt(SOMM3 / Somme_denom)
            scn.Fit_Wrp_BdF = Math.Sqrt(SOMM2 / Somme_carres_BdF)
            scn.Fit_Wrp_bas_BdF = Math.Sqrt(SOMM3 / Somme_denom_BdF)
            scn = Nothing
        End If
        '______________________________________________________________________________
        If les_scans(le_scan).Strip_K_alpha2 = 2 Then
            ' Mode 2: the main peak at the mean wavelength plus a Kβ peak at Long_Onde_Kb scaled
            ' by Ratio_Long_Onde_Beta, with the same width and shape. This buffer holds the
            ' main-line profile.
            Dim allongement_deux_beta_K_alpha2(Indice2 - Indice1) As Double
            scn = les_scans(le_scan)
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                code_phases(indice_phase) = scn.Code_Phase(indice_phase)
            Next
            lambda = Long_Onde_Moy / 10
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                param_a = scn.Fit_param_a(indice_phase)
                param_b = scn.Fit_param_b(indice_phase)
                param_c = scn.Fit_param_c(indice_phase)
                param_alpha = scn.Fit_param_alpha(indice_phase)
                param_beta = scn.Fit_param_beta(indice_phase)
                param_gamma = scn.Fit_param_gamma(indice_phase)
                code_phase = code_phases(indice_phase)
                For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                    position_phases(indice_phase, indice_plan) = Fonct_Dtheta(lambda, param_a, param_b, param_c, param_alpha, param_beta, param_gamma, code_phase, scn.Fit_hkl(indice_phase, indice_plan, 0), scn.Fit_hkl(indice_phase, indice_plan, 1), scn.Fit_hkl(indice_phase, indice_plan, 3))
                Next
            Next

            SOMM2 = 0
            SOMM3 = 0
            For Indice_Haut = Indice1 To Indice2
                SOMME_TEMP2 = 0
                For indice_phase = 0 To scn.Fit_nb_phase - 1
                    For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                        val = (scn.Deux_theta(Indice_Haut) - position_phases(indice_phase, indice_plan)) / scn.Fit_FWHM(indice_phase, indice_plan)
                        SOMME_TEMP2 = SOMME_TEMP2 + scn.Fit_intens(indice_phase, indice_plan) * (1 + val * val) ^ (-scn.Fit_fact_form(indice_phase))
                    Next
                Next
                allongement_deux_beta_K_alpha2(Indice_Haut - Indice1) = SOMME_TEMP2
            Next

            lambda = Long_Onde_Kb / 10
            For indice_phase = 0 To scn.Fit_nb_phase - 1
                param_a = scn.Fit_param_a(indice_phase)
                param_b = scn.Fit_param_b(indice_phase)
                param_c = scn.Fit_param_c(indice_phase)
                param_alpha = scn.Fit_param_alpha(indice_phase)
                param_beta = scn.Fit_param_beta(indice_phase)
                param_gamma = scn.Fit_param_gamma(indice_phase)
                code_phase = code_phases(indice_phase)
                For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                    position_phases(indice_phase, indice_plan) = Fonct_Dtheta(lambda, param_a, param_b, param_c, param_alpha, param_beta, param_gamma, code_phase, scn.Fit_hkl(indice_phase, indice_plan, 0), scn.Fit_hkl(indice_phase, indice_plan, 1), scn.Fit_hkl(indice_phase, indice_plan, 3))
                Next
            Next

            SOMM2 = 0
            SOMM3 = 0
            For Indice_Haut = Indice1 To Indice2
                SOMME_TEMP2 = allongement_deux_beta_K_alpha2(Indice_Haut - Indice1)
                For indice_phase = 0 To scn.Fit_nb_phase - 1
                    For indice_plan = 0 To scn.Fit_nb_planParPhase(indice_phase) - 1
                        val = (scn.Deux_theta(Indice_Haut) - position_phases(indice_phase, indice_plan)) / scn.Fit_FWHM(indice_phase, indice_plan)
                        ' The Kβ contribution is added on top of the stored main-line value for
                        ' the same sample.
                        SOMME_TEMP2 = SOMME_TEMP2 + scn.Fit_intens(indice_phase, indice_plan) * scn.Ratio_Long_Onde_Beta * (1 + val * val) ^ (-scn.Fit_fact_form(indice_phase))
                    Next
                Next
                VAL1 = (scn.X_intensTOUT(Indice_Haut) - SOMME_TEMP2 - scn.BkGd_intens(Indice_Haut))
                SOMM2 = SOMM2 + VAL1 * VAL1
                If scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut) > 1 Then
                    SOMM3 = SOMM3 + VAL1 * VAL1 / (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut))
                End If
                BIN_Y(Indice_Haut - Indice1) = SOMME_TEMP2 + scn.BkGd_intens(Indice_Haut)
                BIN_X(Indice_Haut - Indice1) = scn.Deux_theta(Indice_Haut)
            Next
            BIN_Y(Indice2 - Indice1) = SOMME_TEMP2 + scn.BkGd_intens(Indice2)
            BIN_X(Indice2 - Indice1) = scn.Deux_theta(Indice2)

            Somme_denom = 0
            Somme_carres = 0
            Somme_carres_BdF = 0
            Somme_denom_BdF = 0
            For Indice_Haut = Indice1 To Indice2
                Somme_carres = Somme_carres + (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut)) ^ 2
                Somme_carres_BdF = Somme_carres_BdF + scn.X_intensTOUT(Indice_Haut) ^ 2
                If scn.X_intensTOUT(Indice_Haut) > 1 Then
                    Somme_denom = Somme_denom + (scn.X_intensTOUT(Indice_Haut) - scn.BkGd_intens(Indice_Haut)) ^ 2 / scn.X_intensTOUT(Indice_Haut)
                    Somme_denom_BdF = Somme_denom_BdF + scn.X_intensTOUT(Indice_Haut)
                End If
            Next
            ' Agreement factors are computed as in mode 1; Fit_R_exp keeps its previous value in
            ' both two-line modes.
            scn.Fit_Wrp = Math.Sqrt(SOMM2 / Somme_carres)
            scn.Fit_Wrp_bas = Math.Sqrt(SOMM3 / Somme_denom)
            scn.Fit_Wrp_BdF = Math.Sqrt(SOMM2 / Somme_carres_BdF)
            scn.Fit_Wrp_bas_BdF = Math.Sqrt(SOMM3 / Somme_denom_BdF)

            scn = Nothing
        End If

    End Sub

End Class

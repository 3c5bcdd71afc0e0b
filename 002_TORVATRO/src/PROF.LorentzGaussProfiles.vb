' Builds and fits model diffraction profiles for one scan in les_scans: each lattice plane of each
' fitted phase becomes a Lorentzian or Gaussian peak, and the peaks are summed over the scan's
' region of interest. Peak centres come from Fonct_Dtheta, using the phase's cell parameters, its
' hkl and a wavelength. Strip_K_alpha2 chooses one wavelength, or a main wavelength plus a second
' line scaled by a ratio. Calcul_Lorentz and Calcul_Gauss write the model into the class-level
' BIN_X/BIN_Y plot arrays and I_Calcul, and store weighted residual factors in the Fit_Wrp fields.
' Fit_Lorentz first calls Fit_W_Gauss, then refines each peak's intensity, position and width by
' least squares, and turns the refined positions back into cubic or hexagonal cell parameters that
' later profile calculations use.
Partial Public Class PROF



    ''' <summary>
    ''' Sums Lorentzian peaks over the ROI and compares them with background-subtracted
    ''' observations. A peak's centre is recomputed here from the current cell parameters, so it
    ''' does not come from a stored angle. Strip_K_alpha2 = 0 uses one average wavelength, 1 adds a
    ''' Ka2 copy of every peak, and 2 adds a Kb copy.
    ''' </summary>
    Private Sub Calcul_Lorentz(ByVal le_scan As Integer)

        Dim Phases(9) As Integer
        Dim Long_Onde As Single
        Dim a As Single, b As Single, c As Single, alpha As Single, beta As Single, gamma As Single, code_phase As Integer
        Dim i As Integer, j As Integer, k As Integer, Intens As Single
        Dim FWHM As Single, theta As Single
        Dim Somme_err_Bruit As Single, Somme_err_Bruit_bas As Single
        Dim Dtheta(,) As Single
        Dim h_deb As Integer, h_fin As Integer
        Dim u As Single
        Dim y_calc() As Single, err As Single, Dtheta_dum As Single, err_dum As Single
        Dim Denom_Bruit As Single, Denom_Bruit_bas As Single
        Dim i_phase As Integer, i_plan As Integer

        ' Positions are cached per (phase, plane) in a fixed 10 by 10 table, so at most 10 phases
        ' with 10 planes each fit.
        ReDim Dtheta(9, 9)
        u = 4 * (Math.Sqrt(2) - 1)
        h_deb = 0
        h_fin = Nb_Donnees_lu - 1

        Dim Somme_Y_obs_BdF As Double = 0
        Dim Somme_Y_obs_bas_BdF As Double = 0

        ' h_deb becomes the first sample whose angle is strictly above ROI_deb. If none is, the
        ' For loop leaves i at Nb_Donnees_lu, and that value is not clamped.
        For i = 0 To Nb_Donnees_lu - 1
            If (les_scans(le_scan).ROI_deb < les_scans(le_scan).Deux_theta(i)) Then Exit For
        Next
        h_deb = i

        For i = 0 To Nb_Donnees_lu - 1
            If (les_scans(le_scan).ROI_fin < les_scans(le_scan).Deux_theta(i)) Then Exit For
        Next
        ' Clamped so that an ROI_fin beyond the last angle still ends on the last valid sample.
        h_fin = Math.Min(i, Nb_Donnees_lu - 1)

        ' All three arrays hold h_fin - h_deb + 1 points, indexed by sample index minus h_deb.
        ' ReDim without Preserve clears any earlier contents.
        ReDim BIN_X(h_fin - h_deb)
        ReDim BIN_Y(h_fin - h_deb)
        ReDim les_scans(le_scan).I_Calcul(h_fin - h_deb)


        ' Single-wavelength case: every peak is placed using Long_Onde_Moy.
        If les_scans(le_scan).Strip_K_alpha2 = 0 Then

            With les_scans(le_scan)

                ' The stored wavelengths are divided by 10 before every Fonct_Dtheta call and
                ' every lattice formula in this class.
                Long_Onde = CSng(Long_Onde_Moy / 10)

                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)
                    ' Fit_hkl slots 0, 1 and 3 are passed as the three Miller indices, and slot 2
                    ' is not read.
                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next
                Next

                Denom_Bruit_bas = 0
                Denom_Bruit = 0

                Somme_Y_obs_BdF = 0
                Somme_Y_obs_bas_BdF = 0

                'au premier passage on calcule l'err totale
                For j = h_deb To h_fin
                    ' Denominators for the residual factors. Denom_Bruit sums squared net
                    ' intensities. The "_bas" variants weight each point by 1/observed and keep
                    ' only points whose observed count exceeds 1, so zero or tiny counts never
                    ' become divisors.
                    Denom_Bruit = Denom_Bruit + (.X_intensTOUT(j) - .BkGd_intens(j)) ^ 2
                    Somme_Y_obs_BdF += CDbl(.X_intensTOUT(j)) ^ 2
                    If (.X_intensTOUT(j) > 1) Then
                        Denom_Bruit_bas = Denom_Bruit_bas + (.X_intensTOUT(j) - .BkGd_intens(j)) ^ 2 / .X_intensTOUT(j) '2 valeurs abs de 3243 et 3242
                        Somme_Y_obs_bas_BdF = Somme_Y_obs_bas_BdF + .X_intensTOUT(j)
                    End If
                Next

                Somme_err_Bruit = 0
                Somme_err_Bruit_bas = 0
                For j = h_deb To h_fin

                    Dtheta_dum = 0
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            ' err = 2·(x − x0)/FWHM, so the term is I/(1+err²). Example: FWHM 0.2,
                            ' centre 40.0, x = 40.1 gives err = 1, and the peak contributes I/2,
                            ' which is half maximum at half the width.
                            err = 2 * (.Deux_theta(j) - Dtheta(i_phase, i_plan)) / .Fit_FWHM(i_phase, i_plan)
                            Dtheta_dum += .Fit_intens(i_phase, i_plan) / (1 + err * err)
                        Next
                    Next

                    ' Residual of the net observation (observed minus background) against the
                    ' summed peaks.
                    err = .X_intensTOUT(j) - .BkGd_intens(j) - Dtheta_dum

                    Somme_err_Bruit = Somme_err_Bruit + err * err
                    If (.X_intensTOUT(j) > 1) Then '2 valeurs abs de 3243 et 3242
                        Somme_err_Bruit_bas = Somme_err_Bruit_bas + err * err / .X_intensTOUT(j)
                    End If

                    'tracé
                    BIN_Y(j - h_deb) = Dtheta_dum + .BkGd_intens(j)
                    BIN_X(j - h_deb) = .Deux_theta(j)

                Next

                ' Square roots of residual ratios. Example: squared errors summing to 25 against a
                ' denominator of 10000 give Fit_Wrp = sqrt(0.0025) = 0.05. A zero denominator, for
                ' example an ROI with no counts above 1, makes the value non-finite.
                .Fit_Wrp = Math.Sqrt(Somme_err_Bruit / Denom_Bruit)
                .Fit_Wrp_bas = Math.Sqrt(Somme_err_Bruit_bas / Denom_Bruit_bas)

                .Fit_Wrp_BdF = Math.Sqrt(Somme_err_Bruit / Somme_Y_obs_BdF)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Somme_err_Bruit_bas / Somme_Y_obs_bas_BdF)

            End With

        End If



        ' Two-wavelength case: first the Ka1 profile, then a Ka2 copy of every peak at its own
        ' computed angle, added on top.
        If les_scans(le_scan).Strip_K_alpha2 = 1 Then 'tous sauf la raie le_Ka2

            ReDim y_calc(h_fin - h_deb)
            With les_scans(le_scan)
                ' First pass uses the Ka1 wavelength, so Dtheta holds Ka1 centres until it is
                ' overwritten below.
                Long_Onde = CSng(Long_Onde_Ka1 / 10)

                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)
                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next
                Next

                ' The error sums are accumulated only in the second pass, which resets them again
                ' before use.
                Somme_err_Bruit = 0
                Somme_err_Bruit_bas = 0
                For j = h_deb To h_fin

                    Dtheta_dum = 0
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            err = 2 * (.Deux_theta(j) - Dtheta(i_phase, i_plan)) / .Fit_FWHM(i_phase, i_plan)
                            Dtheta_dum += .Fit_intens(i_phase, i_plan) / (1 + err * err)
                        Next
                    Next
                    ' y_calc keeps the Ka1 profile for each ROI point, so the Ka2 pass can start
                    ' from it.
                    y_calc(j - h_deb) = Dtheta_dum
                Next

                'deuxième longueur d'onde
                Long_Onde = CSng(Long_Onde_Ka2 / 10)
                ' Dtheta is overwritten with the Ka2 centres of every plane.
                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)
                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next
                Next

                Somme_err_Bruit = 0
                Somme_err_Bruit_bas = 0

                For j = h_deb To h_fin
                    Dtheta_dum = y_calc(j - h_deb)
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            err = 2 * (.Deux_theta(j) - Dtheta(i_phase, i_plan)) / .Fit_FWHM(i_phase, i_plan)
                            ' The Ka2 peak keeps the same FWHM and reuses the plane's intensity
                            ' scaled by Ratio_Long_Onde. Example: I = 100 and ratio 0.5 add 50 at
                            ' the Ka2 centre.
                            Dtheta_dum = Dtheta_dum + .Fit_intens(i_phase, i_plan) * .Ratio_Long_Onde / (1 + err * err)
                        Next
                    Next
                    y_calc(j - h_deb) = Dtheta_dum
                    err = .X_intensTOUT(j) - .BkGd_intens(j) - Dtheta_dum
                    Somme_err_Bruit = Somme_err_Bruit + err * err
                    If (.X_intensTOUT(j) > 1) Then '2 valeurs abs de 3243 et 3242
                        Somme_err_Bruit_bas = Somme_err_Bruit_bas + err * err / .X_intensTOUT(j)
                    End If


                    'tracé
                    BIN_Y(j - h_deb) = Dtheta_dum + .BkGd_intens(j)
                    ' I_Calcul holds the net model without background, and BIN_Y holds the model
                    ' plus background.
                    .I_Calcul(j - h_deb) = Dtheta_dum
                    BIN_X(j - h_deb) = .Deux_theta(j)

                Next

                Denom_Bruit_bas = 0
                Denom_Bruit = 0

                'on calcule l'err totale
                For j = h_deb To h_fin
                    ' In this branch the denominators are the plain sum of observed counts and the
                    ' sum of their squares over the ROI, with no background and no threshold.
                    Denom_Bruit = Denom_Bruit + .X_intensTOUT(j)
                    Denom_Bruit_bas = Denom_Bruit_bas + .X_intensTOUT(j) ^ 2
                Next

                .Fit_Wrp = Math.Sqrt(Somme_err_Bruit / Denom_Bruit)
                .Fit_Wrp_bas = Math.Sqrt(Somme_err_Bruit_bas / Denom_Bruit_bas)

                .Fit_Wrp_BdF = Math.Sqrt(Somme_err_Bruit / Somme_Y_obs_BdF)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Somme_err_Bruit_bas / Somme_Y_obs_bas_BdF)

            End With
        End If

        ' Kb case: main peaks use the average wavelength, and a Kb copy of each peak is added.
        If les_scans(le_scan).Strip_K_alpha2 = 2 Then 'tous sauf la raie le_Kb

            ReDim y_calc(h_fin - h_deb)
            With les_scans(le_scan)
                Long_Onde = CSng(Long_Onde_Moy / 10)

                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)
                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next
                Next

                Somme_err_Bruit = 0
                Somme_err_Bruit_bas = 0
                For j = h_deb To h_fin

                    Dtheta_dum = 0
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            err = 2 * (.Deux_theta(j) - Dtheta(i_phase, i_plan)) / .Fit_FWHM(i_phase, i_plan)
                            Dtheta_dum += .Fit_intens(i_phase, i_plan) / (1 + err * err)
                        Next
                    Next
                    y_calc(j - h_deb) = Dtheta_dum
                Next

                'deuxième longueur d'onde
                Long_Onde = CSng(Long_Onde_Kb / 10)

                ' Dtheta now holds the Kb centres, computed from the same cell parameters.
                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)
                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next
                Next

                Somme_err_Bruit = 0
                Somme_err_Bruit_bas = 0

                For j = h_deb To h_fin
                    Dtheta_dum = y_calc(j - h_deb)
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            err = 2 * (.Deux_theta(j) - Dtheta(i_phase, i_plan)) / .Fit_FWHM(i_phase, i_plan)
                            ' The Kb copy is scaled by Ratio_Long_Onde_Beta instead of
                            ' Ratio_Long_Onde.
                            Dtheta_dum = Dtheta_dum + .Fit_intens(i_phase, i_plan) * .Ratio_Long_Onde_Beta / (1 + err * err)
                        Next
                    Next
                    y_calc(j - h_deb) = Dtheta_dum
                    err = .X_intensTOUT(j) - .BkGd_intens(j) - Dtheta_dum
                    Somme_err_Bruit = Somme_err_Bruit + err * err
                    If (.X_intensTOUT(j) > 1) Then '2 valeurs abs de 3243 et 3242
                        Somme_err_Bruit_bas = Somme_err_Bruit_bas + err * err / .X_intensTOUT(j)
                    End If


                    'tracé
                    BIN_Y(j - h_deb) = Dtheta_dum + .BkGd_intens(j)
                    ' The stored results follow the same layout as the Ka2 branch.
                    .I_Calcul(j - h_deb) = Dtheta_dum
                    BIN_X(j - h_deb) = .Deux_theta(j)

                Next

                Denom_Bruit_bas = 0
                Denom_Bruit = 0


                'on calcule l'err totale
                For j = h_deb To h_fin
                    ' The denominators are built the same way as in the Ka2 branch.
                    Denom_Bruit = Denom_Bruit + .X_intensTOUT(j)
                    Denom_Bruit_bas = Denom_Bruit_bas + .X_intensTOUT(j) ^ 2
                Next

                .Fit_Wrp = Math.Sqrt(Somme_err_Bruit / Denom_Bruit)
                .Fit_Wrp_bas = Math.Sqrt(Somme_err_Bruit_bas / Denom_Bruit_bas)

                .Fit_Wrp_BdF = Math.Sqrt(Somme_err_Bruit / Somme_Y_obs_BdF)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Somme_err_Bruit_bas / Somme_Y_obs_bas_BdF)

            End With
        End If

    End Sub


    ''' <summary>
    ''' Refines each plane's peak independently with a Gauss–Newton fit of I/(1+((x−x0)/w)²), where
    ''' w is the half-width. It then writes back intensity, FWHM, a recentred peak window and, for
    ''' cubic and hexagonal phases, cell parameters averaged from the refined positions.
    ''' </summary>
    Public Sub Fit_Lorentz(ByRef le_Scan As Integer)
        Dim h As Single
        Dim i As Integer, j As Integer, k As Integer, max As Integer
        Dim Dtheta As Double
        Dim ordonnee() As Double, mat1(3, 3) As Double, mat2(3, 3) As Double, mat3(2, 2) As Double
        Dim Long_Onde As Single, a As Single, b As Single, c As Single, alpha As Single, beta As Single, gamma As Single, code_phase As Integer
        Dim deriv_large As Double
        Dim Denum_Bruit As Single, Denum_Bruit_bas As Single
        Dim err As Double, err_dum As Double
        Dim Dteta As Double
        Dim demi As Integer
        Dim A_0 As Double, Y_obs As Double, Large_mid As Double, Intens_mid As Double, x_0 As Double
        Dim Denom_fitLa As Double, DenomFitLa_bas As Double
        Dim err_init As Double, err_init_min As Double, err_init_bas As Double, err_init_bas_min As Double
        Dim E As Double, F As Double, G As Double, H0 As Double, I0 As Double, J0 As Double, DET As Double
        Dim X As Double, Y As Double
        Dim Lo_Mid As Double, Lo_x_0 As Double, Lo_Intens_mid As Double
        Dim d_LoMid As Double, d_Lox_0 As Double, d_LoIntens_mid As Double
        Dim h_deb As Integer, h_fin As Integer
        Dim V() As Double
        Dim P(,) As Double
        Dim nb_err_dim_out As Integer
        Dim d_large As Double
        Dim d_x0 As Double
        Dim d_RMax As Double, d_x0_out As Double
        Dim Rap_d_large As Double
        Dim Rap_d_x0 As Double
        Dim Rap_err_x_0 As Double, Rap_err_large_mid As Double, Rap_err_Intens_mid As Double
        Dim VMax() As Single
        Dim Theta(,) As Single
        Dim it As Integer


        ' Refined peak positions per (phase, plane); sized for 5 phases by 10 planes.
        ReDim Theta(4, 9)


        Long_Onde = CSng(Long_Onde_Moy / 10)

        ' Fit_W_Gauss runs first, and the Fit_intens and Fit_FWHM values read below are the
        ' starting point for the refinement.
        Call Fit_W_Gauss(le_Scan)

        With les_scans(le_Scan)

            ReDim VMax(.Nb_Donnees_lu - 1)
            For j = 0 To .Nb_Donnees_lu - 1
                ' Net intensities floored at 0.0001, so negative background-subtracted points
                ' never become fit targets and the peak search only sees positive values.
                VMax(j) = Math.Max(0.0001, .X_intensTOUT(j) - .BkGd_intens(j))
            Next

            For i = 0 To .Fit_nb_phase - 1
                For j = 0 To .Fit_nb_planParPhase(i) - 1

                    h_deb = 0
                    h_fin = .Nb_Donnees_lu - 1
                    ' The window starts at the first sample at or beyond Fit_peak_deb. The loop
                    ' bound is the class-level Nb_Donnees_lu, and the result is clamped with the
                    ' scan's own count.
                    For k = 0 To Nb_Donnees_lu - 1
                        If .Fit_peak_deb(i, j) <= .Deux_theta(k) Then Exit For
                    Next
                    h_deb = Math.Min(k, .Nb_Donnees_lu - 1)
                    For k = 0 To Nb_Donnees_lu - 1
                        If .Fit_peak_fin(i, j) <= .Deux_theta(k) Then Exit For
                    Next
                    h_fin = Math.Min(k, .Nb_Donnees_lu - 1)

                    ' Find the sample with the highest net intensity inside the window. max keeps
                    ' the first index if several points are equal.
                    Rap_err_Intens_mid = VMax(h_deb)
                    max = h_deb

                    For k = h_deb To h_fin
                        Y_obs = VMax(k)
                        If Y_obs > Rap_err_Intens_mid Then
                            Rap_err_Intens_mid = Y_obs
                            max = k
                        End If
                    Next

                    ' The window is re-centred on the maximum while keeping roughly its width. The
                    ' division is floating and is rounded to even on assignment to Integer, so a
                    ' width of 5 gives demi = 2 and a width of 7 gives 4.
                    demi = ((h_fin - h_deb) / 2)
                    h_deb = Math.Max(0, max - demi)
                    h_fin = Math.Min(.Nb_Donnees_lu - 1, max + demi)

                    ' One Jacobian row per window point, with columns for intensity, position and
                    ' half-width.
                    ReDim P(h_fin - h_deb, 2)


                    ' Starting values: the stored intensity and half the stored FWHM, because the
                    ' model is written with the half-width w.
                    Intens_mid = .Fit_intens(i, j)
                    Large_mid = .Fit_FWHM(i, j) / 2


                    a = .Fit_param_a(i)
                    b = .Fit_param_b(i)
                    c = .Fit_param_c(i)
                    alpha = .Fit_param_alpha(i)
                    beta = .Fit_param_beta(i)
                    gamma = .Fit_param_gamma(i)
                    code_phase = .Code_Phase(i)

                    Dtheta = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i, j, 0), .Fit_hkl(i, j, 1), .Fit_hkl(i, j, 3))


                    ' The starting centre is the angle predicted from the cell parameters, not the
                    ' position of the observed maximum.
                    A_0 = Dtheta

                    ' err_init = 1000 and changes of 1 only make sure the loop is entered at least
                    ' once.
                    err_init = 1000
                    it = 0

                    d_LoMid = 1
                    d_Lox_0 = 1
                    d_LoIntens_mid = 1

                    ' Stops on a small absolute squared error, after 1000 iterations, when the
                    ' summed relative changes drop to 0.001 or below, or when intensity or width
                    ' is no longer positive.
                    While err_init > 0.001 And it < 1000 And (d_LoMid + d_Lox_0 + d_LoIntens_mid > 0.001) And Intens_mid > 0 And Large_mid > 0

                        it = it + 1
                        '1- Calcul du nouveau facteur d'Intensité et de la nouvelle Largeur à mi-hauteur----

                        For k = h_deb To h_fin
                            ' err here is the model's derivative with respect to intensity, which
                            ' is the bare Lorentzian shape.
                            Dteta = les_scans(le_Scan).Deux_theta(k) - A_0
                            err = 1 / (1 + ((Dteta) / Large_mid) ^ 2)
                            ' Despite its name, deriv_large is the derivative with respect to the
                            ' centre x0: ∂/∂x0 of I·w²/(w²+Δ²) = 2·I·w²·Δ/(w²+Δ²)². It is zero at
                            ' the centre and has opposite signs on the two flanks.
                            deriv_large = 2 * Intens_mid * Large_mid * Large_mid * Dteta / ((Large_mid * Large_mid + Dteta * Dteta) ^ 2)
                            ' ∂/∂w of the same term is 2·I·Δ²/w³/(1+Δ²/w²)².
                            d_large = 2 * Intens_mid / (1 + Dteta * Dteta / Large_mid / Large_mid) ^ 2 * Dteta * Dteta / Large_mid / Large_mid / Large_mid

                            P(k - h_deb, 0) = err
                            P(k - h_deb, 1) = deriv_large
                            P(k - h_deb, 2) = d_large


                        Next


                        E = 0
                        F = 0
                        G = 0
                        H0 = 0
                        I0 = 0
                        J0 = 0


                        ' Builds the symmetric normal matrix JᵀJ. E, H0 and J0 are the diagonal
                        ' entries for intensity, position and width, and F, G and I0 are the cross
                        ' terms.
                        For k = 0 To h_fin - h_deb
                            E = E + P(k, 0) * P(k, 0)
                            H0 = H0 + P(k, 1) * P(k, 1)
                            J0 = J0 + P(k, 2) * P(k, 2)
                            F = F + P(k, 0) * P(k, 1)
                            G = G + P(k, 0) * P(k, 2)
                            I0 = I0 + P(k, 1) * P(k, 2)
                        Next

                        ' The matrix is stored in slots 1..3, with slot (0,0) set to 1. The
                        ' inverse is read back from the same 1..3 range, so those indices must
                        ' stay aligned with inversemat2.
                        mat1(0, 0) = 1
                        mat1(1, 1) = E
                        mat1(1, 2) = F
                        mat1(1, 3) = G
                        mat1(2, 1) = F
                        mat1(2, 2) = H0
                        mat1(2, 3) = I0
                        mat1(3, 1) = G
                        mat1(3, 2) = I0
                        mat1(3, 3) = J0

                        Dim mat_inv(,) As Double = Public_Functions.inversemat2(mat1, 2)
                        E = mat_inv(1, 1)
                        F = mat_inv(1, 2)
                        G = mat_inv(1, 3)
                        H0 = mat_inv(2, 2)
                        I0 = mat_inv(2, 3)
                        J0 = mat_inv(3, 3)

                        ' Residuals against the current parameters. err_init is their unweighted
                        ' sum of squares, on the same absolute scale as the counts.
                        ReDim ordonnee(h_fin - h_deb)
                        err_init = 0

                        For k = h_deb To h_fin
                            ordonnee(k - h_deb) = VMax(k) - Intens_mid / (1 + ((les_scans(le_Scan).Deux_theta(k) - A_0) / Large_mid) ^ 2)
                            err_init = err_init + ordonnee(k - h_deb) ^ 2

                        Next

                        ReDim V(2)
                        ' V = Jᵀ·r. ReDim resets it to zero on each iteration, which the +=
                        ' accumulation relies on.
                        For k = 0 To h_fin - h_deb
                            V(0) += P(k, 0) * ordonnee(k)
                            V(1) += P(k, 1) * ordonnee(k)
                            V(2) += P(k, 2) * ordonnee(k)
                        Next


                        ' Gauss–Newton step Δp = (JᵀJ)⁻¹·Jᵀr, using the symmetric inverse entries.
                        ' The rows give the corrections to intensity, centre and width in that
                        ' order.
                        Lo_Intens_mid = Intens_mid + E * V(0) + F * V(1) + G * V(2)

                        Lo_x_0 = A_0 + F * V(0) + H0 * V(1) + I0 * V(2)

                        ' Keeps the centre near the observed maximum. Example: maximum at 40.0 and
                        ' a candidate of 43.5 gives 3.5/40 = 0.0875 > 0.08, so the centre is reset
                        ' to 40.0.
                        If Math.Abs(Lo_x_0 - les_scans(le_Scan).Deux_theta(max)) / les_scans(le_Scan).Deux_theta(max) > 0.08 Then
                            Lo_x_0 = les_scans(le_Scan).Deux_theta(max)
                        End If

                        Lo_Mid = Large_mid + G * V(0) + I0 * V(1) + J0 * V(2)


                        ' A negative width falls back to the starting half-width. Fit_FWHM is only
                        ' written after the loop, so it still holds the initial value.
                        If Lo_Mid < 0 Then
                            Lo_Mid = .Fit_FWHM(i, j) / 2
                        End If

                        ' d_LoMid actually measures the relative intensity change and
                        ' d_LoIntens_mid the relative width change. Only their sum with d_Lox_0 is
                        ' tested.
                        d_LoMid = Math.Abs(Lo_Intens_mid - Intens_mid) / Intens_mid
                        d_Lox_0 = Math.Abs(Lo_x_0 - A_0) / A_0

                        d_LoIntens_mid = Math.Abs(Lo_Mid - Large_mid) / Large_mid

                        Intens_mid = Lo_Intens_mid
                        A_0 = Lo_x_0
                        Large_mid = Lo_Mid
                    End While

                    ' The peak window keeps its width and is recentred on the refined position.
                    ' Example: window 39.0–41.0 and refined centre 40.2 give 39.2–41.2.
                    h = CSng(A_0)
                    Denom_fitLa = CDbl(.Fit_peak_fin(i, j) - .Fit_peak_deb(i, j)) / 2
                    .Fit_peak_deb(i, j) = CSng(h - Denom_fitLa)
                    .Fit_peak_fin(i, j) = CSng(h + Denom_fitLa)
                    .Fit_FWHM(i, j) = CSng(Large_mid * 2)
                    .Fit_intens(i, j) = CSng(Intens_mid)
                    Theta(i, j) = CSng(A_0)


                Next
            Next

            ' Cell parameters are recomputed from the refined positions, which moves the centres
            ' Fonct_Dtheta predicts in later calculations.
            For i = 0 To .Fit_nb_phase - 1
                code_phase = .Code_Phase(i)
                Select Case code_phase
                    Case 7  ' cubic
                        If .Fit_nb_planParPhase(i) > 0 Then
                            Dtheta = 0
                            For j = 0 To .Fit_nb_planParPhase(i) - 1
                                ' Bragg spacing d = λ/(2·sin θ) with θ = 2θ/2 in radians,
                                ' multiplied by √(h²+k²+l²) and averaged over planes. Example: λ =
                                ' 0.15, hkl 111, 2θ = 40° gives d ≈ 0.2193 and a ≈ 0.380.
                                Dtheta = Dtheta + (.Long_Onde_Moy / 10) * Math.Sqrt(.Fit_hkl(i, j, 0) * .Fit_hkl(i, j, 0) + .Fit_hkl(i, j, 1) * .Fit_hkl(i, j, 1) + .Fit_hkl(i, j, 3) * .Fit_hkl(i, j, 3)) / 2 / Math.Sin((Theta(i, j)) / 2 * Math.PI / 180)
                            Next
                            .Fit_param_a(i) = Dtheta / .Fit_nb_planParPhase(i)
                        End If

                    Case 6 ' hexagonal

                        If .Fit_nb_planParPhase(i) > 0 Then
                            For j = 0 To .Fit_nb_planParPhase(i) - 1
                                If .Fit_hkl(i, j, 0) = 0 And .Fit_hkl(i, j, 1) = 0 Then
                                    ' c comes from (00l) planes as l·d. If several such planes
                                    ' exist, the last one listed sets c.
                                    Dtheta = .Fit_hkl(i, j, 3) * .Long_Onde_Moy / 10 / 2 / Math.Sin(Theta(i, j) / 2 * Math.PI / 180)
                                    .Fit_param_c(i) = Dtheta
                                End If
                            Next
                            k = 0
                            Dtheta = 0
                            For j = 0 To .Fit_nb_planParPhase(i) - 1
                                If .Fit_hkl(i, j, 3) = 0 Then
                                    ' a is averaged over (hk0) planes using 1/d² =
                                    ' 4/3·(h²+hk+k²)/a², so a = d·√(4/3·(h²+hk+k²)). k counts the
                                    ' planes used, and a is left unchanged if there are none.
                                    Dtheta = Dtheta + Math.Sqrt(4 / 3 * (.Fit_hkl(i, j, 0) * .Fit_hkl(i, j, 0) + .Fit_hkl(i, j, 1) * .Fit_hkl(i, j, 1) + .Fit_hkl(i, j, 0) * .Fit_hkl(i, j, 1))) * .Long_Onde_Moy / 10 / 2 / Math.Sin(Theta(i, j) / 2 * Math.PI / 180)
                                    k = k + 1
                                End If
                            Next
                            If k > 0 Then
                                .Fit_param_a(i) = Dtheta / k
                            End If
                        End If

                    ' The other phase codes keep their cell parameters.
                    Case 1
                    Case 2
                    Case 3
                    Case 4
                    Case 5
                End Select
                For j = 0 To .Fit_nb_planParPhase(i) - 1
                Next j
            Next i
        End With
    End Sub


    ''' <summary>
    ''' Gaussian counterpart of Calcul_Lorentz. Each peak is I·exp(−Δ²/(2σ²)) with σ = FWHM/2.35482.
    ''' It handles Strip_K_alpha2 values 0 and 1 only; for any other value BIN_X, BIN_Y and I_Calcul
    ''' stay at their freshly cleared contents.
    ''' </summary>
    Private Sub Calcul_Gauss(ByVal le_scan As Integer)
        'formule'
        'y = Pmax * exp(-pow((x - x_0), 2) / 2 / pow(sig, 2))
        Dim Phases(9) As Integer
        Dim Long_Onde As Single
        Dim a As Single, b As Single, c As Single, alpha As Single, beta As Single, gamma As Single, code_phase As Integer
        Dim i As Integer, j As Integer, k As Integer, Intens As Single
        Dim gauss_tput As Single ' paramètres de la gaussienne'
        Dim FWHM As Single, theta As Single
        Dim Denom_Bruit As Double, Denom_Bruit_bas As Double
        Dim Somme_err_Bruit As Single, Somme_err_Bruit_bas As Single
        Dim Dtheta(,) As Single
        Dim h_deb As Integer, h_fin As Integer
        Dim y_calc() As Single
        Dim i_phase As Integer, i_plan As Integer
        Dim Denom_Bruit_BdF As Double = 0, Denom_Bruit_bas_BdF As Double = 0

        Dim y_calc_K2() As Single
        Dim min_err As Single, err_dum As Single, err As Single

        Dim nb_phase_traitees As Integer
        Dim n As Integer
        Dim Somme_err_Bruit_BdF As Double


        ReDim Dtheta(9, 9)

        gauss_tput = 1 / Math.Sqrt(2 * Math.PI)

        h_deb = 0
        h_fin = Nb_Donnees_lu - 1

        ' Here the ROI starts at the first sample at or beyond ROI_deb (<=), while Calcul_Lorentz
        ' uses a strict comparison. h_deb is not clamped either.
        For k = 0 To Nb_Donnees_lu - 1
            If les_scans(le_scan).ROI_deb <= les_scans(le_scan).Deux_theta(k) Then Exit For
        Next
        h_deb = k

        For k = 0 To Nb_Donnees_lu - 1
            If les_scans(le_scan).ROI_fin <= les_scans(le_scan).Deux_theta(k) Then Exit For
        Next
        h_fin = Math.Min(k, Nb_Donnees_lu - 1)

        ReDim BIN_X(h_fin - h_deb)
        ReDim BIN_Y(h_fin - h_deb)
        ReDim les_scans(le_scan).I_Calcul(h_fin - h_deb)

        If les_scans(le_scan).Strip_K_alpha2 = 0 Then

            With les_scans(le_scan)

                Long_Onde = CSng(Long_Onde_Moy / 10)


                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)

                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next


                Next

                Denom_Bruit_bas = 0
                Denom_Bruit = 0
                Denom_Bruit_BdF = 0

                Denom_Bruit_bas_BdF = 0
                'calcul de l'erreur totale
                For k = h_deb To h_fin
                    ' Same denominators as the Lorentzian single-wavelength case, kept in Double.
                    Denom_Bruit = Denom_Bruit + (.X_intensTOUT(k) - .BkGd_intens(k)) ^ 2
                    Denom_Bruit_BdF += CDbl(.X_intensTOUT(k)) ^ 2
                    If (.X_intensTOUT(k) > 1) Then
                        Denom_Bruit_bas = Denom_Bruit_bas + (.X_intensTOUT(k) - .BkGd_intens(k)) ^ 2 / .X_intensTOUT(k) '2 valeurs abs de 3243 et 3242
                        Denom_Bruit_bas_BdF += CDbl(.X_intensTOUT(k))
                    End If
                Next

                Somme_err_Bruit_bas = 0
                Somme_err_Bruit = 0
                For k = h_deb To h_fin
                    Intens = 0
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            ' The exponent is (Δ·2.35482/FWHM)²/2 = Δ²/(2σ²). Example: Δ = FWHM/2
                            ' gives 1.17741²/2 ≈ 0.693 = ln 2, so the term is I/2 at half width,
                            ' matching the FWHM meaning.
                            FWHM = (((.Deux_theta(k) - Dtheta(i_phase, i_plan))) / .Fit_FWHM(i_phase, i_plan) * 2.35482) ^ 2 / 2
                            Intens += .Fit_intens(i_phase, i_plan) * Math.Exp(-FWHM)
                        Next
                    Next
                    err = .X_intensTOUT(k) - .BkGd_intens(k) - Intens
                    Somme_err_Bruit = Somme_err_Bruit + err * err
                    If (.X_intensTOUT(k) > 1) Then '2 valeurs abs de 3243 et 3242
                        Somme_err_Bruit_bas = Somme_err_Bruit_bas + err * err / .X_intensTOUT(k)
                    End If

                    'tracé
                    .I_Calcul(k - h_deb) = Intens
                    ' The plotted curve adds the background back, while I_Calcul keeps the net
                    ' model.
                    BIN_Y(k - h_deb) = Intens + .BkGd_intens(k)
                    BIN_X(k - h_deb) = .Deux_theta(k)

                Next

                ' Same residual ratios as in the Lorentzian case; a zero denominator makes the
                ' result non-finite.
                .Fit_Wrp = Math.Sqrt(Somme_err_Bruit / Denom_Bruit)
                .Fit_Wrp_bas = Math.Sqrt(Somme_err_Bruit_bas / Denom_Bruit_bas)

                .Fit_Wrp_BdF = Math.Sqrt(Somme_err_Bruit / Denom_Bruit_BdF)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Somme_err_Bruit_bas / Denom_Bruit_bas_BdF)

            End With

        End If

        ' Ka1 profile first, then Ka2 copies added on top, as in Calcul_Lorentz.
        If les_scans(le_scan).Strip_K_alpha2 = 1 Then 'tous sauf la raie le_Ka2

            ReDim y_calc(h_fin - h_deb)

            With les_scans(le_scan)

                Long_Onde = CSng(Long_Onde_Ka1 / 10)


                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)

                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next


                Next

                Somme_err_Bruit = 0
                Somme_err_Bruit_bas = 0

                'on fait le calcul sur le premier Ka1

                For k = h_deb To h_fin
                    Intens = 0
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            FWHM = (((.Deux_theta(k) - Dtheta(i_phase, i_plan))) / .Fit_FWHM(i_phase, i_plan) * 2.35482) ^ 2 / 2
                            Intens += .Fit_intens(i_phase, i_plan) * Math.Exp(-FWHM)
                        Next
                    Next
                    ' The Ka1 sum per ROI point is kept so the Ka2 pass can add to it.
                    y_calc(k - h_deb) = Intens
                Next

                'deuxième longueur d'onde


                Long_Onde = CSng(Long_Onde_Ka2 / 10)
                ' Dtheta is overwritten with the Ka2 centres.
                For i_phase = 0 To .Fit_nb_phase - 1
                    a = .Fit_param_a(i_phase)
                    b = .Fit_param_b(i_phase)
                    c = .Fit_param_c(i_phase)
                    alpha = .Fit_param_alpha(i_phase)
                    beta = .Fit_param_beta(i_phase)
                    gamma = .Fit_param_gamma(i_phase)
                    code_phase = .Code_Phase(i_phase)

                    For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                        Dtheta(i_phase, i_plan) = Fonct_Dtheta(Long_Onde, a, b, c, alpha, beta, gamma, code_phase, .Fit_hkl(i_phase, i_plan, 0), .Fit_hkl(i_phase, i_plan, 1), .Fit_hkl(i_phase, i_plan, 3))
                    Next


                Next

                Somme_err_Bruit = 0
                Somme_err_Bruit_bas = 0

                For k = h_deb To h_fin
                    Intens = y_calc(k - h_deb)
                    For i_phase = 0 To .Fit_nb_phase - 1
                        For i_plan = 0 To .Fit_nb_planParPhase(i_phase) - 1
                            FWHM = (((.Deux_theta(k) - Dtheta(i_phase, i_plan))) / .Fit_FWHM(i_phase, i_plan) * 2.35482) ^ 2 / 2
                            ' The Ka2 peak shares the plane's FWHM and is scaled by
                            ' Ratio_Long_Onde.
                            Intens += .Fit_intens(i_phase, i_plan) * .Ratio_Long_Onde * Math.Exp(-FWHM)
                        Next
                    Next
                    err = .X_intensTOUT(k) - Intens
                    Somme_err_Bruit = Somme_err_Bruit + err * err
                    If (.X_intensTOUT(k) > 1) Then '2 valeurs abs de 3243 et 3242
                        Somme_err_Bruit_bas = Somme_err_Bruit_bas + err * err / .X_intensTOUT(k)
                    End If

                    'tracé
                    BIN_Y(k - h_deb) = Intens + .BkGd_intens(k)
                    ' I_Calcul holds the combined Ka1 and Ka2 net model.
                    .I_Calcul(k - h_deb) = Intens
                    BIN_X(k - h_deb) = .Deux_theta(k)

                Next

                'calcul de l'erreur totale
                Denom_Bruit_bas = 0

                Denom_Bruit = 0

                For k = h_deb To h_fin
                    ' The denominators are the sum of observed counts and the sum of their squares
                    ' over the ROI.
                    Denom_Bruit = Denom_Bruit + .X_intensTOUT(k)
                    Denom_Bruit_bas = Denom_Bruit_bas + .X_intensTOUT(k) ^ 2
                Next

                .Fit_Wrp = Math.Sqrt(Somme_err_Bruit / Denom_Bruit)
                .Fit_Wrp_bas = Math.Sqrt(Somme_err_Bruit_bas / Denom_Bruit_bas)

                .Fit_Wrp_BdF = Math.Sqrt(Somme_err_Bruit / Denom_Bruit_BdF)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Somme_err_Bruit_bas / Denom_Bruit_bas_BdF)

            End With

        End If

    End Sub

End Class

' Fits calculated X-ray diffraction peak profiles to one scan inside its region of interest (ROI)
' and measures how well they match the measured intensities. Each routine first maps
' ROI_deb/ROI_fin to a range of point indices in Deux_theta. It then places each reflection with
' Fonct_Dtheta, builds a Pearson-type, pseudo-Voigt or Voigt profile, and fills the shared
' BIN_X/BIN_Y arrays with the 2θ values and the calculated curve. Strip_K_alpha2 selects one
' averaged wavelength or two wavelengths, and the second line is added with a ratio. The
' pseudo-Voigt and Voigt routines also store four weighted-profile R factors on the scan.
Imports System.Math
Imports Accord.Math
Imports System.Drawing.Drawing2D
Imports Accord.Math.Optimization
Partial Public Class PROF

    ''' <summary>
    ''' Builds the profile of one reflection (phase quelle_Phase, plane quel_Plan) as
    ''' Fit_intens·(1+x²)^(-J), where x is the 2θ offset over Fit_FWHM and J is Fit_fact_form. It
    ''' writes only BIN_X/BIN_Y, and no background is added to them. The residual sums are
    ''' accumulated in locals and are not written back to the scan.
    ''' </summary>
    Public Sub Calcul_Pearson_un_Pic(ByVal le_scan As Integer, ByVal quelle_Phase As Integer, ByVal quel_Plan As Integer)
        Dim i1d As Integer
        Dim onde_moyen As Single
        Dim A As Single
        Dim b As Single
        Dim Disoriente As Single
        Dim Intensite As Single
        Dim J As Single
        Dim J0 As Single
        Dim min_1d As Integer
        Dim premier As Integer
        Dim dernier As Integer
        Dim Long_Onde As Single()
        ' The phase and plane indices address these fixed 10-slot arrays, so quelle_Phase and
        ' quel_Plan must each be at most 9.
        Dim Pos_theta(9, 9) As Single
        Dim Code_phase(9) As Integer
        Dim Int_Total_theo As Single
        Dim Int_Total_Lu As Single

        premier = 0
        dernier = (Nb_Donnees_lu - 1)
        ' Finds the first point whose 2θ is at or above ROI_deb. If there is none, the VB For
        ' counter ends at Nb_Donnees_lu, so ROI_deb must not exceed the last 2θ value.
        For min_1d = 0 To (Nb_Donnees_lu - 1)
            If les_scans(le_scan).ROI_deb <= les_scans(le_scan).Deux_theta(min_1d) Then
                'on vient de trouver le premier point de la plage
                Exit For
            End If
        Next
        premier = min_1d
        ' Finds the first point at or beyond ROI_fin. That point is kept as the inclusive end of
        ' the range.
        For min_1d = 0 To (Nb_Donnees_lu - 1)
            If les_scans(le_scan).ROI_fin <= les_scans(le_scan).Deux_theta(min_1d) Then
                'on vient de trouver le premier point hors la plage
                Exit For
            End If
        Next
        ' Example: with 2θ = 20.0, 20.1, 20.2, 20.3, ROI_deb = 20.05 and ROI_fin = 20.25, premier
        ' = 1 and dernier = 3. If no point reaches ROI_fin, the end is capped at the last index.
        dernier = Math.Min(min_1d, Nb_Donnees_lu - 1)
        ' ReDim takes an upper bound, so each BIN array holds dernier−premier+1 points. In the
        ' example above that is three points, for 20.1, 20.2 and 20.3.
        ReDim BIN_X(dernier - premier)
        ReDim BIN_Y(dernier - premier)
        ' Any Strip_K_alpha2 value other than 0 or 1 skips both branches and leaves BIN_X/BIN_Y
        ' zero-filled from the ReDim.
        If les_scans(le_scan).Strip_K_alpha2 = 0 Then
            'si 1 onde, composante Ka1
            With les_scans(le_scan)
                Code_phase(quelle_Phase) = .Code_Phase(quelle_Phase)
                ' Every branch in this file passes a tenth of the stored wavelength to
                ' Fonct_Dtheta.
                onde_moyen = Long_Onde_Moy / 10
                A = .Fit_param_a(quelle_Phase)
                b = .Fit_param_b(quelle_Phase)
                Dim c = .Fit_param_c(quelle_Phase)
                Dim alpha = .Fit_param_alpha(quelle_Phase)
                Dim beta = .Fit_param_beta(quelle_Phase)
                Dim gamma = .Fit_param_gamma(quelle_Phase)
                Dim code_r1 = Code_phase(quelle_Phase)
                ' The peak centre in 2θ comes from the cell parameters, the symmetry code and the
                ' Fit_hkl entries of the reflection.
                Pos_theta(quelle_Phase, quel_Plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(quelle_Phase, quel_Plan, 0), .Fit_hkl(quelle_Phase, quel_Plan, 1), .Fit_hkl(quelle_Phase, quel_Plan, 3))
                'Calcul de l'intensité théorique du pic
                Int_Total_theo = 0
                Int_Total_Lu = 0
                For i1d = premier To dernier
                    ' The offset is signed here, and the profile is symmetric because only its
                    ' square is used.
                    Disoriente = (.Deux_theta(i1d) - Pos_theta(quelle_Phase, quel_Plan)) / .Fit_FWHM(quelle_Phase, quel_Plan)
                    J = .Fit_fact_form(quelle_Phase)
                    ' Worked value: with J = 1 and a point offset by exactly one Fit_FWHM, x = 1
                    ' and the intensity is Fit_intens·2^(-1), half the peak height.
                    Intensite = .Fit_intens(quelle_Phase, quel_Plan) * (1.0 + Disoriente * Disoriente) ^ (-J)
                    ' The residual is taken against the raw intensity, with no background
                    ' subtracted.
                    J0 = .X_intensTOUT(i1d) - Intensite
                    Int_Total_theo = Int_Total_theo + (J0 * J0)
                    ' Only points with more than one count enter the 1/intensity-weighted sum,
                    ' which keeps the division away from zero.
                    If .X_intensTOUT(i1d) > 1 Then
                        Int_Total_Lu = Int_Total_Lu + (J0 * J0) / .X_intensTOUT(i1d)
                    End If
                    BIN_Y(i1d - premier) = Intensite
                    BIN_X(i1d - premier) = .Deux_theta(i1d)
                Next i1d
                ' The loop runs to dernier inclusive, so the final slot holds the profile
                ' evaluated at dernier.
                BIN_Y(dernier - premier) = Intensite
                BIN_X(dernier - premier) = .Deux_theta(dernier)
            End With
        End If
        ' Two-wavelength mode: the Kα1 profile is computed first and kept, then the Kα2 profile is
        ' added on the same points.
        If les_scans(le_scan).Strip_K_alpha2 = 1 Then
            'si 2 onde, composante Ka1 et Ka2
            ReDim Long_Onde(dernier - premier)
            With les_scans(le_scan)
                Code_phase(quelle_Phase) = .Code_Phase(quelle_Phase)
                'dans la longueur d'onde K_alpha1 
                onde_moyen = Long_Onde_Ka1 / 10
                A = .Fit_param_a(quelle_Phase)
                b = .Fit_param_b(quelle_Phase)
                Dim c = .Fit_param_c(quelle_Phase)
                Dim alpha = .Fit_param_alpha(quelle_Phase)
                Dim beta = .Fit_param_beta(quelle_Phase)
                Dim gamma = .Fit_param_gamma(quelle_Phase)
                Dim code_r1 = Code_phase(quelle_Phase)
                Pos_theta(quelle_Phase, quel_Plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(quelle_Phase, quel_Plan, 0), .Fit_hkl(quelle_Phase, quel_Plan, 1), .Fit_hkl(quelle_Phase, quel_Plan, 3))
                'Calcul de l'intensité théorique du pic
                Int_Total_theo = 0
                Int_Total_Lu = 0
                For i1d = premier To dernier
                    Disoriente = (.Deux_theta(i1d) - Pos_theta(quelle_Phase, quel_Plan)) / .Fit_FWHM(quelle_Phase, quel_Plan)
                    J = .Fit_fact_form(quelle_Phase)
                    Intensite = .Fit_intens(quelle_Phase, quel_Plan) * (1.0 + Disoriente * Disoriente) ^ (-J)
                    ' The Kα1 intensities are only stored in this pass. The residuals and BIN
                    ' arrays are filled in the Kα2 pass.
                    Long_Onde(i1d - premier) = Intensite
                Next i1d
                'dans la longueur d'onde K_alpha2 
                onde_moyen = Long_Onde_Ka2 / 10
                A = .Fit_param_a(quelle_Phase)
                b = .Fit_param_b(quelle_Phase)
                c = .Fit_param_c(quelle_Phase)
                alpha = .Fit_param_alpha(quelle_Phase)
                beta = .Fit_param_beta(quelle_Phase)
                gamma = .Fit_param_gamma(quelle_Phase)
                code_r1 = Code_phase(quelle_Phase)
                ' This overwrites the Kα1 position. The stored Long_Onde values keep the Kα1
                ' contribution.
                Pos_theta(quelle_Phase, quel_Plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(quelle_Phase, quel_Plan, 0), .Fit_hkl(quelle_Phase, quel_Plan, 1), .Fit_hkl(quelle_Phase, quel_Plan, 3))
                'Calcul de l'intensité théorique du pic
                Int_Total_theo = 0
                Int_Total_Lu = 0
                For i1d = premier To dernier
                    ' Each point starts from its stored Kα1 intensity, so the two passes must use
                    ' the same premier..dernier range.
                    Intensite = Long_Onde(i1d - premier)
                    Disoriente = (.Deux_theta(i1d) - Pos_theta(quelle_Phase, quel_Plan)) / .Fit_FWHM(quelle_Phase, quel_Plan)
                    J = .Fit_fact_form(quelle_Phase)
                    ' The Kα2 peak uses the same width and shape as Kα1, scaled by
                    ' Ratio_Long_Onde. For example, with a ratio of 0.5 and a Kα2 profile value of
                    ' 40, 20 counts are added to the Kα1 value.
                    Intensite = Intensite + .Fit_intens(quelle_Phase, quel_Plan) * .Ratio_Long_Onde * (1.0 + Disoriente * Disoriente) ^ (-J)
                    J0 = .X_intensTOUT(i1d) - Intensite
                    Int_Total_theo = Int_Total_theo + (J0 * J0)
                    If .X_intensTOUT(i1d) > 1 Then
                        Int_Total_Lu = Int_Total_Lu + (J0 * J0) / .X_intensTOUT(i1d)
                    End If
                    BIN_Y(i1d - premier) = Intensite
                    BIN_X(i1d - premier) = .Deux_theta(i1d)
                Next i1d
                BIN_Y(dernier - premier) = Intensite
                BIN_X(dernier - premier) = .Deux_theta(dernier)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Forms a pseudo-Voigt curve as a Fit_fact_form(0)-weighted blend of the Gaussian and
    ''' Lorentzian curves that Calcul_Gauss and Calcul_Lorentz leave in I_Calcul. It then fills
    ''' BIN_X/BIN_Y with curve plus background and stores the four R factors on the scan.
    ''' </summary>
    Private Sub Calcul_Pseudo_Voigt(ByVal le_scan As Integer)
        Dim theta_G As Single()
        Dim theta_L As Single()
        Dim min_1d As Integer
        Dim i1d As Integer
        Dim premier As Integer
        Dim dernier As Integer

        Dim Code_phase(9) As Integer
        Dim Pos_theta(9, 9) As Single

        ' Both helper routines write their result into the same I_Calcul array, so each result
        ' must be cloned before the next call overwrites it.
        Call Calcul_Gauss(le_scan)
        ReDim theta_G(les_scans(le_scan).I_Calcul.Length - 1)
        ' Clone takes an independent snapshot of the Gaussian curve, so the Lorentz call below
        ' cannot change it.
        theta_G = les_scans(le_scan).I_Calcul.Clone
        Call Calcul_Lorentz(le_scan)
        ReDim theta_L(les_scans(le_scan).I_Calcul.Length - 1)
        theta_L = les_scans(le_scan).I_Calcul.Clone

        premier = 0
        dernier = (Nb_Donnees_lu - 1)
        For min_1d = 0 To (Nb_Donnees_lu - 1)
            If les_scans(le_scan).ROI_deb <= les_scans(le_scan).Deux_theta(min_1d) Then
                'on vient de trouver le premier point de la plage
                Exit For
            End If
        Next
        premier = min_1d
        For min_1d = 0 To (Nb_Donnees_lu - 1)
            If les_scans(le_scan).ROI_fin <= les_scans(le_scan).Deux_theta(min_1d) Then
                'on vient de trouver le premier point hors la plage
                Exit For
            End If
        Next
        ' Same ROI rule as the Pearson routine: the first point at or past ROI_fin is included.
        dernier = Math.Min(min_1d, Nb_Donnees_lu - 1)
        ReDim BIN_X(dernier - premier)
        ReDim BIN_Y(dernier - premier)
        With les_scans(le_scan)
            Dim Signal As Single
            Dim Int_Total_theo As Single
            Dim Int_Total_Lu As Single
            ' The background-included totals use Double and can grow larger than the net totals.
            Dim Int_Total_theo_Bdf As Double
            Dim Int_Total_lu_Bdf As Double
            'calcul des intensités totales
            Int_Total_theo = 0
            Int_Total_Lu = 0
            Int_Total_theo_Bdf = 0
            Int_Total_lu_Bdf = 0
            ' The denominators sum over premier to dernier inclusive, the same points as the
            ' residuals below.
            For i1d = premier To dernier
                ' The denominator for Fit_Wrp is the sum of squared net intensities, meaning
                ' observed minus background.
                Int_Total_theo = Int_Total_theo + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2
                ' The denominator for Fit_Wrp_BdF is the sum of squared gross intensities, with
                ' the background kept in.
                Int_Total_theo_Bdf = Int_Total_theo_Bdf + (.X_intensTOUT(i1d)) ^ 2
                If .X_intensTOUT(i1d) > 1 Then
                    ' This is the weighted denominator: each squared net intensity is divided by
                    ' the observed count, over points above 1 only.
                    Int_Total_Lu = Int_Total_Lu + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2 / .X_intensTOUT(i1d)
                    ' For gross intensities, obs²/obs is just obs, so the weighted gross total
                    ' reduces to a plain sum of counts.
                    Int_Total_lu_Bdf = Int_Total_lu_Bdf + .X_intensTOUT(i1d)
                End If
            Next i1d
            Dim Wrp As Single = 0
            Dim Wrp_bas As Single = 0
            Dim Int_Theo_n_phase As Single
            ' The blend fraction is read from phase 0 only, whatever the number of phases.
            Dim Facteur As Single = .Fit_fact_form(0)
            'calcul de l'intensité théorique globale
            For i1d = premier To dernier
                ' The helper curves are indexed from the ROI start. Example: Facteur = 0.3,
                ' Lorentzian 100 and Gaussian 50 give 0.3·100 + 0.7·50 = 65.
                Int_Theo_n_phase = Facteur * theta_L(i1d - premier) + (1 - Facteur) * theta_G(i1d - premier)
                ' The residual compares the net observed intensity with the model, so the
                ' background is removed from the data, not added to the model.
                Signal = .X_intensTOUT(i1d) - .BkGd_intens(i1d) - Int_Theo_n_phase
                Wrp = Wrp + Signal * Signal
                If .X_intensTOUT(i1d) > 1 Then
                    Wrp_bas = Wrp_bas + (Signal * Signal) / .X_intensTOUT(i1d)
                End If
                ' The plotted curve adds the background back, so it can be drawn over the raw
                ' data.
                BIN_Y(i1d - premier) = Int_Theo_n_phase + .BkGd_intens(i1d)
                BIN_X(i1d - premier) = .Deux_theta(i1d)
            Next i1d
            BIN_Y(dernier - premier) = Int_Theo_n_phase + .BkGd_intens(dernier)
            BIN_X(dernier - premier) = .Deux_theta(dernier)
            ' Example: squared residuals summing to 4 over squared net intensities summing to 400
            ' give Fit_Wrp = √0.01 = 0.1.
            .Fit_Wrp = Sqrt(Wrp / Int_Total_theo)
            ' If no point in the ROI exceeds 1 count, both weighted sums stay at zero, and the
            ' Single division yields a non-finite value instead of raising an error.
            .Fit_Wrp_bas = Sqrt(Wrp_bas / Int_Total_Lu)
            .Fit_Wrp_BdF = Sqrt(Wrp / Int_Total_theo_Bdf)
            .Fit_Wrp_bas_BdF = Sqrt(Wrp_bas / Int_Total_lu_Bdf)
        End With
    End Sub

    ''' <summary>
    ''' Computes a Voigt profile for every phase and plane of the scan. Each reflection's
    ''' contribution is the real part of Hui_Arm at a complex argument built from the 2θ offset,
    ''' Fit_FWHM and Fit_fact_form. The contributions are summed, and the routine fills BIN_X/BIN_Y
    ''' and stores the same four R factors as the pseudo-Voigt routine.
    ''' </summary>
    Private Sub Calcul_Voigt(ByVal le_scan As Integer)
        ' Despite its name, Pi holds the square root of π, and every use below relies on that
        ' value.
        Dim Pi As Single = Math.Sqrt(Math.PI)
        Dim Racine_de_2 As Single = Math.Sqrt(2)
        Dim Code_r As String
        Dim i_par_phase As Integer
        Dim i_par_plan As Integer
        Dim Code_phase(9) As Integer
        Dim Pos_theta(9, 9) As Single
        Dim Int_Total_theo As Single
        Dim Int_Total_Lu As Single
        Dim Int_Total_theo_Bdf As Double
        Dim Int_Total_Lu_Bdf As Double
        Dim min_1d As Integer

        Dim indice_ROI_deb As Integer = 0
        Dim indice_ROI_fin As Integer = (Nb_Donnees_lu - 1)
        ' Unlike the other routines, this search uses strict comparisons: the ROI starts at the
        ' first point strictly above ROI_deb.
        For min_1d = 0 To (Nb_Donnees_lu - 1)
            If les_scans(le_scan).ROI_deb < les_scans(le_scan).Deux_theta(min_1d) Then
                'on vient de trouver le premier point de la plage
                Exit For
            End If
        Next
        indice_ROI_deb = min_1d
        For min_1d = 0 To (Nb_Donnees_lu - 1)
            If les_scans(le_scan).ROI_fin < les_scans(le_scan).Deux_theta(min_1d) Then
                'on vient de trouver le premier point hors la plage
                Exit For
            End If
        Next
        ' The ROI ends at the last point not above ROI_fin. With 2θ = 20.0, 20.1, 20.2, 20.3,
        ' ROI_deb = 20.05 and ROI_fin = 20.25, the range is indices 1..2. If every point is at or
        ' below ROI_fin, the end is the last index.
        indice_ROI_fin = min_1d - 1
        ReDim BIN_X(indice_ROI_fin - indice_ROI_deb)
        ReDim BIN_Y(indice_ROI_fin - indice_ROI_deb)
        ' In single-wavelength mode the symmetry code comes straight from the scan's Code_Phase.
        ' The two-wavelength modes derive it below from the cell parameters.
        If les_scans(le_scan).Strip_K_alpha2 = 0 Then
            'c'est juste 1 longueur d'onde : la moyenne
            With les_scans(le_scan)
                Dim onde_moyen As Single = Long_Onde_Moy / 10
                'boucle sur les phases
                For i_par_phase = 0 To (.Fit_nb_phase - 1)
                    Dim A As Single = .Fit_param_a(i_par_phase)
                    Dim b As Single = .Fit_param_b(i_par_phase)
                    Dim c = .Fit_param_c(i_par_phase)
                    Dim alpha = .Fit_param_alpha(i_par_phase)
                    Dim beta = .Fit_param_beta(i_par_phase)
                    Dim gamma = .Fit_param_gamma(i_par_phase)
                    Dim code_r1 = .Code_Phase(i_par_phase)
                    'boucle sur les plans
                    For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                        Pos_theta(i_par_phase, i_par_plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(i_par_phase, i_par_plan, 0), .Fit_hkl(i_par_phase, i_par_plan, 1), .Fit_hkl(i_par_phase, i_par_plan, 3))
                    Next i_par_plan
                Next i_par_phase

                'Calcul de l'intensité théorique du pic
                Int_Total_Lu = 0
                Int_Total_theo = 0
                Int_Total_Lu_Bdf = 0
                Int_Total_theo_Bdf = 0
                'calcul des intensités totales
                For i1d = indice_ROI_deb To indice_ROI_fin
                    Int_Total_theo = Int_Total_theo + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2
                    Int_Total_theo_Bdf = Int_Total_theo_Bdf + (.X_intensTOUT(i1d)) ^ 2
                    If .X_intensTOUT(i1d) > 1 Then
                        Int_Total_Lu = Int_Total_Lu + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2 / .X_intensTOUT(i1d)
                        Int_Total_Lu_Bdf = Int_Total_Lu_Bdf + .X_intensTOUT(i1d)
                    End If
                Next i1d

                Dim Signal As Single
                Dim Wrp As Single = 0
                Dim Wrp_bas As Single = 0
                Dim Int_Theo_n_phase As Single
                'calcul de l'intensité théorique globale
                For i1d = indice_ROI_deb To indice_ROI_fin
                    Int_Theo_n_phase = 0
                    'boucle sur les phases
                    For i_par_phase = 0 To (.Fit_nb_phase - 1)
                        'boucle sur les plans
                        For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                            ' The offset enters as an absolute value, so the profile is the same
                            ' on both sides of the peak.
                            Dim Disoriente As Single = Abs(.Deux_theta(i1d) - Pos_theta(i_par_phase, i_par_plan))
                            Dim Z As Complex
                            ' The real part of Z scales the offset by √π/FWHM. The imaginary part
                            ' sets the Lorentzian share through Fit_fact_form: a larger
                            ' Fit_fact_form gives a larger imaginary part.
                            Z.reel = Pi * Disoriente / .Fit_FWHM(i_par_phase, i_par_plan)
                            Z.imag = .Fit_fact_form(i_par_phase) / Pi / .Fit_FWHM(i_par_phase, i_par_plan)
                            ' The Hui_Arm value is scaled by Fit_intens·√π/FWHM. Narrower peaks
                            ' therefore get a larger factor for the same Fit_intens.
                            Int_Theo_n_phase = Int_Theo_n_phase + .Fit_intens(i_par_phase, i_par_plan) * Pi / .Fit_FWHM(i_par_phase, i_par_plan) * Hui_Arm(Z).reel
                        Next i_par_plan
                    Next i_par_phase
                    Signal = .X_intensTOUT(i1d) - .BkGd_intens(i1d) - Int_Theo_n_phase
                    Wrp = Wrp + Signal * Signal
                    If .X_intensTOUT(i1d) > 1 Then
                        Wrp_bas = Wrp_bas + (Signal * Signal) / .X_intensTOUT(i1d)
                    End If
                    BIN_Y(i1d - indice_ROI_deb) = Int_Theo_n_phase + .BkGd_intens(i1d)
                    BIN_X(i1d - indice_ROI_deb) = .Deux_theta(i1d)
                Next i1d
                ' The R factors are written only inside a handled Strip_K_alpha2 branch. With any
                ' other value, the previous Fit_Wrp values stay on the scan.
                .Fit_Wrp = Math.Sqrt(Wrp / Int_Total_theo)
                .Fit_Wrp_bas = Math.Sqrt(Wrp_bas / Int_Total_Lu)
                .Fit_Wrp_BdF = Math.Sqrt(Wrp / Int_Total_theo_Bdf)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Wrp_bas / Int_Total_Lu_Bdf)
            End With
        End If

        ' Two-wavelength Voigt mode: the Kα1 sum is buffered for every point, then the Kα2 pass
        ' adds Ratio_Long_Onde times its own sum.
        If les_scans(le_scan).Strip_K_alpha2 = 1 Then
            'correspond a deux longueurs d'onde sans ratio prealable
            Dim Long_Onde(indice_ROI_fin - indice_ROI_deb) As Single

            With les_scans(le_scan)
                'boucle sur les phases
                For i_par_phase = 0 To (.Fit_nb_phase - 1)
                    ' The crystal system name returned by detectsym is turned into the numeric
                    ' code that Fonct_Dtheta expects.
                    Code_r = Public_Functions.detectsym(.Fit_param_a(i_par_phase), .Fit_param_b(i_par_phase), .Fit_param_c(i_par_phase), .Fit_param_alpha(i_par_phase), .Fit_param_beta(i_par_phase), .Fit_param_gamma(i_par_phase))
                    ' Mapping: Cubic 7, Hexagonal 6, Tetragonal 5, Orthorhombic 3, Monoclinic 2,
                    ' Triclinic 1. Any other name leaves the code at 0, and no name maps to 4.
                    Select Case Code_r
                        Case "Cubic"
                            Code_phase(i_par_phase) = 7
                        Case "Hexagonal"
                            Code_phase(i_par_phase) = 6
                        Case "Tetragonal"
                            Code_phase(i_par_phase) = 5
                        Case "Orthorhombic"
                            Code_phase(i_par_phase) = 3
                        Case "Monoclinic"
                            Code_phase(i_par_phase) = 2
                        Case "Triclinic"
                            Code_phase(i_par_phase) = 1
                    End Select
                Next i_par_phase
                Dim onde_moyen As Single = Long_Onde_Ka1 / 10
                'dans la longueur d'onde K_alpha1 
                'boucle sur les phases
                For i_par_phase = 0 To (.Fit_nb_phase - 1)
                    Dim A As Single = .Fit_param_a(i_par_phase)
                    Dim b As Single = .Fit_param_b(i_par_phase)
                    Dim c = .Fit_param_c(i_par_phase)
                    Dim alpha = .Fit_param_alpha(i_par_phase)
                    Dim beta = .Fit_param_beta(i_par_phase)
                    Dim gamma = .Fit_param_gamma(i_par_phase)
                    Dim code_r1 = Code_phase(i_par_phase)
                    'boucle sur les plans
                    For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                        Pos_theta(i_par_phase, i_par_plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(i_par_phase, i_par_plan, 0), .Fit_hkl(i_par_phase, i_par_plan, 1), .Fit_hkl(i_par_phase, i_par_plan, 3))
                    Next i_par_plan
                Next i_par_phase

                Dim Disoriente As Single
                Dim Signal As Single
                Dim Wrp As Single = 0
                Dim Wrp_bas As Single = 0
                Dim Int_Theo_n_phase As Single
                'calcul de l'intensité théorique globale
                For i1d = indice_ROI_deb To indice_ROI_fin
                    Int_Theo_n_phase = 0
                    'boucle sur les phases
                    For i_par_phase = 0 To (.Fit_nb_phase - 1)
                        'boucle sur les plans
                        For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                            Disoriente = Abs(.Deux_theta(i1d) - Pos_theta(i_par_phase, i_par_plan))
                            Dim Z As Complex
                            Z.reel = Pi * Disoriente / .Fit_FWHM(i_par_phase, i_par_plan)
                            Z.imag = .Fit_fact_form(i_par_phase) / Pi / .Fit_FWHM(i_par_phase, i_par_plan)
                            Int_Theo_n_phase = Int_Theo_n_phase + .Fit_intens(i_par_phase, i_par_plan) * Pi / .Fit_FWHM(i_par_phase, i_par_plan) * Hui_Arm(Z).reel
                        Next i_par_plan
                    Next i_par_phase
                    ' Only the Kα1 sum is stored at this point. Residuals wait until the Kα2 part
                    ' has been added.
                    Long_Onde(i1d - indice_ROI_deb) = Int_Theo_n_phase
                Next i1d
                ' This switches to the Kα2 wavelength, and Pos_theta is recomputed in place for
                ' every reflection.
                onde_moyen = Long_Onde_Ka2 / 10
                'dans la longueur d'onde K_alpha2 
                'boucle sur les phases
                For i_par_phase = 0 To (.Fit_nb_phase - 1)
                    Dim A As Single = .Fit_param_a(i_par_phase)
                    Dim b As Single = .Fit_param_b(i_par_phase)
                    Dim c = .Fit_param_c(i_par_phase)
                    Dim alpha = .Fit_param_alpha(i_par_phase)
                    Dim beta = .Fit_param_beta(i_par_phase)
                    Dim gamma = .Fit_param_gamma(i_par_phase)
                    Dim code_r1 = Code_phase(i_par_phase)
                    'boucle sur les plans
                    For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                        Pos_theta(i_par_phase, i_par_plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(i_par_phase, i_par_plan, 0), .Fit_hkl(i_par_phase, i_par_plan, 1), .Fit_hkl(i_par_phase, i_par_plan, 3))
                    Next i_par_plan
                Next i_par_phase
                'calcul de l'intensité théorique du pic
                Wrp = 0
                Wrp_bas = 0
                'calcul de l'intensité théorique globale
                For i1d = indice_ROI_deb To indice_ROI_fin
                    ' Each point resumes from its stored Kα1 sum, so both passes must cover the
                    ' same index range.
                    Int_Theo_n_phase = Long_Onde(i1d - indice_ROI_deb)
                    'boucle sur les phases
                    For i_par_phase = 0 To (.Fit_nb_phase - 1)
                        'boucle sur les plans
                        For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                            Disoriente = Abs(.Deux_theta(i1d) - Pos_theta(i_par_phase, i_par_plan))
                            Dim Z As Complex
                            Z.reel = Pi * Disoriente / .Fit_FWHM(i_par_phase, i_par_plan)
                            Z.imag = .Fit_fact_form(i_par_phase) / Pi / .Fit_FWHM(i_par_phase, i_par_plan)
                            ' The Kα2 contribution keeps the same width and shape as Kα1 and is
                            ' scaled by Ratio_Long_Onde.
                            Int_Theo_n_phase = Int_Theo_n_phase + .Fit_intens(i_par_phase, i_par_plan) * .Ratio_Long_Onde * Pi / .Fit_FWHM(i_par_phase, i_par_plan) * Hui_Arm(Z).reel
                        Next i_par_plan
                    Next i_par_phase
                    Signal = .X_intensTOUT(i1d) - .BkGd_intens(i1d) - Int_Theo_n_phase
                    Wrp = Wrp + Signal * Signal
                    If .X_intensTOUT(i1d) > 1 Then
                        Wrp_bas = Wrp_bas + (Signal * Signal) / .X_intensTOUT(i1d)
                    End If
                    BIN_Y(i1d - indice_ROI_deb) = Int_Theo_n_phase + .BkGd_intens(i1d)
                    BIN_X(i1d - indice_ROI_deb) = .Deux_theta(i1d)
                Next i1d
                'calcul des intensités totales
                Int_Total_Lu = 0
                Int_Total_theo = 0
                Int_Total_Lu_Bdf = 0
                Int_Total_theo_Bdf = 0
                'calcul des intensités totales
                For i1d = indice_ROI_deb To indice_ROI_fin
                    Int_Total_theo = Int_Total_theo + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2
                    Int_Total_theo_Bdf = Int_Total_theo_Bdf + (.X_intensTOUT(i1d)) ^ 2
                    If .X_intensTOUT(i1d) > 1 Then
                        Int_Total_Lu = Int_Total_Lu + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2 / .X_intensTOUT(i1d)
                        Int_Total_Lu_Bdf = Int_Total_Lu_Bdf + .X_intensTOUT(i1d)
                    End If
                Next i1d
                .Fit_Wrp = Math.Sqrt(Wrp / Int_Total_theo)
                .Fit_Wrp_bas = Math.Sqrt(Wrp_bas / Int_Total_Lu)
                .Fit_Wrp_BdF = Math.Sqrt(Wrp / Int_Total_theo_Bdf)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Wrp_bas / Int_Total_Lu_Bdf)
            End With
        End If
        ' This mode pairs the averaged wavelength with Long_Onde_Kb, and the second line is scaled
        ' by Ratio_Long_Onde_Beta instead of Ratio_Long_Onde.
        If les_scans(le_scan).Strip_K_alpha2 = 2 Then
            'ce N'EST PAS A PRENDRE EN COMPTE AU 16 07 2013
            'correspond a deux longueurs d'onde avec ratio prealable
            Dim Long_Onde(indice_ROI_fin - indice_ROI_deb) As Single

            With les_scans(le_scan)
                'boucle sur les phases
                For i_par_phase = 0 To (.Fit_nb_phase - 1)
                    Code_r = Public_Functions.detectsym(.Fit_param_a(i_par_phase), .Fit_param_b(i_par_phase), .Fit_param_c(i_par_phase), .Fit_param_alpha(i_par_phase), .Fit_param_beta(i_par_phase), .Fit_param_gamma(i_par_phase))
                    Select Case Code_r
                        Case "Cubic"
                            Code_phase(i_par_phase) = 7
                        Case "Hexagonal"
                            Code_phase(i_par_phase) = 6
                        Case "Tetragonal"
                            Code_phase(i_par_phase) = 5
                        Case "Orthorhombic"
                            Code_phase(i_par_phase) = 3
                        Case "Monoclinic"
                            Code_phase(i_par_phase) = 2
                        Case "Triclinic"
                            Code_phase(i_par_phase) = 1
                    End Select
                Next i_par_phase
                ' The first pass uses the averaged wavelength, not Kα1, and buffers its sum in
                ' Long_Onde.
                Dim onde_moyen As Single = Long_Onde_Moy / 10
                'boucle sur les phases
                For i_par_phase = 0 To (.Fit_nb_phase - 1)
                    Dim A As Single = .Fit_param_a(i_par_phase)
                    Dim b As Single = .Fit_param_b(i_par_phase)
                    Dim c = .Fit_param_c(i_par_phase)
                    Dim alpha = .Fit_param_alpha(i_par_phase)
                    Dim beta = .Fit_param_beta(i_par_phase)
                    Dim gamma = .Fit_param_gamma(i_par_phase)
                    Dim code_r1 = Code_phase(i_par_phase)
                    'boucle sur les plans
                    For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                        Pos_theta(i_par_phase, i_par_plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(i_par_phase, i_par_plan, 0), .Fit_hkl(i_par_phase, i_par_plan, 1), .Fit_hkl(i_par_phase, i_par_plan, 3))
                    Next i_par_plan
                Next i_par_phase

                Dim Disoriente As Single
                Dim Signal As Single
                Dim Wrp As Single = 0
                Dim Wrp_bas As Single = 0
                Dim Int_Theo_n_phase As Single
                'calcul de l'intensité théorique globale
                For i1d = indice_ROI_deb To indice_ROI_fin
                    Int_Theo_n_phase = 0
                    'boucle sur les phases
                    For i_par_phase = 0 To (.Fit_nb_phase - 1)
                        'boucle sur les plans
                        For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                            Disoriente = Abs(.Deux_theta(i1d) - Pos_theta(i_par_phase, i_par_plan))
                            Dim Z As Complex
                            Z.reel = Pi * Disoriente / .Fit_FWHM(i_par_phase, i_par_plan)
                            Z.imag = .Fit_fact_form(i_par_phase) / Pi / .Fit_FWHM(i_par_phase, i_par_plan)
                            Int_Theo_n_phase = Int_Theo_n_phase + .Fit_intens(i_par_phase, i_par_plan) * Pi / .Fit_FWHM(i_par_phase, i_par_plan) * Hui_Arm(Z).reel
                        Next i_par_plan
                    Next i_par_phase
                    Long_Onde(i1d - indice_ROI_deb) = Int_Theo_n_phase
                Next i1d
                ' The second pass recomputes every peak position at the Long_Onde_Kb wavelength.
                onde_moyen = Long_Onde_Kb / 10
                'dans la longueur d'onde K_beta
                'boucle sur les phases
                For i_par_phase = 0 To (.Fit_nb_phase - 1)
                    Dim A As Single = .Fit_param_a(i_par_phase)
                    Dim b As Single = .Fit_param_b(i_par_phase)
                    Dim c = .Fit_param_c(i_par_phase)
                    Dim alpha = .Fit_param_alpha(i_par_phase)
                    Dim beta = .Fit_param_beta(i_par_phase)
                    Dim gamma = .Fit_param_gamma(i_par_phase)
                    Dim code_r1 = Code_phase(i_par_phase)
                    'boucle sur les plans
                    For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                        Pos_theta(i_par_phase, i_par_plan) = Fonct_Dtheta(onde_moyen, A, b, c, alpha, beta, gamma, code_r1, .Fit_hkl(i_par_phase, i_par_plan, 0), .Fit_hkl(i_par_phase, i_par_plan, 1), .Fit_hkl(i_par_phase, i_par_plan, 3))
                    Next i_par_plan
                Next i_par_phase
                'calcul de l'intensité théorique du pic
                Wrp = 0
                Wrp_bas = 0
                'calcul de l'intensité théorique globale
                For i1d = indice_ROI_deb To indice_ROI_fin
                    Int_Theo_n_phase = Long_Onde(i1d - indice_ROI_deb)
                    'boucle sur les phases
                    For i_par_phase = 0 To (.Fit_nb_phase - 1)
                        'boucle sur les plans
                        For i_par_plan = 0 To (.Fit_nb_planParPhase(i_par_phase) - 1)
                            Disoriente = Abs(.Deux_theta(i1d) - Pos_theta(i_par_phase, i_par_plan))
                            Dim Z As Complex
                            Z.reel = Pi * Disoriente / .Fit_FWHM(i_par_phase, i_par_plan)
                            Z.imag = .Fit_fact_form(i_par_phase) / Pi / .Fit_FWHM(i_par_phase, i_par_plan)
                            ' The second line's contribution is scaled by Ratio_Long_Onde_Beta and
                            ' added to the buffered first-pass sum.
                            Int_Theo_n_phase = Int_Theo_n_phase + .Fit_intens(i_par_phase, i_par_plan) * .Ratio_Long_Onde_Beta * Pi / .Fit_FWHM(i_par_phase, i_par_plan) * Hui_Arm(Z).reel
                        Next i_par_plan
                    Next i_par_phase
                    Signal = .X_intensTOUT(i1d) - .BkGd_intens(i1d) - Int_Theo_n_phase
                    Wrp = Wrp + Signal * Signal
                    If .X_intensTOUT(i1d) > 1 Then
                        Wrp_bas = Wrp_bas + (Signal * Signal) / .X_intensTOUT(i1d)
                    End If
                    BIN_Y(i1d - indice_ROI_deb) = Int_Theo_n_phase + .BkGd_intens(i1d)
                    BIN_X(i1d - indice_ROI_deb) = .Deux_theta(i1d)
                Next i1d
                'calcul des intensités totales
                Int_Total_Lu = 0
                Int_Total_theo = 0
                Int_Total_Lu_Bdf = 0
                Int_Total_theo_Bdf = 0

                'calcul des intensités totales
                For i1d = indice_ROI_deb To indice_ROI_fin
                    Int_Total_theo = Int_Total_theo + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2
                    Int_Total_theo_Bdf = Int_Total_theo_Bdf + (.X_intensTOUT(i1d)) ^ 2
                    If .X_intensTOUT(i1d) > 1 Then
                        Int_Total_Lu = Int_Total_Lu + (.X_intensTOUT(i1d) - .BkGd_intens(i1d)) ^ 2 / .X_intensTOUT(i1d)
                        Int_Total_Lu_Bdf = Int_Total_Lu_Bdf + .X_intensTOUT(i1d)
                    End If
                Next i1d
                .Fit_Wrp = Math.Sqrt(Wrp / Int_Total_theo)
                .Fit_Wrp_bas = Math.Sqrt(Wrp_bas / Int_Total_Lu)
                .Fit_Wrp_BdF = Math.Sqrt(Wrp / Int_Total_theo_Bdf)
                .Fit_Wrp_bas_BdF = Math.Sqrt(Wrp_bas / Int_Total_Lu_Bdf)
            End With
        End If
    End Sub

#Region "calcul des profils"

    ''' <summary>
    ''' Evaluates a fixed rational function of Z: a degree-6 polynomial divided by a monic degree-7
    ''' polynomial, both with real coefficients and both taken in B, where B is −i times Z. The
    ''' Voigt routine uses only the real part of the result.
    ''' </summary>
    Private Function Hui_Arm(ByVal Z As Complex) As Complex
        Dim a As New Complex
        Dim B As New Complex
        Dim C As New Complex
        ' The constant terms C and J are equal, so at Z = 0 the function returns exactly 1.
        C.reel = 122.60793
        C.imag = 0
        Dim D As New Complex
        D.reel = 214.38239
        D.imag = 0
        Dim E As New Complex
        E.reel = 181.92853
        E.imag = 0
        Dim F As New Complex
        F.reel = 93.15558
        F.imag = 0
        Dim G As New Complex
        G.reel = 30.180141
        G.imag = 0
        Dim h As New Complex
        h.reel = 5.9126263
        h.imag = 0
        Dim i As New Complex
        i.reel = 0.56418958
        i.imag = 0
        Dim J As New Complex
        J.reel = 122.60793
        J.imag = 0
        Dim k As New Complex
        k.reel = 352.73062
        k.imag = 0
        Dim l As New Complex
        l.reel = 457.33448
        l.imag = 0
        Dim m As New Complex
        m.reel = 348.70392
        m.imag = 0
        Dim n As New Complex
        n.reel = 170.354
        n.imag = 0
        Dim o As New Complex
        o.reel = 53.992907
        o.imag = 0
        Dim p As New Complex
        p.reel = 10.479857
        p.imag = 0
        ' Setting B to (Z.imag, −Z.reel) gives B = −i·Z. For example, Z = (2, 0.5) gives B = (0.5,
        ' −2).
        B.reel = Z.imag
        B.imag = -Z.reel
        ' Both polynomials are evaluated in Horner form with the Complex operators. The numerator
        ' starts from the coefficient i and the denominator from B itself, so for large |B| the
        ' result tends to i/B.
        a = ((((((i * B + h) * B + G) * B + F) * B + E) * B + D) * B + C) / (((((((B + p) * B + o) * B + n) * B + m) * B + l) * B + k) * B + J)
        Return a
    End Function

#End Region

End Class

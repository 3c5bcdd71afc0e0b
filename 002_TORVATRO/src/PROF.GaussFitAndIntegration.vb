' Models and fits diffraction peaks for the scans held by PROF, sums scans into La_Somme and
' integrates intensity over a 2θ window. Fit_Gauss and Fit_W_Gauss read BkGd_intens as already
' filled, fit a Gaussian to each plane of each phase through a parabola fitted to the log of the
' background-subtracted intensity, and write back the peak window, FWHM and height. They then turn
' the peak positions into an intensity-weighted Fit_param_a per phase. Calcul_Gauss_un_Pic
' rebuilds one peak curve from the stored parameters, placing it in 2θ with Fonct_Dtheta and the
' lattice values that Ajoute_Phases_Scans seeds. The summing and integration routines call Fit_Bgd
' on each scan before using its BkGd_intens.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Speech.Synthesis
Imports System.Threading
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Math

Partial Public Class PROF

    ''' <summary>
    ''' work sub for gaussian fit
    ''' </summary>
    Public Sub Calcul_Gauss_un_Pic(ByVal le_scan As Integer, ByVal quelle_Phase As Integer, ByVal quel_Plan As Integer)
        ' Builds the model curve of one peak (phase quelle_Phase, plane quel_Plan) over the scan's
        ' ROI from the stored fit parameters. It is either a single Gaussian at Long_Onde_Moy or
        ' the sum of a Long_Onde_Ka1 and a Long_Onde_Ka2 component. The curve goes to I_Calcul and
        ' BIN_Y, with the matching 2θ in BIN_X, all indexed from 0 at the first ROI point.
        Dim hkl_num(9) As Integer
        Dim longonde As Single
        Dim DTheta As Single
        Dim alora_param_a As Single
        Dim alora_param_b As Single
        Dim alora_param_c As Single
        Dim alora_param_alpha As Single
        Dim alora_param_beta As Single
        Dim alora_param_gamma As Single
        Dim alora_code_Cristal As Integer
        Dim cc As Single
        Dim expo As Single
        Dim f As Single
        Dim g As Single
        Dim h As Single
        ' Only the (quelle_Phase, quel_Plan) cell is written; it holds the peak's 2θ position from
        ' Fonct_Dtheta.
        Dim valhkl(9, 9) As Single
        Dim xpond As Integer
        Dim ypond As Integer
        Dim xrange_start As Integer
        Dim xrange_end As Integer
        Dim intens As Single
        Dim paslocalX As Single
        Dim pasylocal As Single
        Dim maxi As Single
        Dim deuxtheta As Single
        Dim i As Integer
        Dim pos As Integer
        Dim range_start As Integer = 0
        Dim range_end As Integer = Nb_Donnees_lu - 1
        Dim SIsafeGuard As Single
        Dim SI As Single
        Dim X_onde_Ka2() As Single
        Dim Kk As Integer
        Dim Nn As Integer

        cc = 1.0F / Sqrt(2 * PI)
        pos = 0
        ' range_start becomes the first sample whose 2θ reaches ROI_deb; if none does, the loop
        ' ends with i equal to Nb_Donnees_lu. The bound is the class-level Nb_Donnees_lu, not the
        ' scan's.
        For i = 0 To Nb_Donnees_lu - 1
            If les_scans(le_scan).ROI_deb <= les_scans(le_scan).Deux_theta(i) Then
                Exit For
            End If
        Next
        range_start = i
        For i = 0 To Nb_Donnees_lu - 1
            If les_scans(le_scan).ROI_fin <= les_scans(le_scan).Deux_theta(i) Then
                Exit For
            End If
        Next
        ' range_end is the first sample at or past ROI_fin, clamped to the last sample, so the
        ' point that crosses ROI_fin is included. Example: 2θ 10.0, 10.1, 10.2, 10.3 with ROI
        ' 10.05 to 10.2 gives range_start 1 and range_end 2, and the arrays below get upper bound
        ' 1, that is two elements.
        range_end = Min(i, Nb_Donnees_lu - 1)
        ' ReDim without Preserve zeroes the buffers, so they stay zero if Strip_K_alpha2 is
        ' neither 0 nor 1.
        ReDim BIN_X(range_end - range_start)
        ReDim BIN_Y(range_end - range_start)
        ReDim les_scans(le_scan).I_Calcul(range_end - range_start)

        If (les_scans(le_scan).Strip_K_alpha2 = 0) Then
            With les_scans(le_scan)
                longonde = Long_Onde_Moy / 10.0
                alora_param_a = .Fit_param_a(quelle_Phase)
                alora_param_b = .Fit_param_b(quelle_Phase)
                alora_param_c = .Fit_param_c(quelle_Phase)
                alora_param_alpha = .Fit_param_alpha(quelle_Phase)
                alora_param_beta = .Fit_param_beta(quelle_Phase)
                alora_param_gamma = .Fit_param_gamma(quelle_Phase)
                alora_code_Cristal = .Code_Phase(quelle_Phase)
                ' Fit_hkl indices 0, 1 and 3 are passed as h, k and l.
                valhkl(quelle_Phase, quel_Plan) = Fonct_Dtheta(longonde,
                                                                     alora_param_a, alora_param_b, alora_param_c,
                                                                     alora_param_alpha, alora_param_beta, alora_param_gamma, alora_code_Cristal,
                                                                     .Fit_hkl(quelle_Phase, quel_Plan, 0), .Fit_hkl(quelle_Phase, quel_Plan, 1), .Fit_hkl(quelle_Phase, quel_Plan, 3))
                SIsafeGuard = 0
                SI = 0
                For xpond = range_start To range_end
                    intens = 0.0
                    ' 2.35482 is the FWHM-to-σ ratio, so expo = (Δ/σ)²/2. Example: FWHM 0.2 and Δ
                    ' = 0.1 give (0.5·2.35482)²/2 ≈ 0.693, and Exp(-expo) = 0.5, which is half
                    ' height at half width.
                    expo = ((.Deux_theta(xpond) - valhkl(quelle_Phase, quel_Plan)) / .Fit_FWHM(quelle_Phase, quel_Plan) * 2.35482) ^ 2 / 2.0F
                    intens = intens + (.Fit_intens(quelle_Phase, quel_Plan) *
                        Exp(-expo))
                    ' deuxtheta is reused as the residual, observed minus model. SIsafeGuard sums
                    ' its squares and SI sums squares divided by the observed value, skipping
                    ' points at or below 1 so that no zero or tiny count is used as a divisor.
                    deuxtheta = (.X_intensTOUT(xpond) - intens)
                    SIsafeGuard = SIsafeGuard + deuxtheta * deuxtheta
                    If (.X_intensTOUT(xpond) > 1) Then
                        SI = SI + deuxtheta * deuxtheta / .X_intensTOUT(xpond)
                    End If
                    ' The model arrays are offset by range_start so that index 0 is the first ROI
                    ' point.
                    .I_Calcul(xpond - range_start) = intens
                    BIN_Y(xpond - range_start) = intens
                    BIN_X(xpond - range_start) = .Deux_theta(xpond)
                Next
            End With
        End If

        If (les_scans(le_scan).Strip_K_alpha2 = 1) Then
            ' Doublet mode: the first pass stores the Long_Onde_Ka1 peak in X_onde_Ka2, and the
            ' second pass adds the Long_Onde_Ka2 peak on top of it.
            ReDim X_onde_Ka2(range_end - range_start)
            With les_scans(le_scan)
                longonde = Long_Onde_Ka1 / 10.0

                alora_param_a = .Fit_param_a(quelle_Phase)
                alora_param_b = .Fit_param_b(quelle_Phase)
                alora_param_c = .Fit_param_c(quelle_Phase)
                alora_param_alpha = .Fit_param_alpha(quelle_Phase)
                alora_param_beta = .Fit_param_beta(quelle_Phase)
                alora_param_gamma = .Fit_param_gamma(quelle_Phase)
                alora_code_Cristal = .Code_Phase(quelle_Phase)
                valhkl(quelle_Phase, quel_Plan) = Fonct_Dtheta(longonde,
                                                                     alora_param_a, alora_param_b, alora_param_c,
                                                                     alora_param_alpha, alora_param_beta, alora_param_gamma, alora_code_Cristal,
                                                                     .Fit_hkl(quelle_Phase, quel_Plan, 0), .Fit_hkl(quelle_Phase, quel_Plan, 1), .Fit_hkl(quelle_Phase, quel_Plan, 3))
                SIsafeGuard = 0
                SI = 0
                For xpond = range_start To range_end
                    intens = 0.0
                    ' Kk and Nn each take a single value, so this adds exactly one Gaussian.
                    For Kk = quelle_Phase To quelle_Phase
                        For Nn = quel_Plan To quel_Plan
                            deuxtheta = (.Deux_theta(xpond) - valhkl(quelle_Phase, Nn)) / .Fit_FWHM(quelle_Phase, Nn) * 2.35482
                            expo = (deuxtheta ^ 2) / 2.0F
                            intens = intens + .Fit_intens(quelle_Phase, Nn) * Exp(-expo)
                        Next
                    Next
                    X_onde_Ka2(xpond - range_start) = intens
                Next

                ' The peak is placed again at the Long_Onde_Ka2 wavelength, overwriting valhkl
                ' with the second position; the width stays the same Fit_FWHM.
                longonde = Long_Onde_Ka2 / 10.0
                alora_param_a = .Fit_param_a(quelle_Phase)
                alora_param_b = .Fit_param_b(quelle_Phase)
                alora_param_c = .Fit_param_c(quelle_Phase)
                alora_param_alpha = .Fit_param_alpha(quelle_Phase)
                alora_param_beta = .Fit_param_beta(quelle_Phase)
                alora_param_gamma = .Fit_param_gamma(quelle_Phase)
                alora_code_Cristal = .Code_Phase(quelle_Phase)

                valhkl(quelle_Phase, quel_Plan) = Fonct_Dtheta(longonde,
                                                                     alora_param_a, alora_param_b, alora_param_c,
                                                                     alora_param_alpha, alora_param_beta, alora_param_gamma, alora_code_Cristal,
                                                                     .Fit_hkl(quelle_Phase, quel_Plan, 0), .Fit_hkl(quelle_Phase, quel_Plan, 1), .Fit_hkl(quelle_Phase, quel_Plan, 3))
                SIsafeGuard = 0
                SI = 0
                For xpond = range_start To range_end
                    intens = X_onde_Ka2(xpond - range_start)
                    deuxtheta = (.Deux_theta(xpond) - valhkl(quelle_Phase, quel_Plan)) / .Fit_FWHM(quelle_Phase, quel_Plan) * 2.35482
                    expo = (deuxtheta ^ 2) / 2.0F
                    ' The second component's height is Fit_intens scaled by Ratio_Long_Onde, so a
                    ' ratio of 0.5 gives a top half as high as the first component's. The
                    ' residuals that follow are taken against the summed pair.
                    intens = intens + (.Fit_intens(quelle_Phase, quel_Plan) * .Ratio_Long_Onde *
                        Exp(-expo))
                    deuxtheta = (.X_intensTOUT(xpond) - intens)
                    SIsafeGuard = SIsafeGuard + deuxtheta * deuxtheta
                    If (.X_intensTOUT(xpond) > 1) Then
                        SI = SI + deuxtheta * deuxtheta / .X_intensTOUT(xpond)
                    End If
                    BIN_Y(xpond - range_start) = intens
                    .I_Calcul(xpond - range_start) = intens
                    BIN_X(xpond - range_start) = .Deux_theta(xpond)
                Next
            End With
        End If

    End Sub
    ''' <summary>
    ''' gaussian fit on multiple overlapped peaks
    ''' </summary>
    Public Sub Fit_Gauss(ByRef Le_Scan As Integer)
        ' Fits each plane of each phase on its own by a least-squares parabola on ln(intensity −
        ' background), inside a window recentred on the local maximum. It stores the Gaussian
        ' height, centre window and FWHM. It then sets each phase's Fit_param_a to the
        ' intensity-weighted mean of the values derived from its peak centres.
        Dim pos1, pos2, pos3 As Integer
        Dim Sum_z, Sum_zx, Sum_zxx, Sum_x, Sum_xx, Sum_xxx, Sum_xxxx, zval, xval, coeffa, coeffb, coeffc As Double
        Dim ma(3, 3), minvmat(3, 3), matpar(2, 2) As Double
        Dim f_c, f_x0, f_fwhm As Single
        Dim xval_max As Double
        Dim i, j As Integer
        Dim axe_x(), max_z As Single
        Dim posx0 As Double
        With les_scans(Le_Scan)
            ReDim axe_x(.Nb_Donnees_lu - 1)
            For j = 0 To .Nb_Donnees_lu - 1
                ' The background-subtracted intensity is floored at 0.0001 so that Log below never
                ' receives zero or a negative value.
                axe_x(j) = Max(0.0001, .X_intensTOUT(j) - .BkGd_intens(j))
            Next
            For i = 0 To .Fit_nb_phase - 1
                For j = 0 To .Fit_nb_planParPhase(i) - 1
                    pos1 = 0
                    pos2 = .Nb_Donnees_lu - 1
                    ' pos1 and pos2 become the first samples at or past Fit_peak_deb and
                    ' Fit_peak_fin, clamped to the scan's last index.
                    For pos3 = 0 To Nb_Donnees_lu - 1
                        If .Fit_peak_deb(i, j) <= .Deux_theta(pos3) Then Exit For
                    Next
                    pos1 = Min(pos3, .Nb_Donnees_lu - 1)
                    For pos3 = 0 To Nb_Donnees_lu - 1
                        If .Fit_peak_fin(i, j) <= .Deux_theta(pos3) Then Exit For
                    Next
                    pos2 = Min(pos3, .Nb_Donnees_lu - 1)
                    max_z = axe_x(pos1)
                    xval_max = pos1
                    For pos3 = pos1 To pos2
                        zval = axe_x(pos3)
                        If zval > max_z Then
                            max_z = zval
                            xval_max = pos3
                        End If
                    Next
                    posx0 = pos1
                    ' A window of the same width is recentred on the maximum and clamped to the
                    ' scan. Example: pos1 10, pos2 30 and a maximum at 25 give 15 to 35. The
                    ' Double results are converted to Integer, so half values round to even.
                    pos1 = Max(0, xval_max - (pos2 - posx0) / 2)
                    pos2 = Min(.Nb_Donnees_lu - 1, xval_max + (pos2 - posx0) / 2)
                    Sum_z = 0.0
                    Sum_zx = 0.0
                    Sum_zxx = 0.0
                    Sum_x = 0.0
                    Sum_xx = 0.0
                    Sum_xxx = 0.0
                    Sum_xxxx = 0.0
                    max_z = -1000.0
                    ' These are the sums of the normal equations for ln y = a + b·x + c·x².
                    ' Measuring x from the window's first 2θ keeps the x⁴ sums small.
                    For pos3 = pos1 To pos2
                        zval = Log(axe_x(pos3))
                        xval = (.Deux_theta(pos3) - .Deux_theta(pos1))
                        Sum_z = Sum_z + zval
                        Sum_zx = Sum_zx + xval * zval
                        Sum_zxx = Sum_zxx + xval * xval * zval
                        Sum_x = Sum_x + xval
                        Sum_xx = Sum_xx + xval * xval
                        Sum_xxx = Sum_xxx + xval * xval * xval
                        Sum_xxxx = Sum_xxxx + xval * xval * xval * xval
                        If (axe_x(pos3) > max_z) Then max_z = axe_x(pos3)
                    Next pos3
                    ' The normal matrix sits in rows and columns 1 to 3, and ma(0,0) = 1 fills the
                    ' unused 0 slot. ma(1,1) is the point count.
                    ma(0, 0) = 1
                    ma(1, 1) = pos2 - pos1 + 1
                    ma(1, 2) = Sum_x
                    ma(1, 3) = Sum_xx
                    ma(2, 1) = Sum_x
                    ma(2, 2) = Sum_xx
                    ma(2, 3) = Sum_xxx
                    ma(3, 1) = Sum_xx
                    ma(3, 2) = Sum_xxx
                    ma(3, 3) = Sum_xxxx
                    ' inversemat2 is called with 2, and rows 1 to 3 of its result are applied to
                    ' the right-hand side (Sum_z, Sum_zx, Sum_zxx) to give a, b and c.
                    minvmat = inversemat2(ma, 2)
                    coeffa = minvmat(1, 1) * Sum_z + minvmat(1, 2) * Sum_zx + minvmat(1, 3) * Sum_zxx
                    coeffb = minvmat(2, 1) * Sum_z + minvmat(2, 2) * Sum_zx + minvmat(2, 3) * Sum_zxx
                    coeffc = minvmat(3, 1) * Sum_z + minvmat(3, 2) * Sum_zx + minvmat(3, 3) * Sum_zxx
                    ' For H·exp(−(x−μ)²/2σ²), c = −1/(2σ²) and b = μ/σ². So the height is exp(a −
                    ' b²/4c), μ is −b/2c plus the window offset, and σ is √(−1/2c). Example: σ =
                    ' 0.1 gives c = −50, f_fwhm 0.1 and a FWHM of 0.235. A positive c gives a
                    ' negative Sqrt argument, and f_fwhm becomes NaN.
                    max_z = Exp(coeffa - coeffb * coeffb / 4.0 / coeffc)
                    f_x0 = -coeffb / 2.0 / coeffc + .Deux_theta(pos1)
                    f_fwhm = Sqrt(-1 / 2.0 / coeffc)
                    ' A centre outside the window is treated as a failed fit: the bounds snap to
                    ' the window, and FWHM and height are set to 0.01.
                    If f_x0 > .Deux_theta(pos2) Or f_x0 < .Deux_theta(pos1) Then
                        .Fit_peak_deb(i, j) = .Deux_theta(pos1)
                        .Fit_peak_fin(i, j) = .Deux_theta(pos2)
                        .Fit_FWHM(i, j) = 0.01
                        .Fit_intens(i, j) = 0.01
                    Else
                        ' On success the stored window keeps its original width and is recentred
                        ' on the fitted centre; Sum_z is reused here as the half-width.
                        Sum_z = (.Fit_peak_fin(i, j) - .Fit_peak_deb(i, j)) / 2.0
                        .Fit_peak_deb(i, j) = f_x0 - Sum_z
                        .Fit_peak_fin(i, j) = f_x0 + Sum_z
                        .Fit_FWHM(i, j) = 2.35482 * f_fwhm
                        .Fit_intens(i, j) = max_z

                    End If
                Next
                ' For each phase, each peak centre gives λ·√(h²+k²+l²)/(2 sin θ), with θ taken as
                ' half the centre in degrees converted to radians and λ = Long_Onde_Moy/10.
                ' Fit_param_a is the mean of these values weighted by Fit_intens. Example: λ 0.1,
                ' (1,0,0) and a centre at 11.478 give 0.5. If the intensities sum to zero, the
                ' quotient is not finite.
                Sum_z = 0.0
                Sum_zx = 0.0
                posx0 = 0.0
                For j = 0 To .Fit_nb_planParPhase(i) - 1
                    f_x0 = (.Fit_peak_deb(i, j) + .Fit_peak_fin(i, j)) / 2.0
                    posx0 = .Long_Onde_Moy / 10.0 * Sqrt(.Fit_hkl(i, j, 0) * .Fit_hkl(i, j, 0) + .Fit_hkl(i, j, 1) * .Fit_hkl(i, j, 1) + .Fit_hkl(i, j, 3) * .Fit_hkl(i, j, 3)) / 2.0 _
                               / Sin(f_x0 / 2 * PI / 180)
                    Sum_z = Sum_z + posx0 * .Fit_intens(i, j)
                    Sum_zx = Sum_zx + .Fit_intens(i, j)
                Next
                .Fit_param_a(i) = Sum_z / Sum_zx

            Next

        End With
    End Sub
    ''' <summary>
    ''' weighted gaussian fit on multiple overlapped peaks
    ''' </summary>
    Public Sub Fit_W_Gauss(ByRef Le_Scan As Integer)
        ' Follows the same flow as Fit_Gauss, but each point's log is weighted by its squared
        ' background-subtracted intensity. Low points, where Log magnifies noise, therefore count
        ' less. It also stops early on weak peaks.
        Dim pos1, pos2, pos3 As Integer
        Dim Sum_z, Sum_zx, Sum_zxx, Sum_zxxw, Sum_x, Sum_xx, Sum_xxx, Sum_xxxx, zval, xval, coeffa, coeffb, coeffc, wval As Double
        Dim ma(3, 3), minvmat(3, 3), matpar(2, 2) As Double
        Dim f_c, f_x0, f_fwhm As Single
        Dim xval_max As Double
        Dim i, j As Integer
        Dim axe_x(), max_z As Single
        Dim posx0 As Double
        With les_scans(Le_Scan)
            ReDim axe_x(.Nb_Donnees_lu - 1)
            For j = 0 To .Nb_Donnees_lu - 1
                axe_x(j) = Max(0.0001, .X_intensTOUT(j) - .BkGd_intens(j))
            Next
            For i = 0 To .Fit_nb_phase - 1
                For j = 0 To .Fit_nb_planParPhase(i) - 1
                    pos1 = 0
                    pos2 = .Nb_Donnees_lu - 1
                    For pos3 = 0 To Nb_Donnees_lu - 1
                        If .Fit_peak_deb(i, j) <= .Deux_theta(pos3) Then Exit For
                    Next
                    pos1 = Min(pos3, .Nb_Donnees_lu - 1)
                    For pos3 = 0 To Nb_Donnees_lu - 1
                        If .Fit_peak_fin(i, j) <= .Deux_theta(pos3) Then Exit For
                    Next
                    pos2 = Min(pos3, .Nb_Donnees_lu - 1)
                    max_z = axe_x(pos1)
                    xval_max = pos1
                    For pos3 = pos1 To pos2
                        zval = axe_x(pos3)
                        If zval > max_z Then
                            max_z = zval
                            xval_max = pos3
                        End If
                    Next
                    ' A peak whose maximum is 5 or less is not fitted: its height is stored as
                    ' that maximum, and Exit Sub ends the whole routine. Later planes and phases,
                    ' and Fit_param_a, are then left unchanged.
                    If max_z > 5 Then
                        posx0 = pos1
                        pos1 = Max(0, xval_max - (pos2 - posx0) / 2)
                        pos2 = Min(.Nb_Donnees_lu - 1, xval_max + (pos2 - posx0) / 2)
                    Else
                        .Fit_intens(i, j) = max_z
                        Exit Sub
                    End If
                    Sum_z = 0.0
                    Sum_zx = 0.0
                    Sum_zxx = 0.0
                    Sum_zxxw = 0.0
                    Sum_x = 0.0
                    Sum_xx = 0.0
                    Sum_xxx = 0.0
                    Sum_xxxx = 0.0
                    max_z = -1000.0
                    ' The sums carry the weight w = y². Sum_zx is Σw, and Sum_z, Sum_zxx and
                    ' Sum_zxxw are Σw·ln y, Σw·x·ln y and Σw·x²·ln y. Sum_x to Sum_xxxx are the
                    ' weighted powers of x.
                    For pos3 = pos1 To pos2
                        zval = Log(axe_x(pos3))
                        wval = axe_x(pos3) * axe_x(pos3)
                        xval = (.Deux_theta(pos3) - .Deux_theta(pos1))

                        Sum_z = Sum_z + zval * wval
                        Sum_zx = Sum_zx + wval
                        Sum_zxx = Sum_zxx + xval * zval * wval
                        Sum_zxxw = Sum_zxxw + xval * xval * zval * wval
                        Sum_x = Sum_x + xval * wval
                        Sum_xx = Sum_xx + xval * xval * wval
                        Sum_xxx = Sum_xxx + xval * xval * xval * wval
                        Sum_xxxx = Sum_xxxx + xval * xval * xval * xval * wval
                        If (axe_x(pos3) > max_z) Then max_z = axe_x(pos3)
                    Next pos3
                    ma(0, 0) = 1
                    ' ma(1,1) holds the weight sum in place of the point count.
                    ma(1, 1) = Sum_zx
                    ma(1, 2) = Sum_x
                    ma(1, 3) = Sum_xx
                    ma(2, 1) = Sum_x
                    ma(2, 2) = Sum_xx
                    ma(2, 3) = Sum_xxx
                    ma(3, 1) = Sum_xx
                    ma(3, 2) = Sum_xxx
                    ma(3, 3) = Sum_xxxx
                    minvmat = inversemat2(ma, 2)

                    ' The right-hand side here is (Sum_z, Sum_zxx, Sum_zxxw); the Gaussian is then
                    ' recovered exactly as in Fit_Gauss.
                    coeffa = minvmat(1, 1) * Sum_z + minvmat(1, 2) * Sum_zxx + minvmat(1, 3) * Sum_zxxw
                    coeffb = minvmat(2, 1) * Sum_z + minvmat(2, 2) * Sum_zxx + minvmat(2, 3) * Sum_zxxw
                    coeffc = minvmat(3, 1) * Sum_z + minvmat(3, 2) * Sum_zxx + minvmat(3, 3) * Sum_zxxw
                    max_z = Exp(coeffa - coeffb * coeffb / 4.0 / coeffc)
                    f_x0 = -coeffb / 2.0 / coeffc + .Deux_theta(pos1)
                    f_fwhm = Sqrt(-1 / 2.0 / coeffc)
                    If f_x0 > .Deux_theta(pos2) Or f_x0 < .Deux_theta(pos1) Then
                        .Fit_peak_deb(i, j) = .Deux_theta(pos1)
                        .Fit_peak_fin(i, j) = .Deux_theta(pos2)
                        .Fit_FWHM(i, j) = 0.01
                        .Fit_intens(i, j) = 0.01
                    Else
                        Sum_z = (.Fit_peak_fin(i, j) - .Fit_peak_deb(i, j)) / 2.0
                        .Fit_peak_deb(i, j) = f_x0 - Sum_z
                        .Fit_peak_fin(i, j) = f_x0 + Sum_z
                        .Fit_FWHM(i, j) = 2.35482 * f_fwhm
                        .Fit_intens(i, j) = max_z

                    End If
                Next
                ' The lattice estimate is the same as in Fit_Gauss.
                Sum_z = 0.0
                Sum_zx = 0.0
                posx0 = 0.0
                For j = 0 To .Fit_nb_planParPhase(i) - 1
                    f_x0 = (.Fit_peak_deb(i, j) + .Fit_peak_fin(i, j)) / 2.0
                    posx0 = .Long_Onde_Moy / 10.0 * Sqrt(.Fit_hkl(i, j, 0) * .Fit_hkl(i, j, 0) + .Fit_hkl(i, j, 1) * .Fit_hkl(i, j, 1) + .Fit_hkl(i, j, 3) * .Fit_hkl(i, j, 3)) / 2.0 _
                               / Sin(f_x0 / 2 * PI / 180)
                    Sum_z = Sum_z + posx0 * .Fit_intens(i, j)
                    Sum_zx = Sum_zx + .Fit_intens(i, j)
                Next
                .Fit_param_a(i) = Sum_z / Sum_zx

            Next

        End With
    End Sub
    ''' <summary>
    '''  sums all the spectra and produces a single spectrum stored into La_Somme
    ''' </summary>
    Public Sub Calcul_Somme(Range_Start As Integer, Range_End As Integer, Correct_BdF As Boolean)
        ' Range_Start and Range_End are 1-based scan numbers, with scan n stored as
        ' les_scans(n−1). With several scans, the range is summed point by point, optionally
        ' background-corrected, and copied to La_Somme. With one scan, the range is ignored and
        ' La_Somme is that scan minus its background. Nb_Donnees_lu is set to the length of the
        ' result.
        Try
            debut_PGB("Integration in progress ", 0, 0)
            Dim scan_ind As Integer
            Dim Longueur As Integer = -1000
            If Nb_Scans > 1 Then
                ' For an out-of-range request the progress bar is closed here, because Exit Sub
                ' inside Try skips the fin_PGB call at the end.
                If Nb_Scans < Range_Start Or Nb_Scans < Range_End Then
                    fin_PGB()
                    Exit Sub
                End If
                Longueur = -1000
                Dim le_plus_long As Integer = Range_Start - 1
                ' le_plus_long takes the first scan that reaches the greatest length, because the
                ' strict > compares against the running maximum before it is raised. Example:
                ' lengths 100, 120, 120 pick the second scan of the range.
                For scan_ind = Range_Start To Range_End
                    If les_scans(scan_ind - 1).Nb_Donnees_lu > Longueur Then le_plus_long = scan_ind - 1
                    Longueur = Max(Longueur, les_scans(scan_ind - 1).Nb_Donnees_lu)
                Next
                Nb_Donnees_lu = Longueur
                ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)
                ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)
                ' The Double accumulator keeps precision when many Single spectra are added.
                Dim X_intens_Int(Nb_Donnees_lu - 1) As Double
                For i = 0 To Nb_Donnees_lu - 1
                    La_Somme.X_intensTOUT(i) = 0.0F
                    X_intens_Int(i) = 0
                Next
                With les_scans
                    If Correct_BdF Then
                        For scan_ind = Range_Start To Range_End
                            ' The progress bar is only updated on scan numbers divisible by 10.
                            If (scan_ind Mod 10 = 0) Then
                                active_PGB(scan_ind, Range_End, 0, 0)
                            End If
                            ' Fit_Bgd runs in both branches. A shorter scan adds only to its first
                            ' X_intensTOUT.Length points, and the remaining points of the sum get
                            ' nothing from it.
                            .Item(scan_ind - 1).Fit_Bgd()
                            For i = 0 To .Item(scan_ind - 1).X_intensTOUT.Length - 1
                                X_intens_Int(i) = X_intens_Int(i) + .Item(scan_ind - 1).X_intensTOUT(i) - .Item(scan_ind - 1).BkGd_intens(i)
                            Next
                        Next
                    Else
                        For scan_ind = Range_Start To Range_End
                            If (scan_ind Mod 10 = 0) Then
                                active_PGB(scan_ind, Range_End, 0, 0)
                            End If
                            .Item(scan_ind - 1).Fit_Bgd()
                            For i = 0 To .Item(scan_ind - 1).X_intensTOUT.Length - 1
                                X_intens_Int(i) = X_intens_Int(i) + .Item(scan_ind - 1).X_intensTOUT(i)
                            Next
                        Next
                    End If
                    For i = 0 To Nb_Donnees_lu - 1
                        La_Somme.X_intensTOUT(i) = X_intens_Int(i)
                        ' The summed 2θ axis is copied from the longest scan of the range.
                        La_Somme.Deux_theta(i) = les_scans(le_plus_long).Deux_theta(i)
                    Next
                End With
            Else
                ' A single scan is always background-subtracted, whatever Correct_BdF says.
                les_scans(0).Fit_Bgd()
                Nb_Donnees_lu = les_scans(0).Nb_Donnees_lu
                ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)
                ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)
                For i = 0 To Nb_Donnees_lu - 1
                    La_Somme.X_intensTOUT(i) = 0.0F
                Next
                For i = 0 To Nb_Donnees_lu - 1
                    La_Somme.X_intensTOUT(i) = La_Somme.X_intensTOUT(i) + les_scans(0).X_intensTOUT(i) - les_scans(0).BkGd_intens(i)
                    La_Somme.Deux_theta(i) = les_scans(0).Deux_theta(i)
                Next
            End If
        Catch ex As Exception
            ' Any exception only raises a message box; fin_PGB still runs below.
            MsgBox("Erreur dans calcul somme")
        End Try
        fin_PGB()
    End Sub
    Public Sub Calcul_Somme_old(Range_Start As Integer, Range_End As Integer)
        ' Sums like Calcul_Somme, except that it always subtracts the background and accumulates
        ' directly in the Single La_Somme arrays. It has no progress bar and no range check, and
        ' it takes the 2θ axis from les_scans(0).
        Dim scan_ind As Integer
        Dim Longueur As Integer = -1000
        If Nb_Scans > 1 Then
            Longueur = -1000
            For scan_ind = Range_Start To Range_End
                Longueur = Max(Longueur, les_scans(scan_ind - 1).Nb_Donnees_lu)
            Next
            Nb_Donnees_lu = Longueur
            ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)
            ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)
            For i = 0 To Nb_Donnees_lu - 1
                La_Somme.X_intensTOUT(i) = 0.0F
            Next
            With les_scans
                For scan_ind = Range_Start To Range_End
                    .Item(scan_ind - 1).Fit_Bgd()
                    For i = 0 To .Item(scan_ind - 1).X_intensTOUT.Length - 1
                        La_Somme.X_intensTOUT(i) = La_Somme.X_intensTOUT(i) + .Item(scan_ind - 1).X_intensTOUT(i) - .Item(scan_ind - 1).BkGd_intens(i)
                    Next
                Next
                For i = 0 To Nb_Donnees_lu - 1
                    La_Somme.Deux_theta(i) = les_scans(0).Deux_theta(i)
                Next
            End With
        Else
            les_scans(0).Fit_Bgd()
            Nb_Donnees_lu = les_scans(0).Nb_Donnees_lu
            ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)
            ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)
            For i = 0 To Nb_Donnees_lu - 1
                La_Somme.X_intensTOUT(i) = 0.0F
            Next
            For i = 0 To Nb_Donnees_lu - 1
                La_Somme.X_intensTOUT(i) = La_Somme.X_intensTOUT(i) + les_scans(0).X_intensTOUT(i) - les_scans(0).BkGd_intens(i)
                La_Somme.Deux_theta(i) = les_scans(0).Deux_theta(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' sums up between the ROI limits
    ''' </summary>
    Public Sub Calcul_Intensite_Integree(ByRef Quelle_Phase As Integer, ByRef Quel_Plan As Integer, ByRef Intens_Int_Simple() As Single, ByRef Intens_Int_Fit() As Single)
        ' For every scan, sums the background-subtracted intensity over one index window. The
        ' window is found from scan 0's Fit_peak_deb and Fit_peak_fin for the given phase and
        ' plane, and the same indices are applied to every scan. Intens_Int_Simple is resized to
        ' Nb_Scans entries.
        Dim scan_ind As Integer
        Dim ROI_i, ROI_deb, ROI_fin As Integer
        ReDim Intens_Int_Simple(Nb_Scans - 1)
        ReDim Intens_Int_Fit(Nb_Scans - 1)
        With les_scans
            ' ROI_deb is the last point not above Fit_peak_deb of scan 0. If Fit_peak_deb lies
            ' below the first sample, it becomes 0.
            For ROI_i = 0 To Nb_Donnees_lu - 1
                If .Item(0).Fit_peak_deb(Quelle_Phase, Quel_Plan) < .Item(0).Deux_theta(ROI_i) Then Exit For
            Next
            ROI_deb = Max(0, ROI_i - 1)
            For ROI_i = 0 To Nb_Donnees_lu - 1
                If .Item(0).Fit_peak_fin(Quelle_Phase, Quel_Plan) < .Item(0).Deux_theta(ROI_i) Then Exit For
            Next
            ' ROI_fin is the last point not above Fit_peak_fin. It is −1 when Fit_peak_fin lies
            ' below the first sample, which makes the sum empty, and Nb_Donnees_lu − 1 when it
            ' lies beyond the last. Example: 2θ 10.0, 10.1, 10.2, 10.3 with limits 10.05 and 10.25
            ' give ROI_deb 0 and ROI_fin 2.
            ROI_fin = ROI_i - 1
            For scan_ind = 0 To Nb_Scans - 1
                Intens_Int_Simple(scan_ind) = 0.0
                ' Fit_Bgd refreshes BkGd_intens before it is subtracted.
                .Item(scan_ind).Fit_Bgd()
                For ROI_i = ROI_deb To ROI_fin
                    Intens_Int_Simple(scan_ind) += (.Item(scan_ind).X_intensTOUT(ROI_i) - .Item(scan_ind).BkGd_intens(ROI_i))
                Next
                ' On ne fait pas le lissage du fond ici ce sera dans la fonction appellante
            Next
        End With
    End Sub

#Region "Fonctions relatives à TORVATRO"

    Public Function Fonct_Dtheta(ByVal L_Onde As Single, _
        ByVal a As Single, _
        ByVal b As Single, _
        ByVal c As Single, _
        ByVal alpha As Single, _
        ByVal beta As Single, _
        ByVal gamma As Single, _
        ByVal Code_Cristal As Integer, _
        ByVal h As Integer, _
        ByVal k As Integer, _
        ByVal l As Integer) As Single
        ' Returns the angle 2θ in degrees for plane (h,k,l). The plane spacing d is computed from
        ' the cell for the symmetry Code_Cristal, then Bragg's law sinθ = λ/(2d) is applied. λ and
        ' the cell lengths must share a unit, and angles go straight to Sin and Cos, so they are
        ' read as radians. Code 1 and unknown codes return −1, code 1 after a message box.
        Dim res As Single
        Dim Distance_Inter_Plan As Single
        Dim h1, k1, l1 As Single
        h1 = h * h
        k1 = k * k
        l1 = l * l

        Select Case Code_Cristal
            Case 1
                MsgBox("This crystal symmetry Is Not yet implemented.")
                Fonct_Dtheta = -1
                Exit Function
            Case 2
                ' Code 2 uses the monoclinic form with β as the oblique angle: d = sinβ / √(h²/a²
                ' + k²sin²β/b² + l²/c² − 2hl·cosβ/(ac)).
                Distance_Inter_Plan = h1 / a / a + l1 / c / c + k1 * Sin(beta) * Sin(beta) / b / b - 2 * h * l * Cos(beta) / a / c
                Distance_Inter_Plan = Sin(beta) / Sqrt(Distance_Inter_Plan)
            Case 3
                ' Code 3 has orthogonal axes: 1/d² = h²/a² + k²/b² + l²/c².
                Distance_Inter_Plan = h1 / a / a + k1 / b / b + l1 / c / c
                Distance_Inter_Plan = 1.0 / Sqrt(Distance_Inter_Plan)
            Case 4
                ' Code 4 has equal edges a and equal angles α, which is the rhombohedral form.
                Distance_Inter_Plan = (h1 + k1 + l1) * Sin(alpha) * Sin(alpha) + 2.0 * (h * k + k * l + l * h) * (Cos(alpha) * Cos(alpha) - Cos(alpha))
                Distance_Inter_Plan = (a * Sqrt(1.0 - 3 * Cos(alpha) * Cos(alpha) + 2 * Cos(alpha) ^ 3) / Sqrt(Distance_Inter_Plan))
            Case 5
                ' Code 5 has a = b with a distinct c (tetragonal form). Code 6 replaces h²+k² with
                ' 4/3·(h²+hk+k²) (hexagonal form). Code 7 is cubic, d = a/√(h²+k²+l²).
                Distance_Inter_Plan = (h1 + k1 + l1 * a * a / c / c)
                Distance_Inter_Plan = (a / Sqrt(Distance_Inter_Plan))
            Case 6
                Distance_Inter_Plan = 4.0 / 3.0 * (h1 + k1 + h * k) + l1 * a * a / c / c
                Distance_Inter_Plan = (a / Sqrt(Distance_Inter_Plan))
            Case 7
                Distance_Inter_Plan = (a / Sqrt(h1 + k1 + l1))
            Case Else
                Fonct_Dtheta = -1
                Exit Function
        End Select

        ' When λ/2d exceeds 1 no reflection exists, and 180 is returned instead of passing Asin an
        ' argument above 1. 114.591559026 is 2·180/π, which turns θ in radians into 2θ in degrees.
        ' Example: code 7, a 0.5, (1,0,0) and λ 0.1 give sinθ 0.1 and 2θ ≈ 11.478.
        If L_Onde / 2.0 / Distance_Inter_Plan > 1 Then
            res = 180
        Else
            res = Asin(L_Onde / 2.0 / Distance_Inter_Plan) * 114.591559026
        End If
        Fonct_Dtheta = res
    End Function
    ''' <summary>
    ''' adds parameters to each scan
    ''' </summary>
    ''' <remarks>point of origin for all fittings</remarks>
    Public Sub Ajoute_Phases_Scans()
        ' Walks les_Phases in order, so the nth phase gets index n−1 in every scan's Fit_param
        ' arrays. Each scan's Phases list receives the phase, and its fit parameters start from
        ' the phase's lattice constants with Fit_fact_form set to 2.5.
        Dim ind_Phase, i As Integer
        ind_Phase = -1
        For Each structure_de_phase In les_Phases
            ind_Phase += 1
            For Each scan_ind In les_scans
                scan_ind.Phases.Add(structure_de_phase)
                scan_ind.Fit_param_a(ind_Phase) = structure_de_phase.latt_a
                scan_ind.Fit_param_b(ind_Phase) = structure_de_phase.Latt_b
                scan_ind.Fit_param_c(ind_Phase) = structure_de_phase.latt_c
                scan_ind.Fit_param_alpha(ind_Phase) = structure_de_phase.latt_al
                scan_ind.Fit_param_beta(ind_Phase) = structure_de_phase.latt_be
                scan_ind.Fit_param_gamma(ind_Phase) = structure_de_phase.latt_ga
                scan_ind.Fit_fact_form(ind_Phase) = 2.5
            Next

        Next
    End Sub
    Private Sub Remplace_Ctl_ASCII(ByRef Texte As Char())
        Dim i As Integer
        ' Replaces, in place, every character whose code is below 31 with a space; code 31 itself
        ' is kept.
        For i = 0 To Texte.Count - 1
            If Asc(Texte(i)) < 31 Then
                Texte(i) = " "
            End If
        Next i
    End Sub

    Private Function ErfZ(ByRef x As Double, ByRef y As Double, Optional ByRef Rv As Double = 0) As Double
        ' Computes the complex error function of z = x + i·y: the imaginary part is returned and
        ' the real part is written to Rv. With y = 0 it returns ErfReal(x) and leaves Rv as it
        ' was. For |z| ≤ 8 it uses a series of 32 terms; beyond that it evaluates 1 −
        ' S·exp(−z²)/(√π z), with S built backwards from n = 193.
        Dim res As Double
        Dim res_r As Double
        Dim n As Integer
        Dim expz2, rexpz2, iexpz2, s1, s2, s3, Val_Pi As Double
        Dim N2, N3, N4, N5, D4, D5, Rl, Rl2, Rm, Rm2, Rs1, Rs2, Rs3, Rs4, Rs5 As Double
        Dim Rd, Rt1, Rt2, Rt3, Rt4, Rl2m2, Rm2m2, H2xy, Rffxy, Rggxy, Exy As Double
        Dim ReErfz As Double
        If y = 0 Then
            ErfZ = ErfReal(x)
        Else
            Val_Pi = 4 * Atan(1)
            Exy = System.Math.Sqrt(Val_Pi)

            Rd = System.Math.Sqrt(x ^ 2 + y ^ 2)

            If Rd <= 8 Then
                '  Power series about the origin
                expz2 = 2 / Val_Pi * Exp(-x * x)
                rexpz2 = System.Math.Cos(-2 * x * y)
                iexpz2 = System.Math.Sin(-2 * x * y)
                res_r = ErfReal(x)
                If x <> 0 Then
                    s1 = expz2 / (4 * x) * (1.0 - rexpz2)
                    s2 = expz2 / (4 * x) * (-iexpz2)
                Else
                    s1 = 0.0
                    s2 = 1 / Val_Pi * y
                End If
                ReErfz = res_r + s1
                res = s2
                Rl = x
                Rm = y
                Rs1 = 0.0
                Rs2 = 0.0
                ' Each term is weighted by exp(−n²/4)/(n² + 4x²); at n = 32 that factor is near
                ' exp(−256), far below Double precision.
                For n = 1 To 32
                    N2 = Exp(-n * n / 4) / (n * n + 4 * Rl * Rl)
                    N3 = 2 * Rl - rexpz2 * 2 * Rl * Cosh(n * Rm) - iexpz2 * n * Sinh(n * Rm)
                    N4 = rexpz2 * n * Sinh(n * Rm) - iexpz2 * 2 * Rl * Cosh(n * Rm)
                    Rs1 = Rs1 + N2 * N3
                    Rs2 = Rs2 + N2 * N4
                Next n
                Rs3 = expz2 * Rs1
                Rs4 = expz2 * Rs2
                ReErfz = ReErfz + Rs3
                res = res + Rs4
            Else
                ' x and y are ByRef, so for x ≠ 0 this negation also changes the caller's
                ' variables. The result is negated back below using erf(−z) = −erf(z).
                If x <> 0 Then
                    x = -x
                    y = -y
                End If
                Rs1 = 1.0
                Rs2 = 0.0
                Rl2 = 2 * x ^ 2 - 2 * y ^ 2
                Rm2 = 2 * x * y
                ' S = Rs1 + i·Rs2 is built from the innermost term outward, dividing by Rl2 +
                ' i·Rm2 at each odd n. Rt1 keeps the old real part for the imaginary update.
                For n = 192 + 1 To 1 Step -2
                    Rd = Rl2 ^ 2 + Rm2 ^ 2
                    Rt1 = Rs1
                    Rs1 = 1.0 - (n) * (Rs1 * Rl2 + Rs2 * Rm2) / Rd
                    Rs2 = -(n) * (Rs2 * Rl2 - Rt1 * Rm2) / Rd
                Next n
                ' N5 + i·D5 is exp(−z²)/√π, and the next two lines divide it by z.
                N5 = Exp(y ^ 2 - x ^ 2) * System.Math.Cos(-2 * x * y) / Exy
                D5 = Exp(y ^ 2 - x ^ 2) * System.Math.Sin(-2 * x * y) / Exy
                Rd = x ^ 2 + y ^ 2
                ReErfz = (N5 * x + D5 * y) / Rd
                res = (D5 * x - N5 * y) / Rd
                Rt2 = ReErfz
                ' These are the real and imaginary parts of 1 − S·exp(−z²)/(√π z).
                ReErfz = 1.0 - Rs1 * ReErfz + Rs2 * res
                res = -Rs1 * res - Rs2 * Rt2
                If x <> 0 Then
                    ReErfz = -ReErfz
                    res = -res
                End If
                ' For x = 0 the real part is shifted by −1.
                If x = 0 Then ReErfz = ReErfz - 1.0
            End If
            Rv = ReErfz
            ErfZ = res
        End If
    End Function

#End Region

End Class

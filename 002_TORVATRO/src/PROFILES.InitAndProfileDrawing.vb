' Loads saved processing parameters into the profile being shown, proposes background zones from
' the peak windows typed on the form, computes Bragg 2θ positions, fills the information text box
' and draws the fitted curve on the chart. The methods share the profile object lo_PROF and the
' 1-based profile number PRF_Profile, which every per-scan access turns into the scan index
' PRF_Profile - 1. The flag Prof_Fit_OK ties the fit drawing to the fit computation:
' PROF_Calcul_Draw computes the spectrum and sets the flag before it calls drawfitjjf, which draws
' nothing while the flag is false.
Option Explicit On

Imports NationalInstruments.DAQmx
Imports NationalInstruments
Imports LivechartsTestNid.Charts
Imports System.Windows.Forms.DataVisualization.Charting
Imports DirectShowLib
Imports Lumenera
Imports AForge.Video.VFW
Imports AForge.Video.DirectShow
Imports System.Runtime.InteropServices
Imports System.ComponentModel.Design
Imports System.ComponentModel.TypeConverter
Imports System.Windows
Imports System.Windows.Media.Media3D
Imports System.Data.OleDb
Imports Accord.Video.FFMPEG
Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a whole parameter set from a binary file into a temporary PROF object, then copies
    ''' only its settings (tube, wavelengths, phases and, if the scan counts match, each scan's
    ''' background, correction, region and fit values) into lo_PROF. Measured data in lo_PROF is
    ''' left untouched.
    ''' </summary>
    Public Sub InitVal_Prof_Parametres(ByRef Nom_Fichier_Param As String)
        Dim lo_PROF_TRT As New PROF
        Dim F_Param As Integer = FreeFile()
        ' The first Try has no Catch, so a failing read still closes the file through Finally but
        ' then leaves the method before anything is copied.
        FileOpen(F_Param, Nom_Fichier_Param, OpenMode.Binary)
        Try
            lo_PROF_TRT.read_bin_File(F_Param)
        Finally
            FileClose(F_Param)
        End Try

        Dim jj As Integer
        Dim Indic_Pic As Integer
        Try
            ' The Catch below covers only the copy. Fields copied before an exception keep their
            ' new values, so a failure can leave lo_PROF partly updated.
            With lo_PROF
                ' The tube name is held as four characters, copied one by one.
                For jj = 0 To 3
                    .tube(jj) = lo_PROF_TRT.tube(jj)
                Next jj
                .Long_Onde_Moy = lo_PROF_TRT.Long_Onde_Moy
                .Long_Onde_Ka1 = lo_PROF_TRT.Long_Onde_Ka1
                .Long_Onde_Ka2 = lo_PROF_TRT.Long_Onde_Ka2
                .Long_Onde_Kb = lo_PROF_TRT.Long_Onde_Kb
                .Ratio_Long_Onde = lo_PROF_TRT.Ratio_Long_Onde
                For jj = 0 To .Unite_Long_Onde.Length - 1
                    .Unite_Long_Onde(jj) = lo_PROF_TRT.Unite_Long_Onde(jj)
                Next jj
                ' The list is cleared first so that the target ends with exactly the source phases
                ' instead of gaining them on top of its own.
                .les_Phases.Clear()
                For Each p_pic As Structure_Phase In lo_PROF_TRT.les_Phases
                    .les_Phases.Add(p_pic)
                Next p_pic

                ' Tube, wavelengths and phases above are replaced whatever the scan counts. Only
                ' the per-scan settings are skipped when the scan counts differ, and the message
                ' says so.
                If .Nb_Scans <> lo_PROF_TRT.Nb_Scans Then
                    MsgBox("Parameter transfert impossible for the scans (different number of scans)")
                Else
                    ' Scan i of the file goes to scan i of the profile. This pairing is only
                    ' attempted once the two scan counts are known to be equal.
                    For Indic_Pic = 0 To .Nb_Scans - 1
                        For jj = 0 To 3
                            .les_scans(Indic_Pic).tube(jj) = lo_PROF_TRT.les_scans(Indic_Pic).tube(jj)
                        Next jj
                        .les_scans(Indic_Pic).Long_Onde_Moy = lo_PROF_TRT.les_scans(Indic_Pic).Long_Onde_Moy
                        .les_scans(Indic_Pic).Long_Onde_Ka1 = lo_PROF_TRT.les_scans(Indic_Pic).Long_Onde_Ka1
                        .les_scans(Indic_Pic).Long_Onde_Ka2 = lo_PROF_TRT.les_scans(Indic_Pic).Long_Onde_Ka2
                        .les_scans(Indic_Pic).Long_Onde_Kb = lo_PROF_TRT.les_scans(Indic_Pic).Long_Onde_Kb
                        .les_scans(Indic_Pic).Ratio_Long_Onde = lo_PROF_TRT.les_scans(Indic_Pic).Ratio_Long_Onde
                        For jj = 0 To .les_scans(Indic_Pic).Unite_Long_Onde.Length - 1
                            .les_scans(Indic_Pic).Unite_Long_Onde(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Unite_Long_Onde(jj)
                        Next jj
                        .les_scans(Indic_Pic).Phases.Clear()
                        For Each p_pic As Structure_Phase In lo_PROF_TRT.les_scans(Indic_Pic).Phases
                            .les_scans(Indic_Pic).Phases.Add(p_pic)
                        Next p_pic
                        .les_scans(Indic_Pic).BkGd_type = lo_PROF_TRT.les_scans(Indic_Pic).BkGd_type
                        .les_scans(Indic_Pic).BkGd_degree = lo_PROF_TRT.les_scans(Indic_Pic).BkGd_degree
                        ' Zone bounds are copied only when the source has a start list. Both loops
                        ' index the target with the source counts, so the target lists must
                        ' already hold at least that many entries.
                        If lo_PROF_TRT.les_scans(Indic_Pic).BkGd_zones_debut IsNot Nothing Then
                            For jj = 0 To lo_PROF_TRT.les_scans(Indic_Pic).BkGd_zones_debut.Count - 1
                                .les_scans(Indic_Pic).BkGd_zones_debut(jj) = lo_PROF_TRT.les_scans(Indic_Pic).BkGd_zones_debut(jj)
                            Next jj
                            For jj = 0 To lo_PROF_TRT.les_scans(Indic_Pic).BkGd_zones_fin.Count - 1
                                .les_scans(Indic_Pic).BkGd_zones_fin(jj) = lo_PROF_TRT.les_scans(Indic_Pic).BkGd_zones_fin(jj)
                            Next jj
                        End If
                        .les_scans(Indic_Pic).Strip_K_alpha2 = lo_PROF_TRT.les_scans(Indic_Pic).Strip_K_alpha2
                        .les_scans(Indic_Pic).Smooth_Fit_Param = lo_PROF_TRT.les_scans(Indic_Pic).Smooth_Fit_Param
                        .les_scans(Indic_Pic).Lorentz_Polarisation = lo_PROF_TRT.les_scans(Indic_Pic).Lorentz_Polarisation
                        .les_scans(Indic_Pic).Absorbtion_Correction = lo_PROF_TRT.les_scans(Indic_Pic).Absorbtion_Correction
                        .les_scans(Indic_Pic).laMethode = lo_PROF_TRT.les_scans(Indic_Pic).laMethode
                        .les_scans(Indic_Pic).ROI_deb = lo_PROF_TRT.les_scans(Indic_Pic).ROI_deb
                        .les_scans(Indic_Pic).ROI_fin = lo_PROF_TRT.les_scans(Indic_Pic).ROI_fin
                        .les_scans(Indic_Pic).ROI_Indice_debut = lo_PROF_TRT.les_scans(Indic_Pic).ROI_Indice_debut
                        .les_scans(Indic_Pic).ROI_Indice_fin = lo_PROF_TRT.les_scans(Indic_Pic).ROI_Indice_fin

                        ' The bounds come from the source's Fit_nb_phase and Fit_nb_planParPhase.
                        ' Target entries beyond these counts keep their previous values.
                        For jj = 0 To lo_PROF_TRT.les_scans(Indic_Pic).Fit_nb_phase - 1
                            .les_scans(Indic_Pic).Fit_param_a(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_param_a(jj)
                            .les_scans(Indic_Pic).fit_delta_param_a(jj) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_param_a(jj)
                            .les_scans(Indic_Pic).Fit_param_b(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_param_b(jj)
                            .les_scans(Indic_Pic).fit_delta_param_b(jj) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_param_b(jj)
                            .les_scans(Indic_Pic).Fit_param_c(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_param_c(jj)
                            .les_scans(Indic_Pic).fit_delta_param_c(jj) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_param_c(jj)
                            .les_scans(Indic_Pic).Fit_param_alpha(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_param_alpha(jj)
                            .les_scans(Indic_Pic).fit_delta_param_alpha(jj) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_param_alpha(jj)
                            .les_scans(Indic_Pic).Fit_param_beta(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_param_beta(jj)
                            .les_scans(Indic_Pic).fit_delta_param_beta(jj) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_param_beta(jj)
                            .les_scans(Indic_Pic).Fit_param_gamma(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_param_gamma(jj)
                            .les_scans(Indic_Pic).fit_delta_param_gamma(jj) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_param_gamma(jj)

                            .les_scans(Indic_Pic).Fit_fact_form(jj) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_fact_form(jj)
                            .les_scans(Indic_Pic).fit_delta_fact_form(jj) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_fact_form(jj)

                            For kk = 0 To lo_PROF_TRT.les_scans(Indic_Pic).Fit_nb_planParPhase(jj) - 1
                                .les_scans(Indic_Pic).Fit_peak_deb(jj, kk) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_peak_deb(jj, kk)
                                .les_scans(Indic_Pic).Fit_peak_fin(jj, kk) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_peak_fin(jj, kk)
                                ' The three Miller indices h, k and l of the plane sit in the last
                                ' dimension, at positions 0, 1 and 2.
                                .les_scans(Indic_Pic).Fit_hkl(jj, kk, 0) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_hkl(jj, kk, 0)
                                .les_scans(Indic_Pic).Fit_hkl(jj, kk, 1) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_hkl(jj, kk, 1)
                                .les_scans(Indic_Pic).Fit_hkl(jj, kk, 2) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_hkl(jj, kk, 2)
                                .les_scans(Indic_Pic).Fit_intens(jj, kk) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_intens(jj, kk)
                                .les_scans(Indic_Pic).fit_delta_intens(jj, kk) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_intens(jj, kk)
                                .les_scans(Indic_Pic).Fit_FWHM(jj, kk) = lo_PROF_TRT.les_scans(Indic_Pic).Fit_FWHM(jj, kk)
                                .les_scans(Indic_Pic).fit_delta_FWHM(jj, kk) = lo_PROF_TRT.les_scans(Indic_Pic).fit_delta_FWHM(jj, kk)

                            Next kk
                        Next jj
                        ' Fit quality figures and loop counters are copied as well, so the target
                        ' shows the source's last fit results.
                        .les_scans(Indic_Pic).Fit_Wrp = lo_PROF_TRT.les_scans(Indic_Pic).Fit_Wrp
                        .les_scans(Indic_Pic).Fit_Wrp_bas = lo_PROF_TRT.les_scans(Indic_Pic).Fit_Wrp_bas
                        .les_scans(Indic_Pic).Fit_R_exp = lo_PROF_TRT.les_scans(Indic_Pic).Fit_R_exp
                        .les_scans(Indic_Pic).Fit_Loops = lo_PROF_TRT.les_scans(Indic_Pic).Fit_Loops
                        .les_scans(Indic_Pic).Fit_Big_Loops = lo_PROF_TRT.les_scans(Indic_Pic).Fit_Big_Loops
                        .les_scans(Indic_Pic).Fit_Nb_Calls = lo_PROF_TRT.les_scans(Indic_Pic).Fit_Nb_Calls
                        .les_scans(Indic_Pic).Fit_precision = lo_PROF_TRT.les_scans(Indic_Pic).Fit_precision
                    Next Indic_Pic
                End If
            End With
        Catch ex As Exception
            MsgBox("Parameters transfert failed")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the gaps between consecutive peak windows inside the interest range and writes the
    ''' widest gaps, widest first, into up to five background zones, each narrowed by the margin
    ''' NUD_ecart at both ends.
    ''' </summary>
    Private Sub trouvebgd()
        Dim i, j As Integer
        Dim pic_sta(0 To nbfigu) As Single
        Dim pic_end(0 To nbfigu) As Single
        Dim pic_w(0 To nbfigu) As Single
        Dim ecart As Single
        ' The interest limits act as an extra start and end, so the first gap is measured from the
        ' interest minimum and the last gap runs up to the interest maximum.
        pic_sta(0) = NUD_Interest_max.Value  'pour etre sur d'avoir max du 1er pic sup à max_interest
        pic_end(nbfigu) = NUD_Interest_min.Value 'disposittif pour n'avoir que les pic dans l'intervale
        ' The nested tests fall through, so a peak count of n fills peaks 0 to n-1, and any count
        ' above 9 fills all ten. Starts are stored one slot higher than ends (peak p start in
        ' pic_sta(p+1), end in pic_end(p)). Slots not filled stay 0 and sort to the front.
        If NUD_prof_nbpeak.Value <> 1 Then
            If NUD_prof_nbpeak.Value <> 2 Then
                If NUD_prof_nbpeak.Value <> 3 Then
                    If NUD_prof_nbpeak.Value <> 4 Then
                        If NUD_prof_nbpeak.Value <> 5 Then
                            If NUD_prof_nbpeak.Value <> 6 Then
                                If NUD_prof_nbpeak.Value <> 7 Then
                                    If NUD_prof_nbpeak.Value <> 8 Then
                                        If NUD_prof_nbpeak.Value <> 9 Then
                                            pic_sta(10) = NUD_pic_sta_9.Value
                                            pic_end(9) = NUD_pic_end_9.Value
                                        End If
                                        pic_sta(9) = NUD_pic_sta_8.Value
                                        pic_end(8) = NUD_pic_end_8.Value
                                    End If
                                    pic_sta(8) = NUD_pic_sta_7.Value
                                    pic_end(7) = NUD_pic_end_7.Value
                                End If
                                pic_sta(7) = NUD_pic_sta_6.Value
                                pic_end(6) = NUD_pic_end_6.Value
                            End If
                            pic_sta(6) = NUD_pic_sta_5.Value
                            pic_end(5) = NUD_pic_end_5.Value
                        End If
                        pic_sta(5) = NUD_pic_sta_4.Value
                        pic_end(4) = NUD_pic_end_4.Value
                    End If
                    pic_sta(4) = NUD_pic_sta_3.Value
                    pic_end(3) = NUD_pic_end_3.Value
                End If
                pic_sta(3) = NUD_pic_sta_2.Value
                pic_end(2) = NUD_pic_end_2.Value
            End If
            pic_sta(2) = NUD_pic_sta_1.Value
            pic_end(1) = NUD_pic_end_1.Value
        End If
        pic_sta(1) = NUD_pic_sta_0.Value
        pic_end(0) = NUD_pic_end_0.Value

        ' Trouve l'ordre d'ouvertur des picq
        Array.Sort(pic_sta)
        Array.Sort(pic_end)


        ' After both sorts, gap i runs from pic_end(i) up to pic_sta(i). Example: interest 10 to
        ' 100, peaks 20–30 and 50–60 give starts 20,50,100 and ends 10,30,60, hence widths 10, 20
        ' and 40.
        For i = 0 To nbfigu
            pic_w(i) = pic_sta(i) - pic_end(i)
        Next i
        Dim place(0 To nbfigu) As Integer
        ' The unsorted widths are kept because pic_w is sorted in place and then consumed during
        ' matching.
        Dim widtemp(0 To nbfigu) As Single
        For i = 0 To nbfigu
            widtemp(i) = pic_w(i)
        Next i

        Array.Sort(pic_w)

        ' place(j) is the unsorted index of the j-th smallest gap. Each matched sorted entry is
        ' used once, so equal widths map to distinct gaps.
        For i = 0 To nbfigu
            For j = 0 To nbfigu
                If widtemp(i) = pic_w(j) Then
                    place(j) = i
                    ' NaN never compares equal, so an entry marked this way can't be matched a
                    ' second time.
                    pic_w(j) = Single.NaN
                    Exit For
                End If
            Next j
        Next i
        ecart = NUD_ecart.Value
        ' place(nbfigu) is the widest gap, so zone 0 gets the widest gap, zone 1 the next one, and
        ' so on. A value of nbfigu outside 1 to 10 matches no case and leaves every zone as it
        ' was.
        Select Case nbfigu
            Case 4, 5, 6, 7, 8, 9, 10

                ' Continuing the example with ecart 1, the widest gap 60–100 gives a zone from 61
                ' to 99.
                NUD_bgd_sta_0.Value = pic_end(place(nbfigu - 0)) + ecart
                ' Zone ends are clamped at 0, so a margin wider than the gap start can't produce a
                ' negative end.
                NUD_bgd_end_0.Value = Math.Max(0, pic_sta(place(nbfigu - 0)) - ecart)
                NUD_bgd_sta_1.Value = pic_end(place(nbfigu - 1)) + ecart
                NUD_bgd_end_1.Value = Math.Max(0, pic_sta(place(nbfigu - 1)) - ecart)
                NUD_bgd_sta_2.Value = pic_end(place(nbfigu - 2)) + ecart
                NUD_bgd_end_2.Value = Math.Max(0, pic_sta(place(nbfigu - 2)) - ecart)
                NUD_bgd_sta_3.Value = pic_end(place(nbfigu - 3)) + ecart
                NUD_bgd_end_3.Value = Math.Max(0, pic_sta(place(nbfigu - 3)) - ecart)
                NUD_bgd_sta_4.Value = pic_end(place(nbfigu - 4)) + ecart
                NUD_bgd_end_4.Value = Math.Max(0, pic_sta(place(nbfigu - 4)) - ecart)

            ' With three peaks there are only four gaps, so all of them are used and the fifth
            ' zone is cleared.
            Case 3
                NUD_bgd_sta_0.Value = pic_end(place(3)) + ecart
                NUD_bgd_end_0.Value = Math.Max(0, pic_sta(place(3)) - ecart)
                NUD_bgd_sta_1.Value = pic_end(place(2)) + ecart
                NUD_bgd_end_1.Value = Math.Max(0, pic_sta(place(2)) - ecart)
                NUD_bgd_sta_2.Value = pic_end(place(1)) + ecart
                NUD_bgd_end_2.Value = Math.Max(0, pic_sta(place(1)) - ecart)
                NUD_bgd_sta_3.Value = pic_end(place(0)) + ecart
                NUD_bgd_end_3.Value = Math.Max(0, pic_sta(place(0)) - ecart)
                ' Zones beyond the number of gaps are set to 0.
                NUD_bgd_sta_4.Value = 0
                NUD_bgd_end_4.Value = 0
            Case 2
                NUD_bgd_sta_0.Value = pic_end(place(2)) + ecart
                NUD_bgd_end_0.Value = Math.Max(0, pic_sta(place(2)) - ecart)
                NUD_bgd_sta_1.Value = pic_end(place(1)) + ecart
                NUD_bgd_end_1.Value = Math.Max(0, pic_sta(place(1)) - ecart)
                NUD_bgd_sta_2.Value = pic_end(place(0)) + ecart
                NUD_bgd_end_2.Value = Math.Max(0, pic_sta(place(0)) - ecart)
                NUD_bgd_sta_3.Value = 0
                NUD_bgd_end_3.Value = 0
                NUD_bgd_sta_4.Value = 0
                NUD_bgd_end_4.Value = 0
            Case 1
                NUD_bgd_sta_0.Value = pic_end(place(1)) + ecart
                NUD_bgd_end_0.Value = Math.Max(0, pic_sta(place(1)) - ecart)
                NUD_bgd_sta_1.Value = pic_end(place(0)) + ecart
                NUD_bgd_end_1.Value = Math.Max(0, pic_sta(place(0)) - ecart)
                NUD_bgd_sta_2.Value = 0
                NUD_bgd_end_2.Value = 0
                NUD_bgd_sta_3.Value = 0
                NUD_bgd_end_3.Value = 0
                NUD_bgd_sta_4.Value = 0
                NUD_bgd_end_4.Value = 0
        End Select
        ' All five pairs are passed to checknud_bgd, including the zeroed ones and those left
        ' unchanged when no case matched.
        checknud_bgd(NUD_bgd_sta_0, NUD_bgd_end_0)
        checknud_bgd(NUD_bgd_sta_1, NUD_bgd_end_1)
        checknud_bgd(NUD_bgd_sta_2, NUD_bgd_end_2)
        checknud_bgd(NUD_bgd_sta_3, NUD_bgd_end_3)
        checknud_bgd(NUD_bgd_sta_4, NUD_bgd_end_4)
    End Sub

    ''' <summary>
    ''' Returns the 2θ position in degrees of reflection (h k l) for the given wavelength and cell.
    ''' It first computes the plane spacing d for the crystal system code, then applies Bragg's law.
    ''' Cell angles go through Math.Sin/Math.Cos, so they must be in radians.
    ''' </summary>
    Public Function Dtheta(ByVal L_Onde As Single,
                           ByVal a As Single, ByVal b As Single, ByVal c As Single,
                           ByVal alpha As Single, ByVal beta As Single, ByVal gamma As Single,
                           ByVal Code_Cristal As Integer,
                           ByVal h As Integer, ByVal k As Integer, ByVal l As Integer) As Single

        Dim Dp_sur_sin2theta As Single
        Dim d As Single
        Dim h2, k2, l2 As Single
        ' The squares are multiplied as Integers and then stored as Single.
        h2 = h * h : k2 = k * k : l2 = l * l
        Select Case Code_Cristal
            ' Code 1 shows a message box on every call and returns NaN without computing a
            ' position.
            Case Is = 1 '"Monoclinique"
                ' No position is computed for this case.
                MsgBox("*** Ce cas de symmetrie n'est pas encore fonctionnel ***")
                Return Single.NaN
            ' Code 2 uses the angle beta: 1/d² is the bracket divided by sin²β, which is why d is
            ' sin β over its square root.
            Case Is = 2 '"Orthorhombique"
                Dp_sur_sin2theta = (h2 / a / a + l2 / c / c + k2 * Math.Sin(beta) * Math.Sin(beta) / b / b _
                - 2 * h * l * Math.Cos(beta) / a / c)
                d = Math.Sin(beta) / Math.Sqrt(Dp_sur_sin2theta)
            Case Is = 3 '"Tétragonnal"
                ' Code 3 is the rectangular-cell form, 1/d² = h²/a² + k²/b² + l²/c².
                Dp_sur_sin2theta = h2 / a / a + k2 / b / b + l2 / c / c
                d = 1 / Math.Sqrt(Dp_sur_sin2theta)
            ' Code 4 uses only a and alpha. The numerator holds the cell-volume term 1 - 3cos²α +
            ' 2cos³α.
            Case Is = 4 '"Rhomboëdrique"
                Dp_sur_sin2theta = (h2 + k2 + l2) * Math.Sin(alpha) * Math.Sin(alpha) + _
                                   2 * (h * k + k * l + l * h) * (Math.Cos(alpha) * Math.Cos(alpha) - Math.Cos(alpha))
                d = a * Math.Sqrt(1 - 3 * Math.Cos(alpha) * Math.Cos(alpha) + 2 * Math.Pow(Math.Cos(alpha), 3)) / Math.Sqrt(Dp_sur_sin2theta)

            Case Is = 5 '"Hexagonal"
                ' Here the bracket is (a/d)², so d = a/√(h² + k² + l²a²/c²). Code 6 below adds the
                ' 4/3 factor and the h·k cross term.
                Dp_sur_sin2theta = h2 + k2 + l2 * a * a / c / c
                d = a / Math.Sqrt(Dp_sur_sin2theta)
            Case Is = 6 '"trigonal"
                Dp_sur_sin2theta = (4 / 3) * (h2 + k2 + h * k) + l2 * a * a / c / c
                d = a / Math.Sqrt(Dp_sur_sin2theta)
            ' Example: a = 4.0 with (1 1 1) gives d = 4/√3 ≈ 2.3094, and with wavelength 1.5406
            ' the result below is about 38.97 degrees.
            Case Is = 7 '"Cubique"
                Dp_sur_sin2theta = h2 + k2 + l2
                d = a / Math.Sqrt(Dp_sur_sin2theta)
        End Select

        ' For a code matching no case, d stays 0. The division then yields Infinity or NaN, and
        ' the next line returns NaN.
        Dtheta = L_Onde / 2 / d 'hors angle de Bragg (Sin(theta))
        ' x/√(1 - x²) fed to Atan gives arcsin x, which is θ in radians. The factor 114.591559026
        ' equals 360/π and turns θ into 2θ in degrees. When sin θ exceeds 1 the square root is
        ' NaN, so reflections out of reach return NaN.
        Dtheta = Math.Atan(Dtheta / Math.Sqrt(-Dtheta * Dtheta + 1)) * 114.591559026 'projection en 2theta avec theta even degres
        Return (Dtheta)
    End Function

    ''' <summary>
    ''' Turns the fixed-size character fields of lo_PROF into strings and writes a multi-line
    ''' summary of the measurement and of the current scan into TBShowInfos.
    ''' </summary>
    Private Sub PROF_Rempli_data()
        'transfert std string de BinType 
        Try
            ' Slots: 0 header, 1 comments, 2 date, 3 hour, 4 sample, 5 tube, 6 wavelength unit. A
            ' slot starts as Nothing, which & treats as an empty string.
            Dim heda(0 To 6) As String
            For ii = 0 To 5
                ' The header characters are concatenated without the NUL filtering used for the
                ' other fields.
                heda(0) = heda(0) & lo_PROF.Entete(ii)
            Next ii
            For ii = 0 To 89
                ' NUL characters pad the fixed-length fields and are skipped. The loop bounds
                ' assume the lengths 90, 10, 10, 240, 4 and 4 for these arrays.
                If lo_PROF.Commentaires(ii) <> Chr(0) Then heda(1) = heda(1) & lo_PROF.Commentaires(ii)
            Next ii
            For ii = 0 To 9
                If lo_PROF.Datte(ii) <> Chr(0) Then heda(2) = heda(2) & lo_PROF.Datte(ii)
            Next ii
            For ii = 0 To 9
                If lo_PROF.Heure(ii) <> Chr(0) Then heda(3) = heda(3) & lo_PROF.Heure(ii)
            Next ii
            For ii = 0 To 239
                If lo_PROF.Echantillon(ii) <> Chr(0) Then heda(4) = heda(4) & lo_PROF.Echantillon(ii)
            Next ii
            For ii = 0 To 3
                If lo_PROF.tube(ii) <> Chr(0) Then heda(5) = heda(5) & lo_PROF.tube(ii)
            Next ii
            For ii = 0 To 3
                If lo_PROF.Unite_Long_Onde(ii) <> Chr(0) Then heda(6) = heda(6) & lo_PROF.Unite_Long_Onde(ii)
            Next ii
            Dim infos As String
            infos = ""
            infos = "Measurement ID : " & lo_PROF.Num_Manip.ToString() & System.Environment.NewLine
            infos = infos & "Date : " & heda(2) & System.Environment.NewLine
            infos = infos & "Hour : " & heda(3) & System.Environment.NewLine
            infos = infos & "Collimator Height : " & lo_PROF.hautColl.ToString() & System.Environment.NewLine
            infos = infos & "Collimator Width : " & lo_PROF.largColl.ToString() & System.Environment.NewLine
            ' Scan values come from the scan selected by the 1-based PRF_Profile.
            infos = infos & "Theta : " & lo_PROF.les_scans(PRF_Profile - 1).Theta_Lu.ToString() & System.Environment.NewLine
            infos = infos & "Theta_Step : " & lo_PROF.les_scans(PRF_Profile - 1).Pas2theta.ToString() & System.Environment.NewLine
            infos = infos & "2Theta_Start : " & lo_PROF.les_scans(PRF_Profile - 1).Deux_theta_Ini.ToString() & System.Environment.NewLine
            infos = infos & "2Theta_Stop : " & lo_PROF.les_scans(PRF_Profile - 1).Deux_theta_Fin.ToString() & System.Environment.NewLine
            infos = infos & "Num. data : " & lo_PROF.les_scans(PRF_Profile - 1).Nb_Donnees_lu.ToString() & System.Environment.NewLine
            infos = infos & "Time : " & lo_PROF.les_scans(PRF_Profile - 1).Temps_PPas.ToString() & System.Environment.NewLine
            infos = infos & "Tube : " & heda(5) & System.Environment.NewLine
            infos = infos & "Wave length (" & heda(6) & ") : " & lo_PROF.Long_Onde_Moy.ToString() & System.Environment.NewLine
            infos = infos & "Tension (kV): " & lo_PROF.kV.ToString() & System.Environment.NewLine
            infos = infos & "Current (mA) : " & lo_PROF.mA.ToString() & System.Environment.NewLine
            infos = infos & "Comments : " & heda(1) & System.Environment.NewLine
            infos = infos & "Sample : " & heda(4) & System.Environment.NewLine
            ' The goniometer and second-device position lines are added only for goniometer type
            ' 101.
            If lo_PROF.type_gonio = 101 Then
                infos = infos & "Gonio (X,Y,Z): " & lo_PROF.X_gonio.ToString() & "; " & lo_PROF.Y_gonio.ToString() & "; " & lo_PROF.Z_gonio.ToString() & System.Environment.NewLine
                infos = infos & "Pulstec: Theta :" & lo_PROF.Theta_Pulstec.ToString() & ", Z: " & lo_PROF.Z_Pulstec.ToString() & System.Environment.NewLine
            End If
            ' The text box is assigned only after the whole string is built, so any exception
            ' above, swallowed by the empty Catch, leaves the previous text in place.
            TBShowInfos.Text = infos
            ''Fin du ficheir binaire lu en std stringpptout mettre dans textbox

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Draws the lo_PROF.BIN_X/BIN_Y curve as the thick orange-red "BGD_fit" series, using the same
    ''' log or square-root scale as the selected option, and shows the Rwp/Rp figures of the current
    ''' scan. It does nothing until a fit has been computed.
    ''' </summary>
    Private Sub drawfitjjf()
        If Prof_Fit_OK = True Then 'test si on a déjà fiité
            Try
                ' Index 1 is removed before index 0 so that the second removal still finds a
                ' point. A missing series or too few points throws, and the exception is ignored.
                Chart_prof.Series("BGD_fit").Points.RemoveAt(1)
                Chart_prof.Series("BGD_fit").Points.RemoveAt(0)
            Catch ex As Exception
            End Try
            Try
                ' Adding a name that already exists throws, and the empty Catch ignores it, so the
                ' series is created only on the first call.
                Chart_prof.Series.Add("BGD_fit")
            Catch
            End Try
            Chart_prof.Series("BGD_fit").Color = Drawing.Color.OrangeRed
            Chart_prof.Series("BGD_fit").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            Chart_prof.Series("BGD_fit").BorderWidth = 3
            Dim temp_log(0 To lo_PROF.BIN_Y.Count - 1) As Single
            ' With neither scale option checked, these cloned values are plotted unchanged.
            temp_log = lo_PROF.BIN_Y.Clone

            If RB_scale_log.Checked = True Then
                For i = 0 To lo_PROF.BIN_Y.Count - 1
                    ' A zero intensity gives -Infinity and a negative one gives NaN on this scale.
                    ' Math.Sqrt below also gives NaN for negatives.
                    temp_log(i) = Math.Log(lo_PROF.BIN_Y(i))
                Next

            End If
            If RB_scale_rac.Checked = True Then
                For i = 0 To lo_PROF.BIN_Y.Count - 1
                    temp_log(i) = Math.Sqrt(lo_PROF.BIN_Y(i))
                Next

            End If
            ' DataBindXY replaces the series points with the bound arrays.
            Chart_prof.Series("BGD_fit").Points.DataBindXY(lo_PROF.BIN_X, temp_log)
            ' Each label shows the _bas value as Rwp and the other value as Rp, rounded to four
            ' decimals. The first label uses the values without background, the second those with
            ' background (the BdF fields).
            lbl_WRP.Text = "(without Bkg) Rwp = " & lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp_bas.ToString("#0.0000") & "  /  Rp = " & lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp.ToString("#0.0000")
            lbl_WRP_2.Text = "(with Bkg)     Rwp = " & lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp_bas_BdF.ToString("#0.0000") & "  /  Rp = " & lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp_BdF.ToString("#0.0000")
        End If

    End Sub

    ''' <summary>
    ''' Redraws the chart for the current profile. When the fitting option is checked, it also
    ''' computes the spectrum of scan PRF_Profile - 1 with the selected function code and overlays
    ''' it.
    ''' </summary>
    Public Sub PROF_Calcul_Draw()
        PROF_actualisegraph(PRF_Profile)
        If RB_fittinf.Checked = True Then
            lo_PROF.Calcul_Spectre(PRF_Profile - 1, prof_Code_Fonction)
            ' The flag must be set before drawfitjjf, which draws only when it is true. It stays
            ' set afterwards, so later calls to drawfitjjf also draw.
            Prof_Fit_OK = True
            drawfitjjf()
        End If
    End Sub


End Class

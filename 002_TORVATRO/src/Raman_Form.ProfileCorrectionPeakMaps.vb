' Moves settings between the form's controls and lo_RAMA, redraws the chart when display options
' change, and builds per-pixel peak maps. Normalisation_Profile and Correction turn the selected
' radio buttons and spinners into string keys and parameter arrays on lo_RAMA, call lo_RAMA's own
' routine, then refresh the comment box. draw_maps_peak corrects every pixel profile into
' lo_RAMA.y_profile_Cor_tous, then finds an index window for each fitted peak and calls
' fait_une_map_single_peak_corr. Indice_Raman_Select_Inf, Indice_Raman_Select_Sup and
' lo_RAMA.indice_profile_courant are shared state and must be set before the routines that read
' them.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    '"Raman Instr parameters"---------------------------------------------------------------------

    Private Sub Mets_Fit_dans_Nud()
        ' Enable_NUD is held False while the spinners are written and set back to True at the end,
        ' so any code that reads it during these writes sees False.
        Enable_NUD = False
        With lo_RAMA
            ' The nested tests fill peak indices 0 to n-1 for a peak count n from 1 to 7. For
            ' example, with n = 3 the tests stop at the fourth level, so indices 2, 1 and 0 are
            ' written. A count of 8 or more fills all eight indices, and a count of 0 writes
            ' nothing.
            If .Fit_Nb_Peak <> 0 Then
                If .Fit_Nb_Peak <> 1 Then
                    If .Fit_Nb_Peak <> 2 Then
                        If .Fit_Nb_Peak <> 3 Then
                            If .Fit_Nb_Peak <> 4 Then
                                If .Fit_Nb_Peak <> 5 Then
                                    If .Fit_Nb_Peak <> 6 Then
                                        If .Fit_Nb_Peak <> 7 Then
                                            ' Each interval is the centre plus or minus half the
                                            ' FWHM. For example, centre 520 and FWHM 10 give a
                                            ' start of 515 and an end of 525. A NumericUpDown
                                            ' throws if it is given a value outside its Minimum
                                            ' and Maximum.
                                            NUD_intens_7.Value = (.Fit_Intens(7))
                                            NUD_pic_sta_7.Value = (.Fit_Wave_Num(7) - .Fit_FWHM(7) / 2)
                                            NUD_pic_end_7.Value = (.Fit_Wave_Num(7) + .Fit_FWHM(7) / 2)
                                            NUD_FWHM_7.Value = (.Fit_FWHM(7))
                                        End If
                                        NUD_intens_6.Value = (.Fit_Intens(6))
                                        NUD_pic_sta_6.Value = (.Fit_Wave_Num(6) - .Fit_FWHM(6) / 2)
                                        NUD_pic_end_6.Value = (.Fit_Wave_Num(6) + .Fit_FWHM(6) / 2)
                                        NUD_FWHM_6.Value = (.Fit_FWHM(6))
                                    End If
                                    NUD_intens_5.Value = (.Fit_Intens(5))
                                    NUD_pic_sta_5.Value = (.Fit_Wave_Num(5) - .Fit_FWHM(5) / 2)
                                    NUD_pic_end_5.Value = (.Fit_Wave_Num(5) + .Fit_FWHM(5) / 2)
                                    NUD_FWHM_5.Value = (.Fit_FWHM(5))
                                End If
                                NUD_intens_4.Value = (.Fit_Intens(4))
                                NUD_pic_sta_4.Value = (.Fit_Wave_Num(4) - .Fit_FWHM(4) / 2)
                                NUD_pic_end_4.Value = (.Fit_Wave_Num(4) + .Fit_FWHM(4) / 2)
                                NUD_FWHM_4.Value = (.Fit_FWHM(4))
                            End If
                            NUD_intens_3.Value = (.Fit_Intens(3))
                            NUD_pic_sta_3.Value = (.Fit_Wave_Num(3) - .Fit_FWHM(3) / 2)
                            NUD_pic_end_3.Value = (.Fit_Wave_Num(3) + .Fit_FWHM(3) / 2)
                            NUD_FWHM_3.Value = (.Fit_FWHM(3))
                        End If
                        NUD_intens_2.Value = (.Fit_Intens(2))
                        NUD_pic_sta_2.Value = (.Fit_Wave_Num(2) - .Fit_FWHM(2) / 2)
                        NUD_pic_end_2.Value = (.Fit_Wave_Num(2) + .Fit_FWHM(2) / 2)
                        NUD_FWHM_2.Value = (.Fit_FWHM(2))
                    End If
                    NUD_intens_1.Value = (.Fit_Intens(1))
                    NUD_pic_sta_1.Value = (.Fit_Wave_Num(1) - .Fit_FWHM(1) / 2)
                    NUD_pic_end_1.Value = (.Fit_Wave_Num(1) + .Fit_FWHM(1) / 2)
                    NUD_FWHM_1.Value = (.Fit_FWHM(1))
                End If
                NUD_pic_sta_0.Value = (.Fit_Wave_Num(0) - .Fit_FWHM(0) / 2)
                NUD_pic_end_0.Value = (.Fit_Wave_Num(0) + .Fit_FWHM(0) / 2)
                NUD_FWHM_0.Value = (.Fit_FWHM(0))
                NUD_intens_0.Value = (.Fit_Intens(0))

                ' Only the upper bound is clamped here, and only the shape factor of peak 0 is
                ' shown.
                NumericUpDown3.Value = (Math.Min(.Fit_Fact_Form(0), NumericUpDown3.Maximum))
            End If
        End With
        Enable_NUD = True
    End Sub

    Private Sub ChkB_Show_Sum_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Show_Sum.CheckedChanged
        ' The redraw runs only when this checkbox has focus, so a Checked value set from code does
        ' not redraw the chart.
        If Me.ActiveControl Is Me.ChkB_Show_Sum Then
            Draw_Curves(Chart1)
        End If
    End Sub

    Private Sub ChkB_X_Inverse_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_X_Inverse.CheckedChanged
        Draw_Curves(Chart1)
    End Sub

    Private Sub ChkB_Set_Max_Y_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Set_Max_Y.CheckedChanged
        Draw_Curves(Chart1)
    End Sub

    Private Sub ChkB_Plot_Deriv_First_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Plot_Deriv_First.CheckedChanged
        ' The two derivative options are mutually exclusive. Unchecking the other box fires that
        ' box's handler, so switching from one derivative to the other draws the chart in both
        ' handlers.
        If ChkB_Plot_Deriv_First.Checked Then
            ChkB_Plot_Deriv_Secd.Checked = False
        End If
        Draw_Curves(Chart1)
    End Sub

    Private Sub ChkB_Plot_Deriv_Secd_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Plot_Deriv_Secd.CheckedChanged
        If ChkB_Plot_Deriv_Secd.Checked Then
            ChkB_Plot_Deriv_First.Checked = False
        End If
        Draw_Curves(Chart1)
    End Sub

    Private Sub ChkB_Show_Fit_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Show_Fit.CheckedChanged
        Draw_Curves(Chart1)
    End Sub

    Private Sub ChkB_Show_interval_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Show_interval.CheckedChanged
        Draw_Curves(Chart1)
    End Sub

#Region "Normalisation and correction"
    Private Sub ChkB_Show_Line_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Show_Line.CheckedChanged
        Draw_Curves(Chart1)
    End Sub

    Public Sub Normalisation_Profile()
        ' The tests are independent, and a later checked button overwrites an earlier one. When
        ' none is checked, Normalisation keeps its previous value. The key must be set before
        ' lo_RAMA.Normalisation_Profile runs, because that routine reads it.
        If RdB_Norm_None.Checked Then
            lo_RAMA.Normalisation = "None"
        End If
        If RdB_Norm_Integral.Checked Then
            lo_RAMA.Normalisation = "Integral"
        End If
        If RdB_Norm_Maxi.Checked Then
            lo_RAMA.Normalisation = "Maximum"
        End If
        If RdB_Norm_Max_Max.Checked Then
            lo_RAMA.Normalisation = "MaxMax"
        End If
        If RdB_Norm_Variance.Checked Then
            lo_RAMA.Normalisation = "Variance"
        End If
        lo_RAMA.Normalisation_Profile()
        Mise_a_jour_TB_Comment()
    End Sub

    Public Sub Correction()

        ' Each background method resizes Correction_Bkg_param to its own parameter count: 1 for
        ' Piedestal, 2 for Rolling_Ball, 1 for Local_Min and 3 for Lieber_Mahadevan. Choosing
        ' "None" leaves the previous parameter array in place.
        If RdB_Bkg_None.Checked Then
            lo_RAMA.Correction_Bkg = "None"
        End If

        If RdB_BkG_Piedestal.Checked Then
            lo_RAMA.Correction_Bkg = "Piedestal"
            ReDim lo_RAMA.Correction_Bkg_param(0)
            lo_RAMA.Correction_Bkg_param(0) = NUD_BgK_Piedestal.Value
        End If

        If RdB_Bkg_Roll_Ball.Checked Then
            lo_RAMA.Correction_Bkg = "Rolling_Ball"
            ReDim lo_RAMA.Correction_Bkg_param(1)
            lo_RAMA.Correction_Bkg_param(0) = NUD_BkG_Roll_Ball_Bin.Value
            lo_RAMA.Correction_Bkg_param(1) = NUD_BkG_Roll_Ball_Size.Value
        End If

        If RdB_BkG_Local_Min.Checked Then
            lo_RAMA.Correction_Bkg = "Local_Min"
            ReDim lo_RAMA.Correction_Bkg_param(0)
            lo_RAMA.Correction_Bkg_param(0) = NUD_BgK_Local_Min.Value
        End If

        If RdB_Bkg_Lieber_Mahadevan.Checked Then
            lo_RAMA.Correction_Bkg = "Lieber_Mahadevan"
            ReDim lo_RAMA.Correction_Bkg_param(2)
            lo_RAMA.Correction_Bkg_param(0) = NUD_BkG_Lieb_Maha_Deg.Value
            lo_RAMA.Correction_Bkg_param(1) = NUD_BkG_Lieb_Maha_Iter.Value
            ' The third Lieber_Mahadevan parameter is fixed at 2 and is not read from any control.
            lo_RAMA.Correction_Bkg_param(2) = 2
        End If

        If RdB_Smooth_None.Checked Then
            lo_RAMA.Correction_Smooth = "None"
        End If

        ' The smoothing keys follow the same pattern as the background keys: Sav_Goll takes a
        ' degree and a window size, and Local_Med takes one filter value.
        If RdB_Smooth_Sav_Gol.Checked Then
            lo_RAMA.Correction_Smooth = "Sav_Goll"
            ReDim lo_RAMA.Correction_Smooth_param(1)
            lo_RAMA.Correction_Smooth_param(0) = NUD_Smooth_Sav_Gol_Deg.Value
            lo_RAMA.Correction_Smooth_param(1) = NUD_Smooth_Sav_Gol_Size.Value
        End If

        If RdB_Smooth_Mediane.Checked Then
            lo_RAMA.Correction_Smooth = "Local_Med"
            ReDim lo_RAMA.Correction_Smooth_param(0)
            lo_RAMA.Correction_Smooth_param(0) = NUD_Smooth_Median_Filt.Value
        End If
        ' The spike method is always taken from the combo box, so an item must be selected there
        ' or ToString fails on Nothing.
        lo_RAMA.Correction_Spike = ComBox_Spike_Methods.SelectedItem.ToString
        ReDim lo_RAMA.Correction_Spike_param(1)
        lo_RAMA.Correction_Spike_param(0) = 4 'MAD moyen
        lo_RAMA.Correction_Spike_param(1) = NUD_Spike_Thereshold.Value

        ' Derive_param(0) holds the derivative order, 1 or 2, followed by the Savitzky-Golay
        ' degree and window size. When neither box is checked, Derive and Derive_param keep their
        ' earlier values.
        If ChkB_Plot_Deriv_First.Checked Then
            lo_RAMA.Derive = "Sav_Goll"
            ReDim lo_RAMA.Derive_param(2)
            lo_RAMA.Derive_param(0) = 1
            lo_RAMA.Derive_param(1) = NUD_Deriv_Sav_Gol_Deg.Value
            lo_RAMA.Derive_param(2) = NUD_Deriv_Sav_Gol_Size.Value
        End If

        If ChkB_Plot_Deriv_Secd.Checked Then
            lo_RAMA.Derive = "Sav_Goll"
            ReDim lo_RAMA.Derive_param(2)
            lo_RAMA.Derive_param(0) = 2
            lo_RAMA.Derive_param(1) = NUD_Deriv_Sav_Gol_Deg.Value
            lo_RAMA.Derive_param(2) = NUD_Deriv_Sav_Gol_Size.Value
        End If
        ' lo_RAMA.Correction reads every key and parameter array set above, so all of them must be
        ' assigned before this call.
        lo_RAMA.Correction()
        Mise_a_jour_TB_Comment()
    End Sub

#End Region

    'publicfunction------------------------------------------------------------------------
    Private Sub Mise_a_jour_TB_Comment()
        ' The box shows lo_RAMA's comment followed by a summary of the current normalisation,
        ' baseline, spike and smoothing keys.
        TB_Comment_Raman.Lines = {lo_RAMA.Comment, "------- actual settings --------", "Normalization: " & lo_RAMA.Normalisation, "Base Line: " & lo_RAMA.Correction_Bkg, "Spike Cor: " & lo_RAMA.Correction_Spike, "Smooth: " & lo_RAMA.Correction_Smooth}
        ' This is a one-shot flag: the pedestal spinner is set to lo_RAMA.Le_min_min once, and the
        ' flag is then cleared.
        If Reset_Nud_Bkg_Threshold Then
            Reset_Nud_Bkg_Threshold = False
            NUD_BgK_Piedestal.Value = lo_RAMA.Le_min_min
        End If
    End Sub
#Region "maps_works"

    ''' <summary>
    ''' Both buttons run the same full map build.
    ''' </summary>
    Private Sub Btn_Map_Max_Single_Peak_Click(sender As Object, e As EventArgs) Handles Btn_Map_Max_Single_Peak.Click, Btn_Map_Peak.Click
        draw_maps_peak()
    End Sub

    ''' <summary>
    ''' Sums each pixel's corrected profile over the index window around the given centre and
    ''' returns the sums as a 2-D array indexed by pixel x and y. It reads y_profile_Cor_tous, so
    ''' draw_maps_peak must have filled that array first.
    ''' </summary>
    Private Function extrait_val_peak(milieu_du_peak As Single, largeur_du_peak As Single) As Array
        Dim i, ix, iy As Integer
        Dim toto(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1) As Single
        ' The lower index is the first point whose x lies above the lower edge. If no point does,
        ' i ends at x_profile.Length, the summing loop below runs zero times, and every sum is 0.
        For i = 0 To lo_RAMA.x_profile.Length - 1
            If lo_RAMA.x_profile(i) > milieu_du_peak - largeur_du_peak / 2 Then
                Exit For
            End If
        Next
        Indice_Raman_Select_Inf = i
        ' The upper index is the first point past the upper edge, or the last point when none lies
        ' past it, and the summing loop includes it. For example, with x = 100, 101, 102...,
        ' centre 105 and width 4, Inf = 4 (x = 104) and Sup = 8 (x = 108), so points 4 to 8 are summed.
        For i = 0 To lo_RAMA.x_profile.Length - 1
            If lo_RAMA.x_profile(i) > milieu_du_peak + largeur_du_peak / 2 Then
                Exit For
            End If
        Next
        Indice_Raman_Select_Sup = Math.Min(i, lo_RAMA.x_profile.Length - 1)
        ReDim list_som_int_interv(lo_RAMA.Nbpix - 1)

        For i = 0 To lo_RAMA.Nbpix - 1
            lo_RAMA.indice_profile_courant = i
            list_som_int_interv(i) = 0
            For j = Indice_Raman_Select_Inf To Indice_Raman_Select_Sup
                list_som_int_interv(i) += lo_RAMA.y_profile_Cor_tous(i, j)
            Next
        Next
        ' Pixels are stored row by row, with i = iy * NbpixX + ix. For example, with NbpixX = 4, i
        ' = 9 gives iy = 2 and ix = 1.
        For i = 0 To lo_RAMA.NbpixX * lo_RAMA.NbpixY - 1
            iy = CInt(Int(i / lo_RAMA.NbpixX))
            ix = Int(i Mod lo_RAMA.NbpixX)
            toto(ix, iy) = list_som_int_interv(i)
        Next
        Return toto
    End Function

    Private Sub draw_maps_peak()
        ' toto stays Nothing when no reference peak is selected, and it is passed to
        ' fait_une_map_single_peak_corr in that state.
        Dim toto() As Single


        If CB_ref_Peak.Checked Then
            ReDim toto(lo_RAMA.Nb_schift - 1)
            nb_map_raman = 0
            ' Nud_Peak_Ref counts from 1, so 1 is subtracted to index the fit arrays. The window
            ' width comes from Fit_Wave_Num_Largeur, not from the FWHM.
            lo_RAMA.Fit_Pic_Courant = Nud_Peak_Ref.Value - 1
            Dim i As Integer
            For i = 0 To lo_RAMA.x_profile.Length - 1
                If lo_RAMA.x_profile(i) > lo_RAMA.Fit_Wave_Num(Nud_Peak_Ref.Value - 1) - lo_RAMA.Fit_Wave_Num_Largeur(Nud_Peak_Ref.Value - 1) / 2 Then
                    Exit For
                End If
            Next
            Indice_Raman_Select_Inf = i
            For i = 0 To lo_RAMA.x_profile.Length - 1
                If lo_RAMA.x_profile(i) > lo_RAMA.Fit_Wave_Num(Nud_Peak_Ref.Value - 1) + lo_RAMA.Fit_Wave_Num_Largeur(Nud_Peak_Ref.Value - 1) / 2 Then
                    Exit For
                End If
            Next
            Indice_Raman_Select_Sup = Math.Min(i, lo_RAMA.x_profile.Length - 1)
            ' fait_un_peak_de_reference reads the Inf and Sup indices set just above, so they must
            ' be assigned before this call.
            toto = fait_un_peak_de_reference()
        End If

        debut_PGB("Profiles Corrections", 0, 0)
        ' Normalisation is set once before the loop. Correction then re-reads every control for
        ' each pixel, and the current index is set first because ReadDroites and Correction take
        ' no pixel argument.
        Normalisation_Profile()
        ' The cache is reallocated on every build, with one row per pixel and one column per shift
        ' point, and every row is filled from y_profile_Cor.
        ReDim lo_RAMA.y_profile_Cor_tous(lo_RAMA.Nbpix - 1, lo_RAMA.Nb_schift - 1)
        For i = 0 To lo_RAMA.Nbpix - 1
            active_PGB(i, lo_RAMA.Nbpix - 1, 0, 0)
            lo_RAMA.indice_profile_courant = i
            ReadDroites()
            Correction()
            For j = 0 To lo_RAMA.Nb_schift - 1
                lo_RAMA.y_profile_Cor_tous(i, j) = lo_RAMA.y_profile_Cor(j)
            Next
        Next
        fin_PGB()

        ' For each fitted peak, the same lower and upper window search is repeated, and one map is
        ' made from that peak's window.
        nb_map_raman = 0
        For i = 0 To lo_RAMA.Fit_Nb_Peak - 1
            lo_RAMA.Fit_Pic_Courant = i
            Dim j As Integer
            For j = 0 To lo_RAMA.x_profile.Length - 1
                If lo_RAMA.x_profile(j) > lo_RAMA.Fit_Wave_Num(i) - lo_RAMA.Fit_Wave_Num_Largeur(i) / 2 Then
                    Exit For
                End If
            Next
            Indice_Raman_Select_Inf = j
            For j = 0 To lo_RAMA.x_profile.Length - 1
                If lo_RAMA.x_profile(j) > lo_RAMA.Fit_Wave_Num(i) + lo_RAMA.Fit_Wave_Num_Largeur(i) / 2 Then
                    Exit For
                End If
            Next
            Indice_Raman_Select_Sup = Math.Min(j, lo_RAMA.x_profile.Length - 1)
            fait_une_map_single_peak_corr(toto)
        Next
    End Sub

    Private Function fait_un_peak_de_reference() As Array
        ' Returns one value per pixel inside the reference peak's window. Each pixel's profile is
        ' re-read and re-corrected here instead of being taken from y_profile_Cor_tous.
        Dim toto(lo_RAMA.Nbpix - 1) As Single
        ReDim list_som_int_interv(lo_RAMA.Nbpix - 1)
        Dim scale As Integer = Int(NuD_Scale.Value)
        Dim smooth As Integer = Int(NuD_Smooth.Value)
        Dim Min_Single_Peak As une_colorbar = colorbar_Max_Single_Peak
        Min_Single_Peak = colorbar_Max_Single_Peak
        Dim actif_PGB As Boolean = True
        Dim i, j As Integer, pos_x As Integer, pos_y As Integer
        Normalisation_Profile()
        ' In integral mode, each pixel's value is the sum of y_profile_Cor from Inf to Sup, with
        ' both ends included.
        If RB_Single_Peak_Integral.Checked Then
            For i = 0 To lo_RAMA.Nbpix - 1
                ' The progress bar is updated only on every hundredth pixel.
                If i Mod 100 = 0 Then
                    If actif_PGB Then
                        active_PGB(i, lo_RAMA.Nbpix - 1, pos_x, pos_y)
                    End If
                End If
                lo_RAMA.indice_profile_courant = i
                ReadDroites()
                Correction()
                list_som_int_interv(i) = 0
                For j = Indice_Raman_Select_Inf To Indice_Raman_Select_Sup
                    toto(i) += lo_RAMA.y_profile_Cor(j)
                Next
            Next
        End If
        ' In maximum mode, the search starts from the value at Inf and keeps the largest value up
        ' to Sup. If neither mode is checked, every entry stays 0.
        If RB_Single_Peak_Max.Checked Then
            Normalisation_Profile()
            Dim val_max As Single
            For i = 0 To lo_RAMA.Nbpix - 1
                If i Mod 100 = 0 Then
                    If actif_PGB Then
                        active_PGB(i, lo_RAMA.Nbpix - 1, pos_x, pos_y)
                    End If
                End If
                lo_RAMA.indice_profile_courant = i
                ReadDroites()
                Correction()
                val_max = lo_RAMA.y_profile_Cor(Indice_Raman_Select_Inf)
                For j = Indice_Raman_Select_Inf To Indice_Raman_Select_Sup
                    If lo_RAMA.y_profile_Cor(j) > val_max Then
                        val_max = lo_RAMA.y_profile_Cor(j)
                    End If
                Next
                toto(i) = val_max
            Next
        End If
        Return toto
    End Function
#End Region

End Class

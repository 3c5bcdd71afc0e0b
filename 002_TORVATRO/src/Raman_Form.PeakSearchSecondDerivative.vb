' Two Raman_Form subs locate up to 16 peaks in the profile held by lo_RAMA and fill sixteen rows
' of NUD_intens, NUD_pic_sta, NUD_pic_end and NUD_FWHM controls. Each sub normalises the profile
' and sets a Savitzky-Golay derivative in lo_RAMA.Derive and Derive_param. It then calls
' Correction twice, at order 1 and then at order 2, toggling the two derivative-plot checkboxes
' around each call and cloning the derivative arrays after each call. Samples strictly inside the
' draw-mask window are packed to the front of the clones. The smallest remaining second-derivative
' value is then taken as a peak, its span is grown sample by sample, and the span is masked before
' the next pass. The two subs differ in how the span is grown and in how failures are reported.
Imports System.Windows
Imports WPFUI = System.Windows.Controls

Imports System.Math
Imports System.Media

#Region "Declaration variables Raman_Cart"

Imports Accord.Math.Optimization
Imports Accord.Math.Optimization.Losses
Imports Accord.Math
Imports Accord.Compat
Imports Accord.Statistics
Imports Accord.Statistics.Distributions
Imports System.ComponentModel.Design
Imports System.Security.Cryptography
Imports Accord.Statistics.Testing

#End Region

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

#Region "Traitement des données_old_2"
    ''' <summary>
    ''' Finds up to 16 peaks as successive minima of the Savitzky-Golay second derivative inside the
    ''' open window (NuD_Masq_Draw_Inf, NuD_Masq_Draw_Sup). Each peak is widened from its minimum
    ''' using fixed first- and second-derivative thresholds. Any exception ends the sub: the plot
    ''' checkboxes are restored and its message is shown, and fields after the failing assignment
    ''' keep their old values. A NumericUpDown throws when given a value outside its Minimum to
    ''' Maximum range.
    ''' </summary>
    Private Sub trouvelespics_Deriv_2()
        ' The user's plot checkboxes are saved here, forced for each Correction pass, and restored
        ' after the second pass or on a failure.
        Dim ChkB_flag_First As Boolean = ChkB_Plot_Deriv_First.Checked
        Dim ChkB_flag_Secd As Boolean = ChkB_Plot_Deriv_Secd.Checked
        Try
            Dim Le_max_max As Single = lo_RAMA.Le_max_max

            Dim lemax(15), lepos(15) As Single
            Dim pos_inf, pos_sup As Single
            Dim x_schift(), y_schift(), Deriv_threshold As Single
            Dim ligne_choisie() As Integer
            Dim i, i_depart As Integer
            Dim pic_starting(), pic_ending() As Single
            Dim Larg_pic As Single
            Dim i_mid As Integer
            Dim i_rech, istar, iend As Integer
            ' The search window comes from the two draw-mask controls, and both bounds are
            ' exclusive in the packing loop below. posmid is the window centre used to size the
            ' edge-growth limit.
            pos_inf = Convert.ToSingle(NuD_Masq_Draw_Inf.Value)
            pos_sup = Convert.ToSingle(NuD_Masq_Draw_Sup.Value)

            '------------------------------------------------------------------------------------------------------------------- 21-01-11
            ReDim pic_starting(15), pic_ending(15)
            ' Larg_pic is half the requested peak width, in the units of x_profile. It sets the
            ' band posmid ± Larg_pic whose sample count bounds how far a peak edge may grow.
            Larg_pic = Convert.ToSingle(NUD_Find_Peak_Width.Value) / 2
            Dim Ecart_si_pic_detectt As Integer
            Dim posmid As Single = (pos_sup + pos_inf) / 2
            '------------------------------------------------------------------------------------------------------------------- 21-01-11

            Normalisation_Profile()
            ' Derive_param holds the order in slot 0, the polynomial degree in slot 1 and the
            ' window size in slot 2, all as Single. The same array is reused for the order-2 pass
            ' by changing only slot 0.
            lo_RAMA.Derive = "Sav_Goll"
            ReDim lo_RAMA.Derive_param(2)
            lo_RAMA.Derive_param(0) = 1
            lo_RAMA.Derive_param(1) = Convert.ToSingle(NUD_Deriv_Sav_Gol_Deg.Value)
            lo_RAMA.Derive_param(2) = Convert.ToSingle(NUD_Deriv_Sav_Gol_Size.Value)
            ChkB_Plot_Deriv_First.Checked = True
            Correction()
            ' The clones are taken so that the packing below can overwrite them in place while
            ' lo_RAMA.y_profile_Cor stays full length, since it is read later by full-profile
            ' index. y_schift_Deriv2 starts as a first-derivative copy, but inside the window its
            ' values are replaced by second-derivative values during packing.
            Dim y_schift_cor() As Single = lo_RAMA.y_profile_Cor.Clone
            Dim y_schift_Deriv() As Single = lo_RAMA.y_profile_Deriv.Clone
            Dim y_schift_Deriv2() As Single = lo_RAMA.y_profile_Deriv.Clone
            ' A Savitzky-Golay second derivative needs polynomial degree 2 or more. Below that the
            ' sub returns before any peak field is written, after restoring the first-derivative
            ' box.
            If NUD_Deriv_Sav_Gol_Deg.Value < 2 Then
                ChkB_Plot_Deriv_First.Checked = ChkB_flag_First
                Exit Sub
            End If
            ' The order-2 pass shows only the second-derivative plot while Correction runs.
            ' Straight after it, both boxes go back to the values saved on entry.
            lo_RAMA.Derive_param(0) = 2
            ChkB_Plot_Deriv_First.Checked = False
            ChkB_Plot_Deriv_Secd.Checked = True
            Correction()
            Dim y_schift_Deriv22() As Single = lo_RAMA.y_profile_Deriv2.Clone
            ChkB_Plot_Deriv_First.Checked = ChkB_flag_First
            ChkB_Plot_Deriv_Secd.Checked = ChkB_flag_Secd

            i_depart = 0

            ' This loop counts how many profile samples fall strictly inside posmid ± Larg_pic.
            For i_rech = 0 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.x_profile(i_rech) > posmid - Larg_pic AndAlso lo_RAMA.x_profile(i_rech) < posmid + Larg_pic Then
                    i_depart += 1
                End If
            Next
            ' The Double quotient is rounded to the nearest Integer, with ties going to the even
            ' value. For example, 9 samples give 4.5 → 4, and 11 samples give 5.5 → 6. This value
            ' is the largest sample offset an edge search may reach.
            Ecart_si_pic_detectt = (i_depart / 2)

            For i = 0 To 15 ' Initialisation
                pic_starting(i) = Larg_pic
                pic_ending(i) = Larg_pic
            Next


            ' ligne_choisie maps each packed index back to its index in the full profile, so that
            ' lepos can address x_profile and y_profile_Cor.
            ReDim ligne_choisie(lo_RAMA.Nb_schift - 1)
            i_depart = -1

            ' Packing in place is sound because the write index i_depart never passes the read
            ' index i_rech. Afterwards i_depart is the last packed index, or -1 when no sample
            ' lies inside the window.
            For i_rech = 0 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.x_profile(i_rech) > pos_inf AndAlso lo_RAMA.x_profile(i_rech) < pos_sup Then
                    i_depart += 1
                    y_schift_cor(i_depart) = y_schift_cor(i_rech)
                    y_schift_Deriv(i_depart) = y_schift_Deriv(i_rech)
                    ' The unmasked second derivative is kept in y_schift_Deriv2 for the edge
                    ' tests. y_schift_Deriv22 is the copy that gets masked with 1e3 after each
                    ' peak.
                    y_schift_Deriv2(i_depart) = y_schift_Deriv22(i_rech)
                    y_schift_Deriv22(i_depart) = y_schift_Deriv22(i_rech)

                    ligne_choisie(i_depart) = i_rech
                End If
            Next
            ' Each array is cut to i_depart + 1 entries. An empty window leaves arrays of length
            ' zero.
            ReDim Preserve y_schift_cor(i_depart), y_schift_Deriv(i_depart), y_schift_Deriv2(i_depart), y_schift_Deriv22(i_depart), ligne_choisie(i_depart)

            ' Each pass claims one peak, and DoEvents lets the form handle pending messages
            ' between passes.
            For i = 0 To 15

                Windows.Forms.Application.DoEvents()

                ' 1e5 acts as a ceiling for the minimum search. Because the comparison is strict,
                ' the first of several equal minima wins, and i_mid records its packed index.
                lemax(i) = 10 ^ 5
                For i_rech = 0 To i_depart
                    If lemax(i) > y_schift_Deriv22(i_rech) Then
                        lemax(i) = y_schift_Deriv22(i_rech)
                        lepos(i) = ligne_choisie(i_rech)
                        i_mid = i_rech
                    End If
                Next
                '-------------------------------------------------------------------------------------------------------
                If lemax(i) >= 10 ^ 3 Then
                    For i_rech = i To 15
                        pic_starting(i_rech) = lo_RAMA.x_profile(0)
                        pic_ending(i_rech) = lo_RAMA.x_profile(1)
                    Next
                    Exit For
                End If
                '-------------------------------------------------------------------------------------------------------

                lepos(i) = ligne_choisie(i_mid)
                ' The right edge starts 4 samples past the minimum. It keeps growing while the
                ' first derivative is below -0.04 and the unmasked second derivative is at least
                ' 0.1. Growth stops at the Ecart_si_pic_detectt limit or before the last packed
                ' sample. For example, with the limit at 4 the loop never runs and the edge stays
                ' at +4.
                istar = 4
                While istar < Ecart_si_pic_detectt AndAlso i_mid + istar < i_depart AndAlso y_schift_Deriv(i_mid + istar) < -0.04 AndAlso y_schift_Deriv2(i_mid + istar) >= 0.1
                    istar += 1
                End While
                ' The sample offset is added to the full-profile index lepos(i) and clamped to the
                ' last x_profile entry, so the end is read from x_profile rather than the packed
                ' arrays.
                pic_ending(i) = lo_RAMA.x_profile(Min(lepos(i) + istar, lo_RAMA.x_profile.Length - 1))
                ' The left edge starts 6 samples before the minimum, mirroring the right edge but
                ' requiring a first derivative above 0.04. Packed index 0 is never tested. When
                ' the limit is 6 or less, the start stays at lepos - 6, clamped to 0.
                iend = 6
                While iend < Ecart_si_pic_detectt AndAlso i_mid - iend > 0 AndAlso y_schift_Deriv(i_mid - iend) > 0.04 AndAlso y_schift_Deriv2(i_mid - iend) >= 0.1
                    iend += 1
                End While
                pic_starting(i) = lo_RAMA.x_profile(Max(lepos(i) - iend, 0))
                ' Masks the claimed span with 1e3 so the next pass picks a different minimum, as
                ' long as some unmasked sample still lies below 1e3.
                For i_rech = Max(i_mid - iend, 0) To Min(i_mid + istar, i_depart)
                    y_schift_Deriv22(i_rech) = 10 ^ 3
                Next
            Next

            With lo_RAMA
                ' Intensities are read from lo_RAMA.y_profile_Cor as left by the second Correction
                ' call, at the full-profile index of each minimum, not from the packed clone.
                NUD_intens_0.Value = .y_profile_Cor(lepos(0))
                NUD_intens_1.Value = .y_profile_Cor(lepos(1))
                NUD_intens_2.Value = .y_profile_Cor(lepos(2))
                NUD_intens_3.Value = .y_profile_Cor(lepos(3))
                NUD_intens_4.Value = .y_profile_Cor(lepos(4))
                NUD_intens_5.Value = .y_profile_Cor(lepos(5))
                NUD_intens_6.Value = .y_profile_Cor(lepos(6))
                NUD_intens_7.Value = .y_profile_Cor(lepos(7))
                NUD_intens_8.Value = .y_profile_Cor(lepos(8))
                NUD_intens_9.Value = .y_profile_Cor(lepos(9))
                NUD_intens_10.Value = .y_profile_Cor(lepos(10))
                NUD_intens_11.Value = .y_profile_Cor(lepos(11))
                NUD_intens_12.Value = .y_profile_Cor(lepos(12))
                NUD_intens_13.Value = .y_profile_Cor(lepos(13))
                NUD_intens_14.Value = .y_profile_Cor(lepos(14))
                NUD_intens_15.Value = .y_profile_Cor(lepos(15))
                '================================================================================================= 
                NUD_pic_sta_0.Value = Math.Round(pic_starting(0), 0)
                NUD_pic_sta_1.Value = Math.Round(pic_starting(1), 0)
                NUD_pic_sta_2.Value = Math.Round(pic_starting(2), 0)
                NUD_pic_sta_3.Value = Math.Round(pic_starting(3), 0)
                NUD_pic_sta_4.Value = Math.Round(pic_starting(4), 0)
                NUD_pic_sta_5.Value = Math.Round(pic_starting(5), 0)
                NUD_pic_sta_6.Value = Math.Round(pic_starting(6), 0)
                NUD_pic_sta_7.Value = Math.Round(pic_starting(7), 0)
                NUD_pic_sta_8.Value = Math.Round(pic_starting(8), 0)
                NUD_pic_sta_9.Value = Math.Round(pic_starting(9), 0)
                NUD_pic_sta_10.Value = Math.Round(pic_starting(10), 0)
                NUD_pic_sta_11.Value = Math.Round(pic_starting(11), 0)
                NUD_pic_sta_12.Value = Math.Round(pic_starting(12), 0)
                NUD_pic_sta_13.Value = Math.Round(pic_starting(13), 0)
                NUD_pic_sta_14.Value = Math.Round(pic_starting(14), 0)
                NUD_pic_sta_15.Value = Math.Round(pic_starting(15), 0)
                NUD_pic_end_0.Value = Math.Round(pic_ending(0), 0)
                NUD_pic_end_1.Value = Math.Round(pic_ending(1), 0)
                NUD_pic_end_2.Value = Math.Round(pic_ending(2), 0)
                NUD_pic_end_3.Value = Math.Round(pic_ending(3), 0)
                NUD_pic_end_4.Value = Math.Round(pic_ending(4), 0)
                NUD_pic_end_5.Value = Math.Round(pic_ending(5), 0)
                NUD_pic_end_6.Value = Math.Round(pic_ending(6), 0)
                NUD_pic_end_7.Value = Math.Round(pic_ending(7), 0)
                NUD_pic_end_8.Value = Math.Round(pic_ending(8), 0)
                NUD_pic_end_9.Value = Math.Round(pic_ending(9), 0)
                NUD_pic_end_10.Value = Math.Round(pic_ending(10), 0)
                NUD_pic_end_11.Value = Math.Round(pic_ending(11), 0)
                NUD_pic_end_12.Value = Math.Round(pic_ending(12), 0)
                NUD_pic_end_13.Value = Math.Round(pic_ending(13), 0)
                NUD_pic_end_14.Value = Math.Round(pic_ending(14), 0)
                NUD_pic_end_15.Value = Math.Round(pic_ending(15), 0)
                '=============================================================================================== 
                NUD_FWHM_0.Value = Math.Round(pic_ending(0) - pic_starting(0), 0)
                NUD_FWHM_1.Value = Math.Round(pic_ending(1) - pic_starting(1), 0)
                NUD_FWHM_2.Value = Math.Round(pic_ending(2) - pic_starting(2), 0)
                NUD_FWHM_3.Value = Math.Round(pic_ending(3) - pic_starting(3), 0)
                NUD_FWHM_4.Value = Math.Round(pic_ending(4) - pic_starting(4), 0)
                NUD_FWHM_5.Value = Math.Round(pic_ending(5) - pic_starting(5), 0)
                NUD_FWHM_6.Value = Math.Round(pic_ending(6) - pic_starting(6), 0)
                NUD_FWHM_7.Value = Math.Round(pic_ending(7) - pic_starting(7), 0)
                NUD_FWHM_8.Value = Math.Round(pic_ending(8) - pic_starting(8), 0)
                NUD_FWHM_9.Value = Math.Round(pic_ending(9) - pic_starting(9), 0)
                NUD_FWHM_10.Value = Math.Round(pic_ending(10) - pic_starting(10), 0)
                NUD_FWHM_11.Value = Math.Round(pic_ending(11) - pic_starting(11), 0)
                NUD_FWHM_12.Value = Math.Round(pic_ending(12) - pic_starting(12), 0)
                NUD_FWHM_13.Value = Math.Round(pic_ending(13) - pic_starting(13), 0)
                NUD_FWHM_14.Value = Math.Round(pic_ending(14) - pic_starting(14), 0)
                NUD_FWHM_15.Value = Math.Round(pic_ending(15) - pic_starting(15), 0)
            End With
        Catch ex As Exception
            ' Both plot checkboxes are restored before the message is shown, whichever step
            ' failed.
            ChkB_Plot_Deriv_First.Checked = ChkB_flag_First
            ChkB_Plot_Deriv_Secd.Checked = ChkB_flag_Secd
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' This sub runs the same two-pass search and control filling as trouvelespics_Deriv_2, but
    ''' grows each peak only while the second derivative stays negative, starting one sample from
    ''' the minimum. Any exception ends it with no message, and the checkboxes and controls stay as
    ''' they were at that moment.
    ''' </summary>
    Private Sub trouvelespics_Deriv_2_bis()
        Try
            Dim Le_max_max As Single = lo_RAMA.Le_max_max

            Dim lemax(15), lepos(15) As Single
            Dim pos_inf, pos_sup As Single
            Dim x_schift(), y_schift(), Deriv_threshold As Single
            Dim ligne_choisie() As Integer
            Dim i, i_depart As Integer
            Dim pic_starting(), pic_ending() As Single
            Dim Larg_pic As Single
            Dim i_mid As Integer
            Dim i_rech, istar, iend As Integer
            pos_inf = Convert.ToSingle(NuD_Masq_Draw_Inf.Value)
            pos_sup = Convert.ToSingle(NuD_Masq_Draw_Sup.Value)

            '------------------------------------------------------------------------------------------------------------------- 21-01-11
            ReDim pic_starting(15), pic_ending(15)
            Larg_pic = Convert.ToSingle(NUD_Find_Peak_Width.Value) / 2
            Dim Ecart_si_pic_detectt As Integer
            Dim posmid As Single = (pos_sup + pos_inf) / 2
            '------------------------------------------------------------------------------------------------------------------- 21-01-11

            Normalisation_Profile()
            lo_RAMA.Derive = "Sav_Goll"
            ReDim lo_RAMA.Derive_param(2)
            lo_RAMA.Derive_param(0) = 1
            lo_RAMA.Derive_param(1) = Convert.ToSingle(NUD_Deriv_Sav_Gol_Deg.Value)
            lo_RAMA.Derive_param(2) = Convert.ToSingle(NUD_Deriv_Sav_Gol_Size.Value)
            ' The checkbox states are saved only after the profile is normalised and Derive_param
            ' is set, so a failure in those steps happens before anything is saved.
            Dim ChkB_flag_First As Boolean = ChkB_Plot_Deriv_First.Checked
            Dim ChkB_flag_Secd As Boolean = ChkB_Plot_Deriv_Secd.Checked
            ChkB_Plot_Deriv_First.Checked = True
            Correction()
            Dim y_schift_cor() As Single = lo_RAMA.y_profile_Cor.Clone
            Dim y_schift_Deriv() As Single = lo_RAMA.y_profile_Deriv.Clone
            Dim y_schift_Deriv2() As Single = lo_RAMA.y_profile_Deriv.Clone
            ' When the degree is below 2, only the first-derivative box is put back before
            ' returning, and no peak control is written.
            If NUD_Deriv_Sav_Gol_Deg.Value < 2 Then
                ChkB_Plot_Deriv_First.Checked = ChkB_flag_First
                Exit Sub
            End If
            lo_RAMA.Derive_param(0) = 2
            ChkB_Plot_Deriv_First.Checked = False
            ChkB_Plot_Deriv_Secd.Checked = True
            Correction()
            Dim y_schift_Deriv22() As Single = lo_RAMA.y_profile_Deriv2.Clone
            ChkB_Plot_Deriv_First.Checked = ChkB_flag_First
            ChkB_Plot_Deriv_Secd.Checked = ChkB_flag_Secd

            i_depart = 0

            For i_rech = 0 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.x_profile(i_rech) > posmid - Larg_pic AndAlso lo_RAMA.x_profile(i_rech) < posmid + Larg_pic Then
                    i_depart += 1
                End If
            Next
            Ecart_si_pic_detectt = (i_depart / 2)

            For i = 0 To 15 ' Initialisation
                pic_starting(i) = Larg_pic
                pic_ending(i) = Larg_pic
            Next


            ReDim ligne_choisie(lo_RAMA.Nb_schift - 1)
            i_depart = -1

            For i_rech = 0 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.x_profile(i_rech) > pos_inf AndAlso lo_RAMA.x_profile(i_rech) < pos_sup Then
                    i_depart += 1
                    y_schift_cor(i_depart) = y_schift_cor(i_rech)
                    y_schift_Deriv(i_depart) = y_schift_Deriv(i_rech)
                    y_schift_Deriv2(i_depart) = y_schift_Deriv22(i_rech)
                    y_schift_Deriv22(i_depart) = y_schift_Deriv22(i_rech)

                    ligne_choisie(i_depart) = i_rech
                End If
            Next
            ReDim Preserve y_schift_cor(i_depart), y_schift_Deriv(i_depart), y_schift_Deriv2(i_depart), y_schift_Deriv22(i_depart), ligne_choisie(i_depart)

            For i = 0 To 15

                Windows.Forms.Application.DoEvents()

                lemax(i) = 10 ^ 5
                For i_rech = 0 To i_depart
                    If lemax(i) > y_schift_Deriv22(i_rech) Then
                        lemax(i) = y_schift_Deriv22(i_rech)
                        lepos(i) = ligne_choisie(i_rech)
                        i_mid = i_rech
                    End If
                Next
                '-------------------------------------------------------------------------------------------------------
                If lemax(i) >= 10 ^ 3 Then
                    For i_rech = i To 15
                        pic_starting(i_rech) = lo_RAMA.x_profile(0)
                        pic_ending(i_rech) = lo_RAMA.x_profile(1)
                    Next
                    Exit For
                End If
                '-------------------------------------------------------------------------------------------------------

                lepos(i) = ligne_choisie(i_mid)
                ' Both edges start one sample away and grow while y_schift_Deriv22 is below zero,
                ' up to the Ecart_si_pic_detectt limit. This array holds the 1e3 masks, so an edge
                ' also stops where it meets a span claimed by an earlier peak. Its sign is the
                ' only test; the first derivative is not checked.
                istar = 1
                While istar < Ecart_si_pic_detectt AndAlso i_mid + istar < i_depart AndAlso y_schift_Deriv22(i_mid + istar) < 0
                    istar += 1
                End While
                pic_ending(i) = lo_RAMA.x_profile(Min(lepos(i) + istar, lo_RAMA.x_profile.Length - 1))
                ' Growth to the left stops before packed index 0, so the start offset is at most
                ' i_mid - 1 before the full-profile index is clamped to 0.
                iend = 1
                While iend < Ecart_si_pic_detectt AndAlso i_mid - iend > 0 AndAlso y_schift_Deriv22(i_mid - iend) < 0
                    iend += 1
                End While
                pic_starting(i) = lo_RAMA.x_profile(Max(lepos(i) - iend, 0))
                ' The claimed span, clamped to the packed range, is set to 1e3. This removes it
                ' from later minimum searches and also ends later edge walks at its border.
                For i_rech = Max(i_mid - iend, 0) To Min(i_mid + istar, i_depart)
                    y_schift_Deriv22(i_rech) = 10 ^ 3
                Next
            Next

            ' The rows are written exactly as in trouvelespics_Deriv_2. Peaks not found after an
            ' early exit again show sample-0 intensity, start x_profile(0) and end x_profile(1).
            With lo_RAMA
                NUD_intens_0.Value = .y_profile_Cor(lepos(0))
                NUD_intens_1.Value = .y_profile_Cor(lepos(1))
                NUD_intens_2.Value = .y_profile_Cor(lepos(2))
                NUD_intens_3.Value = .y_profile_Cor(lepos(3))
                NUD_intens_4.Value = .y_profile_Cor(lepos(4))
                NUD_intens_5.Value = .y_profile_Cor(lepos(5))
                NUD_intens_6.Value = .y_profile_Cor(lepos(6))
                NUD_intens_7.Value = .y_profile_Cor(lepos(7))
                NUD_intens_8.Value = .y_profile_Cor(lepos(8))
                NUD_intens_9.Value = .y_profile_Cor(lepos(9))
                NUD_intens_10.Value = .y_profile_Cor(lepos(10))
                NUD_intens_11.Value = .y_profile_Cor(lepos(11))
                NUD_intens_12.Value = .y_profile_Cor(lepos(12))
                NUD_intens_13.Value = .y_profile_Cor(lepos(13))
                NUD_intens_14.Value = .y_profile_Cor(lepos(14))
                NUD_intens_15.Value = .y_profile_Cor(lepos(15))
                '================================================================================================= 
                NUD_pic_sta_0.Value = Math.Round(pic_starting(0), 0)
                NUD_pic_sta_1.Value = Math.Round(pic_starting(1), 0)
                NUD_pic_sta_2.Value = Math.Round(pic_starting(2), 0)
                NUD_pic_sta_3.Value = Math.Round(pic_starting(3), 0)
                NUD_pic_sta_4.Value = Math.Round(pic_starting(4), 0)
                NUD_pic_sta_5.Value = Math.Round(pic_starting(5), 0)
                NUD_pic_sta_6.Value = Math.Round(pic_starting(6), 0)
                NUD_pic_sta_7.Value = Math.Round(pic_starting(7), 0)
                NUD_pic_sta_8.Value = Math.Round(pic_starting(8), 0)
                NUD_pic_sta_9.Value = Math.Round(pic_starting(9), 0)
                NUD_pic_sta_10.Value = Math.Round(pic_starting(10), 0)
                NUD_pic_sta_11.Value = Math.Round(pic_starting(11), 0)
                NUD_pic_sta_12.Value = Math.Round(pic_starting(12), 0)
                NUD_pic_sta_13.Value = Math.Round(pic_starting(13), 0)
                NUD_pic_sta_14.Value = Math.Round(pic_starting(14), 0)
                NUD_pic_sta_15.Value = Math.Round(pic_starting(15), 0)
                NUD_pic_end_0.Value = Math.Round(pic_ending(0), 0)
                NUD_pic_end_1.Value = Math.Round(pic_ending(1), 0)
                NUD_pic_end_2.Value = Math.Round(pic_ending(2), 0)
                NUD_pic_end_3.Value = Math.Round(pic_ending(3), 0)
                NUD_pic_end_4.Value = Math.Round(pic_ending(4), 0)
                NUD_pic_end_5.Value = Math.Round(pic_ending(5), 0)
                NUD_pic_end_6.Value = Math.Round(pic_ending(6), 0)
                NUD_pic_end_7.Value = Math.Round(pic_ending(7), 0)
                NUD_pic_end_8.Value = Math.Round(pic_ending(8), 0)
                NUD_pic_end_9.Value = Math.Round(pic_ending(9), 0)
                NUD_pic_end_10.Value = Math.Round(pic_ending(10), 0)
                NUD_pic_end_11.Value = Math.Round(pic_ending(11), 0)
                NUD_pic_end_12.Value = Math.Round(pic_ending(12), 0)
                NUD_pic_end_13.Value = Math.Round(pic_ending(13), 0)
                NUD_pic_end_14.Value = Math.Round(pic_ending(14), 0)
                NUD_pic_end_15.Value = Math.Round(pic_ending(15), 0)
                '=============================================================================================== 
                NUD_FWHM_0.Value = Math.Round(pic_ending(0) - pic_starting(0), 0)
                NUD_FWHM_1.Value = Math.Round(pic_ending(1) - pic_starting(1), 0)
                NUD_FWHM_2.Value = Math.Round(pic_ending(2) - pic_starting(2), 0)
                NUD_FWHM_3.Value = Math.Round(pic_ending(3) - pic_starting(3), 0)
                NUD_FWHM_4.Value = Math.Round(pic_ending(4) - pic_starting(4), 0)
                NUD_FWHM_5.Value = Math.Round(pic_ending(5) - pic_starting(5), 0)
                NUD_FWHM_6.Value = Math.Round(pic_ending(6) - pic_starting(6), 0)
                NUD_FWHM_7.Value = Math.Round(pic_ending(7) - pic_starting(7), 0)
                NUD_FWHM_8.Value = Math.Round(pic_ending(8) - pic_starting(8), 0)
                NUD_FWHM_9.Value = Math.Round(pic_ending(9) - pic_starting(9), 0)
                NUD_FWHM_10.Value = Math.Round(pic_ending(10) - pic_starting(10), 0)
                NUD_FWHM_11.Value = Math.Round(pic_ending(11) - pic_starting(11), 0)
                NUD_FWHM_12.Value = Math.Round(pic_ending(12) - pic_starting(12), 0)
                NUD_FWHM_13.Value = Math.Round(pic_ending(13) - pic_starting(13), 0)
                NUD_FWHM_14.Value = Math.Round(pic_ending(14) - pic_starting(14), 0)
                NUD_FWHM_15.Value = Math.Round(pic_ending(15) - pic_starting(15), 0)
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class

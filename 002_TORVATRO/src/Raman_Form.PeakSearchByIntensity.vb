' Finds up to sixteen peaks in the Raman profile, each time taking the highest remaining point
' inside a masked x-range, and shows one panel per peak when the peak count changes.
' trouvelespics_intens asks Normalisation_Profile and Correction for a corrected profile and a
' derivative on lo_RAMA, and copies both. It then finds each peak's edges by walking the
' derivative outward and masks that span before searching again. Its results fill sixteen sets of
' intensity, start, end and width controls. The count handler stores the count in
' lo_RAMA.Fit_Nb_Peak, then calls ReadDroites, Draw_Curves and trouvelespics in that order.
Partial Class Raman_Form
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Results fill NUD_intens_n, NUD_pic_sta_n, NUD_pic_end_n and NUD_FWHM_n for n = 0 to 15, with
    ''' peak n being the nth highest found rather than ordered by position.
    ''' </summary>
    Private Sub trouvelespics_intens()
        Try
            Dim Le_max As Single = lo_RAMA.Le_max_max
            ' This sets the number of search rounds, and the arrays below are fixed at 16 to
            ' match, so raising it alone would index past them.
            Dim nb_pic_a_trouver As Integer = 16 ' le nombre maximum de pic a trouver

            Dim intens = New Single(15) {}
            Dim pos_pic = New Single(15) {}
            Dim dem_pic8, fin_pic8 As Single
            ' Search window in x units: only points strictly between these two bounds are
            ' searched.
            dem_pic8 = CType(NuD_Masq_Draw_Inf.Value, Single)
            fin_pic8 = CType(NuD_Masq_Draw_Sup.Value, Single)


            Dim pic_sta_15 = New Single(15) {}, pic_end_15 = New Single(15) {}
            ' Half of the user's peak width, so the window below spans one full width centred on
            ' x_pic_ref.
            Dim Find_Peak_Width = CType(NUD_Find_Peak_Width.Value, Single) / 2
            Dim x_pic_ref = (fin_pic8 + dem_pic8) / 2
            Normalisation_Profile()

            ' The derivative settings are placed on lo_RAMA before Correction is called, and the
            ' derivative is read from lo_RAMA straight after that call.
            lo_RAMA.Derive = "Sav_Goll"
            ReDim lo_RAMA.Derive_param(2)
            lo_RAMA.Derive_param(0) = 1
            lo_RAMA.Derive_param(1) = CType(NUD_Deriv_Sav_Gol_Deg.Value, Single)
            lo_RAMA.Derive_param(2) = CType(NUD_Deriv_Sav_Gol_Size.Value, Single)
            ' Both plot checkboxes are saved and restored around Correction, so forcing the
            ' first-derivative box on for the call leaves the user's display choice unchanged.
            Dim Store_ChkB_Plot_Deriv_First As Boolean = ChkB_Plot_Deriv_First.Checked
            Dim Store_ChkB_Plot_Deriv_Secd As Boolean = ChkB_Plot_Deriv_Secd.Checked
            ChkB_Plot_Deriv_First.Checked = True
            Correction()
            ' Copies are worked on because the search overwrites found peaks with -1000, while
            ' lo_RAMA.y_profile_Cor stays intact and is read at the end for the real intensities.
            Dim y_profile_Cor = CType(lo_RAMA.y_profile_Cor.Clone, Single())
            Dim y_profile_Deriv = CType(lo_RAMA.y_profile_Deriv.Clone, Single())
            ChkB_Plot_Deriv_First.Checked = Store_ChkB_Plot_Deriv_First
            ChkB_Plot_Deriv_Secd.Checked = Store_ChkB_Plot_Deriv_Secd

            Dim nb_elem As Integer = 0
            For i = 0 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.x_profile(i) > x_pic_ref - Find_Peak_Width AndAlso lo_RAMA.x_profile(i) < x_pic_ref + Find_Peak_Width Then nb_elem += 1
            Next
            ' Caps each edge walk at half the points in one peak width, and the Double rounds to
            ' even on .5, so 7 points gives 3.5 → 4 and 5 points gives 2.5 → 2.
            Dim Nb_Iteration = CType(nb_elem / 2, Integer)

            For i = 0 To 15
                pic_sta_15(i) = Find_Peak_Width
                pic_end_15(i) = Find_Peak_Width
            Next i

            Dim index = New Integer(lo_RAMA.Nb_schift - 1) {}
            ' Compacts in place, starting at -1 so nb_elem ends as the last kept position, while
            ' index(k) keeps the original position of kept point k. With no point in the window,
            ' nb_elem stays -1, the arrays become empty and the first round finds nothing.
            nb_elem = -1
            For i = 0 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.x_profile(i) > dem_pic8 AndAlso lo_RAMA.x_profile(i) < fin_pic8 Then
                    nb_elem += 1
                    y_profile_Cor(nb_elem) = y_profile_Cor(i)
                    y_profile_Deriv(nb_elem) = y_profile_Deriv(i)
                    index(nb_elem) = i
                End If
            Next
            ReDim Preserve y_profile_Cor(nb_elem), y_profile_Deriv(nb_elem), index(nb_elem)

            Dim n_pic As Integer
            For n_pic = 0 To nb_pic_a_trouver - 1
                ' Lets the form process pending events between rounds.
                Application.DoEvents()
                ' Starts below any real value so the scan picks a point whenever one remains,
                ' since a masked -1000 still beats -10000 but then fails the negative test below.
                intens(n_pic) = -10000
                Dim max_index As Integer
                For i = 0 To nb_elem
                    If intens(n_pic) < y_profile_Cor(i) Then
                        intens(n_pic) = y_profile_Cor(i)
                        pos_pic(n_pic) = index(i)
                        max_index = i
                    End If
                Next i

                ' A negative maximum means every remaining point is masked or below zero. This
                ' peak and all later ones get x_profile(0) and x_profile(1) as bounds, and the
                ' search stops. Later peaks keep pos_pic 0, so their intensity shows the first
                ' profile point.
                If intens(n_pic) < 0 Then
                    For nn_pic = n_pic To 15
                        pic_sta_15(nn_pic) = lo_RAMA.x_profile(0)
                        pic_end_15(nn_pic) = lo_RAMA.x_profile(1)
                    Next nn_pic
                    Exit For
                End If

                Dim idec, ifin As Integer
                ' Walks right from 4 points past the maximum while the derivative stays negative
                ' (the falling side), stopping at Nb_Iteration or the window end. Each edge is
                ' therefore at least 4 points out, and exactly 4 when Nb_Iteration is 4 or less.
                idec = 4
                While idec < Nb_Iteration AndAlso max_index + idec < nb_elem AndAlso y_profile_Deriv(max_index + idec) < 0
                    idec += 1
                End While
                ' The step count from the compacted walk is added to the original index pos_pic to
                ' pick the x value.
                pic_end_15(n_pic) = lo_RAMA.x_profile(CType(pos_pic(n_pic) + idec, Integer))
                ifin = 4
                ' Same walk leftward while the derivative stays positive (the rising side),
                ' stopping before position 0.
                While ifin < Nb_Iteration AndAlso max_index - ifin > 0 AndAlso y_profile_Deriv(max_index - ifin) > 0
                    ifin += 1
                End While
                ' Clamped at 0 so the start index never goes below the profile's first point.
                pic_sta_15(n_pic) = lo_RAMA.x_profile(CType(Math.Max(pos_pic(n_pic) - ifin, 0), Integer))

                ' Masks the found span in the working copy, clipped to the window, so the next
                ' round finds the next highest peak outside it. For example, a maximum at kept
                ' position 50 with ifin 6 and idec 9 masks positions 44 to 59.
                For i = Math.Max(max_index - ifin, 0) To Math.Min(max_index + idec, nb_elem)
                    y_profile_Cor(i) = -1000
                Next i
            Next n_pic

            With lo_RAMA
                ' Intensity comes from lo_RAMA's own corrected profile at the original index, so
                ' the masking above does not affect it.
                NUD_intens_0.Value = .y_profile_Cor(CType(pos_pic(0), Integer))
                NUD_intens_1.Value = .y_profile_Cor(CType(pos_pic(1), Integer))
                NUD_intens_2.Value = .y_profile_Cor(CType(pos_pic(2), Integer))
                NUD_intens_3.Value = .y_profile_Cor(CType(pos_pic(3), Integer))
                NUD_intens_4.Value = .y_profile_Cor(CType(pos_pic(4), Integer))
                NUD_intens_5.Value = .y_profile_Cor(CType(pos_pic(5), Integer))
                NUD_intens_6.Value = .y_profile_Cor(CType(pos_pic(6), Integer))
                NUD_intens_7.Value = .y_profile_Cor(CType(pos_pic(7), Integer))
                NUD_intens_8.Value = .y_profile_Cor(CType(pos_pic(8), Integer))
                NUD_intens_9.Value = .y_profile_Cor(CType(pos_pic(9), Integer))
                NUD_intens_10.Value = .y_profile_Cor(CType(pos_pic(10), Integer))
                NUD_intens_11.Value = .y_profile_Cor(CType(pos_pic(11), Integer))
                NUD_intens_12.Value = .y_profile_Cor(CType(pos_pic(12), Integer))
                NUD_intens_13.Value = .y_profile_Cor(CType(pos_pic(13), Integer))
                NUD_intens_14.Value = .y_profile_Cor(CType(pos_pic(14), Integer))
                NUD_intens_15.Value = .y_profile_Cor(CType(pos_pic(15), Integer))


                ' Bounds are rounded to whole x units, with .5 going to even. A value outside a
                ' control's Minimum/Maximum throws, and the Catch shows its message, leaving the
                ' later controls unchanged.
                NUD_pic_sta_0.Value = Math.Round(pic_sta_15(0), 0)
                NUD_pic_sta_1.Value = Math.Round(pic_sta_15(1), 0)
                NUD_pic_sta_2.Value = Math.Round(pic_sta_15(2), 0)
                NUD_pic_sta_3.Value = Math.Round(pic_sta_15(3), 0)
                NUD_pic_sta_4.Value = Math.Round(pic_sta_15(4), 0)
                NUD_pic_sta_5.Value = Math.Round(pic_sta_15(5), 0)
                NUD_pic_sta_6.Value = Math.Round(pic_sta_15(6), 0)
                NUD_pic_sta_7.Value = Math.Round(pic_sta_15(7), 0)
                NUD_pic_sta_8.Value = Math.Round(pic_sta_15(8), 0)
                NUD_pic_sta_9.Value = Math.Round(pic_sta_15(9), 0)
                NUD_pic_sta_10.Value = Math.Round(pic_sta_15(10), 0)
                NUD_pic_sta_11.Value = Math.Round(pic_sta_15(11), 0)
                NUD_pic_sta_12.Value = Math.Round(pic_sta_15(12), 0)
                NUD_pic_sta_13.Value = Math.Round(pic_sta_15(13), 0)
                NUD_pic_sta_14.Value = Math.Round(pic_sta_15(14), 0)
                NUD_pic_sta_15.Value = Math.Round(pic_sta_15(15), 0)

                NUD_pic_end_0.Value = Math.Round(pic_end_15(0), 0)
                NUD_pic_end_1.Value = Math.Round(pic_end_15(1), 0)
                NUD_pic_end_2.Value = Math.Round(pic_end_15(2), 0)
                NUD_pic_end_3.Value = Math.Round(pic_end_15(3), 0)
                NUD_pic_end_4.Value = Math.Round(pic_end_15(4), 0)
                NUD_pic_end_5.Value = Math.Round(pic_end_15(5), 0)
                NUD_pic_end_6.Value = Math.Round(pic_end_15(6), 0)
                NUD_pic_end_7.Value = Math.Round(pic_end_15(7), 0)
                NUD_pic_end_8.Value = Math.Round(pic_end_15(8), 0)
                NUD_pic_end_9.Value = Math.Round(pic_end_15(9), 0)
                NUD_pic_end_10.Value = Math.Round(pic_end_15(10), 0)
                NUD_pic_end_11.Value = Math.Round(pic_end_15(11), 0)
                NUD_pic_end_12.Value = Math.Round(pic_end_15(12), 0)
                NUD_pic_end_13.Value = Math.Round(pic_end_15(13), 0)
                NUD_pic_end_14.Value = Math.Round(pic_end_15(14), 0)
                NUD_pic_end_15.Value = Math.Round(pic_end_15(15), 0)

                ' Width is end minus start, rounded: start 1000.4 and end 1012.6 give 12.2, shown
                ' as 12. A peak that was not found gets x_profile(1) minus x_profile(0).
                NUD_FWHM_0.Value = Math.Round(pic_end_15(0) - pic_sta_15(0), 0)
                NUD_FWHM_1.Value = Math.Round(pic_end_15(1) - pic_sta_15(1), 0)
                NUD_FWHM_2.Value = Math.Round(pic_end_15(2) - pic_sta_15(2), 0)
                NUD_FWHM_3.Value = Math.Round(pic_end_15(3) - pic_sta_15(3), 0)
                NUD_FWHM_4.Value = Math.Round(pic_end_15(4) - pic_sta_15(4), 0)
                NUD_FWHM_5.Value = Math.Round(pic_end_15(5) - pic_sta_15(5), 0)
                NUD_FWHM_6.Value = Math.Round(pic_end_15(6) - pic_sta_15(6), 0)
                NUD_FWHM_7.Value = Math.Round(pic_end_15(7) - pic_sta_15(7), 0)
                NUD_FWHM_8.Value = Math.Round(pic_end_15(8) - pic_sta_15(8), 0)
                NUD_FWHM_9.Value = Math.Round(pic_end_15(9) - pic_sta_15(9), 0)
                NUD_FWHM_10.Value = Math.Round(pic_end_15(10) - pic_sta_15(10), 0)
                NUD_FWHM_11.Value = Math.Round(pic_end_15(11) - pic_sta_15(11), 0)
                NUD_FWHM_12.Value = Math.Round(pic_end_15(12) - pic_sta_15(12), 0)
                NUD_FWHM_13.Value = Math.Round(pic_end_15(13) - pic_sta_15(13), 0)
                NUD_FWHM_14.Value = Math.Round(pic_end_15(14) - pic_sta_15(14), 0)
                NUD_FWHM_15.Value = Math.Round(pic_end_15(15) - pic_sta_15(15), 0)
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the reference-peak selector's range and lo_RAMA.Fit_Nb_Peak in step with the requested
    ''' count, shows one panel per peak, then redraws and reruns trouvelespics.
    ''' </summary>
    Private Sub NUD_nb_peak_to_find_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nb_peak_to_find.ValueChanged

        ' Any exception here is dropped without a message, so a failing redraw or search shows
        ' nothing.
        Try
            ' The maximum is floored at 1 so it never falls below the minimum of 1, and a count of
            ' 0 gives a range of 1 to 1.
            Nud_Peak_Ref.Maximum = Math.Max(1, NUD_nb_peak_to_find.Value)
            Nud_Peak_Ref.Minimum = 1
            lo_RAMA.Fit_Nb_Peak = CType(NUD_nb_peak_to_find.Value, Integer)
            ' All panels are shown first because the cascade below only hides them.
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
            Pan_10.Visible = True
            Pan_11.Visible = True
            Pan_12.Visible = True
            Pan_13.Visible = True
            Pan_14.Visible = True
            Pan_15.Visible = True
            ' Each case jumps to the label equal to the count and runs every labelled line after
            ' it, hiding that panel and all higher ones. For example, 3 hides Pan_3 to Pan_15 and
            ' keeps Pan_0 to Pan_2, 1 keeps only Pan_0, and 16 hides none. Any other value hides
            ' Pan_0 and falls into label 1, hiding all of them.
            Select Case NUD_nb_peak_to_find.Value
                Case 1
                Case 2 : GoTo 2
                Case 3 : GoTo 3
                Case 4 : GoTo 4
                Case 5 : GoTo 5
                Case 6 : GoTo 6
                Case 7 : GoTo 7
                Case 8 : GoTo 8
                Case 9 : GoTo 9
                Case 10 : GoTo 10
                Case 11 : GoTo 11
                Case 12 : GoTo 12
                Case 13 : GoTo 13
                Case 14 : GoTo 14
                Case 15 : GoTo 15
                Case 16 : GoTo 16
                Case Else
                    Pan_0.Visible = False
            End Select

1:          Pan_1.Visible = False

2:          Pan_2.Visible = False

3:          Pan_3.Visible = False

4:          Pan_4.Visible = False

5:          Pan_5.Visible = False

6:          Pan_6.Visible = False

7:          Pan_7.Visible = False

8:          Pan_8.Visible = False

9:          Pan_9.Visible = False

10:         Pan_10.Visible = False

11:         Pan_11.Visible = False

12:         Pan_12.Visible = False

13:         Pan_13.Visible = False

14:         Pan_14.Visible = False

15:         Pan_15.Visible = False

16:         ReadDroites()
            ' The curves are redrawn before the peak search reruns with the new count.
            Draw_Curves(Chart1)


            trouvelespics()


        Catch ex As Exception
        End Try
    End Sub


End Class

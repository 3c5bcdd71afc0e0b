' Fills pixels whose phase in Phase_NR is 0 by running NOISERED_oneloop_3 with a chosen neighbour
' count. After each pass it collects the indices of the pixels still at phase 0 into pix_zero_sol
' and reports progress on the label for that neighbour count. Two check boxes pick one of three
' modes: a sweep of neighbour counts from 8 down to a user limit, repeated passes at one neighbour
' count, or a single pass. Correction counts add into the shared total_nb_point_corr per neighbour
' count, and nothing here clears it, so totals grow across runs. Clicking Btn_Zero starts the
' whole run.
Imports TORVATRO.ModulepublicDeclarations
Partial Public Class EBSD_Corrections_noise
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exactly one of the three If blocks below runs. If CB_Zero_Full is checked, the sweep runs.
    ''' If only CB_Zero_Full_Neigh is checked, passes repeat at one neighbour count. If neither is
    ''' checked, a single pass runs.
    ''' </summary>
    Public Sub vazy_zero_solution()
        Dim m As Integer
        Dim nbpix_moins1 As Integer

        ' The tolerance is entered in degrees and stored in radians in a shared field before any
        ' pass runs, so every pass of this run sees the same value; for example, 5 degrees becomes
        ' about 0.0873.
        grtolangnoise = NUD_Zero_Tolang.Value * Math.PI / 180
        ' Seeds the loop guard with the current zero-pixel count so that the first Do While test
        ' compares that count against the stop threshold.
        nbpix_moins1 = nb_pix_zero

        ' Stop threshold for the sweep. It is the larger of about 1% of the zero pixels plus one
        ' and 1/5000 of all pixels. For example, with 2000 zero pixels in 100000, it is Max(21,
        ' 20) = 21.
        Dim po As Integer = Math.Max(CInt(nb_pix_zero / 100) + 1, lo_EBSD.nbpix / 5000)
        m = 0

        ' Reallocates this array to one slot per pixel and clears it; only the single-pass branch
        ' later shrinks it.
        ReDim pix_zero_corr_nmoins1(lo_EBSD.nbpix - 1)


        If CB_Zero_Full.Checked = True Then

            ' Steps the neighbour count downward from 8. If the lower limit is above 8, the body
            ' never runs and nothing changes.
            For mm = 8 To nud_zero_full_upto.Value Step -1
                m = 0

                ' At the last level (one neighbour), the threshold drops to 0, so passes continue
                ' until NOISERED_oneloop_3 returns 0 or less.
                If mm = 1 Then
                    po = 0
                End If

                noise_nbvoisin = mm
                ' Each level restarts from the current zero count. If that count is already at or
                ' below po, the Do While body is skipped and this level makes no pass.
                nbpix_moins1 = nb_pix_zero

                Do While nbpix_moins1 > po
                    nbpix_moins1 = NOISERED_oneloop_3()

                    nb_pix_zero = 0
                    ' Rebuilds pix_zero_sol from scratch by writing each phase-0 index in order.
                    ' This works only while pix_zero_sol is at least as long as the number of
                    ' phase-0 pixels.
                    For n = 0 To lo_EBSD.nbpix - 1

                        If Phase_NR(n) = 0 Then
                            nb_pix_zero = nb_pix_zero + 1
                            pix_zero_sol(nb_pix_zero - 1) = n
                        End If
                    Next

                    ' Trims the array to the count just found; a count of 0 gives an empty array.
                    ReDim Preserve pix_zero_sol(nb_pix_zero - 1)

                    ' Adds this pass's nb_point_corr, as left by the pass, to the running total
                    ' for this neighbour count (index mm - 1, so 8 maps to 7).
                    total_nb_point_corr(mm - 1) = total_nb_point_corr(mm - 1) + nb_point_corr
                    m = m + nb_point_corr

                    If mm = 8 Then
                        ' Shows the indexed share and this pass's correction count. For example,
                        ' with 10000 pixels and 250 still at zero, it shows 97.5%.
                        Lblafter8.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If

                    If mm = 7 Then
                        Lblafter7.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If

                    If mm = 6 Then
                        Lblafter6.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If

                    If mm = 5 Then
                        Lblafter5.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If

                    If mm = 4 Then
                        Lblafter4.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If

                    If mm = 3 Then
                        Lblafter3.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If

                    If mm = 2 Then
                        Lblafter2.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If

                    If mm = 1 Then
                        Lblafter1.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                    End If


                Loop

                ' After the level's passes finish, the same label is overwritten with the
                ' cumulative total for that level instead of the last pass's count.
                If mm = 8 Then
                    Lblafter8.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                If mm = 7 Then
                    Lblafter7.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                If mm = 6 Then
                    Lblafter6.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                If mm = 5 Then
                    Lblafter5.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                If mm = 4 Then
                    Lblafter4.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                If mm = 3 Then
                    Lblafter3.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                If mm = 2 Then
                    Lblafter2.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                If mm = 1 Then
                    Lblafter1.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(mm - 1).ToString + " corrected points"
                End If

                ' In sweep mode the map is redrawn once per neighbour level, not after every pass.
                If CB_plot_each_iter.Checked = True Then
                    Dim bmp2 As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
                    Call AutosizeImage_EBSDmap(bmp2, PictureBox1, PictureBoxSizeMode.AutoSize)
                End If

            Next


        End If

        ' Repeated-pass mode uses one neighbour count. The guard still holds the initial zero
        ' count, so if 10 or fewer pixels are at zero, no pass runs.
        If CB_Zero_Full_Neigh.Checked = True And CB_Zero_Full.Checked = False Then
            m = 0
            noise_nbvoisin = NUD_Zero_Neigh.Value
            ' This mode stops at a fixed 10 rather than the computed po.
            Do While nbpix_moins1 > 10
                nbpix_moins1 = NOISERED_oneloop_3()

                nb_pix_zero = 0
                For n = 0 To lo_EBSD.nbpix - 1

                    If Phase_NR(n) = 0 Then
                        nb_pix_zero = nb_pix_zero + 1
                        pix_zero_sol(nb_pix_zero - 1) = n
                    End If
                Next

                ReDim Preserve pix_zero_sol(nb_pix_zero - 1)

                ' The total is indexed by the chosen neighbour count, so the up-down value must be
                ' a valid index plus one; the labels only react to values 1 to 8.
                total_nb_point_corr(noise_nbvoisin - 1) = total_nb_point_corr(noise_nbvoisin - 1) + nb_point_corr
                m = m + nb_point_corr

                If noise_nbvoisin = 8 Then
                    Lblafter8.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                If noise_nbvoisin = 7 Then
                    Lblafter7.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                If noise_nbvoisin = 6 Then
                    Lblafter6.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                If noise_nbvoisin = 5 Then
                    Lblafter5.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                If noise_nbvoisin = 4 Then
                    Lblafter4.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                If noise_nbvoisin = 3 Then
                    Lblafter3.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                If noise_nbvoisin = 2 Then
                    Lblafter2.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                If noise_nbvoisin = 1 Then
                    Lblafter1.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + nb_point_corr.ToString + " corrected points"
                End If

                ' Here the map is redrawn after every pass when the box is checked.
                If CB_plot_each_iter.Checked = True Then
                    Dim bmp2 As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
                    Call AutosizeImage_EBSDmap(bmp2, PictureBox1, PictureBoxSizeMode.AutoSize)
                End If

            Loop

            ' Replaces the last per-pass count on the label with the cumulative total for this
            ' neighbour count.
            If noise_nbvoisin = 8 Then
                Lblafter8.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 7 Then
                Lblafter7.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 6 Then
                Lblafter6.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 5 Then
                Lblafter5.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 4 Then
                Lblafter4.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 3 Then
                Lblafter3.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 2 Then
                Lblafter2.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 1 Then
                Lblafter1.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If
        End If

        ' Single-pass mode: one call, one rescan, and an unconditional redraw.
        If CB_Zero_Full_Neigh.Checked = False And CB_Zero_Full.Checked = False Then
            noise_nbvoisin = NUD_Zero_Neigh.Value
            nbpix_moins1 = NOISERED_oneloop_3()

            nb_pix_zero = 0
            For n = 0 To lo_EBSD.nbpix - 1

                If Phase_NR(n) = 0 Then
                    nb_pix_zero = nb_pix_zero + 1
                    pix_zero_sol(nb_pix_zero - 1) = n
                End If
            Next

            ReDim Preserve pix_zero_sol(nb_pix_zero - 1)

            total_nb_point_corr(noise_nbvoisin - 1) = total_nb_point_corr(noise_nbvoisin - 1) + nb_point_corr

            ' Always redraws here, whatever the state of CB_plot_each_iter.
            Dim bmp2 As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
            Call AutosizeImage_EBSDmap(bmp2, PictureBox1, PictureBoxSizeMode.AutoSize)

            If noise_nbvoisin = 8 Then
                Lblafter8.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 7 Then
                Lblafter7.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 6 Then
                Lblafter6.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 5 Then
                Lblafter5.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 4 Then
                Lblafter4.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 3 Then
                Lblafter3.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 2 Then
                Lblafter2.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            If noise_nbvoisin = 1 Then
                Lblafter1.Text = Math.Round(((lo_EBSD.nbpix - nb_pix_zero) / (lo_EBSD.nbpix)) * 100, 2).ToString + "% | " + total_nb_point_corr(noise_nbvoisin - 1).ToString + " corrected points"
            End If

            ' Keeps only the first nb_point_corr entries of the array sized to all pixels at the
            ' start. A count of 0 leaves it empty.
            ReDim Preserve pix_zero_corr_nmoins1(nb_point_corr - 1)

        End If

        ' Runs after whichever branch was taken.
        Call fin_PGB()
    End Sub


    ''' <summary>
    ''' Runs the whole zero-solution fill with the form's current settings.
    ''' </summary>
    Private Sub Btn_Zero_Click(sender As Object, e As EventArgs) Handles Btn_Zero.Click
        Call vazy_zero_solution()
    End Sub



End Class

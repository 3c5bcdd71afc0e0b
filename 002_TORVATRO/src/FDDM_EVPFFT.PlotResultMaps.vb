' Turns binary EVPFFT result records into plotted maps and chooses which map a movie is built
' from. read_and_plot_map_bin reads one record of single-precision values from a VB file number
' the caller has already opened. It keeps the first NX*NY values as a row-major grid and picks a
' unit and colour range from the map prefix, using either the user's typed limits or the data's
' own extremes. It then plots the grid and appends the MAP to the form-level listmap.
' btn_hollywood_Click turns the checked video radio button and component spinners into a prefix
' string and hands it to make_evpfft_movie. For the stress, strain, alpha, theta, energy and
' rhoSSD maps, that string follows the same form as the cases listed in read_and_plot_map_bin.
Imports Accord
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports HDF5DotNet
Partial Public Class FDDM_EVPFFT
    Inherits Form

    ''' <summary>
    ''' Call this once per record, in file order. The read below happens whether or not tobeplotted
    ''' is set, so a skipped map still moves the file position on and the next call starts at the
    ''' next record. lamap is filled in place and is added to listmap only when plotted.
    ''' </summary>
    Private Sub read_and_plot_map_bin(ByVal lamap As MAP, ByVal prefixe As String, ByVal letitre As String, ByVal typecolorbar As String, ByVal lefich As Integer, ByVal NX As Integer, ByVal NY As Integer, ByVal tobeplotted As Boolean)
        lamap.nommap = prefixe
        ' The upper bound is NX*NY*2 - 1, so for NX = 4 and NY = 3 the array holds 24 singles (96
        ' bytes), and only the first 12 reach the plot.
        Dim tablo((NX * NY * 2 - 1)) As Single
        ' FileGet fills the whole array from the current position of file number lefich and
        ' advances that position by the array's size.
        FileGet(lefich, tablo)
        If tobeplotted Then
            Dim tablo_rho((NX * NY - 1)) As Single
            Dim d As Integer = -1
            For j = 0 To NY - 1
                For i = 0 To NX - 1
                    ' Row by row with i fastest: for NX = 4, the cell i = 2, j = 1 is element 6.
                    ' Only the first half of the record is copied.
                    d = j * NX + i
                    tablo_rho(d) = tablo(d)
                Next
            Next
            Dim mini As Single = 0.0F
            Dim maxi As Single = 0.0F
            ' In each case a checked custom-scale box takes min and max from its two text boxes
            ' through VB's implicit String-to-Single conversion. Otherwise the range spans the
            ' minimum and maximum of this grid alone.
            Select Case prefixe
                Case "FDM_SIG_VM"
                    lamap.unite = "MPa"
                    If cb_evpfft_custom_scale_Sigma_vM.Checked = True Then
                        mini = TB_evpfft_Sigma_vM_min.Text
                        maxi = TB_evpfft_Sigma_vM_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                    For j = 0 To NY - 1
                        For i = 0 To NX - 1
                            d = j * NX + i
                            tablo_rho(d) = tablo_rho(d)
                        Next
                    Next
                Case "FDM_EPS_VM"
                    lamap.unite = ""
                    If cb_evpfft_custom_scale_Epsilon_vM.Checked = True Then
                        mini = TB_evpfft_Epsilon_vM_min.Text
                        maxi = TB_evpfft_Epsilon_vM_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                    For j = 0 To NY - 1
                        For i = 0 To NX - 1
                            d = j * NX + i
                            tablo_rho(d) = tablo_rho(d)
                        Next
                    Next
                ' The three components of each omega kind share one unit and one custom range
                ' setting.
                Case "FDM__OME11", "FDM__OME12", "FDM__OME13"
                    lamap.unite = "rad"
                    If cb_evpfft_custom_scale_Omega_El.Checked = True Then
                        mini = TB_evpfft_Omega_El_min.Text
                        maxi = TB_evpfft_Omega_El_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                Case "FDM__OMP11", "FDM__OMP12", "FDM__OMP13"
                    lamap.unite = "rad"
                    If cb_evpfft_custom_scale_Omega_Pl.Checked = True Then
                        mini = TB_evpfft_Omega_Pl_min.Text
                        maxi = TB_evpfft_Omega_Pl_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                ' All six stress components share one custom range. With the box unchecked, each
                ' component is instead scaled to its own extremes, so colours are not comparable
                ' between components.
                Case "FDM__SIG11", "FDM__SIG22", "FDM__SIG33", "FDM__SIG32", "FDM__SIG31", "FDM__SIG12"
                    lamap.unite = "MPa"
                    If cb_evpfft_custom_scale_Sigma.Checked = True Then
                        mini = TB_evpfft_Sigma_min.Text
                        maxi = TB_evpfft_Sigma_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                Case "FDM__EPS11", "FDM__EPS22", "FDM__EPS33", "FDM__EPS32", "FDM__EPS31", "FDM__EPS12"
                    lamap.unite = ""
                    If cb_evpfft_custom_scale_Epsilon.Checked = True Then
                        mini = TB_evpfft_Epsilon_min.Text
                        maxi = TB_evpfft_Epsilon_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                Case "FDM__ENERG"
                    lamap.unite = "J/cm" & _3_sup
                    If cb_evpfft_custom_scale_Energy.Checked = True Then
                        mini = TB_evpfft_Energy_min.Text
                        maxi = TB_evpfft_Energy_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                Case "FDM_RhoSSD"
                    lamap.unite = "m" & _minus_sub & _2_sub
                    If cb_evpfft_custom_scale_rhoSSD.Checked = True Then
                        mini = TB_evpfft_rhoSSD_min.Text
                        maxi = TB_evpfft_rhoSSD_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                ' The nine alpha components listed here match the names btn_hollywood_Click builds
                ' from two spinners.
                Case "FDM__ALP11", "FDM__ALP12", "FDM__ALP13", "FDM__ALP21", "FDM__ALP22", "FDM__ALP23", "FDM__ALP31", "FDM__ALP32", "FDM__ALP33"
                    lamap.unite = "m" & _minus_sub & _1_sub
                    If cb_evpfft_custom_scale_alpha_ij.Checked = True Then
                        mini = TB_evpfft_alpha_ij_min.Text
                        maxi = TB_evpfft_alpha_ij_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                Case "FDM__ALPHA"
                    lamap.unite = "m" & _minus_sub & _1_sub
                    If cb_evpfft_custom_scale_alpha_norm.Checked = True Then
                        mini = TB_evpfft_alpha_norm_min.Text
                        maxi = TB_evpfft_alpha_norm_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                Case "FDM__THE11", "FDM__THE12", "FDM__THE13", "FDM__THE21", "FDM__THE22", "FDM__THE23", "FDM__THE31", "FDM__THE32", "FDM__THE33"
                    lamap.unite = "m" & _minus_sub & _2_sub
                    If cb_evpfft_custom_scale_theta_ij.Checked = True Then
                        mini = TB_evpfft_theta_ij_min.Text
                        maxi = TB_evpfft_theta_ij_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                Case "FDM__THETA"
                    lamap.unite = "m" & _minus_sub & _2_sub
                    If cb_evpfft_custom_scale_theta_norm.Checked = True Then
                        mini = TB_evpfft_theta_norm_min.Text
                        maxi = TB_evpfft_theta_norm_max.Text
                    Else
                        mini = Public_Functions.Minifromarray1D(tablo_rho)
                        maxi = Public_Functions.Maxifromarray1D(tablo_rho)
                    End If
                ' Any other prefix keeps whatever unit lamap already had, and its range always
                ' comes from the data.
                Case Else
                    mini = Public_Functions.Minifromarray1D(tablo_rho)
                    maxi = Public_Functions.Maxifromarray1D(tablo_rho)
            End Select

            ' The chosen range is passed along with the form-level I_Step_G and N_Step_G. The
            ' empty string and True are the same for every map plotted here.
            lamap.plot_les_maps_evpfft(tablo_rho, prefixe, "", typecolorbar, mini, maxi, True, I_Step_G, N_Step_G)
            lamap.titre = letitre
            ' Only plotted maps are collected, and this method never removes earlier entries from
            ' listmap.
            listmap.Add(lamap)
        End If
    End Sub


    ''' <summary>
    ''' Each radio button is tested separately, so if several were checked, the last matching test
    ''' in this order would set whatmap. If none is checked, the empty string reaches
    ''' make_evpfft_movie.
    ''' </summary>
    Private Sub btn_hollywood_Click(sender As Object, e As EventArgs) Handles btn_hollywood.Click
        Dim whatmap As String = ""
        Dim todo As String = ""
        If RB_Video_Alpha.Checked = True Then whatmap = "FDM__ALPHA"
        If RB_Video_Alpha_ij.Checked = True Then
            ' Alpha and theta use i and j as given: i = 3, j = 2 yields FDM__ALP32, one of the
            ' nine component cases.
            todo = NUD_Video_alpha_i.Value.ToString & NUD_Video_alpha_j.Value.ToString
            whatmap = "FDM__ALP" & todo
        End If
        If RB_Video_Theta.Checked = True Then whatmap = "FDM__THETA"
        If RB_Video_Theta_ij.Checked = True Then
            todo = NUD_Video_theta_i.Value.ToString & NUD_Video_theta_j.Value.ToString
            whatmap = "FDM__THE" & todo
        End If
        If RB_Video_Sigma_vM.Checked = True Then whatmap = "FDM_SIG_VM"
        If RB_Video_Sigma_ij.Checked = True Then
            todo = NUD_Video_Sigma_i.Value.ToString & NUD_Video_Sigma_j.Value.ToString
            ' Stress is built in the order the maps use (12, 31, 32), so i = 2 and j = 1 gives FDM__SIG12,
            ' the same map as i = 1 and j = 2.
            If todo = "21" OrElse todo = "13" OrElse todo = "23" Then
                ' For example, i = 1, j = 3 gives "13", which becomes "31". The diagonal pairs 11,
                ' 22 and 33 pass through unchanged.
                todo = NUD_Video_Sigma_j.Value.ToString & NUD_Video_Sigma_i.Value.ToString
            End If
            whatmap = "FDM__SIG" & todo
        End If
        If RB_Video_Epsilon_vM.Checked = True Then whatmap = "FDM_EPS_VM"
        If RB_Video_Epsilon_ij.Checked = True Then
            todo = NUD_Video_Epsilon_i.Value.ToString & NUD_Video_Epsilon_j.Value.ToString
            ' The same ordering is used for the strain components.
            If todo = "21" OrElse todo = "13" OrElse todo = "23" Then
                ' Here i = 2, j = 3 gives "23", which becomes "32" and so matches FDM__EPS32.
                todo = NUD_Video_Epsilon_j.Value.ToString & NUD_Video_Epsilon_i.Value.ToString
            End If
            whatmap = "FDM__EPS" & todo
        End If
        If RB_Video_Omega_EL.Checked = True Then
            ' The rotation maps take a single index rather than an i, j pair.
            todo = NUD_Video_omega_el_i.Value.ToString
            whatmap = "FDM__OMEl" & todo
        End If
        If RB_Video_Omega_PL.Checked = True Then
            todo = NUD_Video_omega_pl_i.Value.ToString
            whatmap = "FDM__OMPl" & todo
        End If
        If RB_Video_Energy.Checked = True Then whatmap = "FDM__ENERG"
        If RB_Video_rhoSDD.Checked = True Then whatmap = "FDM_RhoSSD"
        ' The movie is built from whatever name the last matching test left in whatmap.
        make_evpfft_movie(whatmap)
    End Sub

End Class

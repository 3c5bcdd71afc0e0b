' Event handlers on the EBSD form that derive new datasets from the loaded map lo_EBSD and save or
' analyse them. The phase save copies lo_EBSD, keeps only the phases that appear in the Phase map,
' renumbers them consecutively and writes the result with Save_un_dataset_h5. The trim handler
' builds a 0/1 pixel mask from either the numeric rectangle or the drawn polygon, then passes it
' to stat_before_parti or to Distrib.write_torvatro_subset. Other handlers run orientation
' filters, boundary-normal statistics and GND maps, first running grain detection when GrSize is
' still Nothing.
Imports System.IO.Ports
Imports System.Math
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button
Imports Accord
Imports Accord.Controls
Imports Accord.Statistics.Kernels
Imports TORVATRO.Distrib
Imports TORVATRO.Public_Call_Functions.StressStrain_Result
Imports TORVATRO.Public_Functions
Imports LiveCharts.Wpf.Charts.Base
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Public rectsel As UserRect

    ''' <summary>
    ''' Saves a copy of the map reduced to the phases actually present: old phase id k reads its
    ''' description from les_phases(k - 1), and the survivors are packed into consecutive slots,
    ''' with pixel values rewritten to match.
    ''' </summary>
    Private Sub btnsavephase_Click(sender As Object, e As EventArgs) Handles btnsavephase.Click
        'Save as
        cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_PHASE_")

        Dim returndata As New EBSD
        ' returndata starts from copy_ebsd_object(lo_EBSD); below, only Nbphase, the phase
        ' entries, the Phase map, UserName and Project_label are overwritten before saving.
        returndata = copy_ebsd_object(lo_EBSD)

        Dim somme() As Single
        Dim unique As IEnumerable(Of Single)
        Dim nbunique As Integer = 0
        Dim max As Integer = 0
        ' One slot per pixel, filled row by row; max ends equal to NbpixX * NbpixY, so the later
        ' ReDim Preserve keeps every value.
        ReDim somme(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
        nbunique = 0
        max = 0
        Dim numphase As Integer
        For j As Integer = 0 To lo_EBSD.NbpixY - 1
            For i As Integer = 0 To lo_EBSD.NbpixX - 1
                max = max + 1
                somme(max - 1) = lo_EBSD.Phase(i, j)
            Next
        Next
        ReDim Preserve somme(max - 1)
        Array.Sort(somme)
        ' Distinct keeps first-occurrence order, so after the sort the distinct phase ids come out
        ' ascending and unique(0) is the smallest id.
        unique = somme.Distinct()

        ' A minimum of 0 means 0 is unique(0); it gets no phase entry, so entries start from
        ' unique(1). Example: ids {0, 2, 5} give Nbphase 2, les_phases(0) from old les_phases(1)
        ' and les_phases(1) from old les_phases(4).
        If Minifromarray1D(somme) = 0 Then
            nbunique = unique.Count - 1
            returndata.Nbphase = nbunique
            For n = 1 To nbunique
                numphase = unique(n) - 1
                returndata.les_phases(n - 1).latt_a = lo_EBSD.les_phases(numphase).latt_a
                returndata.les_phases(n - 1).Latt_b = lo_EBSD.les_phases(numphase).Latt_b
                returndata.les_phases(n - 1).latt_c = lo_EBSD.les_phases(numphase).latt_c
                returndata.les_phases(n - 1).latt_al = lo_EBSD.les_phases(numphase).latt_al
                returndata.les_phases(n - 1).latt_be = lo_EBSD.les_phases(numphase).latt_be
                returndata.les_phases(n - 1).latt_ga = lo_EBSD.les_phases(numphase).latt_ga
                returndata.les_phases(n - 1).Nom = lo_EBSD.les_phases(numphase).Nom
                returndata.les_phases(n - 1).Spatial_Grp = lo_EBSD.les_phases(numphase).Spatial_Grp
                returndata.les_phases(n - 1).Motif = lo_EBSD.les_phases(numphase).Motif
                returndata.les_phases(n - 1).El_Sym_X = lo_EBSD.les_phases(numphase).El_Sym_X
                returndata.les_phases(n - 1).El_Sym_Y = lo_EBSD.les_phases(numphase).El_Sym_Y
                returndata.les_phases(n - 1).El_Sym_Z = lo_EBSD.les_phases(numphase).El_Sym_Z
                returndata.les_phases(n - 1).Groupe_Ponc1 = lo_EBSD.les_phases(numphase).Groupe_Ponc1
                returndata.les_phases(n - 1).Groupe_Ponc2 = lo_EBSD.les_phases(numphase).Groupe_Ponc2
                returndata.les_phases(n - 1).SystemCrist = lo_EBSD.les_phases(numphase).SystemCrist
                returndata.les_phases(n - 1).flag_ODF = lo_EBSD.les_phases(numphase).flag_ODF
                returndata.les_phases(n - 1).eul_max_phi1 = lo_EBSD.les_phases(numphase).eul_max_phi1
                returndata.les_phases(n - 1).eul_max_phi0 = lo_EBSD.les_phases(numphase).eul_max_phi0
                returndata.les_phases(n - 1).eul_max_phi2 = lo_EBSD.les_phases(numphase).eul_max_phi2
                returndata.les_phases(n - 1).maxdeso = lo_EBSD.les_phases(numphase).maxdeso
                returndata.les_phases(n - 1).SYM = lo_EBSD.les_phases(numphase).SYM
            Next
        Else
            ' No pixel has id 0 here, so every distinct id gets an entry; ids {2, 5} fill
            ' les_phases(0) and (1) from old entries 1 and 4.
            nbunique = unique.Count
            returndata.Nbphase = nbunique
            For n = 0 To nbunique - 1
                numphase = unique(n) - 1
                returndata.les_phases(n).latt_a = lo_EBSD.les_phases(numphase).latt_a
                returndata.les_phases(n).Latt_b = lo_EBSD.les_phases(numphase).Latt_b
                returndata.les_phases(n).latt_c = lo_EBSD.les_phases(numphase).latt_c
                returndata.les_phases(n).latt_al = lo_EBSD.les_phases(numphase).latt_al
                returndata.les_phases(n).latt_be = lo_EBSD.les_phases(numphase).latt_be
                returndata.les_phases(n).latt_ga = lo_EBSD.les_phases(numphase).latt_ga
                returndata.les_phases(n).Spatial_Grp = lo_EBSD.les_phases(numphase).Spatial_Grp
                returndata.les_phases(n).Nom = lo_EBSD.les_phases(numphase).Nom
                returndata.les_phases(n).Motif = lo_EBSD.les_phases(numphase).Motif
                returndata.les_phases(n).El_Sym_X = lo_EBSD.les_phases(numphase).El_Sym_X
                returndata.les_phases(n).El_Sym_Y = lo_EBSD.les_phases(numphase).El_Sym_Y
                returndata.les_phases(n).El_Sym_Z = lo_EBSD.les_phases(numphase).El_Sym_Z
                returndata.les_phases(n).Groupe_Ponc1 = lo_EBSD.les_phases(numphase).Groupe_Ponc1
                returndata.les_phases(n).Groupe_Ponc2 = lo_EBSD.les_phases(numphase).Groupe_Ponc2
                returndata.les_phases(n).SystemCrist = lo_EBSD.les_phases(numphase).SystemCrist
                returndata.les_phases(n).flag_ODF = lo_EBSD.les_phases(numphase).flag_ODF
                returndata.les_phases(n).eul_max_phi1 = lo_EBSD.les_phases(numphase).eul_max_phi1
                returndata.les_phases(n).eul_max_phi0 = lo_EBSD.les_phases(numphase).eul_max_phi0
                returndata.les_phases(n).eul_max_phi2 = lo_EBSD.les_phases(numphase).eul_max_phi2
                returndata.les_phases(n).maxdeso = lo_EBSD.les_phases(numphase).maxdeso
                returndata.les_phases(n).SYM = lo_EBSD.les_phases(numphase).SYM
            Next
        End If
        Dim unique_ordonated() As Integer
        ' Upper bound unique.Count gives one extra slot, room for a leading 0 when the map has
        ' none.
        ReDim unique_ordonated(unique.Count)
        Dim phase_ordonated As Integer
        Dim nombredephase As Integer

        ' Builds the lookup whose index is the new pixel value and whose content is the old one,
        ' always with 0 in slot 0. Ids {2, 5} give table [0, 2, 5], so 2 becomes 1 and 5 becomes
        ' 2, matching the phase entries filled above; ids {0, 2, 5} give the same table.
        If unique(0) <> 0 Then
            unique_ordonated(0) = 0
            For i = 1 To unique.Count
                unique_ordonated(i) = unique(i - 1)
            Next
            phase_ordonated = unique.Count + 1
        Else
            For i = 0 To unique.Count - 1
                unique_ordonated(i) = unique(i)
            Next
            phase_ordonated = unique.Count
        End If

        For y = 0 To lo_EBSD.NbpixY - 1
            ' Reports row y out of NbpixY through active_PGB on each row.
            active_PGB(y - 0, lo_EBSD.NbpixY, 0, 0)
            For x = 0 To lo_EBSD.NbpixX - 1
                ' Linear search of the lookup; every pixel value is in the table, so each pixel of
                ' returndata receives its new consecutive id.
                For i = 0 To phase_ordonated - 1
                    If unique_ordonated(i) = lo_EBSD.Phase(x, y) Then
                        returndata.Phase(x, y) = i
                    End If
                Next
            Next
        Next

        'On cree un subset
        Dim x_dst_b(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Integer

        For ii = 0 To lo_EBSD.NbpixX - 1
            For jj = 0 To lo_EBSD.NbpixY - 1
                x_dst_b(ii, jj) = 1
            Next
        Next

        returndata.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
        returndata.Project_label = TB_dataset_name_phase.Text

        ' The copy is saved with the name typed in TB_dataset_name_phase and the current user
        ' names; lo_EBSD itself is left unchanged by this handler.
        Save_un_dataset_h5(returndata, True)
    End Sub

    Private Sub btn_select_subset_Click(sender As Object, e As EventArgs) Handles btn_select_subset.Click
        ' Any existing selection rectangle is discarded first; a new 100 by 100 rectangle at (10,
        ' 10) is created and attached to PictureBox1 only while flagtrim is False, and flagtrim is
        ' then set to True.
        userRects.Clear()
        If flagtrim = False Then
            rectsel = New UserRect(New Rectangle(10, 10, 100, 100))
            userRects.Add(rectsel)
            rectsel.SetPictureBox(PictureBox1)
        End If
        PictureBox1.Refresh()
        Panel43.Refresh()
        flagtrim = True

    End Sub

    Private Sub btn_remove_trim_Click(sender As Object, e As EventArgs) Handles btn_remove_trim.Click
        ' flagtrimcancel is True only while redraw(currentmap) runs, so the redraw can tell it is
        ' clearing the trim; it is reset right after.
        flagtrimcancel = True
        flagtrim = True
        userRects.Clear()
        redraw(currentmap)
        flagtrimcancel = False


    End Sub

    Private Sub btn_trim_Click(sender As Object, e As EventArgs) Handles btn_trim.Click
        'Crop image
        If CB_Area.Checked = False And CB_parti_custom_shape.Checked = False Then
            Dim result As DialogResult
            result = New MessageBox("Please select at least one method: free shape or rectanglar area.", False, False, "info").ShowDialog
            If result = DialogResult.Yes Or result = DialogResult.No Then
            Else
                Exit Sub
            End If
            Exit Sub
        End If

        If CB_Area.Checked = True Then
            Dim x1 As Integer = 10000000
            Dim y1 As Integer = 10000000
            Dim x2 As Integer = -10000000
            Dim y2 As Integer = -10000000

            ' The sentinel starting values are replaced at once by the four numeric controls.
            x1 = NUD_trim_X1_CC.Value
            y1 = NUD_trim_Y1_CC.Value
            x2 = NUD_trim_X2_CC.Value
            y2 = NUD_trim_Y2_CC.Value

            ' Widens a zero-width or zero-height box by one so at least one column or row is
            ' marked; x2 = x1 = 3 becomes x2 = 4, marking column 3 only.
            If x2 - x1 = 0 Then x2 += 1
            If y2 - y1 = 0 Then y2 += 1
            Dim x_dst_b(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Integer

            ' Upper bounds are exclusive: columns x1 to x2 - 1 and rows y1 to y2 - 1 get 1, all
            ' other pixels stay 0. If x2 < x1 or y2 < y1 nothing is marked.
            For ii = x1 To x2 - 1
                active_PGB(ii, x2 - x1, 0, 0)
                For jj = y1 To y2 - 1
                    x_dst_b(ii, jj) = 1
                Next
            Next
            ' With the statistics box checked the mask goes to stat_before_parti and no subset
            ' file is written.
            If CB_partionning_stat.Checked = True Then
                stat_before_parti(x_dst_b)
                Exit Sub
            End If

            Dim name As String

            name = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
            ' x2 and y2 passed here are one past the last marked column and row.
            Distrib.write_torvatro_subset(x_dst_b, x1, x2, y1, y2, name, lo_EBSD.KIKU_flag, True, True, "Partitioning Area")
        Else
            Dim nbrpix_x As Integer = lo_EBSD.NbpixX
            Dim nbrpix_y As Integer = lo_EBSD.NbpixY
            Dim x1 As Integer = 10000000
            Dim y1 As Integer = 10000000
            Dim x2 As Integer = -10000000
            Dim y2 As Integer = -10000000

            ' ratio is display pixels per data pixel, used to move between polygon coordinates and
            ' map indices.
            ratio = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX

            ' Finds the polygon's bounding box in data pixels to limit the inside test below;
            ' assigning the divided values to Integer rounds them.
            For i = 0 To nbpointcustomarea - 1 'On recherche le min et Max de  xpix et ypix pour limiter la zone de recherche dintpoly
                If listpointcustomarea(i).X / ratio < x1 Then
                    x1 = listpointcustomarea(i).X / ratio
                End If
                If listpointcustomarea(i).Y / ratio < y1 Then
                    y1 = listpointcustomarea(i).Y / ratio
                End If
                If listpointcustomarea(i).X / ratio > x2 Then
                    x2 = listpointcustomarea(i).X / ratio
                End If
                If listpointcustomarea(i).Y / ratio > y2 Then
                    y2 = listpointcustomarea(i).Y / ratio
                End If
            Next
            ' Clamps the box to the map; with no polygon points x1 stays 10000000 and x2 becomes
            ' -10000000, so the scan loop does not run.
            x1 = max(0, x1)
            y1 = max(0, y1)
            x2 = min(lo_EBSD.NbpixX - 1, x2)
            y2 = min(lo_EBSD.NbpixY - 1, y2)


            debut_PGB("Extracting Polygon", 0, 0)

            Dim x_dst_b(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Integer
            ' Each data pixel in the box is scaled back to display coordinates and tested with
            ' intpoly; a positive result marks it 1, otherwise 0. Pixels outside the box stay 0.
            For i = x1 To x2
                active_PGB(i, x2 - x1, 0, 0)
                For j = y1 To y2
                    Dim point As PointF
                    point.X = i * ratio
                    point.Y = j * ratio

                    If Public_Functions.intpoly(nbpointcustomarea, point, listpointcustomarea) > 0 Then
                        x_dst_b(i, j) = 1
                    Else
                        x_dst_b(i, j) = 0
                    End If
                Next
            Next

            ' Recomputes a tight inclusive bounding box from the marked pixels; if none is marked,
            ' x1/y1 stay at NbpixX/NbpixY and x2/y2 at 0.
            x1 = lo_EBSD.NbpixX
            y1 = lo_EBSD.NbpixY
            x2 = 0
            y2 = 0

            For j = 0 To lo_EBSD.NbpixY - 1
                For i = 0 To lo_EBSD.NbpixX - 1
                    If x_dst_b(i, j) = 1 Then
                        If i < x1 Then x1 = i
                        If j < y1 Then y1 = j
                        If i > x2 Then x2 = i
                        If j > y2 Then y2 = j
                    End If
                Next
            Next

            If CB_partionning_stat.Checked = True Then
                stat_before_parti(x_dst_b)
                Exit Sub
            End If

            Dim name As String

            name = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
            ' Unlike the rectangle branch, x2 and y2 here are the last marked column and row.
            Distrib.write_torvatro_subset(x_dst_b, x1, x2, y1, y2, name, lo_EBSD.KIKU_flag, True, True, "Partitioning Free Shape")
        End If
    End Sub

    Private Sub btn_normals_Click(sender As Object, e As EventArgs) Handles btn_normals.Click

        If FLAG_INIT_EBSD = False Then Exit Sub
        ' Boundary normals need grain data, so grain detection runs first when GrSize is Nothing,
        ' with the step counters set to 6 steps starting at 0.
        If GrSize Is Nothing Then
            Dim gr As New Grain_Detection
            N_Step_G = 6
            I_Step_G = 0
            gr.detectgr(False, True, False, True)
        End If

        Analyse_TALLAZA()


        ' Any error from make_stat_bound_normal2 is shown to the user. fin_PGB runs
        ' either way.
        Try
            ' fin_PGB runs on success and in the Catch, so it is reached whether or not the
            ' statistics call throws.
            make_stat_bound_normal2(False)


            fin_PGB()
        Catch ex As Exception
            fin_PGB()
            Call New MessageBox(ex.Message, False, False, "info").ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as btn_normals_Click; the only difference is the True passed to
    ''' make_stat_bound_normal2.
    ''' </summary>
    Private Sub btn_save_normal_Click(sender As Object, e As EventArgs) Handles btn_save_normal.Click

        If FLAG_INIT_EBSD = False Then Exit Sub
        If GrSize Is Nothing Then
            Dim gr As New Grain_Detection
            N_Step_G = 6
            I_Step_G = 0
            gr.detectgr(False, True, False, True)
        End If

        Analyse_TALLAZA()


        Try
            make_stat_bound_normal2(True)
            fin_PGB()
        Catch ex As Exception
            fin_PGB()
            Call New MessageBox(ex.Message, False, False, "info").ShowDialog()
        End Try

    End Sub

    Private Sub btn_rot_data_Click(sender As Object, e As EventArgs) Handles btn_rot_data.Click

        ' Passes the current TORVATRO_TYPE to vazyrotate.
        vazyrotate(TORVATRO_TYPE)

    End Sub

    Private Sub btn_filtres_orientation_Click(sender As Object, e As EventArgs) Handles btn_filtres_orientation.Click
        ' Runs the selected filter NUD_iterations_filtre times; the median, high and low choices
        ' all call median_filtre. With zero iterations no filter runs, yet the save below still
        ' happens.
        For i = 0 To CInt(NUD_iterations_filtre.Value) - 1

            If RB_Kuwahara_Filtre_short.Checked = True Then kuwahara_filtre2() 'IMPLEMENTÉ
            If RB_Kuwahara_Filtre.Checked = True Then kuwahara_filtre()
            If RB_Kernel_Filtre.Checked = True Then kernel_filtre()
            If RB_Median_flitre.Checked = True Or RB_High_filtre.Checked = True Or RB_Low_Filtre.Checked = True Then median_filtre()

        Next
        Dim name As String


        name = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_FILTRE_")

        Dim x_dst_b(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                x_dst_b(i, j) = 1
            Next
        Next

        lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
        lo_EBSD.Project_label = TB_dataset_name_filtres.Text
        ' Saves lo_EBSD itself, not a copy, under the name typed in TB_dataset_name_filtres.
        Save_un_dataset_h5(lo_EBSD, True)


    End Sub

    Private Sub NUD_maxanglefiltre_ValueChanged(sender As Object, e As EventArgs) Handles NUD_maxanglefiltre.ValueChanged
        ' Changing the value hides lbl_gr_done.
        lbl_gr_done.Visible = False
    End Sub

    Private Sub btn_grayscale_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_colorscale_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_rescale_color_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TrackBarRescale_Scroll(sender As Object, e As EventArgs)
    End Sub

    Private Sub TrackBarRescale_ValueChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub TrackBarRescale_MouseDown(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub TrackBarRescale_MouseUp(sender As Object, e As MouseEventArgs)
    End Sub

    Private Sub btn_gnd_Click(sender As Object, e As EventArgs) Handles btn_gnd.Click

        ' When enabled, each Euler angle array is replaced in lo_EBSD by its
        ' total-variation-denoised version, using lambda, tau and iteration count from the
        ' controls, so calcul_GND and any later step see the smoothed angles.
        If CB_TVD.Checked = True Then
            lo_EBSD.Phi1 = TotalVariationDenoise2D_Array(lo_EBSD.Phi1, CSng(NUD_TVD_Lambda.Value), CSng(NUD_TVD_Tau.Value), CInt(NUD_TVD_maxiter.Value))
            lo_EBSD.Phi0 = TotalVariationDenoise2D_Array(lo_EBSD.Phi0, CSng(NUD_TVD_Lambda.Value), CSng(NUD_TVD_Tau.Value), CInt(NUD_TVD_maxiter.Value))
            lo_EBSD.Phi2 = TotalVariationDenoise2D_Array(lo_EBSD.Phi2, CSng(NUD_TVD_Lambda.Value), CSng(NUD_TVD_Tau.Value), CInt(NUD_TVD_maxiter.Value))
        End If

        calcul_GND()

        acturesult()
    End Sub

    Private Sub btn_redraw_GND_Click(sender As Object, e As EventArgs) Handles btn_redraw_GND.Click
        ' Computes GND when either gnd12 or normgnd is missing; otherwise only redraws, with the
        ' step count from combien_de_carte_GND_a_tracer.
        If gnd12 Is Nothing Or normgnd Is Nothing Then
            calcul_GND()
        Else
            I_Step_G = 0
            N_Step_G = combien_de_carte_GND_a_tracer()
            redraw_GND()
        End If
        ' Both paths end with the step counters reset to 0 and fin_PGB called.
        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub

End Class

' Turns the phase-editing controls of this form into one entry of the shared material array, and
' drives the smaller option controls around it. apply_material works on the phase picked by
' NUD_phase_material (value 3 writes material(2)). It takes its slip or twin families from
' list_SS_famille for that phase, and its elastic constants from the text boxes. It then colours
' the phase's tree node and sets check_material for that index. The colour-bar buttons pass data
' to the Colorbars dialog through the fields lacolorbaractuelle and lacolorbar. The remaining
' handlers toggle panels, keep each strain/stress component box pair from both being checked, and
' relabel the increment fields.
Imports System.Windows.Threading
Imports System.Data.OleDb
Imports System.Windows
Imports System.Windows.Forms
Imports Accord.Video.FFMPEG
Imports Accord.Video
Imports System.Drawing.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports System.IO.Compression

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Precondition: CB_Material and Combo_crystal_structure must each have a selected item, or
    ''' SelectedItem.ToString throws. Every TB_vel*, TB_YOUNG and TB_Poisson text must convert with
    ''' CSng, or an InvalidCastException is thrown. If an exception occurs partway, the entry keeps
    ''' whatever was already written, and check_material is not set because that assignment comes
    ''' last.
    ''' </summary>
    Private Sub apply_material()
        ' Cleared first and then set only when the box is checked, so the stored flag always ends
        ' up equal to CB_Gaz_phase.Checked.
        material(CInt(NUD_phase_material.Value) - 1).gas_phase = False
        If CB_Gaz_phase.Checked = True Then
            material(CInt(NUD_phase_material.Value) - 1).gas_phase = True
        End If
        ' ID stays 1-based while the array index is 0-based, so phase 1 is stored at material(0)
        ' with ID 1.
        material(CInt(NUD_phase_material.Value) - 1).ID = CInt(NUD_phase_material.Value)
        material(CInt(NUD_phase_material.Value) - 1).name_phase = CB_Material.SelectedItem.ToString
        material(CInt(NUD_phase_material.Value) - 1).cryststruc = Combo_crystal_structure.SelectedItem.ToString
        ' Three axis factors, all reset to 1.0 on every apply; any earlier values are discarded.
        ReDim material(CInt(NUD_phase_material.Value) - 1).crystal_axes(2)
        material(CInt(NUD_phase_material.Value) - 1).crystal_axes(0) = 1.0
        material(CInt(NUD_phase_material.Value) - 1).crystal_axes(1) = 1.0
        material(CInt(NUD_phase_material.Value) - 1).crystal_axes(2) = 1.0

        ' The mode count comes from the rows of ListView1, but the data comes from list_SS_famille
        ' for this phase. That list must hold at least this many families, or the copy loop below
        ' fails on its index. A count of 0 gives empty arrays and both loops are skipped.
        material(CInt(NUD_phase_material.Value) - 1).nmodesx = ListView1.Items.Count
        material(CInt(NUD_phase_material.Value) - 1).nmodes = ListView1.Items.Count

        ' mode gets 1-based numbers, so three families give {1, 2, 3}.
        ReDim material(CInt(NUD_phase_material.Value) - 1).mode(material(CInt(NUD_phase_material.Value) - 1).nmodesx - 1)
        For i3 = 0 To material(CInt(NUD_phase_material.Value) - 1).nmodesx - 1
            material(CInt(NUD_phase_material.Value) - 1).mode(i3) = i3 + 1
        Next

        Dim nmodx = material(CInt(NUD_phase_material.Value) - 1).nmodesx
        ' ReDim without Preserve drops every earlier per-mode value. Each array is sized to nmodx
        ' so that index j01 in the loop below is always in range.
        ReDim material(CInt(NUD_phase_material.Value) - 1).name_mode(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).modex(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).nsmx(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).nrsx(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).gamd0x(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).twshx(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).isectwx(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).tau0xf(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).tau0xb(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).tau1x(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).thet0(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).thet1(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).hselfx(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).hlatex(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).vel0(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).coefk0(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).eta(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).burgers(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).shmod(nmodx - 1)
        ReDim Me.material(CInt(NUD_phase_material.Value) - 1).les_SS(nmodx - 1)

        ' Each family's scalar parameters are copied field by field into the parallel per-mode
        ' arrays at the same index j01.
        For j01 = 0 To material(CInt(NUD_phase_material.Value) - 1).nmodesx - 1
            material(CInt(NUD_phase_material.Value) - 1).name_mode(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).name_mode
            Me.material(CInt(NUD_phase_material.Value) - 1).modex(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).modex
            Me.material(CInt(NUD_phase_material.Value) - 1).nsmx(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).nsmx
            Me.material(CInt(NUD_phase_material.Value) - 1).nrsx(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).nrsx
            Me.material(CInt(NUD_phase_material.Value) - 1).gamd0x(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).gamd0x
            Me.material(CInt(NUD_phase_material.Value) - 1).twshx(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).twshx
            Me.material(CInt(NUD_phase_material.Value) - 1).isectwx(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).isectwx
            Me.material(CInt(NUD_phase_material.Value) - 1).tau0xf(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).tau0xf
            Me.material(CInt(NUD_phase_material.Value) - 1).tau0xb(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).tau0xb
            Me.material(CInt(NUD_phase_material.Value) - 1).tau1x(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).tau1x
            Me.material(CInt(NUD_phase_material.Value) - 1).thet0(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).thet0
            Me.material(CInt(NUD_phase_material.Value) - 1).thet1(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).thet1
            Me.material(CInt(NUD_phase_material.Value) - 1).hselfx(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).hselfx
            Me.material(CInt(NUD_phase_material.Value) - 1).hlatex(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).hlatex
            Me.material(CInt(NUD_phase_material.Value) - 1).vel0(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).vel0
            Me.material(CInt(NUD_phase_material.Value) - 1).coefk0(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).coefk0
            Me.material(CInt(NUD_phase_material.Value) - 1).eta(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).eta
            Me.material(CInt(NUD_phase_material.Value) - 1).burgers(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).burgers
            Me.material(CInt(NUD_phase_material.Value) - 1).shmod(j01) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).shmod

            ' les_SS is jagged: each family gets its own inner array sized by that family's nsmx.
            ' For example, nsmx = 12 gives indices 0..11, and nsmx = 0 gives an empty array and no
            ' copies.
            ReDim Me.material(CInt(NUD_phase_material.Value) - 1).les_SS(j01)(list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).nsmx - 1)
            For j02 = 0 To Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).nsmx - 1
                Me.material(CInt(NUD_phase_material.Value) - 1).les_SS(j01)(j02) = Me.list_SS_famille(CInt(NUD_phase_material.Value) - 1)(j01).les_SS(j02)
            Next
        Next

        ' Stored as 1 or 0 rather than a Boolean. The CC tensor and Young/Poisson are both filled
        ' below whichever option is selected.
        If RB_mat_el_anisotrope.Checked = True Then
            material(CInt(NUD_phase_material.Value) - 1).anisotrope = 1
        Else
            material(CInt(NUD_phase_material.Value) - 1).anisotrope = 0
        End If
        ' CC becomes a 3x3x3x3 array and KOCKS_param a nine-element array. Preserve keeps earlier
        ' contents, and KOCKS_param is not written in this method. Only 36 of the 81 CC entries
        ' are assigned below; the others keep their previous value, which is zero on first
        ' allocation.
        ReDim Preserve material(CInt(NUD_phase_material.Value) - 1).CC(2, 2, 2, 2)
        ReDim Preserve material(CInt(NUD_phase_material.Value) - 1).KOCKS_param(8)


        material(CInt(NUD_phase_material.Value) - 1).CC(0, 0, 0, 0) = CSng(TB_vel00.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(1, 1, 0, 0) = CSng(TB_vel10.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(2, 2, 0, 0) = CSng(TB_vel20.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(0, 0, 1, 1) = CSng(TB_vel01.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(1, 1, 1, 1) = CSng(TB_vel11.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(2, 2, 1, 1) = CSng(TB_vel21.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(0, 0, 2, 2) = CSng(TB_vel02.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(1, 1, 2, 2) = CSng(TB_vel12.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(2, 2, 2, 2) = CSng(TB_vel22.Text) * 1000.0F

        ' Rows 0–2 against shear columns 3–5, following the same pair mapping.
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 0, 1, 2) = CSng(TB_vel03.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 0, 0, 2) = CSng(TB_vel04.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 0, 0, 1) = CSng(TB_vel05.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(1, 1, 1, 2) = CSng(TB_vel13.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(1, 1, 0, 2) = CSng(TB_vel14.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(1, 1, 0, 1) = CSng(TB_vel15.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(2, 2, 1, 2) = CSng(TB_vel23.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(2, 2, 0, 2) = CSng(TB_vel24.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(2, 2, 0, 1) = CSng(TB_vel25.Text) * 1000.0F

        ' Shear rows 3–5 against normal columns 0–2.
        material(CInt(NUD_phase_material.Value) - 1).CC(1, 2, 0, 0) = CSng(TB_vel30.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 2, 0, 0) = CSng(TB_vel40.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 1, 0, 0) = CSng(TB_vel50.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(1, 2, 1, 1) = CSng(TB_vel31.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 2, 1, 1) = CSng(TB_vel41.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 1, 1, 1) = CSng(TB_vel51.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(1, 2, 2, 2) = CSng(TB_vel32.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 2, 2, 2) = CSng(TB_vel42.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 1, 2, 2) = CSng(TB_vel52.Text) * 1000.0F

        ' Shear rows 3–5 against shear columns 3–5, which completes all 36 grid cells.
        material(CInt(NUD_phase_material.Value) - 1).CC(1, 2, 1, 2) = CSng(TB_vel33.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 2, 1, 2) = CSng(TB_vel43.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 1, 1, 2) = CSng(TB_vel53.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(1, 2, 0, 2) = CSng(TB_vel34.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 2, 0, 2) = CSng(TB_vel44.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 1, 0, 2) = CSng(TB_vel54.Text) * 1000.0F

        material(CInt(NUD_phase_material.Value) - 1).CC(1, 2, 0, 1) = CSng(TB_vel35.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 2, 0, 1) = CSng(TB_vel45.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).CC(0, 1, 0, 1) = CSng(TB_vel55.Text) * 1000.0F

        ' Young gets the same ×1000 factor as the CC entries, while Poisson is stored unscaled.
        material(CInt(NUD_phase_material.Value) - 1).Young = CSng(TB_YOUNG.Text) * 1000.0F
        material(CInt(NUD_phase_material.Value) - 1).Poisson = CSng(TB_Poisson.Text)

        ' Phases 1 to 7 colour child nodes 0 to 6 of the first root node. Any higher phase number
        ' matches no case and recolours nothing.
        Select Case (NUD_phase_material.Value - 1)
            Case 0 : TreeView_phase_list.Nodes(0).Nodes(0).ForeColor = Color.GreenYellow
            Case 1 : TreeView_phase_list.Nodes(0).Nodes(1).ForeColor = Color.GreenYellow
            Case 2 : TreeView_phase_list.Nodes(0).Nodes(2).ForeColor = Color.GreenYellow
            Case 3 : TreeView_phase_list.Nodes(0).Nodes(3).ForeColor = Color.GreenYellow
            Case 4 : TreeView_phase_list.Nodes(0).Nodes(4).ForeColor = Color.GreenYellow
            Case 5 : TreeView_phase_list.Nodes(0).Nodes(5).ForeColor = Color.GreenYellow
            Case 6 : TreeView_phase_list.Nodes(0).Nodes(6).ForeColor = Color.GreenYellow
        End Select

        ' Set only after every field above has been written, so a true flag means a complete apply
        ' for that index.
        check_material(CInt(NUD_phase_material.Value) - 1) = True

    End Sub
    ''' <summary>
    ''' The button is the only caller of apply_material shown here.
    ''' </summary>
    Private Sub btn_apply_phase_Click(sender As Object, e As EventArgs) Handles btn_apply_phase.Click
        Call apply_material()
    End Sub


    ''' <summary>
    ''' The order matters. The current bar is handed to the dialog through lacolorbaractuelle before
    ''' the modal ShowDialog call, and lacolorbar is read back only after the dialog closes. The
    ''' dialog result is ignored, so lacolorbar is taken whatever way the dialog was closed. The
    ''' button then shows the chosen bar's horizontal image.
    ''' </summary>
    Private Sub btn_colorbar_evpftt_pos_Click(sender As Object, e As EventArgs) Handles btn_colorbar_evpftt_pos.Click
        lacolorbaractuelle = colorbar_evpftt_pos
        Colorbars.ShowDialog()
        colorbar_evpftt_pos = lacolorbar
        btn_colorbar_evpftt_pos.BackgroundImage = colorbar_evpftt_pos.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Same hand-off as the positive bar, applied to the positive/negative bar field.
    ''' </summary>
    Private Sub btn_colorbar_evpftt_posneg_Click(sender As Object, e As EventArgs) Handles btn_colorbar_evpftt_posneg.Click
        lacolorbaractuelle = colorbar_evpftt_posneg
        Colorbars.ShowDialog()
        colorbar_evpftt_posneg = lacolorbar
        btn_colorbar_evpftt_posneg.BackgroundImage = colorbar_evpftt_posneg.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' The panel's visibility always follows the check box, in both directions.
    ''' </summary>
    Private Sub CB_FDM_onoff_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FDM_onoff.CheckedChanged
        If CB_FDM_onoff.Checked = True Then
            Panel_FDM.Visible = True
        Else
            Panel_FDM.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule for the FDDM panel.
    ''' </summary>
    Private Sub CB_FDDM_onoff_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FDDM_onoff.CheckedChanged
        If CB_FDDM_onoff.Checked = True Then
            Panel_FDDM.Visible = True
        Else
            Panel_FDDM.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Redrawing is delegated entirely to read_bin; this handler passes nothing to it.
    ''' </summary>
    Private Sub btn_redraw_maps_Click(sender As Object, e As EventArgs) Handles btn_redraw_maps.Click
        Call read_bin()
    End Sub


    ''' <summary>
    ''' Each custom-scale box enables its own panel only while checked. The seven handlers below
    ''' follow this same rule for Sigma, Epsilon, Energy, Sigma_vM, Epsilon_vM, Omega_El and
    ''' Omega_Pl.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Sigma_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Sigma.CheckedChanged
        If cb_evpfft_custom_scale_Sigma.Checked = True Then
            Panel_scales_Sigma.Enabled = True
        Else
            Panel_scales_Sigma.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enable rule for the Epsilon scale panel.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Epsilon_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Epsilon.CheckedChanged
        If cb_evpfft_custom_scale_Epsilon.Checked = True Then
            Panel_scales_Epsilon.Enabled = True
        Else
            Panel_scales_Epsilon.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enable rule for the Energy scale panel.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Energy_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Energy.CheckedChanged
        If cb_evpfft_custom_scale_Energy.Checked = True Then
            Panel_scales_Energy.Enabled = True
        Else
            Panel_scales_Energy.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enable rule for the von Mises stress scale panel.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Sigma_vM_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Sigma_vM.CheckedChanged
        If cb_evpfft_custom_scale_Sigma_vM.Checked = True Then
            Panel_scales_Sigma_vM.Enabled = True
        Else
            Panel_scales_Sigma_vM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enable rule for the von Mises strain scale panel.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Epsilon_vM_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Epsilon_vM.CheckedChanged
        If cb_evpfft_custom_scale_Epsilon_vM.Checked = True Then
            Panel_scales_Epsilon_vM.Enabled = True
        Else
            Panel_scales_Epsilon_vM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enable rule for the Omega_El scale panel.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Omega_El_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Omega_El.CheckedChanged
        If cb_evpfft_custom_scale_Omega_El.Checked = True Then
            Panel_scales_Omega_El.Enabled = True
        Else
            Panel_scales_Omega_El.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same enable rule for the Omega_Pl scale panel.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Omega_Pl_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Omega_Pl.CheckedChanged
        If cb_evpfft_custom_scale_Omega_Pl.Checked = True Then
            Panel_scales_Omega_Pl.Enabled = True
        Else
            Panel_scales_Omega_Pl.Enabled = False
        End If
    End Sub



    ''' <summary>
    ''' Strain and stress boxes for the same component exclude each other. Checking one clears its
    ''' partner, but unchecking does nothing. The cascade therefore stops after one step: clearing
    ''' the partner raises its handler with Checked False, which makes no change.
    ''' </summary>
    Private Sub CB_strain_11_CheckedChanged(sender As Object, e As EventArgs) Handles CB_strain_11.CheckedChanged
        If CB_strain_11.Checked = True Then
            CB_stress_11.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Attached to both CB_strain_12 and CB_strain_21, but it tests only CB_strain_12. A change on
    ''' CB_strain_21 also runs the separate handler further down, which clears the same stress box.
    ''' </summary>
    Private Sub CB_strain_12_CheckedChanged(sender As Object, e As EventArgs) Handles CB_strain_12.CheckedChanged, CB_strain_21.CheckedChanged
        If CB_strain_12.Checked = True Then
            CB_stress_12.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Both off-diagonal strain boxes 13 and 31 map to the single stress box 13.
    ''' </summary>
    Private Sub cb_strain_13_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_13.CheckedChanged
        If CB_strain_13.Checked = True Then
            CB_stress_13.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Strain 21 is the symmetric partner of 12, so it clears stress 12.
    ''' </summary>
    Private Sub cb_strain_21_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_21.CheckedChanged
        If CB_strain_21.Checked = True Then
            CB_stress_12.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Diagonal component: a one-to-one pair with stress 22.
    ''' </summary>
    Private Sub cb_strain_22_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_22.CheckedChanged
        If CB_strain_22.Checked = True Then
            CB_stress_22.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Strain 23 clears stress 23, the box also shared with strain 32.
    ''' </summary>
    Private Sub cb_strain_23_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_23.CheckedChanged
        If CB_strain_23.Checked = True Then
            CB_stress_23.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Strain 31 is the partner of 13, so it clears stress 13.
    ''' </summary>
    Private Sub cb_strain_31_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_31.CheckedChanged
        If CB_strain_31.Checked = True Then
            CB_stress_13.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Strain 32 is the partner of 23, so it clears stress 23.
    ''' </summary>
    Private Sub cb_strain_32_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_32.CheckedChanged
        If CB_strain_32.Checked = True Then
            CB_stress_23.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Diagonal component: a one-to-one pair with stress 33.
    ''' </summary>
    Private Sub cb_strain_33_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_33.CheckedChanged
        If CB_strain_33.Checked = True Then
            CB_stress_33.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' The reverse direction: checking a stress box clears the matching strain box or boxes.
    ''' </summary>
    Private Sub CB_stress_11_CheckedChanged(sender As Object, e As EventArgs) Handles CB_stress_11.CheckedChanged
        If CB_stress_11.Checked = True Then
            CB_strain_11.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' One shear stress box stands for both symmetric strain boxes, so checking stress 12 clears
    ''' both strain 12 and strain 21.
    ''' </summary>
    Private Sub cb_stress_12_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_12.CheckedChanged
        If CB_stress_12.Checked = True Then
            CB_strain_12.Checked = False
            CB_strain_21.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Checking stress 13 clears both strain 13 and strain 31.
    ''' </summary>
    Private Sub cb_stress_13_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_13.CheckedChanged
        If CB_stress_13.Checked = True Then
            CB_strain_13.Checked = False
            CB_strain_31.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Diagonal: checking stress 22 clears only strain 22.
    ''' </summary>
    Private Sub cb_stress_22_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_22.CheckedChanged
        If CB_stress_22.Checked = True Then
            CB_strain_22.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Checking stress 23 clears both strain 23 and strain 32.
    ''' </summary>
    Private Sub cb_stress_23_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_23.CheckedChanged
        If CB_stress_23.Checked = True Then
            CB_strain_23.Checked = False
            CB_strain_32.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Diagonal: checking stress 33 clears only strain 33.
    ''' </summary>
    Private Sub cb_stress_33_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_33.CheckedChanged
        If CB_stress_33.Checked = True Then
            CB_strain_33.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Only the increment label changes between time-driven and deformation-driven control; the
    ''' step-count label reads the same in both branches.
    ''' </summary>
    Private Sub RB_ctrl_td_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ctrl_td.CheckedChanged
        If RB_ctrl_td.Checked = True Then
            lbl_increment.Text = ":Time Increment"
            lbl_nb_step.Text = ":Number of steps"
        Else
            lbl_increment.Text = ":Deformation Increment"
            lbl_nb_step.Text = ":Number of steps"
        End If
    End Sub

    ''' <summary>
    ''' Exactly one of the two elastic-input panels is enabled at a time. apply_material reads
    ''' RB_mat_el_anisotrope to set the anisotrope flag, but it still reads the text boxes of both
    ''' panels.
    ''' </summary>
    Private Sub RB_mat_el_isotrope_CheckedChanged(sender As Object, e As EventArgs) Handles RB_mat_el_isotrope.CheckedChanged
        If RB_mat_el_isotrope.Checked = True Then
            Panel_mat_isotrope.Enabled = True
            Panel_mat_anisotrope.Enabled = False

        Else
            Panel_mat_isotrope.Enabled = False
            Panel_mat_anisotrope.Enabled = True
        End If
    End Sub

End Class

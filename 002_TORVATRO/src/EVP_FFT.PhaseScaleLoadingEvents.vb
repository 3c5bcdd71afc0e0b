' Event handlers for the EVP_FFT form, which move values from its controls into program state.
' Applying a phase copies its names, elastic grid and Kocks fields into one slot of material and
' marks that slot in check_material and in the phase tree. The colour bar buttons pass a bar to
' the modal Colorbars dialog through lacolorbaractuelle and get the choice back through
' lacolorbar. The remaining handlers enable custom scale panels, build a movie title for
' make_evpfft_movie, and keep the strain and stress boxes of each component from both being
' checked.
Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Stores the phase picked in NUD_phase_material in slot Value - 1 of material, so phase 3
    ''' fills material(2) and gets ID 3. Values are read straight from the controls. A combo box
    ''' with no selection has SelectedItem Nothing, so its ToString call fails. A text box that CSng
    ''' cannot convert also ends the handler with an exception. In both cases the fields set before
    ''' that point keep their new values.
    ''' </summary>
    Private Sub btn_apply_phase_Click(sender As Object, e As EventArgs) Handles btn_apply_phase.Click

        material(NUD_phase_material.Value - 1).ID = NUD_phase_material.Value
        material(NUD_phase_material.Value - 1).name = CB_Material.SelectedItem.ToString
        material(NUD_phase_material.Value - 1).cryststruc = Combo_crystal_structure.SelectedItem.ToString
        material(NUD_phase_material.Value - 1).hardenning = Combo_Hardenning.SelectedItem.ToString

        ' ReDim Preserve gives CC four indices of 0..2 and KOCKS_param the slots 0..8 before they
        ' are written, and keeps existing values when the shape already matches.
        ReDim Preserve material(NUD_phase_material.Value - 1).CC(2, 2, 2, 2)
        ReDim Preserve material(NUD_phase_material.Value - 1).KOCKS_param(8)


        ' The 6x6 grid of TB_velRC boxes maps to CC through the index pairs 0->(0,0), 1->(1,1),
        ' 2->(2,2), 3->(1,2), 4->(0,2), 5->(0,1). Row R gives the first pair and column C the
        ' second, so TB_vel43 goes to CC(0,2,1,2). Each value is multiplied by 1000, so 210
        ' entered becomes 210000.
        material(NUD_phase_material.Value - 1).CC(0, 0, 0, 0) = CSng(TB_vel00.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(1, 1, 0, 0) = CSng(TB_vel10.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(2, 2, 0, 0) = CSng(TB_vel20.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(0, 0, 1, 1) = CSng(TB_vel01.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(1, 1, 1, 1) = CSng(TB_vel11.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(2, 2, 1, 1) = CSng(TB_vel21.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(0, 0, 2, 2) = CSng(TB_vel02.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(1, 1, 2, 2) = CSng(TB_vel12.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(2, 2, 2, 2) = CSng(TB_vel22.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(0, 0, 1, 2) = CSng(TB_vel03.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 0, 0, 2) = CSng(TB_vel04.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 0, 0, 1) = CSng(TB_vel05.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(1, 1, 1, 2) = CSng(TB_vel13.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(1, 1, 0, 2) = CSng(TB_vel14.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(1, 1, 0, 1) = CSng(TB_vel15.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(2, 2, 1, 2) = CSng(TB_vel23.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(2, 2, 0, 2) = CSng(TB_vel24.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(2, 2, 0, 1) = CSng(TB_vel25.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(1, 2, 0, 0) = CSng(TB_vel30.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 2, 0, 0) = CSng(TB_vel40.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 1, 0, 0) = CSng(TB_vel50.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(1, 2, 1, 1) = CSng(TB_vel31.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 2, 1, 1) = CSng(TB_vel41.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 1, 1, 1) = CSng(TB_vel51.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(1, 2, 2, 2) = CSng(TB_vel32.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 2, 2, 2) = CSng(TB_vel42.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 1, 2, 2) = CSng(TB_vel52.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(1, 2, 1, 2) = CSng(TB_vel33.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 2, 1, 2) = CSng(TB_vel43.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 1, 1, 2) = CSng(TB_vel53.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(1, 2, 0, 2) = CSng(TB_vel34.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 2, 0, 2) = CSng(TB_vel44.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 1, 0, 2) = CSng(TB_vel54.Text) * (1000)

        material(NUD_phase_material.Value - 1).CC(1, 2, 0, 1) = CSng(TB_vel35.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 2, 0, 1) = CSng(TB_vel45.Text) * (1000)
        material(NUD_phase_material.Value - 1).CC(0, 1, 0, 1) = CSng(TB_vel55.Text) * (1000)


        ' Marks the slot as filled before the Kocks fields below are read.
        check_material(NUD_phase_material.Value - 1) = True

        ' The nine Kocks boxes fill KOCKS_param in the fixed order alpha, mu, b, gammadot, tau0,
        ' n, C1, C2, rho. Each text is converted implicitly to the element type of KOCKS_param.
        material(NUD_phase_material.Value - 1).KOCKS_param(0) = TB_Kocks_alpha.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(1) = TB_Kocks_mu.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(2) = TB_Kocks_b.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(3) = TB_Kocks_gammadot.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(4) = TB_Kocks_tau0.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(5) = TB_Kocks_n.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(6) = TB_Kocks_C1.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(7) = TB_Kocks_C2.Text
        material(NUD_phase_material.Value - 1).KOCKS_param(8) = TB_Kocks_rho.Text


        ' Colours this phase's child under the first root of TreeView_phase_list to show it has
        ' been applied. Only slots 0 to 6 are handled, so a higher phase number leaves the tree
        ' unchanged.
        Select Case NUD_phase_material.Value - 1
            Case 0
                TreeView_phase_list.Nodes(0).Nodes(0).ForeColor = Color.GreenYellow
            Case 1
                TreeView_phase_list.Nodes(0).Nodes(1).ForeColor = Color.GreenYellow
            Case 2
                TreeView_phase_list.Nodes(0).Nodes(2).ForeColor = Color.GreenYellow
            Case 3
                TreeView_phase_list.Nodes(0).Nodes(3).ForeColor = Color.GreenYellow
            Case 4
                TreeView_phase_list.Nodes(0).Nodes(4).ForeColor = Color.GreenYellow
            Case 5
                TreeView_phase_list.Nodes(0).Nodes(5).ForeColor = Color.GreenYellow
            Case 6
                TreeView_phase_list.Nodes(0).Nodes(6).ForeColor = Color.GreenYellow

        End Select
    End Sub

    ''' <summary>
    ''' The current bar is placed in lacolorbaractuelle before the modal Colorbars dialog opens.
    ''' lacolorbar is read back once ShowDialog returns, whatever the dialog result. The button then
    ''' shows Image_Colorbar_H of the returned bar.
    ''' </summary>
    Private Sub btn_colorbar_evpftt_pos_Click(sender As Object, e As EventArgs) Handles btn_colorbar_evpftt_pos.Click

        lacolorbaractuelle = colorbar_evpftt_pos

        Colorbars.ShowDialog()

        colorbar_evpftt_pos = lacolorbar

        btn_colorbar_evpftt_pos.BackgroundImage = colorbar_evpftt_pos.Image_Colorbar_H

    End Sub

    ''' <summary>
    ''' Same hand-off through lacolorbaractuelle and lacolorbar as the handler above, for
    ''' colorbar_evpftt_posneg.
    ''' </summary>
    Private Sub btn_colorbar_evpftt_posneg_Click(sender As Object, e As EventArgs) Handles btn_colorbar_evpftt_posneg.Click

        lacolorbaractuelle = colorbar_evpftt_posneg

        Colorbars.ShowDialog()

        colorbar_evpftt_posneg = lacolorbar

        btn_colorbar_evpftt_posneg.BackgroundImage = colorbar_evpftt_posneg.Image_Colorbar_H

    End Sub



    ''' <summary>
    ''' Records the cursor's offset from the form's top-left corner in screen coordinates, which
    ''' Panel1_MouseMove subtracts so the form does not jump to the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' While the left button is held, moves the form so the recorded offset is kept. With the form
    ''' at (100, 50) and a press at (130, 60), the offset is (30, 10), and a cursor at (200, 100)
    ''' puts the form at (170, 90).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    ''' <summary>
    ''' Redraws the maps by calling read_bin; nothing from this form is passed to it.
    ''' </summary>
    Private Sub btn_redraw_maps_Click(sender As Object, e As EventArgs) Handles btn_redraw_maps.Click
        read_bin()
    End Sub


    ''' <summary>
    ''' The panel follows the check box's Checked state, so its scale controls can only be edited
    ''' while the box is checked. The six handlers below do the same for their own quantity.
    ''' </summary>
    Private Sub cb_evpfft_custom_scale_Sigma_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Sigma.CheckedChanged
        If cb_evpfft_custom_scale_Sigma.Checked Then
            Panel_scales_Sigma.Enabled = True
        Else
            Panel_scales_Sigma.Enabled = False
        End If
    End Sub

    Private Sub cb_evpfft_custom_scale_Epsilon_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Epsilon.CheckedChanged
        If cb_evpfft_custom_scale_Epsilon.Checked Then
            Panel_scales_Epsilon.Enabled = True
        Else
            Panel_scales_Epsilon.Enabled = False
        End If
    End Sub

    Private Sub cb_evpfft_custom_scale_Energy_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Energy.CheckedChanged
        If cb_evpfft_custom_scale_Energy.Checked Then
            Panel_scales_Energy.Enabled = True
        Else
            Panel_scales_Energy.Enabled = False
        End If
    End Sub


    Private Sub cb_evpfft_custom_scale_Sigma_vM_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Sigma_vM.CheckedChanged
        If cb_evpfft_custom_scale_Sigma_vM.Checked Then
            Panel_scales_Sigma_vM.Enabled = True
        Else
            Panel_scales_Sigma_vM.Enabled = False
        End If
    End Sub

    Private Sub cb_evpfft_custom_scale_Epsilon_vM_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Epsilon_vM.CheckedChanged
        If cb_evpfft_custom_scale_Epsilon_vM.Checked Then
            Panel_scales_Epsilon_vM.Enabled = True
        Else
            Panel_scales_Epsilon_vM.Enabled = False
        End If
    End Sub

    Private Sub cb_evpfft_custom_scale_Omega_El_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Omega_El.CheckedChanged
        If cb_evpfft_custom_scale_Omega_El.Checked Then
            Panel_scales_Omega_El.Enabled = True
        Else
            Panel_scales_Omega_El.Enabled = False
        End If
    End Sub

    Private Sub cb_evpfft_custom_scale_Omega_Pl_CheckedChanged(sender As Object, e As EventArgs) Handles cb_evpfft_custom_scale_Omega_Pl.CheckedChanged
        If cb_evpfft_custom_scale_Omega_Pl.Checked Then
            Panel_scales_Omega_Pl.Enabled = True
        Else
            Panel_scales_Omega_Pl.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a title from the checked video radio button and passes it to make_evpfft_movie. The
    ''' checks run in sequence and a later match overwrites an earlier one, and if none is checked
    ''' the title stays empty. With one-digit indices every title is ten characters long, such as
    ''' FDM__ALPHA or FDM__OMEl2.
    ''' </summary>
    Private Sub btn_hollywood_Click(sender As Object, e As EventArgs) Handles btn_hollywood.Click

        Dim title As String = ""
        Dim v_string As String = ""

        If RB_Video_Alpha.Checked Then
            title = "FDM__ALPHA"
        End If
        ' Alpha and theta indices are joined as picked, with no reordering, so i=2, j=1 gives
        ' FDM__ALP21 and FDM__THE21.
        If RB_Video_Alpha_ij.Checked Then
            v_string = NUD_Video_alpha_i.Value.ToString + NUD_Video_alpha_j.Value.ToString
            title = "FDM__ALP" + v_string
        End If
        If RB_Video_Theta.Checked Then
            title = "FDM__THETA"
        End If
        If RB_Video_Theta_ij.Checked Then
            v_string = NUD_Video_theta_i.Value.ToString + NUD_Video_theta_j.Value.ToString
            title = "FDM__THE" + v_string
        End If

        If RB_Video_Sigma_vM.Checked Then
            title = "FDM_SIG_VM"
        End If
        If RB_Video_Sigma_ij.Checked Then
            v_string = NUD_Video_Sigma_i.Value.ToString + NUD_Video_Sigma_j.Value.ToString
            ' Stress components are named in the order the maps use (12, 31, 32). i=1, j=3 gives
            ' "FDM__SIG31", the same as i=3, j=1.
            If v_string = "21" OrElse v_string = "13" OrElse v_string = "23" Then
                v_string = NUD_Video_Sigma_j.Value.ToString + NUD_Video_Sigma_i.Value.ToString
            End If
            title = "FDM__SIG" + v_string
        End If
        If RB_Video_Epsilon_vM.Checked Then
            title = "FDM_EPS_VM"
        End If
        If RB_Video_Epsilon_ij.Checked Then
            v_string = NUD_Video_Epsilon_i.Value.ToString + NUD_Video_Epsilon_j.Value.ToString
            ' Strain indices are put in the same order, so i=2, j=1 gives "FDM__EPS12".
            If v_string = "21" OrElse v_string = "13" OrElse v_string = "23" Then
                v_string = NUD_Video_Epsilon_j.Value.ToString + NUD_Video_Epsilon_i.Value.ToString
            End If
            title = "FDM__EPS" + v_string
        End If

        ' The omega quantities take a single index, so i=3 gives FDM__OMEl3 and FDM__OMPl3.
        If RB_Video_Omega_EL.Checked Then
            v_string = NUD_Video_omega_el_i.Value.ToString

            title = "FDM__OMEl" + v_string
        End If

        If RB_Video_Omega_PL.Checked Then
            v_string = NUD_Video_omega_pl_i.Value.ToString
            title = "FDM__OMPl" + v_string
        End If

        If RB_Video_Energy.Checked Then
            title = "FDM__ENERG"
        End If

        If RB_Video_rhoSDD.Checked Then
            title = "FDM_RhoSSD"
        End If

        ' The movie is requested from the title string alone; the index controls are not read
        ' again after this point.
        make_evpfft_movie(title)

    End Sub

    ''' <summary>
    ''' For each component, checking the strain box clears the stress box and the reverse, so at
    ''' most one of the two is checked, while unchecking either can leave both clear. The cleared
    ''' box raises its own CheckedChanged, which does nothing because that box is no longer checked,
    ''' so the pair never loops.
    ''' </summary>
    Private Sub CB_strain_11_CheckedChanged(sender As Object, e As EventArgs) Handles CB_strain_11.CheckedChanged
        If CB_strain_11.Checked Then
            CB_stress_11.Checked = False
        End If
    End Sub

    Private Sub CB_stress_11_CheckedChanged(sender As Object, e As EventArgs) Handles CB_stress_11.CheckedChanged
        If CB_stress_11.Checked Then
            CB_strain_11.Checked = False
        End If
    End Sub

    Private Sub CB_strain_12_CheckedChanged(sender As Object, e As EventArgs) Handles CB_strain_12.CheckedChanged
        If CB_strain_12.Checked Then
            CB_stress_12.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Handles CheckedChanged like the other handlers, whatever its name says.
    ''' </summary>
    Private Sub cb_stress_12_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_12.CheckedChanged
        If CB_stress_12.Checked Then
            CB_strain_12.Checked = False
        End If
    End Sub

    Private Sub cb_strain_22_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_22.CheckedChanged
        If CB_strain_22.Checked Then
            CB_stress_22.Checked = False
        End If
    End Sub

    Private Sub cb_stress_22_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_22.CheckedChanged
        If CB_stress_22.Checked Then
            CB_strain_22.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The shear pairs are 31 and 32, the same order that the stress and strain video titles reduce
    ''' 13 and 23 to.
    ''' </summary>
    Private Sub cb_strain_31_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_31.CheckedChanged
        If CB_strain_31.Checked Then
            CB_stress_31.Checked = False
        End If
    End Sub

    Private Sub cb_stress_31_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_31.CheckedChanged
        If CB_stress_31.Checked Then
            CB_strain_31.Checked = False
        End If
    End Sub
    Private Sub cb_strain_32_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_32.CheckedChanged
        If CB_strain_32.Checked Then
            CB_stress_32.Checked = False
        End If

    End Sub

    Private Sub cb_stress_32_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_32.CheckedChanged
        If CB_stress_32.Checked Then
            CB_strain_32.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Component 33 completes the six pairs 11, 12, 22, 31, 32 and 33.
    ''' </summary>
    Private Sub cb_strain_33_ValueChanged(sender As Object, e As EventArgs) Handles CB_strain_33.CheckedChanged
        If CB_strain_33.Checked Then
            CB_stress_33.Checked = False
        End If
    End Sub

    Private Sub cb_stress_33_ValueChanged(sender As Object, e As EventArgs) Handles CB_stress_33.CheckedChanged
        If CB_stress_33.Checked Then
            CB_strain_33.Checked = False
        End If
    End Sub
End Class

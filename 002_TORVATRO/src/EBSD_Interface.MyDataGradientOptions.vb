' Event handlers for the EBSD form's side menu and gradient options: each menu button selects its
' page of Tab_Control_EBSD and highlights itself, and a few pages refresh their content when they
' become selected. The gradient controls enable their option panels and keep "draw as arrows" and
' the four operator checkboxes mutually exclusive, and the redraw button sends lesdonnees_gradient
' to calculate_gradient or calculate_operators depending on that choice. The phase number pickers
' look up phase names in lo_EBSD.les_phases using a 1-based number, and most handlers swallow any
' exception so a bad state leaves the UI unchanged.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports System.Windows.Forms

Imports Accord.Video.FFMPEG
Imports PureHDF

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all 27 menu buttons, so sender must be a Button; any exception, including
    ''' a failed cast, is caught and ignored.
    ''' </summary>
    Private Sub Btn_My_Data_Click(sender As Object, e As EventArgs) Handles Btn_My_Data.Click, Btn_Phases.Click, Btn_Local_Info.Click, Btn_Corrections.Click, Btn_Orientations.Click, Btn_Boundaries.Click, Btn_Bound_Adv.Click, Btn_CSL_OR.Click, Btn_Interceps.Click, Btn_Grains.Click, Btn_Grains_Int.Click, Btn_G_N_D.Click, Btn_Cells_Traces.Click, Btn_Miscellaneous.Click, Btn_Simulations.Click, Btn_Operator.Click, Btn_Patterns.Click, Btn_Statistics.Click, Btn_Results.Click, Btn_Textures.Click, Btn_Partitioning.Click, Btn_Tools.Click, Btn_Options.Click, Btn_Data_Base.Click, Btn_Save_Exports.Click, Btn_Reconstruction.Click, Btn_Nanoindent.Click
        Try
            color_bouton_menu(FlowLayoutPanel_menu, 2)
            ' Resets every button in the menu panel to GhostWhite text and no border, so that only
            ' the clicked button is left highlighted after the next lines run.
            For Each ctrl In FlowLayoutPanel_menu.Controls
                If TypeOf (ctrl) Is Button Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0
                End If
            Next
            Dim btn = CType(sender, Button)
            ' FromArgb(255, color) keeps the button's RGB but forces full opacity, so the text and
            ' the 1-pixel border take the button's own back colour even if that colour was partly
            ' transparent.
            Dim C = Color.FromArgb(255, btn.BackColor)
            btn.ForeColor = C
            btn.FlatAppearance.BorderColor = C
            btn.FlatAppearance.BorderSize = 1

            ' Matching is on the Name string, so renaming a button in the designer silently stops
            ' its tab switch; with no Case Else, an unmatched name leaves the selected tab as it
            ' was. Some tab names differ from their button names, e.g. Btn_G_N_D selects GND and
            ' Btn_Operator selects Operators.
            Select Case btn.Name
                Case "Btn_My_Data" : Tab_Control_EBSD.SelectedTab = My_Data
                Case "Btn_Phases" : Tab_Control_EBSD.SelectedTab = Phases
                Case "Btn_Local_Info" : Tab_Control_EBSD.SelectedTab = Local_Info
                Case "Btn_Corrections" : Tab_Control_EBSD.SelectedTab = Corrections
                Case "Btn_Orientations" : Tab_Control_EBSD.SelectedTab = Orientations
                Case "Btn_Boundaries" : Tab_Control_EBSD.SelectedTab = Boundaries
                Case "Btn_Bound_Adv" : Tab_Control_EBSD.SelectedTab = Bound_Adv
                Case "Btn_CSL_OR" : Tab_Control_EBSD.SelectedTab = CSL_OR
                Case "Btn_Interceps" : Tab_Control_EBSD.SelectedTab = Interceps
                Case "Btn_Grains" : Tab_Control_EBSD.SelectedTab = Grains
                Case "Btn_Grains_Int" : Tab_Control_EBSD.SelectedTab = Grains_Int
                Case "Btn_G_N_D" : Tab_Control_EBSD.SelectedTab = GND
                Case "Btn_Cells_Traces" : Tab_Control_EBSD.SelectedTab = Cells_Traces
                Case "Btn_Miscellaneous" : Tab_Control_EBSD.SelectedTab = Miscellaneous
                Case "Btn_Simulations" : Tab_Control_EBSD.SelectedTab = Simulations
                Case "Btn_Operator" : Tab_Control_EBSD.SelectedTab = Operators
                Case "Btn_Patterns" : Tab_Control_EBSD.SelectedTab = Patterns
                Case "Btn_Statistics" : Tab_Control_EBSD.SelectedTab = Statistics
                Case "Btn_Results" : Tab_Control_EBSD.SelectedTab = Results
                Case "Btn_Textures" : Tab_Control_EBSD.SelectedTab = Textures
                Case "Btn_Partitioning" : Tab_Control_EBSD.SelectedTab = Partitioning
                Case "Btn_Tools" : Tab_Control_EBSD.SelectedTab = Tools
                Case "Btn_Options" : Tab_Control_EBSD.SelectedTab = Options
                Case "Btn_Data_Base" : Tab_Control_EBSD.SelectedTab = Data_Base
                Case "Btn_Save_Exports" : Tab_Control_EBSD.SelectedTab = Save_Exports
                Case "Btn_Reconstruction" : Tab_Control_EBSD.SelectedTab = Reconstruction
                Case "Btn_Nanoindent" : Tab_Control_EBSD.SelectedTab = NanoIndentation
            End Select
            ' Called only after the tab has changed, and only while the panel holding the tab
            ' control is narrower than 400 pixels.
            If Panel_TabControl_EBSD.Width < 400 Then
                repli_tabcontrol_ebsd()
            End If
        Catch abc As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Hover and leave are wired to 25 of the menu buttons and both handlers have empty bodies, so
    ''' these events have no effect.
    ''' </summary>
    Private Sub Btn_My_Data_MouseHover(sender As Object, e As EventArgs) Handles Btn_My_Data.MouseHover, Btn_Phases.MouseHover, Btn_Local_Info.MouseHover, Btn_Corrections.MouseHover, Btn_Orientations.MouseHover, Btn_Boundaries.MouseHover, Btn_Bound_Adv.MouseHover, Btn_CSL_OR.MouseHover, Btn_Interceps.MouseHover, Btn_Grains.MouseHover, Btn_Grains_Int.MouseHover, Btn_G_N_D.MouseHover, Btn_Cells_Traces.MouseHover, Btn_Miscellaneous.MouseHover, Btn_Simulations.MouseHover, Btn_Operator.MouseHover, Btn_Patterns.MouseHover, Btn_Statistics.MouseHover, Btn_Results.MouseHover, Btn_Textures.MouseHover, Btn_Partitioning.MouseHover, Btn_Tools.MouseHover, Btn_Options.MouseHover, Btn_Data_Base.MouseHover, Btn_Save_Exports.MouseHover
    End Sub
    Private Sub Btn_My_Data_MouseLeave(sender As Object, e As EventArgs) Handles Btn_My_Data.MouseLeave, Btn_Phases.MouseLeave, Btn_Local_Info.MouseLeave, Btn_Corrections.MouseLeave, Btn_Orientations.MouseLeave, Btn_Boundaries.MouseLeave, Btn_Bound_Adv.MouseLeave, Btn_CSL_OR.MouseLeave, Btn_Interceps.MouseLeave, Btn_Grains.MouseLeave, Btn_Grains_Int.MouseLeave, Btn_G_N_D.MouseLeave, Btn_Cells_Traces.MouseLeave, Btn_Miscellaneous.MouseLeave, Btn_Simulations.MouseLeave, Btn_Operator.MouseLeave, Btn_Patterns.MouseLeave, Btn_Statistics.MouseLeave, Btn_Results.MouseLeave, Btn_Textures.MouseLeave, Btn_Partitioning.MouseLeave, Btn_Tools.MouseLeave, Btn_Options.MouseLeave, Btn_Data_Base.MouseLeave, Btn_Save_Exports.MouseLeave

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this radio button is selected and when another one in its
    ''' group takes the selection, so the length box is enabled exactly while this option is chosen.
    ''' </summary>
    Private Sub RB_Gradient_custom_lenght_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Gradient_custom_lenght.CheckedChanged
        If RB_Gradient_custom_lenght.Checked Then
            NUD_Gradient_lenght.Enabled = True
        Else
            NUD_Gradient_lenght.Enabled = False
        End If
    End Sub

    Private Sub RB_Gradient_custom_thick_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Gradient_custom_thick.CheckedChanged
        If RB_Gradient_custom_thick.Checked Then
            NUD_Gradient_thick.Enabled = True
        Else
            NUD_Gradient_thick.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checking "draw as arrows" clears the four operator checkboxes. Their handlers still run, but
    ''' they act only when Checked is True, so clearing them does not bounce back here.
    ''' Panel_Gradient is usable only in arrow mode.
    ''' </summary>
    Private Sub CB_draw_gradient_as_arrows_CheckedChanged(sender As Object, e As EventArgs) Handles CB_draw_gradient_as_arrows.CheckedChanged
        If CB_draw_gradient_as_arrows.Checked Then
            If CB_operators_laplacian.Checked Then
                CB_operators_laplacian.Checked = False
            End If
            If CB_operators_X_gradient.Checked Then
                CB_operators_X_gradient.Checked = False
            End If
            If CB_operators_Y_gradient.Checked Then
                CB_operators_Y_gradient.Checked = False
            End If
            If CB_operators_pergrain.Checked Then
                CB_operators_pergrain.Checked = False
            End If

            Panel_Gradient.Enabled = True
        Else
            Panel_Gradient.Enabled = False
        End If
    End Sub

    Private Sub Combo_Gradient_color_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_Gradient_color.SelectedIndexChanged
        ' SelectedIndexChanged fires only when the selection changes, so picking "Custom Color..."
        ' a second time in a row does not reopen the dialog until another item has been chosen in
        ' between.
        If Combo_Gradient_color.SelectedItem = "Custom Color..." Then
            If ColorDialog_gradient.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Gradient_couleur_fleche takes ColorDialog_gradient.Color only when the dialog is
                ' confirmed, and this is the only place in this file that assigns it.
                Gradient_couleur_fleche = ColorDialog_gradient.Color
            End If
        End If
    End Sub

    ''' <summary>
    ''' This and the next three handlers are the reverse half of the exclusion. Checking an operator
    ''' clears arrow mode, but unchecking an operator never re-checks it.
    ''' </summary>
    Private Sub CB_operators_laplacian_CheckedChanged(sender As Object, e As EventArgs) Handles CB_operators_laplacian.CheckedChanged
        If CB_operators_laplacian.Checked Then
            If CB_draw_gradient_as_arrows.Checked Then
                CB_draw_gradient_as_arrows.Checked = False
            End If
        End If
    End Sub

    Private Sub CB_operators_X_gradient_CheckedChanged(sender As Object, e As EventArgs) Handles CB_operators_X_gradient.CheckedChanged
        If CB_operators_X_gradient.Checked Then
            If CB_draw_gradient_as_arrows.Checked Then
                CB_draw_gradient_as_arrows.Checked = False
            End If
        End If
    End Sub

    Private Sub CB_operators_Y_gradient_CheckedChanged(sender As Object, e As EventArgs) Handles CB_operators_Y_gradient.CheckedChanged
        If CB_operators_Y_gradient.Checked Then
            If CB_draw_gradient_as_arrows.Checked Then
                CB_draw_gradient_as_arrows.Checked = False
            End If
        End If
    End Sub

    Private Sub CB_operators_pergrain_CheckedChanged(sender As Object, e As EventArgs) Handles CB_operators_pergrain.CheckedChanged
        If CB_operators_pergrain.Checked Then
            If CB_draw_gradient_as_arrows.Checked Then
                CB_draw_gradient_as_arrows.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until lesdonnees_gradient has been set elsewhere.
    ''' </summary>
    Private Sub btn_gradient_redraw_Click(sender As Object, e As EventArgs) Handles btn_gradient_redraw.Click
        If lesdonnees_gradient IsNot Nothing Then

            If CB_draw_gradient_as_arrows.Checked Then
                ' Arrow mode passes Nothing and two zeros as the remaining arguments.
                calculate_gradient(lesdonnees_gradient, Nothing, 0, 0)
            Else
                ' map_operators is set to currentmap before calculate_operators runs, so the
                ' operators are drawn against the map that is current at the moment of the click.
                map_operators = currentmap
                calculate_operators(lesdonnees_gradient)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The custom scale panel's enabled state follows the checkbox in both directions.
    ''' </summary>
    Private Sub CB_operators_custom_scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_operators_custom_scale.CheckedChanged
        If CB_operators_custom_scale.Checked Then
            panel_gradient_custom_scale.Enabled = True
        Else
            panel_gradient_custom_scale.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tabs are matched by their Name strings. Any exception, including one raised inside the
    ''' redraw calls or when no tab is selected, is swallowed.
    ''' </summary>
    Private Sub Tab_Control_EBSD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tab_Control_EBSD.SelectedIndexChanged
        Try
            If Tab_Control_EBSD.SelectedTab.Name = "Options" Then
                map_preview()
            End If
            If Tab_Control_EBSD.SelectedTab.Name = "Local_Info" Then
                ' traceaxefdp and traceaxeIPF take the same option flags but in different argument
                ' positions (the symmetry and rotation values come first for IPF), so keep the two
                ' argument lists in step by position when editing.
                projstereo_EBSD.traceaxefdp(0, 0, 0, 1, 0, 0, PB_FDP, NUD_H.Value, NUD_K.Value, NUD_L.Value, RBtn_Stereo.Checked, CB_Show_Grav.Checked, CB_Show_Aver.Checked, CB_Show_AllP.Checked, CB_show_ROT_symetrie.Checked, NUD_rot_u.Value, NUD_rot_v.Value, NUD_rot_w.Value, NUD_rot_om.Value, CB_equivalent.Checked, False, 1, currentmap)
                projstereo_EBSD.traceaxeIPF(0, 0, 0, 1, 0, 0, Panel_local_info_IPF, NUD_local_IPF_X.Value, NUD_local_IPF_Y.Value, NUD_local_IPF_Z.Value, CB_show_ROT_symetrie.Checked, NUD_rot_u.Value, NUD_rot_v.Value, NUD_rot_w.Value, NUD_rot_om.Value, CB_equivalent.Checked, RBtn_Stereo.Checked, CB_Show_Grav.Checked, CB_Show_Aver.Checked, CB_Show_AllP.Checked, False, 1, currentmap)

            End If
            If Tab_Control_EBSD.SelectedTab.Name = "Partitioning" Then
                refresh_qunatity_list_partitioning()
            End If
        Catch ex As Exception

        End Try
    End Sub



    Private Sub NUD_phase_tex_ebsd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_phase_tex_ebsd.ValueChanged
        Try
            ' The picker holds a 1-based phase number, so a value of 1 reads les_phases(0). A
            ' number past the end of the list throws, the exception is swallowed, and the label
            ' keeps its old text.
            lbl_phasename_tex.Text = lo_EBSD.les_phases(NUD_phase_tex_ebsd.Value - 1).Nom
            ' Triclinic phases get a panel 33 pixels taller (236 against 203 for every other
            ' crystal system).
            If lo_EBSD.les_phases(NUD_phase_tex_ebsd.Value - 1).SystemCrist = "Triclinic" Then
                Panel_Texture_Options.Height = 236
            Else
                Panel_Texture_Options.Height = 203
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NUD_traces_phases_ValueChanged(sender As Object, e As EventArgs) Handles NUD_traces_phases.ValueChanged
        Try
            ' Same 1-based lookup as the texture phase picker; an out-of-range number leaves the
            ' label unchanged.
            lbl_phasename_trace.Text = lo_EBSD.les_phases(NUD_traces_phases.Value - 1).Nom

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_phase_dirangle_ValueChanged(sender As Object, e As EventArgs) Handles NUD_phase_dirangle.ValueChanged
        Try
            ' Same 1-based lookup; a failed lookup leaves the label unchanged.
            lbl_phasename_dirangle.Text = lo_EBSD.les_phases(NUD_phase_dirangle.Value - 1).Nom

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_ph_deso_axes_IPF_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ph_deso_axes_IPF.ValueChanged
        Try
            ' Same 1-based lookup; a failed lookup leaves the label unchanged.
            lbl_phasename_axe_IPF.Text = lo_EBSD.les_phases(NUD_ph_deso_axes_IPF.Value - 1).Nom
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Label158_Click(sender As Object, e As EventArgs) Handles Label158.Click
        ' The click opens Dico_Indexation only while MAIN.flagtest is True; otherwise clicking the
        ' label does nothing.
        If MAIN.flagtest = True Then
            Dico_Indexation.Show()
        End If

    End Sub
End Class

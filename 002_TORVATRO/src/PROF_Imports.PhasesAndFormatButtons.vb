' Handles the phase and instrument-selection parts of the profile import form. The phase-count
' spinner decides how many of four phase panels are shown. Each phase's Edit button passes its
' Four_phases entry through the shared la_phase_courante field into the modal phases_test dialog
' and back, and Rempli_Label_Phase then refreshes the lattice labels. Read_Structure copies the
' active phases into a PROF object. Each instrument button first calls backbtn to reset all
' buttons, panels and the file-type list, then highlights itself, records the instrument in letype
' and builds the file-type choices and the open-dialog filter.
Partial Public Class PROF_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the labels first, then shows the first N phase panels for a spinner value N from 1
    ''' to 4, so the visible panels match the phases Read_Structure will collect.
    ''' </summary>
    Private Sub NUD_nbphase_prof_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nbphase_prof.ValueChanged
        'update Label phase
        Rempli_Label_Phase()

        ' These defaults cover any value outside 1 to 4: for 0 or 5, only panel 1 stays visible,
        ' because none of the If blocks below matches.
        Flow_prof_phase_1.Visible = True
        Flow_prof_phase_2.Visible = False
        Flow_prof_phase_3.Visible = False
        Flow_prof_phase_4.Visible = False
        ' Each block sets all four panels, so the result depends only on the current value and not
        ' on the previous one.
        If NUD_nbphase_prof.Value = 1 Then
            Flow_prof_phase_1.Visible = True
            Flow_prof_phase_2.Visible = False
            Flow_prof_phase_3.Visible = False
            Flow_prof_phase_4.Visible = False
        End If
        If NUD_nbphase_prof.Value = 2 Then
            Flow_prof_phase_1.Visible = True
            Flow_prof_phase_2.Visible = True
            Flow_prof_phase_3.Visible = False
            Flow_prof_phase_4.Visible = False
        End If
        If NUD_nbphase_prof.Value = 3 Then
            Flow_prof_phase_1.Visible = True
            Flow_prof_phase_2.Visible = True
            Flow_prof_phase_3.Visible = True
            Flow_prof_phase_4.Visible = False
        End If
        If NUD_nbphase_prof.Value = 4 Then
            Flow_prof_phase_1.Visible = True
            Flow_prof_phase_2.Visible = True
            Flow_prof_phase_3.Visible = True
            Flow_prof_phase_4.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Opens a help video link with the system's default handler; this second button uses a
    ''' different video than btn_help_youtube.
    ''' </summary>
    Private Sub btn_help_youtube2_Click(sender As Object, e As EventArgs) Handles btn_help_youtube2.Click
        Process.Start("https://www.youtube.com/watch?v=HelpVideo02")
    End Sub

    Private Sub btn_help_youtube_Click(sender As Object, e As EventArgs) Handles btn_help_youtube.Click
        Process.Start("https://www.youtube.com/watch?v=HelpVideo01")
    End Sub

    ''' <summary>
    ''' The dialog works on la_phase_courante, so the phase is loaded into that shared field before
    ''' ShowDialog and copied back into slot 0 after it closes. The copy-back runs whatever the
    ''' dialog result is, and flag_pos_atom is then forced to 0.
    ''' </summary>
    Private Sub Btn_Edit_Phase_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit_Phase_1.Click
        la_phase_courante = Four_phases(0)
        'show phase 
        phases_test.ShowDialog()
        'assign new value 
        Four_phases(0) = la_phase_courante
        'flag reset 
        Four_phases(0).flag_pos_atom = 0

        ' Refreshes the labels so the edited lattice values show right away.
        Rempli_Label_Phase()

    End Sub
    ''' <summary>
    ''' Same sequence as the phase 1 handler, using slot 1 of Four_phases.
    ''' </summary>
    Private Sub Btn_Edit_Phase_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit_Phase_2.Click
        la_phase_courante = Four_phases(1)
        'show phase 
        phases_test.ShowDialog()
        'assign new value 
        Four_phases(1) = la_phase_courante
        'flag reset 
        Four_phases(1).flag_pos_atom = 0

        Rempli_Label_Phase()

    End Sub
    ''' <summary>
    ''' Same sequence as the phase 1 handler, using slot 2 of Four_phases.
    ''' </summary>
    Private Sub Btn_Edit_Phase_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit_Phase_3.Click
        la_phase_courante = Four_phases(2)
        'show phase 
        phases_test.ShowDialog()
        'assign new value 
        Four_phases(2) = la_phase_courante
        'flag reset 
        Four_phases(2).flag_pos_atom = 0

        Rempli_Label_Phase()
    End Sub
    ''' <summary>
    ''' Same sequence as the phase 1 handler, using slot 3 of Four_phases.
    ''' </summary>
    Private Sub Btn_Edit_Phase_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit_Phase_4.Click
        la_phase_courante = Four_phases(3)
        'show phase 
        phases_test.ShowDialog()
        'assign new value 
        Four_phases(3) = la_phase_courante
        'flag reset 
        Four_phases(3).flag_pos_atom = 0

        Rempli_Label_Phase()
    End Sub

    ''' <summary>
    ''' Fills the crystal system and lattice labels for the active phases only. The nested tests
    ''' fall through from the highest phase down: a value of 4 fills phases 4, 3, 2 and 1, and a
    ''' value of 2 fills phases 2 and 1. Any value other than 1, 2 or 3 also fills all four.
    ''' </summary>
    Private Sub Rempli_Label_Phase()
        Try
            ' An exception in any step ends the whole fill through the empty Catch. Because higher
            ' phases are filled first, a failure in phase 4 leaves the labels of phases 3 to 1
            ' unchanged.
            If NUD_nbphase_prof.Value <> 1 Then
                If NUD_nbphase_prof.Value <> 2 Then
                    If NUD_nbphase_prof.Value <> 3 Then
                        With Four_phases(3)
                            Lbl_Phase_4.Text = .SystemCrist
                            ' "#.000" always gives three decimals but drops a zero integer part:
                            ' 5.4309 shows as "5.431", while 0.5 shows as ".500".
                            Lbl_a_4.Text = .latt_a.ToString("#.000")
                            Lbl_b_4.Text = .Latt_b.ToString("#.000")
                            Lbl_c_4.Text = .latt_c.ToString("#.000")
                            ' Angles use two decimals, so 90 shows as "90.00".
                            Lbl_al_4.Text = .latt_al.ToString("#.00")
                            Lbl_be_4.Text = .latt_be.ToString("#.00")
                            Lbl_ga_4.Text = .latt_ga.ToString("#.00")
                        End With
                    End If

3:                  With Four_phases(2)
                        Lbl_Phase_3.Text = .SystemCrist
                        Lbl_a_3.Text = .latt_a.ToString("#.000")
                        Lbl_b_3.Text = .Latt_b.ToString("#.000")
                        Lbl_c_3.Text = .latt_c.ToString("#.000")
                        Lbl_al_3.Text = .latt_al.ToString("#.00")
                        Lbl_be_3.Text = .latt_be.ToString("#.00")
                        Lbl_ga_3.Text = .latt_ga.ToString("#.00")
                    End With
                End If

2:              With Four_phases(1)
                    Lbl_Phase_2.Text = .SystemCrist
                    Lbl_a_2.Text = .latt_a.ToString("#.000")
                    Lbl_b_2.Text = .Latt_b.ToString("#.000")
                    Lbl_c_2.Text = .latt_c.ToString("#.000")
                    Lbl_al_2.Text = .latt_al.ToString("#.00")
                    Lbl_be_2.Text = .latt_be.ToString("#.00")
                    Lbl_ga_2.Text = .latt_ga.ToString("#.00")
                End With
            End If

1:          With Four_phases(0)
                ' Phase 1 is always filled, whatever the spinner value.
                Lbl_Phase_1.Text = .SystemCrist
                Lbl_a_1.Text = .latt_a.ToString("#.000")
                Lbl_b_1.Text = .Latt_b.ToString("#.000")
                Lbl_c_1.Text = .latt_c.ToString("#.000")
                Lbl_al_1.Text = .latt_al.ToString("#.00")
                Lbl_be_1.Text = .latt_be.ToString("#.00")
                Lbl_ga_1.Text = .latt_ga.ToString("#.00")
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds Le_Profile.les_Phases from Four_phases using the same nested count test as
    ''' Rempli_Label_Phase, so the profile holds exactly the phases whose labels are filled.
    ''' </summary>
    Private Sub Read_Structure(ByRef Le_Profile As PROF)

        With Le_Profile
            ' Clearing first stops phases from an earlier call from piling up in the list.
            .les_Phases.Clear()
            ' Phases are added from the highest down. With a count of 3, the list becomes
            ' Four_phases(2), Four_phases(1), Four_phases(0), so list index 0 holds the last phase
            ' and not phase 1.
            If NUD_nbphase_prof.Value <> 1 Then 'Manage also the case of only one or more phases
                If NUD_nbphase_prof.Value <> 2 Then
                    If NUD_nbphase_prof.Value <> 3 Then
                        .les_Phases.Add(Four_phases(3))
                    End If
                    .les_Phases.Add(Four_phases(2))
                End If
                .les_Phases.Add(Four_phases(1))
            End If
            .les_Phases.Add(Four_phases(0))
            ' Nb_Phases is taken from the list after it is built, so it is 1 to 4 and always
            ' equals les_Phases.Count.
            .Nb_Phases = .les_Phases.Count
        End With

    End Sub


    ''' <summary>
    ''' Returns the instrument area to its unselected state before an instrument handler applies its
    ''' own settings. Panel_Option_Pulstec is not touched here, so each handler sets it itself.
    ''' </summary>
    Private Sub backbtn()
        ' Set initial values 

        Panel_load_file_xray.Visible = False
        ' Hides the structure and loaded-data panels so that nothing from the previous instrument
        ' stays on screen.
        Panel_structure.Visible = False
        Panel_xray_loaded.Visible = False

        ' Gives all thirteen instrument buttons the neutral background, so only the button clicked
        ' afterwards appears highlighted.
        btn_SELBEVEL.BackColor = Color.WhiteSmoke
        btn_RIGAKU.BackColor = Color.WhiteSmoke
        btn_ResMat.BackColor = Color.WhiteSmoke
        btn_LABOTEX.BackColor = Color.WhiteSmoke
        btn_BRUKER.BackColor = Color.WhiteSmoke
        btn_Pana.BackColor = Color.WhiteSmoke
        btn_SEIFERT.BackColor = Color.WhiteSmoke
        btn_phikhi.BackColor = Color.WhiteSmoke
        btn_profiles.BackColor = Color.WhiteSmoke
        btn_2D.BackColor = Color.WhiteSmoke
        btn_SYNC.BackColor = Color.WhiteSmoke
        btn_KU_Velvitec.BackColor = Color.WhiteSmoke
        Btn_PulseTec.BackColor = Color.WhiteSmoke

        ' Restores the common border color (ARGB 255, 93, 112, 130) that the selected button
        ' replaces with GhostWhite.
        btn_SELBEVEL.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_RIGAKU.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_ResMat.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_LABOTEX.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_BRUKER.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_Pana.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_SEIFERT.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_phikhi.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_profiles.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_2D.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_SYNC.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_KU_Velvitec.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Btn_PulseTec.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)

        ' The string "1" is implicitly converted to the integer border size 1.
        btn_SELBEVEL.FlatAppearance.BorderSize = "1"
        btn_RIGAKU.FlatAppearance.BorderSize = "1"
        btn_ResMat.FlatAppearance.BorderSize = "1"
        btn_LABOTEX.FlatAppearance.BorderSize = "1"
        btn_BRUKER.FlatAppearance.BorderSize = "1"
        btn_Pana.FlatAppearance.BorderSize = "1"
        btn_SEIFERT.FlatAppearance.BorderSize = "1"
        btn_phikhi.FlatAppearance.BorderSize = "1"
        btn_profiles.FlatAppearance.BorderSize = "1"
        btn_2D.FlatAppearance.BorderSize = "1"

        btn_SYNC.FlatAppearance.BorderSize = "1"
        btn_KU_Velvitec.FlatAppearance.BorderSize = "1"
        Btn_PulseTec.FlatAppearance.BorderSize = "1"

        ' An empty letype means that no instrument is selected until a handler sets one.
        letype = ""
        CB_filetypePF.Visible = False
        btn_load_data_file.Visible = False
        lbl_PF.Visible = False

        ' The handlers only ever Add file types, so without this Clear the list would grow by one
        ' set of types on every button click.
        CB_filetypePF.Items.Clear()


    End Sub

    ''' <summary>
    ''' Selects this instrument. backbtn runs first so that the highlight, letype and file-type list
    ''' set below are not overwritten, and the form is resized to show the load panel.
    ''' </summary>
    Private Sub btn_SELBEVEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SELBEVEL.Click

        backbtn()
        Me.Height = 423
        Panel_Option_Pulstec.Visible = False
        Panel_structure.Visible = True
        btn_SELBEVEL.FlatAppearance.BorderColor = Color.GhostWhite
        btn_SELBEVEL.FlatAppearance.BorderSize = "1"
        btn_SELBEVEL.BackColor = Color.GreenYellow
        letype = "SELBEVEL"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True


        ' Two placeholder items are added and then replaced by index with the extension strings,
        ' giving the list "DT2" and "DAT" with "DT2" preselected.
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Add(1)
        CB_filetypePF.Items.Item(0) = "DT2"
        CB_filetypePF.Items.Item(1) = "DAT"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items.Item(0)

        ' With "DT2" selected, SelectedEXT becomes "*.DT2" and the filter becomes "*.DT2|*.DT2",
        ' where the same text serves as the description and the pattern.
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogPROF.Filter = SelectedEXT & "|" & SelectedEXT
        ' A width of 802 and a height of 423 are the form size used while an instrument is
        ' selected.
        Me.Width = 802
        Panel_load_file_xray.Visible = True
    End Sub

    ''' <summary>
    ''' Follows the same selection sequence with a single "RAS" file type.
    ''' </summary>
    Private Sub btn_RIGAKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RIGAKU.Click
        backbtn()
        Me.Height = 423
        Panel_Option_Pulstec.Visible = False
        Panel_structure.Visible = True
        btn_RIGAKU.FlatAppearance.BorderColor = Color.GhostWhite
        btn_RIGAKU.FlatAppearance.BorderSize = "1"
        btn_RIGAKU.BackColor = Color.GreenYellow
        letype = "RIGAKU"
        panaflag = 1
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True


        ' One item makes the filter "*.RAS|*.RAS".
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Item(0) = "RAS"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items.Item(0)
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogPROF.Filter = SelectedEXT & "|" & SelectedEXT
        panaflag = 3

        Me.Width = 802
        ' Of the handlers shown, this is the only one that clears phikhiflag.
        phikhiflag = False

        Panel_load_file_xray.Visible = True
    End Sub

    ''' <summary>
    ''' Follows the same selection sequence with a single "RAW" file type.
    ''' </summary>
    Private Sub btn_BRUKER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BRUKER.Click
        backbtn()
        Me.Height = 423
        Panel_Option_Pulstec.Visible = False
        Panel_structure.Visible = True
        btn_BRUKER.FlatAppearance.BorderColor = Color.GhostWhite
        btn_BRUKER.FlatAppearance.BorderSize = "1"
        btn_BRUKER.BackColor = Color.GreenYellow
        letype = "BRUKER"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True


        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Item(0) = "RAW"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items.Item(0)

        ' The result is the filter "*.RAW|*.RAW".
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogPROF.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 802
        Panel_load_file_xray.Visible = True
    End Sub

    'Pulstec
    Private Sub Btn_PulseTec_Click(sender As Object, e As EventArgs) Handles Btn_PulseTec.Click
        ' Of the shown handlers, this is the only one that makes the extra options panel visible,
        ' since backbtn leaves that panel untouched.
        backbtn()
        Me.Height = 423
        Panel_Option_Pulstec.Visible = True

        Panel_structure.Visible = True
        Btn_PulseTec.FlatAppearance.BorderColor = Color.GhostWhite
        Btn_PulseTec.FlatAppearance.BorderSize = "1"
        Btn_PulseTec.BackColor = Color.GreenYellow


        letype = "PULSETEC"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True


        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Add(1)
        CB_filetypePF.Items.Add(2)
        CB_filetypePF.Items.Add(3)
        CB_filetypePF.Items.Item(0) = "CSV"
        CB_filetypePF.Items.Item(1) = "ASTS"
        CB_filetypePF.Items.Item(2) = "MES"
        CB_filetypePF.Items.Item(3) = "ASCD"
        ' Four types are offered, but the item at index 1 is preselected, so the initial filter is
        ' "*.ASTS|*.ASTS" and not CSV.
        CB_filetypePF.SelectedItem = CB_filetypePF.Items.Item(1)

        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogPROF.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 802
        Panel_load_file_xray.Visible = True
    End Sub

    ''' <summary>
    ''' Shows an information dialog from the project's own MessageBox form class and does not call
    ''' backbtn, so the current instrument selection, panels and letype stay as they were.
    ''' </summary>
    Private Sub btn_ResMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ResMat.Click
        Dim result1 As DialogResult
        Dim bool1 As Boolean = False
        Dim bool2 As Boolean = False

        ' The two Boolean arguments are passed as False.
        result1 = New MessageBox("This file format is not yet available.", bool1, bool2, "info").ShowDialog

        If result1 = Windows.Forms.DialogResult.Yes Then

        ElseIf result1 = Windows.Forms.DialogResult.No Then

        End If

    End Sub

    ''' <summary>
    ''' Follows the same selection sequence with a single "XRDML" file type.
    ''' </summary>
    Private Sub btn_Pana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Pana.Click
        backbtn()
        Me.Height = 423
        Panel_Option_Pulstec.Visible = False

        Panel_structure.Visible = True
        btn_Pana.FlatAppearance.BorderColor = Color.GhostWhite
        btn_Pana.FlatAppearance.BorderSize = "1"

        btn_Pana.BackColor = Color.GreenYellow
        letype = "PANALYTICAL"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True


        ' The filter becomes "*.XRDML|*.XRDML".
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Item(0) = "XRDML"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items.Item(0)
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogPROF.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 802

        Panel_load_file_xray.Visible = True
    End Sub

    ''' <summary>
    ''' Follows the same selection sequence with a single "CHI" file type, and sets letype to
    ''' "SYNC_DESY".
    ''' </summary>
    Private Sub btn_SYNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SYNC.Click
        backbtn()
        Me.Height = 423
        Panel_Option_Pulstec.Visible = False
        Panel_structure.Visible = True
        btn_SYNC.FlatAppearance.BorderColor = Color.GhostWhite
        btn_SYNC.FlatAppearance.BorderSize = "1"
        btn_SYNC.BackColor = Color.GreenYellow
        letype = "SYNC_DESY"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True


        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Item(0) = "CHI"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items.Item(0)
        ' SelectedEXT becomes "*.CHI", and the dialog filter is built from it.
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogPROF.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 802
        Panel_load_file_xray.Visible = True
    End Sub

End Class

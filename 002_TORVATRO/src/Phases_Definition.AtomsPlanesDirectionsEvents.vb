' Handles the events of the phase-definition form: editing the atom-position grid, copying the
' form into la_phase_courante, redrawing the 3D lattice view and recording that view as a video.
' Nearly every display control (colours, transparencies, sizes, Miller indices, family options,
' draw quality) just calls sequenceplot, so the scene is rebuilt from the current control values
' after each change. Grid edits and space-group changes are passed to Check_DGW_Changes or
' Relit_Param only while Enable_DGW is true. The apply button writes all fields and atom rows into
' la_phase_courante before closing. The video button steps the rotation and zoom trackbars frame
' by frame and captures each rendered frame into a file.
Imports System.IO
Imports System.Windows.Media.Media3D
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports System.Windows.Media.Imaging
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Math
Imports Accord.Video.FFMPEG
Imports <xmlns:ns="TORVATRO.xsd">

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form


    Private Sub CmB_Space_Group_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmB_Space_Group.SelectedIndexChanged
        ' Re-reads the parameters for the new space group, but only while Enable_DGW is set, so
        ' changes made while it is false are ignored.
        If Enable_DGW Then Relit_Param()
    End Sub

    Private Sub Btn_Clear_List_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Clear_List.Click
        ' Removes every atom row at once; nothing in la_phase_courante changes until Apply is
        ' pressed.
        Me.DGW_Atom_Positions.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Appends one empty atom row whose combo-box cells are filled from the current space group and
    ''' the periodic table.
    ''' </summary>
    Private Sub Btn_Add_Atom_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Add_Atom.Click
        Dim val_m_l_cbox As DataGridViewComboBoxCell
        Dim val_Atome_cbox As DataGridViewComboBoxCell
        Dim val_couleur As DataGridViewButtonCell
        Dim i As Integer
        Dim ind_ligne As Integer
        ' The new row's index equals the row count before the grid grows, e.g. 3 existing rows
        ' give index 3.
        ind_ligne = Me.DGW_Atom_Positions.RowCount
        Me.DGW_Atom_Positions.RowCount = Me.DGW_Atom_Positions.RowCount + 1
        val_m_l_cbox = New DataGridViewComboBoxCell()
        val_m_l_cbox.FlatStyle = FlatStyle.Flat

        ' Le_Wyck is indexed by space-group number minus one; each entry becomes multiplicity
        ' followed by letter, e.g. 4 and "a" give "4a", the form that btn_apply_Click later splits
        ' apart.
        For i = 0 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Nb_Wyck - 1
            val_m_l_cbox.Items.Add(Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(i).ToString + Le_Wyck(la_phase_courante.Spatial_Grp - 1).letter(i))
        Next
        val_Atome_cbox = New DataGridViewComboBoxCell()
        val_Atome_cbox.FlatStyle = FlatStyle.Flat
        For i = 0 To Tableau_periodique.les_atomes.Count - 1
            val_Atome_cbox.Items.Add(Tableau_periodique.les_atomes(i).Symbol)
        Next
        val_couleur = New DataGridViewButtonCell()
        val_couleur.FlatStyle = FlatStyle.Flat
        ' Column layout used here and in btn_apply_Click: 0 row number, 1 element symbol, 2 name,
        ' 3 Wyckoff position, 4 to 6 x/y/z, 7 occupancy, 8 colour button. Each row gets its own
        ' clone so the template cells are not shared between rows.
        Me.DGW_Atom_Positions.Item(1, ind_ligne) = CType(val_Atome_cbox.Clone, DataGridViewCell)
        Me.DGW_Atom_Positions.Item(3, ind_ligne) = CType(val_m_l_cbox.Clone, DataGridViewCell)
        Me.DGW_Atom_Positions.Item(8, ind_ligne) = CType(val_couleur.Clone, DataGridViewCell)
        ' The displayed row number is 1-based, so the fourth row shows 4.
        Me.DGW_Atom_Positions.Rows(ind_ligne).Cells(0).Value = ind_ligne + 1

        ' The first seven rows get distinct default colours (orange, yellow, magenta, cyan, red,
        ' blue, green); every later row gets DodgerBlue. The colour is stored in the cell style,
        ' which is where btn_apply_Click reads it.
        Select Case ind_ligne
            Case "0"
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.Orange
            Case "1"
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.Yellow
            Case "2"
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.Magenta
            Case "3"
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.Cyan
            Case "4"
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.Red
            Case "5"
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.Blue
            Case "6"
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.Green
            Case Else
                DGW_Atom_Positions.Rows(ind_ligne).Cells(8).Style.BackColor = Color.DodgerBlue
        End Select

    End Sub

    ''' <summary>
    ''' Removes only the last row, not the selected one, and does nothing on an empty grid.
    ''' </summary>
    Private Sub Btn_Del_Atom_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Del_Atom.Click
        If Me.DGW_Atom_Positions.RowCount > 0 Then
            Me.DGW_Atom_Positions.RowCount = Me.DGW_Atom_Positions.RowCount - 1
        End If
    End Sub

    ''' <summary>
    ''' Copies the whole form into la_phase_courante and closes the form; any conversion or
    ''' missing-selection exception jumps to the Catch block, so the form stays open and the phase
    ''' may be left partly updated.
    ''' </summary>
    Private Sub btn_apply_Click(sender As System.Object, e As System.EventArgs) Handles btn_apply.Click
        Dim i As Integer
        Dim occ As String
        Dim l As Integer

        Try
            ' Names longer than 30 characters keep only their first 29 characters, e.g. a
            ' 35-character name becomes 29 characters before trimming; a name of exactly 30 is
            ' kept whole.
            If Me.TB_phasename.Text.Length > 30 Then
                la_phase_courante.Nom = Trim(Me.TB_phasename.Text.Substring(0, 29))
            Else
                la_phase_courante.Nom = Trim(TB_phasename.Text)
            End If
            la_phase_courante.SystemCrist = Me.CmB_System_Crystal.SelectedItem.ToString
            Dim tes() As String
            ' The space-group number is the text before the first colon of the selected item, e.g.
            ' an item "12:..." gives 12; a missing selection throws here and lands in the Catch.
            tes = CmB_Space_Group.SelectedItem.Split(New Char() {":"c}, StringSplitOptions.RemoveEmptyEntries)
            la_phase_courante.Spatial_Grp = CInt(tes(0))
            ' CSng parses with the current culture, so the decimal separator must match the system
            ' settings.
            la_phase_courante.latt_a = CSng(Me.TB_a.Text)
            la_phase_courante.Latt_b = CSng(Me.TB_b.Text)
            la_phase_courante.latt_c = CSng(Me.TB_c.Text)
            la_phase_courante.latt_al = CSng(Me.TB_al.Text)
            la_phase_courante.latt_be = CSng(Me.TB_be.Text)
            la_phase_courante.latt_ga = CSng(Me.TB_ga.Text)

            la_phase_courante.couleur = Me.Btn_Couleur.BackColor

            la_phase_courante.NbAtome = CInt(Me.DGW_Atom_Positions.RowCount)
            ' flag_pos_atom is 1 only when the grid has at least one row; with no rows the atom
            ' arrays are left untouched.
            la_phase_courante.flag_pos_atom = 0
            If la_phase_courante.NbAtome > 0 Then
                la_phase_courante.flag_pos_atom = 1

                ' All per-atom arrays are resized to the same length NbAtome so index i refers to
                ' the same grid row in each.
                ReDim la_phase_courante.symbol(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.NomAtome(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.wyckoff_multi(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.wyckoff_letter(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.Occupancy(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.Coord_X(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.Coord_Y(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.Coord_Z(la_phase_courante.NbAtome - 1)
                ReDim la_phase_courante.atome_couleur(la_phase_courante.NbAtome - 1)
                For i = 0 To la_phase_courante.NbAtome - 1
                    la_phase_courante.symbol(i) = CStr(Me.DGW_Atom_Positions.Rows(i).Cells(1).Value)
                    ' Names longer than 10 characters are cut to their first 9, e.g. 12 characters
                    ' become 9. An empty name cell has a Nothing value, so ToString throws and the
                    ' Catch runs.
                    If Me.DGW_Atom_Positions.Rows(i).Cells(2).Value.ToString.Length > 10 Then
                        la_phase_courante.NomAtome(i) = Trim(Me.DGW_Atom_Positions.Rows(i).Cells(2).Value.ToString.Substring(0, 9))
                    Else
                        la_phase_courante.NomAtome(i) = Trim(Me.DGW_Atom_Positions.Rows(i).Cells(2).Value.ToString)
                    End If

                    ' Splits the Wyckoff text into its leading digits and the following letter.
                    occ = CStr(Me.DGW_Atom_Positions.Rows(i).Cells(3).Value)
                    Dim char_occ As Integer = Len(occ)
                    ' Stops at the first non-digit; e.g. "24d" leaves l = 3, giving multiplicity
                    ' 24 and letter "d". If every character is a digit, l ends at length + 1 and
                    ' the letter becomes an empty string.
                    For l = 1 To char_occ
                        If (Asc(Mid(occ, l, 1)) < Asc("0")) Or (Asc(Mid(occ, l, 1)) > Asc("9")) Then
                            Exit For
                        End If
                    Next
                    ' An empty Wyckoff cell leaves l = 1, so CInt of an empty string throws and
                    ' the Catch runs.
                    la_phase_courante.wyckoff_multi(i) = CInt(Strings.Left(occ, l - 1))
                    la_phase_courante.wyckoff_letter(i) = Mid(occ, l, 1)

                    la_phase_courante.Coord_X(i) = CSng(Me.DGW_Atom_Positions.Rows(i).Cells(4).Value)
                    la_phase_courante.Coord_Y(i) = CSng(Me.DGW_Atom_Positions.Rows(i).Cells(5).Value)
                    la_phase_courante.Coord_Z(i) = CSng(Me.DGW_Atom_Positions.Rows(i).Cells(6).Value)
                    la_phase_courante.Occupancy(i) = CSng(Me.DGW_Atom_Positions.Rows(i).Cells(7).Value)
                    ' The atom colour is read from the cell style set in Btn_Add_Atom_Click, not
                    ' from a cell value.
                    la_phase_courante.atome_couleur(i) = Me.DGW_Atom_Positions.Rows(i).Cells(8).Style.BackColor
                Next
            End If

            Me.Close() ' call the override of close method 
            MyBase.Dispose()

        Catch ex As Exception
            'message box principal
            Dim msg As New MessageBox("Choose a phase", False, False, "info")
            Dim Rt As DialogResult = msg.ShowDialog()
            If Rt = DialogResult.Yes Then
                ' User clicked Yes

            ElseIf Rt = System.Windows.Forms.DialogResult.No Then
                ' User clicked No

            End If
        End Try
    End Sub

    Private Sub Btn_Add_to_List_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Add_to_List.Click
        ' Saves the phase through Save_to_Phase using the file name held in Nom_Fich_Phase.
        Save_to_Phase(Nom_Fich_Phase)
    End Sub

    Private Sub btn_color_planes_Click(sender As System.Object, e As System.EventArgs) Handles btn_color_planes.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub 'affichage feuille
        ' lacouleur is shared by the plane and direction buttons and holds whichever colour was
        ' chosen last.
        lacouleur = System.Windows.Media.Color.FromArgb(ColorDialog1.Color.A, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
        btn_color_planes.BackColor = ColorDialog1.Color         'colorie couleur
        sequenceplot()
    End Sub

    Private Sub btn_color_directions_Click(sender As System.Object, e As System.EventArgs) Handles btn_color_directions.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub 'affichage feuille
        ' Overwrites the same lacouleur as the plane button, so the last colour picked wins for
        ' both.
        lacouleur = System.Windows.Media.Color.FromArgb(ColorDialog1.Color.A, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
        btn_color_directions.BackColor = ColorDialog1.Color         'colorie couleur
        sequenceplot()
    End Sub

    Private Sub CB_show_plan_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_show_plan.CheckedChanged
        ' The plane settings panel is usable only while planes are shown; the scene is redrawn
        ' either way.
        If CB_show_plan.Checked Then
            Panel_planes.Enabled = True
        Else
            Panel_planes.Enabled = False
        End If
        sequenceplot()
    End Sub

    Private Sub CB_show_Direction_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_show_Direction.CheckedChanged
        If CB_show_Direction.Checked Then
            Panel_directions.Enabled = True
        Else
            Panel_directions.Enabled = False
        End If
        sequenceplot()
    End Sub

    ''' <summary>
    ''' One handler serves five controls, all of which only need the scene redrawn.
    ''' </summary>
    Private Sub NUD_planes_transparency_ValueChanged(sender As Object, e As EventArgs) _
            Handles NUD_planes_transparency.ValueChanged, NUD_dir_length.ValueChanged,
            NUD_dir_shift_Z.ValueChanged, NUD_dir_shift_X.ValueChanged, NUD_dir_shift_Y.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_dir_u_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_dir_u.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_plan_k_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_plan_k.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_plan_l_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_plan_l.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_plan_h_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_plan_h.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_dir_v_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_dir_v.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_dir_w_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_dir_w.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_Atom_Transparency_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_Atom_Transparency.ValueChanged
        sequenceplot()
    End Sub

    Private Sub CB_showface_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_showface.CheckedChanged
        sequenceplot()
    End Sub

    Private Sub CB_Maille_Multiple_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_Maille_Multiple.CheckedChanged
        sequenceplot()
    End Sub

    Private Sub NUD_Edges_Size_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_Edges_Size.ValueChanged
        sequenceplot()
    End Sub

    Private Sub NUD_Taille_Atome_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_Taille_Atome.ValueChanged
        sequenceplot()
    End Sub

    Private Sub CmB_Draw_Quality_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmB_Draw_Quality.SelectedIndexChanged
        sequenceplot()
    End Sub

    Private Sub CB_plan_full_family_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_plan_full_family.CheckedChanged
        ' Colouring a family separately makes sense only when the full family is drawn, so that
        ' option is enabled just then.
        If CB_plan_full_family.Checked Then
            CB_plane_family_colored.Enabled = True
        Else
            CB_plane_family_colored.Enabled = False
        End If
        sequenceplot()
    End Sub

    Private Sub CB_dir_full_family_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_dir_full_family.CheckedChanged
        ' Same rule as for planes: the family-colour option is enabled only while the full
        ' direction family is drawn.
        If CB_dir_full_family.Checked Then
            CB_dir_family_colored.Enabled = True
        Else
            CB_dir_family_colored.Enabled = False
        End If
        sequenceplot()
    End Sub

    Private Sub CB_dir_family_colored_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_dir_family_colored.CheckedChanged
        sequenceplot()
    End Sub

    Private Sub CB_plane_family_colored_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_plane_family_colored.CheckedChanged
        sequenceplot()
    End Sub

    Private Sub btn_calcul_plans_Click(sender As System.Object, e As System.EventArgs) Handles btn_calcul_plans.Click
        If Me.ActiveControl Is btn_calcul_plans Then    'avoids that the function is executed when user import values in DGW_Atom_Positions
            If Not CmB_Phases_lues.SelectedItem = Nothing Then
                Relit_Param()   'lit parametre
                ' Plane generation always uses these fixed limits: Miller indices up to 5,
                ' d-spacing threshold 0.01 and structure-factor threshold 0.01.
                la_phase_courante.max_indices_reflecteurs = 5
                la_phase_courante.seuil_dhkl = 0.01
                la_phase_courante.seuil_fact_struct = 0.01
                ' les_spaces_groupes is indexed by the space-group number directly, unlike Le_Wyck
                ' above.
                la_phase_courante.Motif = les_spaces_groupes(la_phase_courante.Spatial_Grp).Motif ' on charge le motif de la structure
                ' The plane list is built for the current phase first; Phase_Plan_Param is shown
                ' only afterwards.
                Generation_Plans_Phase_2(la_phase_courante, 5, False)
                Phase_Plan_Param.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records an animation of the lattice view: each frame sets the rotation and zoom trackbars,
    ''' updates the view, captures it and writes it to the chosen file.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As System.Object, e As System.EventArgs) Handles btn_video_maker.Click

        Dim SaveFileDialog_SNAPname As SaveFileDialog
        SaveFileDialog_SNAPname = New SaveFileDialog
        With SaveFileDialog_SNAPname
            .Title = "Save your Movie As...."
            .InitialDirectory = DirName_TORVATRO
            .FileName = "TORVATRO_LATTICE_VIDEO.mp4"
            .Filter = "MPEG4 files (*.mp4)|*.mp4"
            If .ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            If .FileName = String.Empty Then
                Exit Sub
            End If

        End With

        ' Scales the view by quality/2, e.g. quality 2 keeps the size and quality 4 doubles it;
        ' the Finally block divides the size back.
        Me.ElementHost1.Width = Me.ElementHost1.Width * Me.NUD_VIDEO_QUALITY.Value / 2
        Me.ElementHost1.Height = Me.ElementHost1.Height * Me.NUD_VIDEO_QUALITY.Value / 2
        Dim Mon_Elt_X As Integer = Me.ElementHost1.Width
        Dim Mon_Elt_Y As Integer = Me.ElementHost1.Height
        ' Odd dimensions are rounded up to even, e.g. 801 becomes 802, so the writer gets even
        ' frame sizes.
        If (Mon_Elt_X Mod 2) > 0 Then Mon_Elt_X += 1
        If (Mon_Elt_Y Mod 2) > 0 Then Mon_Elt_Y += 1

        Dim VFW As New VideoFileWriter()
        Dim file_name As String = ""
        ' Only "MPEG4" and "H264" open the writer; with any other selection file_name stays empty.
        Select Case CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                file_name = SaveFileDialog_SNAPname.FileName
                VFW.Open(file_name, Mon_Elt_X, Mon_Elt_Y, Me.NUD_video_FPS.Value, VideoCodec.MPEG4)

            Case "H264"
                file_name = SaveFileDialog_SNAPname.FileName
                VFW.Open(file_name, Mon_Elt_X, Mon_Elt_Y, Me.NUD_video_FPS.Value, VideoCodec.H264)
        End Select
        Dim bitmap As New Bitmap(Mon_Elt_X, Mon_Elt_Y, PixelFormat.Format24bppRgb)


        Dim ROT_H_START As Single = Me.NUD_video_ROT_H_START.Value
        Dim ROT_V_START As Single = Me.NUD_video_ROT_V_START.Value
        Dim ZOOM_START As Single = Me.NUD_video_ZOOM_START.Value
        Dim ROT_H_END As Single = Me.NUD_video_ROT_H_END.Value
        Dim ROT_V_END As Single = Me.NUD_video_ROT_V_END.Value
        Dim ZOOM_END As Single = Me.NUD_video_ZOOM_END.Value
        ' Each delta is end minus start and is scaled by the frame fraction t = i / (nb_frames -
        ' 1), which runs from 0 on the first frame to 1 on the last.
        Dim ROT_H_DELTA As Single = CSng(Me.NUD_video_ROT_H_END.Value - Me.NUD_video_ROT_H_START.Value)
        Dim ROT_V_DELTA As Single = CSng(Me.NUD_video_ROT_V_END.Value - Me.NUD_video_ROT_V_START.Value)
        Dim ZOOM_DELTA As Single = CSng(Me.NUD_video_ZOOM_END.Value - Me.NUD_video_ZOOM_START.Value)
        Dim nb_frames As Single = CSng(Me.NUD_video_NBFRAMES.Value)

        Try
        Call debut_PGB("Making Video", 0, 0)
        For i = 0 To nb_frames - 1
            Call active_PGB(i, nb_frames - 1, 0, 0)
            Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                Case "Linear"
                    ' Linear: start + delta * t, clamped to 0..360; e.g. 0 to 90 over 10 frames
                    ' gives 30 at frame 3.
                    Me.TrB_Theta.Value = CInt(Min(Max(ROT_H_START + ROT_H_DELTA * i / (nb_frames - 1), 0), 360))
                Case "Triangle"
                    ' Triangle: the first half climbs at twice the rate and the second half comes
                    ' back, e.g. 0 to 90 over 11 frames gives 90 at frame 5 and 0 again at frame
                    ' 10.
                    If i < nb_frames / 2 Then
                        Me.TrB_Theta.Value = CInt(Min(Max(ROT_H_START + ROT_H_DELTA * i / (nb_frames - 1) * 2, 0), 360))
                    Else
                        Me.TrB_Theta.Value = CInt(Min(Max(ROT_H_START - (ROT_H_DELTA * i / (nb_frames - 1) * 2) + ROT_H_DELTA * 2, 0), 360))
                    End If
                Case "Sinus"
                    ' Sinus: start + sin(2πt) * (end - start) reaches end at a quarter, returns to
                    ' start at the middle, dips to start - delta at three quarters and ends at
                    ' start.
                    Dim it_ As Single = i / (nb_frames - 1) * 2 * Math.PI
                    Dim result_ As Single = ROT_H_START + Math.Sin(it_) * ROT_H_END - Math.Sin(it_) * ROT_H_START
                    ' Horizontal angles outside 0..360 are wrapped by one turn instead of clamped,
                    ' e.g. -30 becomes 330.
                    If (result_ >= 0) And (result_ <= 360) Then
                        Me.TrB_Theta.Value = result_
                    ElseIf result_ > 360 Then
                        Me.TrB_Theta.Value = result_ - 360
                    Else
                        Me.TrB_Theta.Value = 360 + result_
                    End If
                Case "Half Sinus"
                    ' Half sinus uses sin(πt), so the value rises from start to end at mid-video
                    ' and returns to start on the last frame; the result is clamped to 0..360.
                    Dim it_ As Single = i / (nb_frames - 1) * 2 * Math.PI
                    Me.TrB_Theta.Value = Min(Max(ROT_H_START + Math.Sin(it_ / 2) * ROT_H_END - Math.Sin(it_ / 2) * ROT_H_START, 0), 360)
            End Select
            Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                Case "Linear"
                    Me.TrB_Alpha.Value = CInt(Min(Max(ROT_V_START + ROT_V_DELTA * i / (nb_frames - 1), 0), 360))
                Case "Triangle"
                    If i < nb_frames / 2 Then
                        Me.TrB_Alpha.Value = CInt(Min(Max(ROT_V_START + ROT_V_DELTA * i / (nb_frames - 1) * 2, 0), 360))
                    Else
                        Me.TrB_Alpha.Value = CInt(Min(Max(ROT_V_START - (ROT_V_DELTA * i / (nb_frames - 1) * 2) + ROT_V_DELTA * 2, 0), 360))
                    End If
                Case "Sinus"
                    Dim it_ As Single = i / (nb_frames - 1) * 2 * Math.PI
                    Dim result_ As Single = ROT_V_START + Math.Sin(it_) * ROT_V_END - Math.Sin(it_) * ROT_V_START
                    ' TrB_Alpha runs from -89 to 89, so the value is clamped to that range.
                    Me.TrB_Alpha.Value = CInt(Min(Max(result_, Me.TrB_Alpha.Minimum), Me.TrB_Alpha.Maximum))
                Case "Half Sinus"
                    Dim it_ As Single = i / (nb_frames - 1) * 2 * Math.PI
                    Me.TrB_Alpha.Value = CInt(Min(Max(ROT_V_START + Math.Sin(it_ / 2) * ROT_V_END - Math.Sin(it_ / 2) * ROT_V_START, 0), 360))
            End Select
            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                Case "Linear"
                    ' Zoom follows the same four curves as the rotations, but is clamped to
                    ' 0..100.
                    Me.TrB_Zoom.Value = CInt(Min(Max(ZOOM_START + ZOOM_DELTA * i / (nb_frames - 1), 0), 100))
                Case "Triangle"
                    If i < nb_frames / 2 Then
                        Me.TrB_Zoom.Value = CInt(Min(Max(ZOOM_START + ZOOM_DELTA * i / (nb_frames - 1) * 2, 0), 100))
                    Else
                        Me.TrB_Zoom.Value = CInt(Min(Max(ZOOM_START - (ZOOM_DELTA * i / (nb_frames - 1) * 2) + ZOOM_DELTA * 2, 0), 100))
                    End If
                Case "Sinus"
                    Dim it_ As Single = i / (nb_frames - 1) * 2 * Math.PI
                    Me.TrB_Zoom.Value = Min(Max(ZOOM_START + Math.Sin(it_) * ZOOM_END - Math.Sin(it_) * ZOOM_START, 0), 100)
                Case "Half Sinus"
                    Dim it_ As Single = i / (nb_frames - 1) * 2 * Math.PI
                    Me.TrB_Zoom.Value = Min(Max(ZOOM_START + Math.Sin(it_ / 2) * ZOOM_END - Math.Sin(it_ / 2) * ZOOM_START, 0), 100)
            End Select

            ' Applied once all three trackbars hold this frame's values, so the view changes once
            ' per frame.
            Call change_Position()

            ' Lets pending UI updates run before the scene is captured.
            Application.DoEvents()

            Dim vSource As System.Windows.Media.Imaging.RenderTargetBitmap

            ' Renders the WPF control at 96 dpi into a bitmap of the even-rounded size.
            vSource = New RenderTargetBitmap(Mon_Elt_X, Mon_Elt_Y, 96, 96, System.Windows.Media.PixelFormats.[Default])
            vSource.Render(UserControl11)

            ' The frame goes through an in-memory PNG so it can be rebuilt as a
            ' System.Drawing.Bitmap, which is the type VideoFileWriter takes.
            Dim ImageStream As New MemoryStream
            Dim bmp As New PngBitmapEncoder
            bmp.Frames.Add(BitmapFrame.Create(vSource))
            bmp.Save(ImageStream)
            Dim m_savebmp As System.Drawing.Bitmap = New System.Drawing.Bitmap(ImageStream)

            VFW.WriteVideoFrame(m_savebmp)
            ' Each frame's bitmap and stream are released right away, so memory does not grow with
            ' the frame count.
            m_savebmp.Dispose()
            ImageStream.Dispose()
        Next
        Finally
        ' Runs even if a frame fails, so the progress bar is closed, the writer is closed and the
        ' view gets back its original size.
        Call fin_PGB()

        VFW.Close()

        Me.ElementHost1.Width = Me.ElementHost1.Width / Me.NUD_VIDEO_QUALITY.Value * 2
        Me.ElementHost1.Height = Me.ElementHost1.Height / Me.NUD_VIDEO_QUALITY.Value * 2
        End Try

        ' Builds a success message that names the file that was written.
        Dim msg As New MessageBox("The file " + file_name + vbNewLine + " has been created", Nothing, False, "succes")
    End Sub

    Private Sub btn_cancel_exit_Click(sender As System.Object, e As System.EventArgs) Handles btn_cancel_exit.Click
        ' Closes without writing anything to la_phase_courante.
        Me.Close() ' call the override of close method 
        MyBase.Dispose()
    End Sub

    Private Sub DGW_Atom_Positions_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW_Atom_Positions.CellContentClick
        ' Both clicks and value changes in the grid go to Check_DGW_Changes with the cell's row
        ' and column, only while Enable_DGW is true.
        If Enable_DGW Then Check_DGW_Changes(e.RowIndex, e.ColumnIndex)
    End Sub

    Private Sub DGW_Atom_Positions_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW_Atom_Positions.CellValueChanged
        If Enable_DGW Then Check_DGW_Changes(e.RowIndex, e.ColumnIndex)
    End Sub


End Class

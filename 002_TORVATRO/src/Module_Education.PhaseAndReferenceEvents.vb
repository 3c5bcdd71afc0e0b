' Responds to the form's controls by loading the current phase, filling the atom-position grid
' from its Wyckoff data, and refreshing the FDP and IPF drawings, the ODF sections and the 3D
' view. The phase-choice handler calls init_la_phase first, so la_phase_courante is ready for the
' labels, symmetry matrices and grid that follow. Drawing calls sit inside empty Try blocks, so a
' drawing error does not stop a handler. Each of the eight frame buttons sets mat_rot_frame from a
' fixed Euler triple, stores a label in Oper_frame_deriv, and redraws only the FDP projection. The
' orientation-source radio buttons all defer to actualise_panel_orientation.
Imports System.Data.OleDb
Imports TensileTest.Gestion_Capteur

Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Always loads phase number 1. The handler then redraws everything twice: once right after
    ''' init_la_phase, and again after the grid has rewritten fixed coordinates from the Wyckoff
    ''' positions.
    ''' </summary>
    Private Sub btn_choose_phase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_choose_phase.Click
        numero_phase_courante = 1
        init_la_phase(1)
        Dim spg As Space_groupe
        ' This first pass is the only one that sets init_ODF_flag and rebuilds the ODF sections.
        ' Any exception is swallowed, so the labels and grid below are still filled if a drawing
        ' fails.
        Try
            FROM_EULER()
            redraw_FDP_axes()
            redraw_FDP_proj()
            redraw_IPF_axes()
            redraw_IPF_proj()
            init_ODF_flag = True
            Make_odf_section()
            Trace_Euler_Sections("Repere")
            Trace_Euler_Sections("Projection")
            Module_Education_3Dview.sequenceplot()
            ' The NUD controls hold degrees and change_Orientation takes radians, so each value is
            ' multiplied by π/180. For example, 90 becomes about 1.5708. The second triple comes
            ' from the _2 controls.
            Module_Education_3Dview.change_Orientation(Convert.ToDouble(NUD_phi1.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi0.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, Convert.ToDouble(NUD_phi1_2.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi0_2.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi2_2.Value) * Math.PI / 180)
        Catch ex As Exception

        End Try
        lbl_phase_name.Text = la_phase_courante.Nom
        lbl_system.Text = la_phase_courante.SystemCrist
        lbl_phase_a.Text = la_phase_courante.latt_a.ToString
        lbl_phase_b.Text = la_phase_courante.Latt_b.ToString
        lbl_phase_c.Text = la_phase_courante.latt_c.ToString
        lbl_phase_al.Text = la_phase_courante.latt_al.ToString
        lbl_phase_be.Text = la_phase_courante.latt_be.ToString
        lbl_phase_ga.Text = la_phase_courante.latt_ga.ToString
        lbl_phase_spg.Text = la_phase_courante.Spatial_Grp.ToString
        ' Resizes LesMatSyms to a single slot and stores one symmetry table computed for the
        ' phase. nb_sym is read from that table's row count.
        ReDim la_phase_courante.LesMatSyms(0)
        la_phase_courante.LesMatSyms(0) = matrices_de_sym(la_phase_courante)

        Dim nb_sym = la_phase_courante.LesMatSyms(0).Rows.Count
        If la_phase_courante.SystemCrist = "Hexagonal" Then
            Panel_Texture_Hexa_Conv.Enabled = True
            CB_Maille_Multiple.Checked = True
        End If

        ' Spatial_Grp is 1-based, so group 1 reads index 0. A value of 0, or one beyond the table,
        ' throws here, outside any Try.
        spg = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1)
        la_phase_courante.SystemCrist = spg.Reseau
        la_phase_courante.Groupe_Ponc2 = spg.Groupe_Ponc2
        ' By this point SystemCrist comes from spg.Reseau, and three spellings are accepted for
        ' showing the multiple-cell checkbox.
        If la_phase_courante.SystemCrist = "Hexagonal" Or la_phase_courante.SystemCrist = "HEXAGONAL" Or la_phase_courante.SystemCrist = "hexagonal" Then
            CB_Maille_Multiple.Visible = True
        Else
            CB_Maille_Multiple.Visible = False
        End If


        ' The grid is cleared and rebuilt only when the phase has atoms. With NbAtome = 0, the
        ' rows from the previous phase stay on screen.
        If la_phase_courante.NbAtome > 0 Then
            ' Données de la maille

            DGW_Atom_Positions.Rows.Clear()
            DGW_Atom_Positions.RowCount = la_phase_courante.NbAtome

            'On definit une colonne combo box pour le wyckoff
            Dim Column_wyck = New DataGridViewComboBoxCell
            Column_wyck.FlatStyle = FlatStyle.Flat
            For j = 0 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Nb_Wyck - 1
                Column_wyck.Items.Add(Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(j).ToString + Le_Wyck(la_phase_courante.Spatial_Grp - 1).letter(j))
            Next
            'On definit une colonne combo box pour les atomes
            Dim Column_symbol = New DataGridViewComboBoxCell
            Column_symbol.FlatStyle = FlatStyle.Flat
            For j = 0 To Tableau_periodique.les_atomes.Count - 1
                Column_symbol.Items.Add(Tableau_periodique.les_atomes(j).Symbol)
            Next

            'Permet de choisir la couleur
            Dim column_Colors = New DataGridViewButtonCell
            column_Colors.FlatStyle = FlatStyle.Flat

            For i = 0 To la_phase_courante.NbAtome - 1


                '------------------ définit la numéro du type de l'atome  -------------------------
                DGW_Atom_Positions.Rows(i).Cells(0).Value = i + 1

                '------------------ définit le type de l'atome  -------------------------
                DGW_Atom_Positions.Item(1, i) = Column_symbol.Clone
                DGW_Atom_Positions.Rows(i).Cells(1).Value = la_phase_courante.symbol(i)
                DGW_Atom_Positions.Rows(i).Cells(1).Style.BackColor = Color.DodgerBlue

                '------------------ Définit le nom de l'atome  -------------------------
                DGW_Atom_Positions.Rows(i).Cells(2).Value = la_phase_courante.NomAtome(i)
                '------------------ Calcul la conversion Wyckoff note en données maille convetionnel -------------------------
                DGW_Atom_Positions.Item(3, i) = Column_wyck.Clone
                Dim wy = la_phase_courante.wyckoff_multi(i).ToString + la_phase_courante.wyckoff_letter(i)
                DGW_Atom_Positions.Rows(i).Cells(3).Value = wy
                DGW_Atom_Positions.Rows(i).Cells(3).Style.BackColor = Color.DodgerBlue
                ' -1 means no match. The loop does not stop early, so if several sites produce the
                ' same text, the last one wins.
                Dim n As Integer = -1

                For j = 0 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Nb_Wyck - 1
                    If Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(j).ToString + Le_Wyck(la_phase_courante.Spatial_Grp - 1).letter(j) = wy Then
                        n = j
                    End If
                Next


                ' An unknown notation is reported, and the row falls back to the first Wyckoff
                ' site so that the token parsing below still has a position to read.
                If n < 0 Then
                    MsgBox("unknown Wyckoff notation: " + wy)
                    n = 0
                End If
                ' Takes the first equivalent position of the site and splits it on parentheses and
                ' commas. For example, "(x,1/4,z)" yields the tokens "x", "1/4" and "z". At least
                ' three tokens are needed, or the indexing below throws.
                Dim tokens As String() = Le_Wyck(la_phase_courante.Spatial_Grp - 1).Equi(n).Txt(0).Split(New Char() {"("c, ")"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim ReadOnlyX, ReadOnlyY, ReadOnlyZ As Boolean
                Dim xBackcolor, YBackcolor, ZBackcolor As Color
                ' A token containing x, y or z is a free parameter, so the cell stays editable.
                ' Otherwise the site fixes the coordinate, and the token overwrites Coord_X(i). In
                ' the example, X and Z stay free and Y becomes 1/4.
                If InStr(tokens(0), "x") > 0 Or InStr(tokens(0), "y") > 0 Or InStr(tokens(0), "z") > 0 Then
                    ReadOnlyX = False
                    xBackcolor = Color.FromArgb(255, 38, 46, 54)
                Else
                    ReadOnlyX = True
                    la_phase_courante.Coord_X(i) = tokens(0)
                    xBackcolor = Color.GhostWhite
                End If
                If InStr(tokens(1), "x") > 0 Or InStr(tokens(1), "y") > 0 Or InStr(tokens(1), "z") > 0 Then
                    ReadOnlyY = False
                    YBackcolor = Color.FromArgb(255, 38, 46, 54)
                Else
                    ReadOnlyY = True
                    la_phase_courante.Coord_Y(i) = tokens(1)
                    YBackcolor = Color.GhostWhite
                End If
                If InStr(tokens(2), "x") > 0 Or InStr(tokens(2), "y") > 0 Or InStr(tokens(2), "z") > 0 Then
                    ReadOnlyZ = False
                    ZBackcolor = Color.FromArgb(255, 38, 46, 54)
                Else
                    ReadOnlyZ = True
                    la_phase_courante.Coord_Z(i) = tokens(2)
                    ZBackcolor = Color.GhostWhite
                End If

                '------------------ Met en grisé les appliquerles coordonnées que l'on modifie pas  -------------------------
                DGW_Atom_Positions.Rows(i).Cells(4).ReadOnly = True
                DGW_Atom_Positions.Rows(i).Cells(4).Value = la_phase_courante.Coord_X(i)
                DGW_Atom_Positions.Rows(i).Cells(4).ReadOnly = ReadOnlyX
                DGW_Atom_Positions.Rows(i).Cells(4).Style.ForeColor = xBackcolor

                DGW_Atom_Positions.Rows(i).Cells(5).ReadOnly = True
                DGW_Atom_Positions.Rows(i).Cells(5).Value = la_phase_courante.Coord_Y(i)
                DGW_Atom_Positions.Rows(i).Cells(5).ReadOnly = ReadOnlyY
                DGW_Atom_Positions.Rows(i).Cells(5).Style.ForeColor = YBackcolor

                DGW_Atom_Positions.Rows(i).Cells(6).ReadOnly = True
                DGW_Atom_Positions.Rows(i).Cells(6).Value = la_phase_courante.Coord_Z(i)
                DGW_Atom_Positions.Rows(i).Cells(6).ReadOnly = ReadOnlyZ
                DGW_Atom_Positions.Rows(i).Cells(6).Style.ForeColor = ZBackcolor


                '------------------ Définit l'occupation de l'atomes au site  -------------------------
                DGW_Atom_Positions.Rows(i).Cells(7).Value = la_phase_courante.Occupancy(i)

                '------------------ Définit la couleur de l'atome  -------------------------
                DGW_Atom_Positions.Item(8, i) = column_Colors.Clone
                DGW_Atom_Positions.Rows(i).Cells(8).Style.BackColor = la_phase_courante.atome_couleur(i)


            Next
        End If

        ' Second pass, using the coordinates just rewritten from the Wyckoff tokens. The ODF
        ' sections are not rebuilt here.
        Try
            FROM_EULER()
            redraw_FDP_axes()
            redraw_FDP_proj()
            redraw_IPF_axes()
            redraw_IPF_proj()
            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(Convert.ToDouble(NUD_phi1.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi0.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, Convert.ToDouble(NUD_phi1_2.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi0_2.Value) * Math.PI / 180, Convert.ToDouble(NUD_phi2_2.Value) * Math.PI / 180)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub Relit_Param()
    End Sub

    ''' <summary>
    ''' Showing the lattice only changes the FDP projection, so the axes and the IPF drawings are
    ''' left alone.
    ''' </summary>
    Private Sub CB_show_lattice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_show_lattice.CheckedChanged
        Try
            redraw_FDP_proj()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as the lattice toggle: only the FDP projection depends on drawing the faces.
    ''' </summary>
    Private Sub CB_draw_faces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_draw_faces.CheckedChanged
        Try
            redraw_FDP_proj()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switching the projection type changes both figures, so the axes and projections of FDP and
    ''' IPF are all redrawn. CheckedChanged fires for the button that is cleared as well as the one
    ''' that is set, so one switch can redraw twice.
    ''' </summary>
    Private Sub RB_stereo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_stereo.CheckedChanged
        Try

            redraw_FDP_axes()
            redraw_FDP_proj()
            redraw_IPF_axes()
            redraw_IPF_proj()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' One handler serves the nine h, k, l inputs of the three pole figures. Any change redraws
    ''' only the FDP axes and projection.
    ''' </summary>
    Private Sub NUD_PF1_H_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_PF1_H.ValueChanged, NUD_PF1_K.ValueChanged, NUD_PF1_L.ValueChanged, NUD_PF2_H.ValueChanged, NUD_PF2_K.ValueChanged, NUD_PF2_L.ValueChanged, NUD_PF3_H.ValueChanged, NUD_PF3_K.ValueChanged, NUD_PF3_L.ValueChanged
        Try

            redraw_FDP_axes()
            redraw_FDP_proj()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Frame buttons 1–4 keep phi0 = 0 and step phi1 through 0, π/2, π and -π/2. Buttons 5–8 use
    ''' phi0 = π with the same four phi1 values in a different order. phi2 is 0 for every button.
    ''' </summary>
    Private Sub btn_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1_XG_YB_ZS.Click
        ' Resets all eight images to blue before the clicked one turns green, so only one frame
        ' shows as selected.
        frame_in_bleu()
        btn_1_XG_YB_ZS.BackgroundImage = My.Resources._6_XG_YB_ZS_VERT
        Dim phi1, phi0, phi2 As Single
        phi1 = 0
        phi0 = 0
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)

        ' The matrix passes through clean_mat_rot with a tolerance of 0.000001 before use. The
        ' other seven buttons follow the same step.
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "6_XG_YB_ZS"
        redraw_FDP_proj()
    End Sub

    Private Sub btn_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2_XB_YD_ZS.Click
        frame_in_bleu()
        btn_2_XB_YD_ZS.BackgroundImage = My.Resources._5_XB_YD_ZS_VERT
        Dim phi1, phi0, phi2 As Single
        ' Math.PI is a Double, and here it is narrowed to Single when assigned.
        phi1 = Math.PI / 2
        phi0 = 0
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "5_XB_YD_ZS"
        redraw_FDP_proj()
    End Sub

    Private Sub btn_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3_XD_YH_ZS.Click
        frame_in_bleu()
        btn_3_XD_YH_ZS.BackgroundImage = My.Resources._7_XD_YH_ZS_VERT
        Dim phi1, phi0, phi2 As Single
        phi1 = Math.PI
        phi0 = 0
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "7_XD_YH_ZS"
        redraw_FDP_proj()
    End Sub

    Private Sub btn_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4_XH_YG_ZS.Click
        frame_in_bleu()
        btn_4_XH_YG_ZS.BackgroundImage = My.Resources._8_XH_YG_ZS_VERT
        Dim phi1, phi0, phi2 As Single
        phi1 = -Math.PI / 2
        phi0 = 0
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "8_XH_YG_ZS"
        redraw_FDP_proj()
    End Sub

    ''' <summary>
    ''' The image and the Oper_frame_deriv label used here both carry the prefix "2_XB_YD_ZR", which
    ''' differs from the button's own name.
    ''' </summary>
    Private Sub btn_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5_XB_YG_ZR.Click
        frame_in_bleu()
        btn_5_XB_YG_ZR.BackgroundImage = My.Resources._2_XB_YD_ZR_VERT
        Dim phi1, phi0, phi2 As Single
        phi1 = Math.PI / 2
        phi0 = Math.PI
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "2_XB_YD_ZR"
        redraw_FDP_proj()
    End Sub

    Private Sub btn_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6_XD_YB_ZR.Click
        frame_in_bleu()
        btn_6_XD_YB_ZR.BackgroundImage = My.Resources._1_XD_YB_ZR_VERT
        Dim phi1, phi0, phi2 As Single
        phi1 = Math.PI
        phi0 = Math.PI
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "1_XD_YB_ZR"
        redraw_FDP_proj()
    End Sub

    Private Sub btn_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7_XH_YD_ZR.Click
        frame_in_bleu()
        btn_7_XH_YD_ZR.BackgroundImage = My.Resources._3_XH_YD_ZR_VERT
        Dim phi1, phi0, phi2 As Single
        phi1 = -Math.PI / 2
        phi0 = Math.PI
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "3_XH_YD_ZR"
        redraw_FDP_proj()
    End Sub

    Private Sub btn_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8_XG_YH_ZR.Click
        frame_in_bleu()
        btn_8_XG_YH_ZR.BackgroundImage = My.Resources._4_XG_YH_ZR_VERT
        Dim phi1, phi0, phi2 As Single
        phi1 = 0
        phi0 = Math.PI
        phi2 = 0
        mat_rot_frame = EULER1D(phi1, phi0, phi2)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001F)
        Oper_frame_deriv = "4_XG_YH_ZR"
        redraw_FDP_proj()
    End Sub

    ''' <summary>
    ''' Restores the unselected (blue) image on all eight frame buttons. Each frame handler calls
    ''' this before setting its own green image.
    ''' </summary>
    Private Sub frame_in_bleu()
        btn_1_XG_YB_ZS.BackgroundImage = My.Resources._6_XG_YB_ZS_BLEU
        btn_2_XB_YD_ZS.BackgroundImage = My.Resources._5_XB_YD_ZS_BLEU
        btn_3_XD_YH_ZS.BackgroundImage = My.Resources._7_XD_YH_ZS_BLEU
        btn_4_XH_YG_ZS.BackgroundImage = My.Resources._8_XH_YG_ZS_BLEU
        btn_5_XB_YG_ZR.BackgroundImage = My.Resources._2_XB_YD_ZR_BLEU
        btn_6_XD_YB_ZR.BackgroundImage = My.Resources._1_XD_YB_ZR_BLEU
        btn_7_XH_YD_ZR.BackgroundImage = My.Resources._3_XH_YD_ZR_BLEU
        btn_8_XG_YH_ZR.BackgroundImage = My.Resources._4_XG_YH_ZR_BLEU
    End Sub

    ''' <summary>
    ''' Each of the four orientation-source buttons only calls actualise_panel_orientation. Because
    ''' CheckedChanged also fires on the button being cleared, one switch runs it twice.
    ''' </summary>
    Private Sub RB_FROM_EULER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FROM_EULER.CheckedChanged
        actualise_panel_orientation()

    End Sub

    Private Sub RB_FROM_MILLER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FROM_MILLER.CheckedChanged
        actualise_panel_orientation()


    End Sub

    ''' <summary>
    ''' Same deferral as the Euler and Miller sources.
    ''' </summary>
    Private Sub RB_FROM_QUAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FROM_QUAT.CheckedChanged
        actualise_panel_orientation()


    End Sub

    Private Sub RB_FROM_AXISANGLE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FROM_AXISANGLE.CheckedChanged
        actualise_panel_orientation()

    End Sub

End Class

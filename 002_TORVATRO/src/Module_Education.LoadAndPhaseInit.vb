' Sets up the education form when it opens. Loading hides the tab strip and selects the default
' crystal phase. It then sets a base frame rotation and draws the pole figure, inverse pole
' figure, ODF sections and 3D view. init_la_phase runs before any drawing call, filling
' la_phase_courante and its symmetry matrices and reading the space group, Wyckoff and atom
' tables. The debut_PGB progress display opens before these steps and fin_PGB closes it after
' them.
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    Private Sub Module_Education_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        EDUCATION_Miller_indices.Close()
        ' Flat buttons with a fixed 0-by-1 item size shrink the tab headers to almost nothing, so
        ' the tab strip is effectively hidden.
        TabControl_Education.Appearance = TabAppearance.FlatButtons
        TabControl_Education.ItemSize = New Size(0, 1)
        TabControl_Education.SizeMode = TabSizeMode.Fixed


        Btn_menu_Orientations.ForeColor = Color.GreenYellow

        color_bouton_menu(FlowLayoutPanel10, 0)

        debut_PGB("Opening Module", 0, 0)
        init_la_phase(0)
        InitVal_ODF()

        ' Both panels are moved to (0, 323) below, so they share one spot and the checkbox decides
        ' which of them shows.
        If CB_from_disor.Checked = True Then
            Panel_from_disor.Visible = True
            Panel_second_or.Visible = False
        Else
            Panel_second_or.Visible = True
            Panel_from_disor.Visible = False
        End If
        Panel_second_or.Location = New Point(0, 323)
        Panel_from_disor.Location = New Point(0, 323)

        CmB_Draw_Quality.SelectedItem = CmB_Draw_Quality.Items(0)

        frame_in_bleu()
        btn_3_XD_YH_ZS.BackgroundImage = My.Resources._7_XD_YH_ZS_VERT
        Oper_frame_deriv = "7_XD_YH_ZS"


        ' Euler angles (pi, 0, 0) in radians give the starting frame rotation, which is then
        ' passed through clean_mat_rot with a 1e-6 threshold.
        Dim phi1 As Single = Math.PI
        Dim PHI2 As Single = 0
        Dim PHI3 As Single = 0
        mat_rot_frame = EULER1D(phi1, PHI2, PHI3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)

        ' Any exception from the drawing steps is swallowed, so a failure stops the remaining
        ' views from being drawn but fin_PGB still runs.
        Try
            FROM_EULER()
            redraw_FDP_axes()
            redraw_FDP_proj()
            redraw_IPF_axes()
            redraw_IPF_proj()

            ' init_ODF_flag is set to True before Make_odf_section is called.
            init_ODF_flag = True

            Make_odf_section()


            Trace_Euler_Sections("Repere")
            Trace_Euler_Sections("Projection")

            Module_Education_3Dview.sequenceplot()


            ' The spinners hold degrees, and multiplying by pi/180 converts them, e.g. 90 becomes
            ' about 1.5708. The first three angles and the three passed after the phase are
            ' converted the same way.
            Module_Education_3Dview.change_Orientation(Convert.ToDouble(NUD_phi1.Value * Math.PI / 180), Convert.ToDouble(NUD_phi0.Value * Math.PI / 180), Convert.ToDouble(NUD_phi2.Value * Math.PI / 180),
                               la_phase_courante,
                               Convert.ToDouble(NUD_phi1_2.Value * Math.PI / 180), Convert.ToDouble(NUD_phi0_2.Value * Math.PI / 180), Convert.ToDouble(NUD_phi2_2.Value * Math.PI / 180))

        Catch ex As Exception
        End Try


        fin_PGB()

    End Sub



    ''' <summary>
    ''' An init of 0 loads the default phases without asking. Any other value opens phases_test
    ''' modally, and the labels then show whatever la_phase_courante holds.
    ''' </summary>
    Private Sub init_la_phase(init As Integer)

        numero_phase_courante = 1
        If init = 0 Then
            Phases_IO.load_default_phases()
        Else
            phases_test.ShowDialog()
        End If
        lbl_phase_name.Text = la_phase_courante.Nom
        lbl_system.Text = la_phase_courante.SystemCrist
        lbl_phase_a.Text = la_phase_courante.latt_a.ToString
        lbl_phase_b.Text = la_phase_courante.Latt_b.ToString
        lbl_phase_c.Text = la_phase_courante.latt_c.ToString
        lbl_phase_al.Text = la_phase_courante.latt_al.ToString
        lbl_phase_be.Text = la_phase_courante.latt_be.ToString
        lbl_phase_ga.Text = la_phase_courante.latt_ga.ToString
        lbl_phase_spg.Text = la_phase_courante.Spatial_Grp.ToString

        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()

        ' 229 is passed as a literal, independent of la_phase_courante.Spatial_Grp.
        la_phase_courante.rempli_structure_phase_from_space_groupe(229)

        ' LesMatSyms is resized to one element, so its single entry holds the matrices that
        ' matrices_de_sym builds for the current phase.
        ReDim la_phase_courante.LesMatSyms(0)
        la_phase_courante.LesMatSyms(0) = matrices_de_sym(la_phase_courante)

        ReDim la_phase_courante.LesMatSyms(0)
        la_phase_courante.LesMatSyms(0) = matrices_de_sym(la_phase_courante)

        Dim nbre As Integer = la_phase_courante.LesMatSyms(0).Rows.Count

        ' This test matches only the exact spelling "Hexagonal" and runs before SystemCrist is
        ' overwritten from the space group table below.
        If la_phase_courante.SystemCrist = "Hexagonal" Then
            Panel_Texture_Hexa_Conv.Enabled = True
            CB_Maille_Multiple.Checked = True

        End If

        Dim Le_space_group As Space_groupe



        ' Space group numbers start at 1 while les_spaces_groupes is indexed from 0, so group 225
        ' is read from index 224.
        Le_space_group = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1)
        la_phase_courante.SystemCrist = Le_space_group.Reseau

        ' Three spellings are accepted here because SystemCrist now comes from the space group's
        ' Reseau value.
        If la_phase_courante.SystemCrist = "Hexagonal" Or
           la_phase_courante.SystemCrist = "HEXAGONAL" Or
           la_phase_courante.SystemCrist = "hexagonal" Then
            CB_Maille_Multiple.Visible = True
        Else
            CB_Maille_Multiple.Visible = False
        End If

        ' The labels are refreshed after the structure and SystemCrist updates, and the name label
        ' gets a fixed text rather than la_phase_courante.Nom.
        lbl_phase_a.Text = la_phase_courante.latt_a.ToString
        lbl_phase_b.Text = la_phase_courante.Latt_b.ToString
        lbl_phase_c.Text = la_phase_courante.latt_c.ToString
        lbl_phase_al.Text = la_phase_courante.latt_al.ToString
        lbl_phase_be.Text = la_phase_courante.latt_be.ToString
        lbl_phase_ga.Text = la_phase_courante.latt_ga.ToString
        lbl_phase_spg.Text = la_phase_courante.Spatial_Grp.ToString
        lbl_phase_name.Text = "Aluminium"

    End Sub

End Class

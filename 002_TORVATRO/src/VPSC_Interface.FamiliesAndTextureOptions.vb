' Event handlers for the form's slip-system families, menu tabs, pole-figure indices and initial
' texture options. Picking a family fills the plane and direction Miller-index boxes, and the
' remove button undoes the most recently added family across the grid, the counters, the PRM_comp
' arrays and the list view. Paired up-down controls on the experimental and simulation sides copy
' values to each other, and the experimental side redraws the two pole figures. Choosing a phase
' reloads the lattice boxes and the family list, then resets the default pole indices. Exceptions
' in drawing and menu code are caught and dropped, so a failed redraw leaves the previous image.
Imports System.Deployment.Internal.CodeSigning
Imports System.Runtime.InteropServices
Imports LiveCharts
Imports LiveCharts.Wpf
Imports PureHDF
Imports PureHDF.Filters


Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only while at least one family exists (nbcomp &gt; 0), and only the family added last
    ''' can be removed.
    ''' </summary>
    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click

        ' on enleve la derniere slip system famqu'on avait ajoutee
        If nbcomp > 0 Then
            ' The last family owns the last tab_nb_slip_fam(nbcomp - 1) grid rows, and they are
            ' removed from the end backwards so earlier indices stay valid. For example, with 24
            ' rows and a last family of 12, i runs from 24 down to 13 and removes indices 23
            ' through 12.
            For i = nb_tot_SS_and_TW To nb_tot_SS_and_TW - tab_nb_slip_fam(nbcomp - 1) + 1 Step -1
                Me.DataGridView1.Rows.RemoveAt(i - 1)
            Next
            nb_tot_SS_and_TW -= tab_nb_slip_fam(nbcomp - 1)
            ' The removed rows come off either the twin totals or the slip totals, depending on
            ' whether the family was flagged as twinning. The family count for that kind drops by
            ' one.
            If tab_fam_twin(nbcomp - 1) Then
                nb_tot_TW -= tab_nb_slip_fam(nbcomp - 1)
                nb_tot_Fam_TW = nb_tot_Fam_TW - 1
            Else
                nb_tot_SS -= tab_nb_slip_fam(nbcomp - 1)
                nb_tot_Fam_SS = nb_tot_Fam_SS - 1
            End If

            ' Indices 0 to RowCount - 2 are resized, renumbered and recoloured, so the grid's last
            ' row is left out. Each remaining row gets a new 1-based number and a colour picked
            ' from its position in that range, which spreads the colours again over the shorter
            ' list.
            ReDim Preserve tabcouleur(DataGridView1.RowCount - 2)
            For i_d = 0 To DataGridView1.RowCount - 2
                DataGridView1.Rows.Item(i_d).Cells(0).Value = (i_d + 1).ToString
                tabcouleur(i_d) = jetcolorbarold(0, DataGridView1.RowCount - 2, i_d)
                DataGridView1.Rows(i_d).Cells(1).Style.BackColor = tabcouleur(i_d)
                DataGridView1.Rows(i_d).Cells(1).Style.SelectionBackColor = tabcouleur(i_d)
            Next
            ' Shrinking nbcomp before the ReDim drops the last column of each PRM_comp array. When
            ' nbcomp reaches 0, the upper bound becomes -1 and the arrays are left empty.
            nbcomp -= 1
            ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
            ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
            ReDim Preserve PRM_comp_strength(nbcomp - 1)
            ReDim Preserve PRM_comp_twin(nbcomp - 1)
            ' After the decrement, nbcomp is the index of the old last list view item, so that
            ' item is the one removed.
            Me.ListView1.Items.Remove(Me.ListView1.Items(nbcomp))

        End If
    End Sub


    Private Sub CB_Ideal_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub CB_Families_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Families.SelectedIndexChanged
        ' Twinning is cleared first so that only entries whose label ends in "Twin" leave the box
        ' checked.
        CB_twinning.Checked = False
        ' The item text must match these labels exactly as actualise_list_fam adds them. Any other
        ' value changes no index box. Each case writes the plane indices into h,k,l and the
        ' direction into u,v,w.
        Select Case CB_Families.SelectedItem
            Case "(111)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"

                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "0"
            ' The direction is written with its signs so that it lies in the plane:
            ' (1,1,1)·(1,1,-2) = 1 + 1 - 2 = 0.
            Case "(111)<112>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"

                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-2"

            Case "(100)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "0"

                TB_Mu.Text = "0"
                TB_Mv.Text = "1"
                TB_Mw.Text = "1"

            Case "(110)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "0"

                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "0"

            Case "(110)<100>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "0"

                TB_Mu.Text = "0"
                TB_Mv.Text = "0"
                TB_Mw.Text = "1"

            ' The signs chosen here also give a zero dot product: (1,1,0)·(1,-1,1) = 1 - 1 + 0 =
            ' 0.
            Case "(110)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "0"

                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "1"

            Case "(112)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "2"

                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-1"

            Case "(123)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "2"
                TB_Ml.Text = "3"

                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-1"

            Case "(332)<113>Twin"
                TB_Mh.Text = "3"
                TB_Mk.Text = "3"
                TB_Ml.Text = "-2"

                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "3"
                CB_twinning.Checked = True
            ' Hexagonal labels use dotted notation, but only three numbers go into each set of
            ' boxes. For example, "(00.1)<12.0>" becomes plane 0 0 1 and direction 1 -2 0.
            Case "(00.1)<12.0>"
                TB_Mh.Text = "0"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"

                TB_Mu.Text = "1"
                TB_Mv.Text = "-2"
                TB_Mw.Text = "0"

            Case "(10.0)<12.0>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "0"

                TB_Mu.Text = "-1"
                TB_Mv.Text = "2"
                TB_Mw.Text = "0"

            Case "(10.1)<12.0>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"

                TB_Mu.Text = "-1"
                TB_Mv.Text = "2"
                TB_Mw.Text = "0"


            Case "(10.1)<21.3>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"

                TB_Mu.Text = "2"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"


            Case "(21.2)<21.3>"
                TB_Mh.Text = "2"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "2"

                TB_Mu.Text = "2"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"

            Case "(11.0)<1-1.0>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "0"

                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "0"


            Case "(10.2)<10.1>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "2"

                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-1"
                CB_twinning.Checked = True

            Case "(11.1)<11.6>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"

                TB_Mu.Text = "-1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "6"
                CB_twinning.Checked = True

            Case "(11.2)<11.3>Twin"
                TB_Mh.Text = "-1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "2"

                TB_Mu.Text = "-1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"
                CB_twinning.Checked = True

            Case "(10.1)<10.2>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"

                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-2"
                CB_twinning.Checked = True

            Case "(10.3)<30.2>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "3"

                TB_Mu.Text = "3"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-2"
                CB_twinning.Checked = True

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the family choices for a crystal system string. Only "Cubic" and "Hexagonal" add
    ''' entries, and any other value leaves the combo box empty.
    ''' </summary>
    Private Sub actualise_list_fam(lacristsym As String)
        CB_Families.Items.Clear()
        Select Case lacristsym
            Case "Cubic"
                CB_Families.Items.Add("(111)<110>")
                CB_Families.Items.Add("(111)<112>")
                CB_Families.Items.Add("(100)<110>")
                CB_Families.Items.Add("(110)<110>")
                CB_Families.Items.Add("(110)<100>")
                CB_Families.Items.Add("(110)<111>")
                CB_Families.Items.Add("(112)<111>")
                CB_Families.Items.Add("(123)<111>")
                CB_Families.Items.Add("(332)<113>Twin")
            Case "Hexagonal"
                CB_Families.Items.Add("(00.1)<12.0>")
                CB_Families.Items.Add("(10.0)<12.0>")
                CB_Families.Items.Add("(10.1)<12.0>")
                CB_Families.Items.Add("(10.1)<21.3>")
                CB_Families.Items.Add("(21.2)<21.3>")
                CB_Families.Items.Add("(11.0)<1-1.0>")
                CB_Families.Items.Add("(10.2)<10.1>Twin")
                CB_Families.Items.Add("(11.1)<11.6>Twin")
                CB_Families.Items.Add("(11.2)<11.3>Twin")
                CB_Families.Items.Add("(10.1)<10.2>Twin")
                CB_Families.Items.Add("(10.3)<30.2>Twin")

        End Select
    End Sub


    ''' <summary>
    ''' Shared by both menu buttons. Every button in the panel is first reset to light text with no
    ''' border, then the clicked one is highlighted and the matching tab is selected by the button's
    ''' Name.
    ''' </summary>
    Private Sub Btn_menu_PARAMETRES_Click(sender As Object, e As EventArgs) Handles Btn_menu_PARAMETRES.Click, Btn_menu_RESULTS.Click
        Try
            color_bouton_menu(FlowLayoutPanel10, 0)
            For Each ctl In FlowLayoutPanel10.Controls
                If TypeOf ctl Is Button Then
                    ctl.ForeColor = Color.GhostWhite
                    ctl.FlatAppearance.BorderSize = 0
                End If
            Next
            Dim clicked_button = DirectCast(sender, Button)
            ' FromArgb(255, colour) keeps the button's RGB and forces full opacity. The result is
            ' used as both the text colour and the one-pixel border colour.
            Dim c = Color.FromArgb(255, clicked_button.BackColor)
            clicked_button.ForeColor = c
            clicked_button.FlatAppearance.BorderColor = c
            clicked_button.FlatAppearance.BorderSize = 1

            Select Case clicked_button.Name
                Case "Btn_menu_PARAMETRES"
                    Tab_Control_VPSC.SelectedTab = TP_PARAMETRES
                Case "Btn_menu_RESULTS"
                    Tab_Control_VPSC.SelectedTab = TP_RESULTS
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub VPSC_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        ' Called on every resize of the form so the menu buttons are laid out again for the new
        ' width.
        resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)

    End Sub

    ''' <summary>
    ''' Handles h, k and l together. It redraws first, then copies all three values to the
    ''' simulation controls. NumericUpDown only raises ValueChanged when the value actually changes,
    ''' so the copy back from NUD_sim1_H_ValueChanged stops after one round.
    ''' </summary>
    Private Sub NUD_exp1_h_ValueChanged(sender As Object, e As EventArgs) Handles NUD_exp1_h.ValueChanged, NUD_exp1_k.ValueChanged, NUD_exp1_l.ValueChanged
        Try
            draw_texture_init()
        Catch ex As Exception

        End Try
        ' These copies sit outside the Try, so they still happen when drawing fails.
        NUD_sim1_H.Value = NUD_exp1_h.Value
        NUD_sim1_K.Value = NUD_exp1_k.Value
        NUD_sim1_L.Value = NUD_exp1_l.Value

    End Sub
    ''' <summary>
    ''' Same as the first pole figure, but for the second index set and the NUD_sim2 controls.
    ''' </summary>
    Private Sub NUD_exp2_h_ValueChanged(sender As Object, e As EventArgs) Handles NUD_exp2_h.ValueChanged, NUD_exp2_k.ValueChanged, NUD_exp2_l.ValueChanged
        Try
            draw_texture_init()
        Catch ex As Exception

        End Try
        NUD_sim2_H.Value = NUD_exp2_h.Value
        NUD_sim2_K.Value = NUD_exp2_k.Value
        NUD_sim2_L.Value = NUD_exp2_l.Value

    End Sub

    ''' <summary>
    ''' Redraws both experimental figures with the new last argument. Here phi1 comes from
    ''' lo_ORLI.phi1, while draw_texture_init passes phi1plot.
    ''' </summary>
    Private Sub NUD_oneover_exp_ValueChanged(sender As Object, e As EventArgs) Handles NUD_oneover_exp.ValueChanged
        Try
            update_interface_texture_evolution(0, lo_ORLI.phi1, lo_ORLI.phi0, lo_ORLI.phi2, la_phase_vpsc.latt_a, la_phase_vpsc.latt_b, la_phase_vpsc.latt_c, la_phase_vpsc.latt_al, la_phase_vpsc.latt_be, la_phase_vpsc.latt_ga, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, PB_exp1, False, NUD_exp1_h.Value, NUD_exp1_k.Value, NUD_exp1_l.Value, NUD_oneover_exp.Value)
            update_interface_texture_evolution(0, lo_ORLI.phi1, lo_ORLI.phi0, lo_ORLI.phi2, la_phase_vpsc.latt_a, la_phase_vpsc.latt_b, la_phase_vpsc.latt_c, la_phase_vpsc.latt_al, la_phase_vpsc.latt_be, la_phase_vpsc.latt_ga, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, PB_exp2, False, NUD_exp2_h.Value, NUD_exp2_k.Value, NUD_exp2_l.Value, NUD_oneover_exp.Value)

        Catch ex As Exception

        End Try
        ' Keeps the simulation-side value in step. The reverse handler writes the same value back,
        ' which raises no further event.
        NUD_oneover.Value = NUD_oneover_exp.Value

    End Sub
    ''' <summary>
    ''' Copies the simulation indices to the experimental controls, whose handler then redraws the
    ''' first pair of figures.
    ''' </summary>
    Private Sub NUD_sim1_H_ValueChanged(sender As Object, e As EventArgs) Handles NUD_sim1_H.ValueChanged, NUD_sim1_K.ValueChanged, NUD_sim1_L.ValueChanged
        NUD_exp1_h.Value = NUD_sim1_H.Value
        NUD_exp1_k.Value = NUD_sim1_K.Value
        NUD_exp1_l.Value = NUD_sim1_L.Value
    End Sub

    Private Sub NUD_sim2_H_ValueChanged(sender As Object, e As EventArgs) Handles NUD_sim2_H.ValueChanged, NUD_sim2_K.ValueChanged, NUD_sim2_L.ValueChanged
        NUD_exp2_h.Value = NUD_sim2_H.Value
        NUD_exp2_k.Value = NUD_sim2_K.Value
        NUD_exp2_l.Value = NUD_sim2_L.Value
    End Sub

    ''' <summary>
    ''' Mirrors into NUD_oneover_exp, whose handler redraws the experimental figures.
    ''' </summary>
    Private Sub NUD_oneover_ValueChanged(sender As Object, e As EventArgs) Handles NUD_oneover.ValueChanged
        NUD_oneover_exp.Value = NUD_oneover.Value
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the radio button being unchecked as well as the one being checked,
    ''' so the refresh can run twice per switch. Both runs end in the same state.
    ''' </summary>
    Private Sub RB_Init_Texture_random_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Init_Texture_random.CheckedChanged, RB_Init_Texture_singleOR.CheckedChanged, RB_Init_Texture_Laod.CheckedChanged, RB_stab_rate_of_change.CheckedChanged, RB_stab_stability_param.CheckedChanged
        actualise_options_ini_textures()
    End Sub
    ''' <summary>
    ''' All three option panels are hidden, then each checked choice shows its panel at the same
    ''' size and location, so the panels overlap in one spot. The random and single-orientation
    ''' choices also regenerate the initial texture and redraw it, while loading only shows its
    ''' panel.
    ''' </summary>
    Private Sub actualise_options_ini_textures()
        Panel_random_texture.Visible = False
        Panel_single_orientation_texture.Visible = False
        Panel_load_texture.Visible = False

        If RB_Init_Texture_Laod.Checked Then
            Panel_load_texture.Visible = True
            Panel_load_texture.Size = New Size(374, 59)
            Panel_load_texture.Location = New Point(185, 26)
        End If
        If RB_Init_Texture_random.Checked Then
            Panel_random_texture.Visible = True
            Panel_random_texture.Size = New Size(374, 59)
            Panel_random_texture.Location = New Point(185, 26)
            genere_random_texture()
            draw_texture_init()

        End If
        If RB_Init_Texture_singleOR.Checked Then
            Panel_single_orientation_texture.Visible = True
            Panel_single_orientation_texture.Size = New Size(374, 59)
            Panel_single_orientation_texture.Location = New Point(185, 26)
            genere_singleOR_texture()
            draw_texture_init()

        End If


    End Sub
    ''' <summary>
    ''' Builds a new random texture and redraws the initial pole figures from it.
    ''' </summary>
    Private Sub btn_genare_random_Click(sender As Object, e As EventArgs) Handles btn_genare_random.Click
        genere_random_texture()
        draw_texture_init()

    End Sub
    ''' <summary>
    ''' Draws both experimental pole figures from the current texture and index settings. The same
    ''' Image objects are then assigned to the initial-texture picture boxes, so the two pairs show
    ''' identical images. Any exception leaves the old images in place.
    ''' </summary>
    Private Sub draw_texture_init()
        Try
            update_interface_texture_evolution(0, phi1plot, lo_ORLI.phi0, lo_ORLI.phi2, la_phase_vpsc.latt_a, la_phase_vpsc.latt_b, la_phase_vpsc.latt_c, la_phase_vpsc.latt_al, la_phase_vpsc.latt_be, la_phase_vpsc.latt_ga, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, PB_exp1, False, NUD_exp1_h.Value, NUD_exp1_k.Value, NUD_exp1_l.Value, NUD_oneover_exp.Value)
            update_interface_texture_evolution(0, phi1plot, lo_ORLI.phi0, lo_ORLI.phi2, la_phase_vpsc.latt_a, la_phase_vpsc.latt_b, la_phase_vpsc.latt_c, la_phase_vpsc.latt_al, la_phase_vpsc.latt_be, la_phase_vpsc.latt_ga, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, PB_exp2, False, NUD_exp2_h.Value, NUD_exp2_k.Value, NUD_exp2_l.Value, NUD_oneover_exp.Value)
            PB_ini1.Image = PB_exp1.Image
            PB_ini2.Image = PB_exp2.Image
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Any change to the single orientation angles or to the stability ranges and step regenerates
    ''' the single-orientation texture and redraws it. This does not check which initial-texture
    ''' option is selected, and it makes the initial-texture panel visible.
    ''' </summary>
    Private Sub NUD_phi1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_phi0.ValueChanged, NUD_phi1.ValueChanged, NUD_phi2.ValueChanged, NUD_Stab_Step.ValueChanged, NUD_Stab_phi2_max.ValueChanged, NUD_Stab_phi1_max.ValueChanged, NUD_Stab_phi0_max.ValueChanged, NUD_Stab_phi2_min.ValueChanged, NUD_Stab_phi1_min.ValueChanged, NUD_Stab_phi0_min.ValueChanged
        genere_singleOR_texture()
        draw_texture_init()
        Panel_texture_ini.Visible = True
    End Sub

    ''' <summary>
    ''' Preloads a phase from the phases folder under mypath. If that load fails, a message box is
    ''' shown and the handler goes on.
    ''' </summary>
    Private Sub btn_choose_phase_Click(sender As Object, e As EventArgs) Handles btn_choose_phase.Click
        Try
            la_phase_vpsc = New Structure_Phase
            la_phase_vpsc = Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
        Catch ex As Exception

            Dim messIdChang2 As New MessageBox("Check your phase parameters", True, True, "echec")

            Select Case messIdChang2.ShowDialog()
                Case DialogResult.Yes : Try
                    Catch : End Try
                Case DialogResult.No : Try
                    Catch : End Try
                Case Else
            End Select
        End Try
        ' The modal phase dialog is expected to leave its choice in la_phase_courante, which is
        ' copied into the lattice boxes and becomes la_phase_vpsc.
        My.Forms.phases_test.ShowDialog()
        Try



            TB_a.Text = la_phase_courante.latt_a.ToString
            TB_b.Text = la_phase_courante.latt_b.ToString
            TB_c.Text = la_phase_courante.latt_c.ToString
            TB_al.Text = la_phase_courante.latt_al.ToString
            TB_be.Text = la_phase_courante.latt_be.ToString
            TB_ga.Text = la_phase_courante.latt_ga.ToString
            lbl_phasename.Text = la_phase_courante.nom.ToString
            la_phase_vpsc = la_phase_courante
            ' Other crystal systems only produce a warning. The family list is still rebuilt, and
            ' it comes out empty.
            If la_phase_vpsc.SystemCrist <> "Cubic" And la_phase_vpsc.SystemCrist <> "Hexagonal" Then
                Dim messIdChang As New MessageBox("The actual VPSC version works only for cubic and hexagonal symmetries", True, True, "echec")

                Select Case messIdChang.ShowDialog()
                    Case DialogResult.Yes : Try
                        Catch : End Try
                    Case DialogResult.No : Try
                        Catch : End Try
                    Case Else
                End Select

            End If
            actualise_list_fam(la_phase_vpsc.SystemCrist)
        Catch ex As Exception

        End Try
        ' The label is derived from the lattice text, not from SystemCrist. If the a and c boxes
        ' hold different text it reads Hexagonal, for example a = 2.95 and c = 4.68. Equal text
        ' reads Cubic.
        lbl_systcrist.Text = "Cubic"
        If TB_a.Text <> TB_c.Text Then
            lbl_systcrist.Text = "Hexagonal"
        End If
        ' Sets the default pole figures: (001) and (100) for hexagonal, (111) and (110) for cubic.
        ' Each change raises ValueChanged and redraws the figures.
        If lbl_systcrist.Text = "Hexagonal" Then
            NUD_exp1_h.Value = 0
            NUD_exp2_h.Value = 1
            NUD_exp1_k.Value = 0
            NUD_exp2_k.Value = 0
            NUD_exp1_l.Value = 1
            NUD_exp2_l.Value = 0
        Else
            NUD_exp1_h.Value = 1
            NUD_exp2_h.Value = 1
            NUD_exp1_k.Value = 1
            NUD_exp2_k.Value = 1
            NUD_exp1_l.Value = 1
            NUD_exp2_l.Value = 0
        End If


    End Sub

    ''' <summary>
    ''' Sets a default angular step of 5 and marks the increment control green before updating the
    ''' panels.
    ''' </summary>
    Private Sub RB_lankford_CheckedChanged(sender As Object, e As EventArgs) Handles RB_lankford.CheckedChanged
        NUD_nbincrem.Value = 5
        lbl_nbinc.Text = "Angular Step (0 to 90°)"
        NUD_nbincrem.BackColor = Color.GreenYellow
        lbl_nbinc.ForeColor = Color.GreenYellow

        update_panels()
    End Sub

    ''' <summary>
    ''' Uses the same step and colouring as the Lankford choice, but over 0 to 360 degrees, and it
    ''' does not call update_panels.
    ''' </summary>
    Private Sub RB_yield_surface_CheckedChanged(sender As Object, e As EventArgs) Handles RB_yield_surface.CheckedChanged

        NUD_nbincrem.Value = 5
        lbl_nbinc.Text = "Angular Step (0 to 360°)"
        NUD_nbincrem.BackColor = Color.GreenYellow
        lbl_nbinc.ForeColor = Color.GreenYellow


    End Sub

    ''' <summary>
    ''' Keeps the current increment value and only relabels and recolours the control blue before
    ''' updating the panels.
    ''' </summary>
    Private Sub RB_texture_simulation_CheckedChanged(sender As Object, e As EventArgs) Handles RB_texture_simulation.CheckedChanged
        lbl_nbinc.Text = "Number of increments:"
        NUD_nbincrem.BackColor = Color.DodgerBlue
        lbl_nbinc.ForeColor = Color.DodgerBlue
        update_panels()


    End Sub


End Class

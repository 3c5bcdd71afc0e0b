' Handles the form's user actions for choosing a sample reference frame, editing the reflector
' list and starting the diffraction-condition recalculation. Each frame button stores a rotation
' matrix in mat_rot_frame, built from three Euler angles, and swaps the button images. Like the
' tree's check event and the Calculer button, it then runs read_donnees followed by update_value
' and calculation. read_donnees turns the form's inputs and checked tree nodes into plane arrays,
' expands each plane by every symmetry matrix of the first phase, and sets lbl_sym's colour, which
' callers test before recomputing. Event-driven recomputation waits on active_interface, which
' Load sets only after the first phase is loaded.
Partial Public Class ECCI_Diffraction_Condition
    Inherits System.Windows.Forms.Form



    Private Sub ECCI_Diffraction_Condition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Width = 1234

        Dim s1, s2, s3 As Single
        s1 = Math.PI
        s2 = 0.0!
        s3 = 0.0!

        ' The startup frame uses the angles (PI, 0, 0), the same triple as btn_3, but no button
        ' image is switched to mark it.
        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        la_phase_courante = Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)

        actualise_la_phase()
        ' Set last so that handlers raised while the form is still being filled do not recompute.
        active_interface = True
    End Sub

    Private Sub TreeView_reflectors_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_reflectors.AfterCheck
        If active_interface = True Then
            ' Only an unchecked node's colour changes here; checking the node again leaves its
            ' ForeColor as it was.
            If e.Node.Checked = False Then
                e.Node.ForeColor = Color.GhostWhite
            End If
            Try
                read_donnees()

                ' read_donnees sets GreenYellow unless the lattice gives the symmetry "unknown"
                ' (OrangeRed), so recomputation runs only for a recognised symmetry.
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If

            Catch ex As Exception
                ' Errors from parsing node text or from the calculation are shown here instead of
                ' leaving the event.
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btn_load_phase_Click(sender As Object, e As EventArgs) Handles btn_load_phase.Click
        ' The dialog is modal, so actualise_la_phase runs only after it closes.
        phases_test.ShowDialog()
        actualise_la_phase()
    End Sub

    Private Sub btn_1_Click(sender As Object, e As EventArgs) Handles btn_1_XG_YB_ZS.Click
        ' Resets all eight frame buttons to their _BLEU image before the clicked one is switched
        ' to _VERT; swapping these two lines would leave every button blue.
        frame_in_bleu()
        btn_1_XG_YB_ZS.BackgroundImage = My.Resources._6_XG_YB_ZS_VERT
        Dim s1, s2, s3 As Single
        s1 = 0.0!
        s2 = 0.0!
        s3 = 0.0!

        ' Identity triple (0, 0, 0). The eight buttons differ only in these angles: the first four
        ' use s2 = 0 with s1 of 0, PI/2, PI or -PI/2, and the last four repeat those s1 values
        ' with s2 = PI.
        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        ' btn_ref_PF mirrors the chosen frame by showing the _BLEU image of the clicked button.
        btn_ref_PF.BackgroundImage = My.Resources._6_XG_YB_ZS_BLEU

        ' The matrix is updated even when active_interface is False; only the recomputation waits
        ' for it.
        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    Private Sub btn_2_Click(sender As Object, e As EventArgs) Handles btn_2_XB_YD_ZS.Click
        frame_in_bleu()
        btn_2_XB_YD_ZS.BackgroundImage = My.Resources._5_XB_YD_ZS_VERT


        Dim s1, s2, s3 As Single

        s1 = Math.PI / 2
        s2 = 0.0!
        s3 = 0.0!

        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        btn_ref_PF.BackgroundImage = My.Resources._5_XB_YD_ZS_BLEU
        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btn_3_Click(sender As Object, e As EventArgs) Handles btn_3_XD_YH_ZS.Click
        frame_in_bleu()
        btn_3_XD_YH_ZS.BackgroundImage = My.Resources._7_XD_YH_ZS_VERT

        Dim s1, s2, s3 As Single
        s1 = Math.PI
        s2 = 0.0!
        s3 = 0.0!

        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        btn_ref_PF.BackgroundImage = My.Resources._7_XD_YH_ZS_BLEU

        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btn_4_Click(sender As Object, e As EventArgs) Handles btn_4_XH_YG_ZS.Click
        frame_in_bleu()
        btn_4_XH_YG_ZS.BackgroundImage = My.Resources._8_XH_YG_ZS_VERT
        Dim s1, s2, s3 As Single
        s1 = -Math.PI / 2
        s2 = 0.0!
        s3 = 0.0!

        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        btn_ref_PF.BackgroundImage = My.Resources._8_XH_YG_ZS_BLEU
        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btn_5_Click(sender As Object, e As EventArgs) Handles btn_5_XB_YG_ZR.Click
        frame_in_bleu()
        ' This button uses the _2_XB_YD_ZR images, both here and in frame_in_bleu.
        btn_5_XB_YG_ZR.BackgroundImage = My.Resources._2_XB_YD_ZR_VERT
        Dim s1, s2, s3 As Single
        s1 = Math.PI / 2
        s2 = Math.PI
        s3 = 0.0!

        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        btn_ref_PF.BackgroundImage = My.Resources._2_XB_YD_ZR_BLEU
        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btn_6_Click(sender As Object, e As EventArgs) Handles btn_6_XD_YB_ZR.Click
        frame_in_bleu()
        btn_6_XD_YB_ZR.BackgroundImage = My.Resources._1_XD_YB_ZR_VERT
        Dim s1, s2, s3 As Single
        s1 = Math.PI
        s2 = Math.PI
        s3 = 0.0!

        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        btn_ref_PF.BackgroundImage = My.Resources._1_XD_YB_ZR_BLEU
        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btn_7_Click(sender As Object, e As EventArgs) Handles btn_7_XH_YD_ZR.Click
        frame_in_bleu()
        btn_7_XH_YD_ZR.BackgroundImage = My.Resources._3_XH_YD_ZR_VERT
        Dim s1, s2, s3 As Single
        s1 = -Math.PI / 2
        s2 = Math.PI
        s3 = 0.0!

        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        btn_ref_PF.BackgroundImage = My.Resources._3_XH_YD_ZR_BLEU
        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btn_8_Click(sender As Object, e As EventArgs) Handles btn_8_XG_YH_ZR.Click
        frame_in_bleu()
        btn_8_XG_YH_ZR.BackgroundImage = My.Resources._4_XG_YH_ZR_VERT
        Dim s1, s2, s3 As Single
        s1 = 0.0!
        s2 = Math.PI
        s3 = 0.0!

        mat_rot_frame = EULER1D(s1, s2, s3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001!)
        btn_ref_PF.BackgroundImage = My.Resources._4_XG_YH_ZR_BLEU
        If active_interface = True Then
            Try
                read_donnees()
                'read & check values
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Puts every frame button back to its unselected _BLEU image; each frame handler calls it
    ''' first.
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
#Region "bouton_creation"

    Private Sub btn_add_to_list_Click(sender As Object, e As EventArgs) Handles btn_add_to_list.Click

        Dim fiths As Single
        Dim fithk As Single
        Dim fithl As Single
        ' The node text below shows these raw spinner values, even after the hexagonal conversion
        ' changes the local copies.
        fiths = NUD_H.Value
        fithk = NUD_K.Value
        fithl = NUD_L.Value


        ' LaSym, asy and csy are the values left by the last read_donnees, not the current
        ' spinners. For hexagonal, h becomes (2h+k)/sqrt(3) and l is divided by c/a; e.g. (1 0 0)
        ' gives h = 2/1.732 = 1.155, so d_hkl = a/1.155 = 0.866a.
        If LaSym = "HEXAGONAL" Then
            fiths = (2 * fiths + fithk) / Math.Sqrt(3)
            ccsy = csy / asy
            fithl = fithl / ccsy

        End If
        ' Spacing is a/sqrt(h^2+k^2+l^2); e.g. a = 4 and (2 0 0) give 4/2 = 2.000.
        dhkl = asy / Math.Sqrt(fiths ^ 2 + fithk ^ 2 + fithl ^ 2)

        Dim Struct_Fact As Single
        ' Reflectors added by hand always show and carry a structure factor of 0.
        Struct_Fact = 0

        ' read_donnees splits this text on spaces and other separators and reads tokens 1 to 3 as
        ' h, k, l, so the leading "( " and the spaces between indices must stay; e.g. "( 1 -1 0 )
        ' - ..." gives "(", "1", "-1", "0".
        TreeView_reflectors.Nodes.Add("( " + NUD_H.Value.ToString + " " + NUD_K.Value.ToString + " " + NUD_L.Value.ToString + " )" + " - Struct Fact : " + Struct_Fact.ToString("#0.000") + " - d_hkl : " + dhkl.ToString("#0.000"))
        ' A Tag that is not Nothing tells read_donnees to take d_hkl from here instead of from a
        ' phase family.
        TreeView_reflectors.Nodes(TreeView_reflectors.Nodes.Count - 1).Tag = dhkl
        ' Setting Checked raises AfterCheck, which recomputes when active_interface is True.
        TreeView_reflectors.Nodes(TreeView_reflectors.Nodes.Count - 1).Checked = True
    End Sub

#End Region

    ''' <summary>
    ''' Runs the same sequence as the other handlers, but without the active_interface gate or a
    ''' Try, so a parsing error leaves this handler.
    ''' </summary>
    Private Sub Calculer_Click(sender As Object, e As EventArgs) Handles Calculer.Click
        read_donnees()
        If lbl_sym.ForeColor = Color.GreenYellow Then
            update_value()
            calculation()
        End If
    End Sub

    ''' <summary>
    ''' Gathers the inputs for calculation: angles, checked reflectors and their symmetry
    ''' equivalents, voltage and lattice. It then detects the symmetry and flags it in lbl_sym.
    ''' </summary>
    Private Sub read_donnees()

        ' Angles are read in degrees and stay in degrees until the conversion further down.
        tini = NUD_tilt_ini.Value
        rini = NUD_rot_ini.Value
        phi1 = NUD_phi1.Value
        phi = NUD_phi0.Value
        phi2 = NUD_phi2.Value
        ' The plane arrays grow by one slot per checked node through ReDim Preserve.
        nbplan_to_plot = 0

        For Each tn As Object In TreeView_reflectors.Nodes

            If tn.checked = True Then
                nbplan_to_plot += 1
                ReDim Preserve plan_h(nbplan_to_plot - 1)
                ReDim Preserve plan_k(nbplan_to_plot - 1)
                ReDim Preserve plan_l(nbplan_to_plot - 1)
                ReDim Preserve plan_dhkl(nbplan_to_plot - 1)
                ReDim Preserve plan_Fact_Struct(nbplan_to_plot - 1)

                Dim coupe() As String

                ' Tokens are converted to numbers implicitly, so a token that is not a number
                ' throws.
                coupe = tn.text.Split(New Char() {";"c, vbTab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                plan_h(nbplan_to_plot - 1) = coupe(1)
                plan_k(nbplan_to_plot - 1) = coupe(2)
                plan_l(nbplan_to_plot - 1) = coupe(3)

                ' d_hkl and the structure factor come from the family of the same node index. A
                ' node added by btn_add_to_list has no family and carries its d_hkl in Tag.
                If tn.Tag Is Nothing Then
                    plan_dhkl(nbplan_to_plot - 1) = les_phases(0).famille(tn.Index).d_hkl
                    plan_Fact_Struct(nbplan_to_plot - 1) = les_phases(0).famille(tn.Index).Struct_Fact
                Else
                    plan_dhkl(nbplan_to_plot - 1) = tn.Tag
                    plan_Fact_Struct(nbplan_to_plot - 1) = 0
                End If
            End If
        Next

        ' Symmetry matrices are rebuilt from the first phase on every call, not from LaSym, which
        ' is computed later from the spinners.
        ReDim les_phases(0).LesMatSyms(0)
        les_phases(0).LesMatSyms(0) = matrices_de_sym(les_phases(0))

        ' Makes room for each plane times each symmetry row; with no node checked the size is 0 *
        ' n - 1 = -1, which gives an empty array.
        ReDim tous_plan_h(les_phases(0).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
        ReDim tous_plan_k(les_phases(0).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
        ReDim tous_plan_l(les_phases(0).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
        ReDim tous_plan_dhkl(les_phases(0).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
        ReDim tous_plan_Fact_Struct(les_phases(0).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
        Dim un_plan_h(2) As Single
        Dim les_plans(2) As Single
        tous_nbplan_to_plot = 0
        ' Equivalents are stored plane by plane: with 48 rows, plane 0 fills indices 0-47 and
        ' plane 1 starts at 48. Each copy keeps the d_hkl and structure factor of its source
        ' plane.
        For index_des_plans_a_symetriser As Integer = 0 To nbplan_to_plot - 1
            For index_sym As Integer = 0 To les_phases(0).LesMatSyms(0).Rows.Count - 1
                un_plan_h(0) = plan_h(index_des_plans_a_symetriser)
                un_plan_h(1) = plan_k(index_des_plans_a_symetriser)
                un_plan_h(2) = plan_l(index_des_plans_a_symetriser)
                tous_nbplan_to_plot += 1
                les_plans = MULTVECtable(un_plan_h, les_phases(0).LesMatSyms(0), index_sym)
                tous_plan_h(tous_nbplan_to_plot - 1) = les_plans(0)
                tous_plan_k(tous_nbplan_to_plot - 1) = les_plans(1)
                tous_plan_l(tous_nbplan_to_plot - 1) = les_plans(2)
                tous_plan_dhkl(tous_nbplan_to_plot - 1) = plan_dhkl(index_des_plans_a_symetriser)
                tous_plan_Fact_Struct(tous_nbplan_to_plot - 1) = plan_Fact_Struct(index_des_plans_a_symetriser)

            Next
        Next


        tension = NUD_tension.Value
        asy = NUD_aa.Value
        bsy = NUD_bb.Value
        csy = NUD_cc.Value
        alphasy = NUD_al.Value
        betasy = NUD_be.Value
        gammasy = NUD_ga.Value

        ' From here on tini, rini, phi1, phi and phi2 hold radians.
        tini = deg2rad(tini)
        rini = deg2rad(rini)
        phi1 = deg2rad(phi1)
        phi = deg2rad(phi)
        phi2 = deg2rad(phi2)


        ReDim LesMatSyms(0)
        ' Symmetry is worked out from the lattice spinners, and its matrices go into the
        ' module-level LesMatSyms, separate from the phase's own copy filled above.
        LaSym = detectsym(asy, bsy, csy, alphasy, betasy, gammasy)
        LesMatSyms(0) = SymMatLoad(LaSym)

        lbl_sym.Text = LaSym
        lbl_sym.ForeColor = Color.GreenYellow
        ' OrangeRed is the signal every caller checks before skipping update_value and
        ' calculation.
        If LaSym = "unknown" Then
            lbl_sym.ForeColor = Color.OrangeRed
        End If

        ' This runs after the tous_ arrays are filled, so only plan_h and plan_l get the hexagonal
        ' form while the symmetry equivalents keep the raw indices; h uses k, which is not
        ' changed.
        If LaSym = "HEXAGONAL" Then
            For plan_index As Integer = 0 To nbplan_to_plot - 1
                plan_h(plan_index) = (2 * plan_h(plan_index) + plan_k(plan_index)) / Math.Sqrt(3)
                ccsy = csy / asy
                plan_l(plan_index) = plan_l(plan_index) / ccsy
            Next
        End If

    End Sub

End Class

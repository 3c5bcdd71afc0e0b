' Writes the sc.ctl control file for the VPSC solver from the form's settings. It also switches
' which of four frames of reference is highlighted and uses that frame to offset phi1 before the
' texture is redrawn. A third part derives lattice parameters for a deformed material element.
' writeCTL_Energy reads text boxes, numeric up-downs, radio buttons and the slip-system grid,
' writes one field per line in a fixed order, and sets flag_yield_surface and flag_lankford as it
' goes. The four frame buttons share frame_in_bleu, which resets every button to blue before the
' clicked one turns green, and then fill phi1plot from lo_ORLI before calling draw_texture_init.
' actualise_element_matiere transforms unit axes by a deformation matrix, stores their lengths and
' angles in la_phase_courante_pour_simu3D, then calls sequenceplot.
Imports System.IO
Imports System.Management
Imports System.IO.Compression
Imports System.Speech
Imports System.Data
Imports System.Drawing
Imports System.Security.Principal
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The line order is the file's layout: the label text written after each value names the field
    ''' at that position, so adding, removing or moving a WriteLine shifts every later field.
    ''' </summary>
    Private Sub writeCTL_Energy()

        Dim FICCTL As System.IO.StreamWriter
        Dim str_line As String

        ' Creates or overwrites mypath\vpsc\sc.ctl. The writer is opened before the Try, so a
        ' failure here leaves nothing to close.
        FICCTL = New StreamWriter(mypath & "\vpsc\sc.ctl")
        Try
        ' Rate sensitivity is written as the reciprocal of TB_SRS, so 20 becomes 0.05. Text of 0
        ' gives Single infinity rather than an error. Non-numeric text throws, the Finally closes
        ' the partly written file, and the exception propagates. CSng and ToString follow the
        ' current culture, so the decimal separator written depends on system settings.
        Dim RC As Single = 1 / CSng(TB_SRS.Text)
        FICCTL.WriteLine(RC.ToString & "                             (RATE SENSITIVITY 1/m)")
        FICCTL.WriteLine(CSng(NUD_alfa.Value).ToString & "                             alfa parameter in interaction equation")

        ' Code 1 or 2 is written only when the checkbox is ticked and the combo text matches
        ' exactly. Every other case writes 0.
        If CB_hardening.Checked = True Then
            Select Case CB_HardeningTypes.Text
                Case "Bronkhorst hardening"
                    FICCTL.WriteLine("1                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case "Cell hardening"
                    FICCTL.WriteLine("2                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case Else
                    FICCTL.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
            End Select
        Else
            FICCTL.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        End If


        ' The 3x3 matrix from the TB_sh boxes is written row by row, one row per line.
        FICCTL.WriteLine(CSng(TB_sh00.Text).ToString & " " & CSng(TB_sh01.Text).ToString & " " & CSng(TB_sh02.Text).ToString)
        FICCTL.WriteLine(CSng(TB_sh10.Text).ToString & " " & CSng(TB_sh11.Text).ToString & " " & CSng(TB_sh12.Text).ToString)
        FICCTL.WriteLine(CSng(TB_sh20.Text).ToString & " " & CSng(TB_sh21.Text).ToString & " " & CSng(TB_sh22.Text).ToString)

        If RB_constantSP.Checked Then
            FICCTL.WriteLine("1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        Else
            FICCTL.WriteLine("2                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        End If

        ' TB_EqvM is copied as raw text, without the numeric conversion used elsewhere, so its
        ' formatting reaches the file unchanged.
        FICCTL.WriteLine(TB_EqvM.Text & "                             ! strain increment in the maximum velgrad component for constant strain path")


        Dim nb_increments As Integer
        If RB_lankford.Checked Then
            nb_increments = CInt(90 / NUD_nbincrem.Value)
        End If
        If RB_yield_surface.Checked Then
            nb_increments = CInt((180 * 2) / NUD_nbincrem.Value)
        End If
        If RB_texture_simulation.Checked Then
            nb_increments = CInt(NUD_nbincrem.Value)
        End If
        FICCTL.WriteLine("1                             ! number of increments in constant strain path")

        ' The velocity gradient matrix is written from the TB_vel boxes in the same row-per-line
        ' form.
        FICCTL.WriteLine(CSng(TB_vel00.Text).ToString & " " & CSng(TB_vel01.Text).ToString & " " & CSng(TB_vel02.Text).ToString)
        FICCTL.WriteLine(CSng(TB_vel10.Text).ToString & " " & CSng(TB_vel11.Text).ToString & " " & CSng(TB_vel12.Text).ToString)
        FICCTL.WriteLine(CSng(TB_vel20.Text).ToString & " " & CSng(TB_vel21.Text).ToString & " " & CSng(TB_vel22.Text).ToString)


        ' Symmetry code comes from la_phase_vpsc.SystemCrist. Any string other than the three
        ' listed writes no line here.
        Select Case la_phase_vpsc.SystemCrist
            Case "Cubic"
                FICCTL.WriteLine("0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Hexagonal"
                FICCTL.WriteLine("1                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Orthorombic"
                FICCTL.WriteLine("2                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
        End Select

        ' Selects the simulation mode line and sets the two flags to match. If none of the three
        ' radio buttons is checked, no mode line is written and the flags keep their previous
        ' values.
        If RB_yield_surface.Checked = True Then
            FICCTL.WriteLine("1     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_yield_surface = True
            flag_lankford = False
        End If

        If RB_lankford.Checked = True Then
            FICCTL.WriteLine("2     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_lankford = True
            flag_yield_surface = False
        End If

        If RB_texture_simulation.Checked = True Then
            FICCTL.WriteLine("0     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_lankford = False
            flag_yield_surface = False
        End If

        ' Any choice other than Taylor is written as the self-consistent code 2.
        If RB_Taylor.Checked Then
            FICCTL.WriteLine("1     1:taylor model, 2:self consistent model")
        Else
            FICCTL.WriteLine("2     1:taylor model, 2:self consistent model")
        End If

        ' Bronkhorst parameters are always written, whichever hardening type was chosen above.
        FICCTL.WriteLine(CSng(NUD_Bronk_Tausat.Value).ToString & "  " & CSng(NUD_Bronk_h0.Value).ToString & "   " & CSng(NUD_Bronk_ap.Value).ToString & "     Bronkhorst hardening parameters (TAUSAT,h0,ap) ")

        If CB_cluster.Checked Then
            FICCTL.WriteLine("1     0: cluster effects are not considered, 1: considered ")
        Else
            FICCTL.WriteLine("0     0: cluster effects are not considered, 1: considered ")
        End If

        FICCTL.WriteLine(CSng(NUD_mu.Value).ToString & "                             this is an sc iteration parameter (mu) change only in case there is no convergence")


        ' Taylor forces shape code 0 regardless of RB_Shape_Ellip. Shape code 1 is possible only
        ' in self-consistent mode.
        If RB_Taylor.Checked Then
            FICCTL.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        ElseIf RB_Shape_Ellip.Checked Then
            FICCTL.WriteLine("1     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            FICCTL.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        End If

        FICCTL.WriteLine("0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")


        ' Prepares la_phase_courante for matrices_de_sym. The label text "Orthorombic" maps to the
        ' argument spelled "Orthorhombic".
        la_phase_courante.hexa_conv = "X_in_A"

        Select Case Label_lasym.Text
            Case "Cubic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Cubic")
            Case "Hexagonal"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Hexagonal")
            Case "Orthorombic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Orthorhombic")
        End Select

        'génerer les matrices de symétrie  1*************************************************
        LesMatSymsvpsc(0) = matrices_de_sym(la_phase_courante)
        Dim nr_ms As Integer = LesMatSymsvpsc(0).Rows.Count
        Dim slip_sys_sorted(9, 5000) As slipsystem
        Dim tab_nb_fam(nbcomp - 1) As Integer
        Dim fam_name(9, 0) As String
        Dim tab_nb_elem_fam(nbcomp - 1) As Integer
        Dim index As Integer
        FICCTL.WriteLine(" slip systems:")
        ' Counts line: total systems, twin systems, family count nbcomp and twin families, space
        ' separated.
        FICCTL.WriteLine(nb_tot_SS_and_TW.ToString & "  " & nb_tot_TW.ToString & "   " & nbcomp.ToString & "   " & nb_tot_Fam_TW.ToString & "     : tot.nr.syst., tot.nr.tw.syst., nr.families.tot., nr.tw.fam.")

        'nombre entier (à partir 3 ) de slip systems per families
        str_line = ""
        ' One count per family. Each count is also the number of consecutive DataGridView1 rows
        ' belonging to that family in the loop below.
        For i = 0 To nbcomp - 1
            str_line = str_line & tab_nb_slip_fam(i).ToString & "  "
        Next
        FICCTL.WriteLine(str_line & "     : nr.syst.in.fam(i)  ")

        str_line = ""
        ' Twinning shear per family, in the same family order as the counts line.
        For i = 0 To nbcomp - 1
            str_line = str_line & PRM_comp_twin(i).ToString & "  "
        Next
        FICCTL.WriteLine(str_line & "    : amount of shear in family (i) for twinning  ")

        ' The six lattice parameters of la_phase_vpsc on one line.
        FICCTL.WriteLine(la_phase_vpsc.latt_a.ToString & "  " & la_phase_vpsc.Latt_b.ToString & "  " & la_phase_vpsc.latt_c.ToString & "  " & la_phase_vpsc.latt_al.ToString & "  " & la_phase_vpsc.latt_be.ToString & "  " & la_phase_vpsc.latt_ga.ToString & "  ")
        FICCTL.WriteLine(CSng(nud_q1.Value).ToString & "  " & CSng(nud_q2.Value).ToString & "  " & CSng(nud_q3.Value).ToString & "  " & CSng(nud_q4.Value).ToString & "   q1,q2,q3,q4: hardening param. ")


        ' index walks DataGridView1 in family blocks. With counts 12 and 6, family 0 uses rows
        ' 0–11 and family 1 uses rows 12–17. The grid must hold at least the sum of the counts, or
        ' Rows(j) throws.
        index = 0
        For i = 0 To nbcomp - 1

            ' Each family starts with its system count followed by PRM_comp_strength(i) written
            ' twice.
            FICCTL.WriteLine(tab_nb_slip_fam(i).ToString & "  " & PRM_comp_strength(i).ToString & "  " & PRM_comp_strength(i).ToString & "    total nr. of slips : initial reference strength [MPa]")

            For j = index To index + tab_nb_slip_fam(i) - 1
                Select Case Label_lasym.Text
                    Case "Cubic"
                        ' Cubic and orthorhombic rows write grid columns 3, 4, 5 and 8, 9, 10 as
                        ' they are.
                        FICCTL.WriteLine(DataGridView1.Rows(j).Cells(3).Value.ToString & " " & DataGridView1.Rows(j).Cells(4).Value.ToString & " " & DataGridView1.Rows(j).Cells(5).Value.ToString & " " & DataGridView1.Rows(j).Cells(8).Value.ToString & " " & DataGridView1.Rows(j).Cells(9).Value.ToString & " " & DataGridView1.Rows(j).Cells(10).Value.ToString)

                    Case "Hexagonal"
                        ' Hexagonal rows use four-index form, inserting a third index equal to
                        ' minus the sum of the first two for both column groups. For example,
                        ' cells 1 and 0 give -1, and cells 2 and -1 give -1.
                        FICCTL.WriteLine(DataGridView1.Rows(j).Cells(3).Value.ToString & " " & DataGridView1.Rows(j).Cells(4).Value.ToString & " " &
                                         (-CSng(DataGridView1.Rows(j).Cells(3).Value) - CSng(DataGridView1.Rows(j).Cells(4).Value)).ToString & " " & DataGridView1.Rows(j).Cells(5).Value.ToString & " " &
                                         DataGridView1.Rows(j).Cells(8).Value.ToString & " " & DataGridView1.Rows(j).Cells(9).Value.ToString & " " & (-CSng(DataGridView1.Rows(j).Cells(8).Value) - CSng(DataGridView1.Rows(j).Cells(9).Value)).ToString & " " & DataGridView1.Rows(j).Cells(10).Value.ToString)
                    Case "Orthorombic"
                        FICCTL.WriteLine(DataGridView1.Rows(j).Cells(3).Value.ToString & " " & DataGridView1.Rows(j).Cells(4).Value.ToString & " " & DataGridView1.Rows(j).Cells(5).Value.ToString & " " & DataGridView1.Rows(j).Cells(8).Value.ToString & " " & DataGridView1.Rows(j).Cells(9).Value.ToString & " " & DataGridView1.Rows(j).Cells(10).Value.ToString)

                End Select
            Next

            ' Moves to the first grid row of the next family.
            index = index + (tab_nb_slip_fam(i))

        Next
        Finally
        ' Runs even when a conversion or grid access throws, so the file handle is released on
        ' every path.
        FICCTL.Close()
        FICCTL.Dispose()
        End Try
        FICCTL.Close()
        FICCTL.Dispose()
    End Sub
    ''' <summary>
    ''' Resets all four frame buttons and labels to the blue state, so each click handler only needs
    ''' to mark its own button green afterwards.
    ''' </summary>
    Private Sub frame_in_bleu()
        btn_REP_1.BackgroundImage = My.Resources._1_B
        btn_REP_2.BackgroundImage = My.Resources._2_B
        btn_REP_3.BackgroundImage = My.Resources._3_B
        btn_REP_4.BackgroundImage = My.Resources._4_B
        lbl_1_1.ForeColor = Color.DodgerBlue
        lbl_1_2.ForeColor = Color.DodgerBlue
        lbl_2_1.ForeColor = Color.DodgerBlue
        lbl_2_2.ForeColor = Color.DodgerBlue
        lbl_3_1.ForeColor = Color.DodgerBlue
        lbl_3_2.ForeColor = Color.DodgerBlue
        lbl_4_1.ForeColor = Color.DodgerBlue
        lbl_4_2.ForeColor = Color.DodgerBlue

    End Sub

    Private Delegate Sub AppendOutputTextDelegate(ByVal [text] As String)

    ''' <summary>
    ''' Frame 1 uses phi1 unchanged. Any exception, such as phi1plot being shorter than
    ''' nbpoint_orli, is swallowed after the highlight has already changed, leaving the plot
    ''' undrawn.
    ''' </summary>
    Private Sub btn_REP_1_Click(sender As Object, e As EventArgs) Handles btn_REP_1.Click

        Try
            frame_in_bleu()
            btn_REP_1.BackgroundImage = My.Resources._1_V
            lbl_1_1.ForeColor = Color.GreenYellow
            lbl_1_2.ForeColor = Color.GreenYellow
            For i = 0 To (lo_ORLI.nbpoint_orli - 1)
                phi1plot(i) = (lo_ORLI.phi1(i))
            Next i
            draw_texture_init()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Frame 2 shifts phi1 by −π/2, so 0.3 becomes about −1.2708. Results are not wrapped into a
    ''' 0–2π range.
    ''' </summary>
    Private Sub btn_REP_2_Click(sender As Object, e As EventArgs) Handles btn_REP_2.Click

        Try
            frame_in_bleu()
            btn_REP_2.BackgroundImage = My.Resources._2_V
            lbl_2_1.ForeColor = Color.GreenYellow
            lbl_2_2.ForeColor = Color.GreenYellow
            For i = 0 To (lo_ORLI.nbpoint_orli - 1)
                phi1plot(i) = (lo_ORLI.phi1(i) - Math.PI / 2)
            Next i
            draw_texture_init()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Frame 3 shifts phi1 by +π/2, so 0.3 becomes about 1.8708.
    ''' </summary>
    Private Sub btn_REP_3_Click(sender As Object, e As EventArgs) Handles btn_REP_3.Click

        Try
            frame_in_bleu()
            btn_REP_3.BackgroundImage = My.Resources._3_V
            lbl_3_1.ForeColor = Color.GreenYellow
            lbl_3_2.ForeColor = Color.GreenYellow
            For i = 0 To (lo_ORLI.nbpoint_orli - 1)
                phi1plot(i) = (lo_ORLI.phi1(i) + Math.PI / 2)
            Next i
            draw_texture_init()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Frame 4 shifts phi1 by π, so 0.3 becomes about 3.4416.
    ''' </summary>
    Private Sub btn_REP_4_Click(sender As Object, e As EventArgs) Handles btn_REP_4.Click

        Try
            frame_in_bleu()
            btn_REP_4.BackgroundImage = My.Resources._4_V
            lbl_4_1.ForeColor = Color.GreenYellow
            lbl_4_2.ForeColor = Color.GreenYellow
            For i = 0 To (lo_ORLI.nbpoint_orli - 1)
                phi1plot(i) = (lo_ORLI.phi1(i) + Math.PI)
            Next i
            draw_texture_init()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' def is a 3x3 deformation matrix and totaldef an extra strain added equally to its diagonal.
    ''' The results replace the lattice of la_phase_courante_pour_simu3D and trigger a replot.
    ''' </summary>
    Private Sub actualise_element_matiere(def(,) As Single, totaldef As Single)


        Try


            ' Reference axes of unit length along x, y and z. Their transformed lengths become the
            ' new a, b and c directly.
            Dim ax As Double = 1.0#
            Dim bx As Double = 1.0#
            Dim cx As Double = 1.0#


            Dim defm(2, 2) As Double
            Dim xl(2) As Double
            Dim yl(2) As Double
            Dim zl(2) As Double
            Dim norma As Double
            Dim normb As Double
            Dim normc As Double
            Dim A_ As Double
            Dim B_ As Double
            Dim C_ As Double


            'longueur axe a b c                     1

            defm(0, 0) = def(0, 0)
            ' The Single input is copied into a Double matrix so the following products run in
            ' double precision.
            defm(0, 1) = def(0, 1)
            defm(0, 2) = def(0, 2)
            defm(1, 0) = def(1, 0)
            defm(1, 1) = def(1, 1)
            defm(1, 2) = def(1, 2)
            defm(2, 0) = def(2, 0)
            defm(2, 1) = def(2, 1)
            defm(2, 2) = def(2, 2)


            ' XX = P-1 * U * P =  Px-1 * F * P
            '=============================

            Dim al, be, ga As Double
            al = 0.0#
            be = 0.0#
            ga = 0.0#


            Dim Leue(2, 2) As Double
            Dim LeeuX(2, 2) As Double
            ' With al, be and ga fixed at zero, XF = LeeuX · defm · Leue is computed from the two
            ' matrices returned for those angles.
            Leue = EULER_DP(al, be, ga)
            LeeuX = EULERtrans_DP(al, be, ga)
            Dim Xinter(2, 2) As Double
            Xinter = matmul_DP(defm, Leue, 2)
            Dim XF(2, 2) As Double
            XF = matmul_DP(LeeuX, Xinter, 2)

            Dim A1L(2) As Double
            Dim A2L(2) As Double
            Dim A3L(2) As Double
            ' A1L, A2L and A3L are the column vectors (ax,0,0), (0,bx,0) and (0,0,cx).
            A1L(0) = ax
            A1L(1) = 0.0#
            A1L(2) = 0.0#
            A2L(0) = 0.0#
            A2L(1) = bx
            A2L(2) = 0.0#
            A3L(0) = 0.0#
            A3L(1) = 0.0#
            A3L(2) = cx


            ' de la matrice XX on deduit les nouveau parametres de maille

            'add axial strain
            XF(0, 0) = XF(0, 0) + totaldef
            ' totaldef is added to each diagonal term. For example, a zero def with totaldef 0.1
            ' gives XF diagonal 0.1, hence a = b = c = 0.1 and all angles 90.
            XF(1, 1) = XF(1, 1) + totaldef
            XF(2, 2) = XF(2, 2) + totaldef



            ' xl = XF·A1L, which is the first column of XF scaled by ax. yl and zl pick the second
            ' and third columns in the same way.
            xl(0) = XF(0, 0) * A1L(0) + XF(0, 1) * A1L(1) + XF(0, 2) * A1L(2)
            xl(1) = XF(1, 0) * A1L(0) + XF(1, 1) * A1L(1) + XF(1, 2) * A1L(2)
            xl(2) = XF(2, 0) * A1L(0) + XF(2, 1) * A1L(1) + XF(2, 2) * A1L(2)

            norma = Math.Sqrt(xl(0) * xl(0) + xl(1) * xl(1) + xl(2) * xl(2))

            yl(0) = XF(0, 0) * A2L(0) + XF(0, 1) * A2L(1) + XF(0, 2) * A2L(2)
            yl(1) = XF(1, 0) * A2L(0) + XF(1, 1) * A2L(1) + XF(1, 2) * A2L(2)
            yl(2) = XF(2, 0) * A2L(0) + XF(2, 1) * A2L(1) + XF(2, 2) * A2L(2)

            normb = Math.Sqrt(yl(0) * yl(0) + yl(1) * yl(1) + yl(2) * yl(2))

            zl(0) = XF(0, 0) * A3L(0) + XF(0, 1) * A3L(1) + XF(0, 2) * A3L(2)
            zl(1) = XF(1, 0) * A3L(0) + XF(1, 1) * A3L(1) + XF(1, 2) * A3L(2)
            zl(2) = XF(2, 0) * A3L(0) + XF(2, 1) * A3L(1) + XF(2, 2) * A3L(2)
            normc = Math.Sqrt(zl(0) * zl(0) + zl(1) * zl(1) + zl(2) * zl(2))

            Dim beta As Double
            Dim ggama As Double
            Dim alfa As Double
            ' Each angle is the arccos of the normalised dot product, in degrees: alfa between b
            ' and c, beta between c and a, ggama between a and b. A zero-length axis gives NaN
            ' instead of an exception, and the NaN is stored.
            alfa = Math.Acos(((yl(0) * zl(0)) + (yl(1) * zl(1)) + (yl(2) * zl(2))) / (normb * normc)) * 180.0 / Math.PI
            beta = Math.Acos(((zl(0) * xl(0)) + (zl(1) * xl(1)) + (zl(2) * xl(2))) / (normc * norma)) * 180.0 / Math.PI
            ggama = Math.Acos(((xl(0) * yl(0)) + (xl(1) * yl(1)) + (xl(2) * yl(2))) / (norma * normb)) * 180.0 / Math.PI

            ' affectation des parametres de maille a une phase

            A_ = norma
            B_ = normb
            C_ = normc

            ' Values are narrowed to Single. Spatial_Grp is set to 1 for every result.
            la_phase_courante_pour_simu3D.latt_a = CSng(A_)
            la_phase_courante_pour_simu3D.Latt_b = CSng(B_)
            la_phase_courante_pour_simu3D.latt_c = CSng(C_)
            la_phase_courante_pour_simu3D.latt_al = CSng(alfa)
            la_phase_courante_pour_simu3D.latt_be = CSng(beta)
            la_phase_courante_pour_simu3D.latt_ga = CSng(ggama)
            la_phase_courante_pour_simu3D.Spatial_Grp = 1

            'reinitialisation chargement
            VPSC_Element_Matiere_3D.sequenceplot()

        Catch ex As Exception

            ' Any failure leaves silently. Fields assigned before the failing step keep their new
            ' values, and sequenceplot is not called.
            Exit Sub

        End Try

    End Sub

End Class

' Builds the VPSC control file sc.ctl from the form's inputs and keeps the run button in step with
' input validity. writeCTL writes lines in a fixed order that the solver reads by position. Along
' the way it sets nbstep, sets the yield-surface and Lankford flags, resizes the result arrays for
' the chosen simulation mode and calls the matching init_interface routine. The TextChanged
' handlers pass each box to checkTB and then to checkcontroles, which counts a box as invalid when
' its BackColor is OrangeRed. The hardening handlers switch the Bronkhorst inputs on or off, and
' btn_velgrad_Click loads an external velocity gradient into vpsc\velgrad.dat.
Imports TORVATRO.Schmid_factor
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    ' Number of families + related settings

    Private Sub writeCTL()
        ' WRITE VPSC CONTROL FILE
        Using CONTROLFILEWRITER As System.IO.StreamWriter = New System.IO.StreamWriter(mypath + "\vpsc\sc.ctl")

        ' The solver expects 1/m, so the rate sensitivity typed by the user is inverted. For
        ' example, 0.05 gives 20 and 1 gives 1. CSng parses the text with the current culture's
        ' decimal separator.
        Dim sr_value As Single = 1 / CSng(TB_SRS.Text)
        CONTROLFILEWRITER.WriteLine(sr_value.ToString + "                             (RATE SENSITIVITY 1/m)")
        CONTROLFILEWRITER.WriteLine(CSng(NUD_alfa.Value).ToString + "                             alfa parameter in interaction equation")

        ' Hardening code: 1 for Bronkhorst, 2 for cell, and 0 either when hardening is unchecked
        ' or when the combo text matches neither label exactly.
        If CB_hardening.Checked Then
            Select Case CB_HardeningTypes.Text
                Case "Bronkhorst hardening"
                    CONTROLFILEWRITER.WriteLine("1                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case "Cell hardening"
                    CONTROLFILEWRITER.WriteLine("2                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case Else
                    CONTROLFILEWRITER.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
            End Select
        Else
            CONTROLFILEWRITER.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        End If

        ' Three rows of three values, taken from the TB_sh grid of text boxes, one row per line.
        CONTROLFILEWRITER.WriteLine(CSng(TB_sh00.Text).ToString + " " + CSng(TB_sh01.Text).ToString + " " + CSng(TB_sh02.Text).ToString)
        CONTROLFILEWRITER.WriteLine(CSng(TB_sh10.Text).ToString + " " + CSng(TB_sh11.Text).ToString + " " + CSng(TB_sh12.Text).ToString)
        CONTROLFILEWRITER.WriteLine(CSng(TB_sh20.Text).ToString + " " + CSng(TB_sh21.Text).ToString + " " + CSng(TB_sh22.Text).ToString)

        ' Selection of a constant strain path or a varying strain path read from an external file
        If RB_constantSP.Checked = True Then
            ' Code 2 makes the solver read the strain path from velgrad.dat, the file that
            ' btn_velgrad_Click copies into the vpsc folder.
            CONTROLFILEWRITER.WriteLine("1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        Else
            CONTROLFILEWRITER.WriteLine("2                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        End If
        ' The text is written as typed, without conversion. TB_EqvM_TextChanged only enables the
        ' run button when it lies between 0.0001 and 0.05.
        CONTROLFILEWRITER.WriteLine(TB_EqvM.Text + "                             ! strain increment in the maximum velgrad component for constant strain path")

        ' Lankford mode sweeps 0 to 90 degrees in NUD_nbincrem steps and counts both ends. An
        ' increment of 15 gives 90/15 + 1 = 7 steps. CInt rounds half to even, so 20 gives
        ' CInt(4.5) + 1 = 5.
        If RB_lankford.Checked = True Then
            nbstep = CInt(CDec(90 / CDec(NUD_nbincrem.Value))) + 1
        End If

        If RB_yield_surface.Checked = True Then
            ' Yield-surface mode sweeps a full 360 degrees. An increment of 10 gives 36 steps.
            nbstep = CInt(CDec(360 / CDec(NUD_nbincrem.Value)))
        End If

        If RB_texture_simulation.Checked = True Then
            ' In texture mode the increment box holds the step count itself. If none of the three
            ' mode buttons is checked, nbstep keeps whatever value it had before.
            nbstep = CInt(NUD_nbincrem.Value)
        End If

        CONTROLFILEWRITER.WriteLine(nbstep.ToString + "                             ! number of increments in constant strain path")

        ' The step count is copied into the module so code outside this form can size its loops to
        ' it.
        ModulepublicDeclarations.nbstep_VPSC = nbstep

        ' Both sweep modes use a fixed traceless gradient diag(1, -0.5, -0.5), which is uniaxial
        ' tension along x with volume conserved. The user's TB_vel matrix is ignored in these
        ' modes.
        If RB_yield_surface.Checked = True Or RB_lankford.Checked = True Then

            CONTROLFILEWRITER.WriteLine("1 0 0")
            CONTROLFILEWRITER.WriteLine("0 -0.5 0")
            CONTROLFILEWRITER.WriteLine("0 0 -0.5")

        Else
            CONTROLFILEWRITER.WriteLine(CSng(TB_vel00.Text).ToString + " " + CSng(TB_vel01.Text).ToString + " " + CSng(TB_vel02.Text).ToString)
            CONTROLFILEWRITER.WriteLine(CSng(TB_vel10.Text).ToString + " " + CSng(TB_vel11.Text).ToString + " " + CSng(TB_vel12.Text).ToString)
            CONTROLFILEWRITER.WriteLine(CSng(TB_vel20.Text).ToString + " " + CSng(TB_vel21.Text).ToString + " " + CSng(TB_vel22.Text).ToString)

        End If
        ' The symmetry is matched on literal strings. A SystemCrist value that matches none of
        ' them writes no line at this point.
        Select Case la_phase_vpsc.SystemCrist
            Case "Cubic"
                CONTROLFILEWRITER.WriteLine("0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Hexagonal"
                CONTROLFILEWRITER.WriteLine("1                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Orthorombic"
                CONTROLFILEWRITER.WriteLine("2                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
        End Select

        If RB_yield_surface.Checked Then
            ' The mode code written here must agree with the flags set just below, because result
            ' handling elsewhere uses those flags to choose a path.
            CONTROLFILEWRITER.WriteLine("1     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_yield_surface = True
            flag_lankford = False

            ' Each result array gets exactly nbstep slots, indexed 0 to nbstep - 1, before
            ' init_interface_yieldstress prepares the display.
            ReDim YIELD_STRESS_IN_STRAIN_DIR_X(nbstep - 1)
            ReDim YIELD_STRESS_IN_STRAIN_DIR_Y(nbstep - 1)
            ReDim YIELD_STRESS_IN_DEV_PLANE_X(nbstep - 1)
            ReDim YIELD_STRESS_IN_DEV_PLANE_Y(nbstep - 1)

            init_interface_yieldstress(nbstep)

        End If

        If RB_lankford.Checked Then
            CONTROLFILEWRITER.WriteLine("2     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_lankford = True
            flag_yield_surface = False

            ReDim LANK_ALPHA(nbstep - 1)
            ReDim LANK_LANK(nbstep - 1)
            ReDim LANK_couleur(nbstep - 1)

            ' Each slot holds the angle of that step. An increment of 15 gives 0, 15, 30, ..., 90,
            ' which matches the nbstep formula above.
            For i As Integer = 0 To nbstep - 1
                LANK_ALPHA(i) = CSng(i * NUD_nbincrem.Value)
            Next

            init_interface_lankford(nbstep)

        End If

        If RB_texture_simulation.Checked = True Then
            ' Texture mode clears both flags and sizes the step, von Mises and six
            ' stress-component arrays to nbstep.
            CONTROLFILEWRITER.WriteLine("0     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_lankford = False
            flag_yield_surface = False

            ReDim lesstep(nbstep - 1)
            ReDim vonmisesstrain(nbstep - 1)
            ReDim vonmisesstress(nbstep - 1)
            ReDim ST11(nbstep - 1)
            ReDim ST22(nbstep - 1)
            ReDim ST33(nbstep - 1)
            ReDim ST12(nbstep - 1)
            ReDim ST31(nbstep - 1)
            ReDim ST23(nbstep - 1)

            init_interface_texture_evolution(nbstep)

        End If

        ' Model code: 1 is Taylor, and anything else is written as self-consistent.
        If RB_Taylor.Checked = True Then
            CONTROLFILEWRITER.WriteLine("1     1:taylor model, 2:self consistent model")
        Else
            CONTROLFILEWRITER.WriteLine("2     1:taylor model, 2:self consistent model")
        End If

        ' The Bronkhorst parameters are written on every run, even when another hardening type or
        ' none is selected, so the solver always finds this line.
        CONTROLFILEWRITER.WriteLine(CSng(NUD_Bronk_Tausat.Value).ToString + "  " + CSng(NUD_Bronk_h0.Value).ToString + "   " + CSng(NUD_Bronk_ap.Value).ToString + "     Bronkhorst hardening parameters (TAUSAT,h0,ap) ")

        If CB_cluster.Checked Then
            CONTROLFILEWRITER.WriteLine("1     0: cluster effects are not considered, 1: considered ")
        Else
            CONTROLFILEWRITER.WriteLine("0     0: cluster effects are not considered, 1: considered ")
        End If

        CONTROLFILEWRITER.WriteLine(CSng(NUD_mu.Value).ToString + "                             this is an sc iteration parameter (mu) change only in case there is no convergence")

        ' Taylor always writes 0 for ishape. An ellipsoidal shape is written only for the
        ' non-Taylor model with RB_Shape_Ellip checked.
        If RB_Taylor.Checked = True Then
            CONTROLFILEWRITER.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        ElseIf RB_Shape_Ellip.Checked = True Then
            CONTROLFILEWRITER.WriteLine("1     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            CONTROLFILEWRITER.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        End If

        CONTROLFILEWRITER.WriteLine("0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")

        ' The space group comes from the symmetry label on the form. The orthorhombic label is
        ' spelled "Orthorombic" on the form but passed as "Orthorhombic".
        la_phase_courante.hexa_conv = "X_in_A"

        Select Case Me.Label_lasym.Text
            Case "Cubic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Cubic")
            Case "Hexagonal"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Hexagonal")
            Case "Orthorombic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Orthorhombic")
        End Select


        ' The symmetry matrices for the current phase are stored in slot 0 of LesMatSymsvpsc.
        LesMatSymsvpsc(0) = matrices_de_sym(la_phase_courante)

        Dim nbsyms_ici As Integer = LesMatSymsvpsc(0).Rows.Count

        Dim lafam_FINAL(9, 5000) As slipsystem
        Dim nsystot_FINAL(nbcomp - 1) As Integer
        Dim fam_FINAL(9, 0) As String
        Dim nt_FINAL(nbcomp - 1) As Integer

        CONTROLFILEWRITER.WriteLine(" slip systems:")

        ' Header line: total systems including twins, twin systems, family count and twin family
        ' count, separated by spaces.
        CONTROLFILEWRITER.WriteLine((nb_tot_SS_and_TW.ToString + "  " + nb_tot_TW.ToString + "   " + nbcomp.ToString + "   " + nb_tot_Fam_TW.ToString + "     : tot.nr.syst., tot.nr.tw.syst., nr.families.tot., nr.tw.fam."))

        Dim strlin As String = ""

        ' One slip-system count per family, in family order. This order must match the per-family
        ' blocks written below.
        For igfv = 0 To nbcomp - 1
            strlin = strlin + tab_nb_slip_fam(igfv).ToString + "  "
        Next

        CONTROLFILEWRITER.WriteLine(strlin + "     : nr.syst.in.fam(i)  ")

        strlin = ""

        ' One twinning shear value per family, on a single line.
        For igfvu = 0 To nbcomp - 1
            strlin = strlin + CSng(PRM_comp_twin(igfvu)).ToString + "  "
        Next

        CONTROLFILEWRITER.WriteLine(strlin + "    : amount of shear in family (i) for twinning  ")

        ' Lattice parameters a, b and c, followed by the three angles.
        CONTROLFILEWRITER.WriteLine(la_phase_vpsc.latt_a.ToString + "  " + la_phase_vpsc.Latt_b.ToString + "  " + la_phase_vpsc.latt_c.ToString +
                                    "  " + la_phase_vpsc.latt_al.ToString + "  " + la_phase_vpsc.latt_be.ToString + "  " + la_phase_vpsc.latt_ga.ToString + "  ")

        CONTROLFILEWRITER.WriteLine(CSng(nud_q1.Value).ToString + "  " + CSng(nud_q2.Value).ToString + "  " + CSng(nud_q3.Value).ToString + "  " + CSng(nud_q4.Value).ToString + "   q1,q2,q3,q4: hardening param. ")

        ' mss2 is the index of the first grid row of the current family. Families sit in
        ' consecutive DataGridView1 rows, so counts of 12 and 24 map to rows 0–11 and 12–35.
        Dim mss2 As Integer = 0
        For kfgi = 0 To nbcomp - 1

            ' The family's reference strength is written twice on its header line.
            CONTROLFILEWRITER.WriteLine(tab_nb_slip_fam(kfgi).ToString + "  " + CSng(PRM_comp_strength(kfgi)).ToString + "  " + CSng(PRM_comp_strength(kfgi)).ToString + "    total nr. of slips : initial reference strength [MPa]")

            For mss = mss2 To CInt(mss2 + tab_nb_slip_fam(kfgi) - 1)

                ' Each system row writes grid columns 3–5 and 8–10 as two index triples.
                Select Case Me.Label_lasym.Text
                    Case "Cubic"

                        CONTROLFILEWRITER.WriteLine(Me.DataGridView1.Rows(mss).Cells(3).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(4).Value.ToString + " " +
                                                           Me.DataGridView1.Rows(mss).Cells(5).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(8).Value.ToString + " " +
                                                           Me.DataGridView1.Rows(mss).Cells(9).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(10).Value.ToString)

                    Case "Hexagonal"

                        ' In the hexagonal case each triple becomes four-index Miller-Bravais
                        ' notation, with the third index computed as -(first + second). For
                        ' example, 1 and 0 give -1. The columns are converted with CSng only for
                        ' this sum.
                        CONTROLFILEWRITER.WriteLine(Me.DataGridView1.Rows(mss).Cells(3).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(4).Value.ToString + " " +
                                                           (-CSng(Me.DataGridView1.Rows(mss).Cells(3).Value) - (CSng(Me.DataGridView1.Rows(mss).Cells(4).Value))).ToString + " " +
                                                            Me.DataGridView1.Rows(mss).Cells(5).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(8).Value.ToString + " " +
                                                           Me.DataGridView1.Rows(mss).Cells(9).Value.ToString + " " +
                                                           (-CSng(Me.DataGridView1.Rows(mss).Cells(8).Value) - (CSng(Me.DataGridView1.Rows(mss).Cells(9).Value))).ToString + " " +
                                                           Me.DataGridView1.Rows(mss).Cells(10).Value.ToString)

                    Case "Orthorombic"
                        CONTROLFILEWRITER.WriteLine(Me.DataGridView1.Rows(mss).Cells(3).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(4).Value.ToString + " " +
                                                           Me.DataGridView1.Rows(mss).Cells(5).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(8).Value.ToString + " " +
                                                           Me.DataGridView1.Rows(mss).Cells(9).Value.ToString + " " + Me.DataGridView1.Rows(mss).Cells(10).Value.ToString)

                End Select

            Next

            ' The offset advances by this family's system count so the next family starts on the
            ' following grid row.
            mss2 += tab_nb_slip_fam(kfgi)

        Next

        CONTROLFILEWRITER.Close()
        CONTROLFILEWRITER.Dispose()
        End Using

    End Sub

    ''' <summary>
    ''' Bitwise And evaluates both sides, so checkTB runs and can mark the box even when
    ''' checkcontroles fails. The run button is enabled only when this box is within 0.0001–0.05001
    ''' and no box is flagged.
    ''' </summary>
    Private Sub TB_EqvM_TextChanged(sender As Object, e As EventArgs) Handles TB_EqvM.TextChanged

        If checkTB(TB_EqvM.Text, 0.0001, 0.05001, TB_EqvM) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True

        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The accepted rate sensitivity is about 0.05 to 1, which keeps the inverted value written by
    ''' writeCTL between 1 and 20.
    ''' </summary>
    Private Sub TB_SRS_TextChanged(sender As Object, e As EventArgs) Handles TB_SRS.TextChanged

        If checkTB(TB_SRS.Text, 0.0499999, 1.00001, TB_SRS) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each velocity gradient component accepts values from -100000 to 100000. These handlers carry
    ''' no Handles clause.
    ''' </summary>
    Private Sub TB_vel00_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel00.Text, -100000, 100000, TB_vel00) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel01_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel01.Text, -100000, 100000, TB_vel01) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel02_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel02.Text, -100000, 100000, TB_vel02) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel10_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel10.Text, -100000, 100000, TB_vel10) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel11_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel11.Text, -100000, 100000, TB_vel11) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel12_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel12.Text, -100000, 100000, TB_vel12) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel20_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel20.Text, -100000, 100000, TB_vel20) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel21_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel21.Text, -100000, 100000, TB_vel21) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel22_TextChanged(sender As Object, e As EventArgs)

        If checkTB(TB_vel22.Text, -100000, 100000, TB_vel22) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns False if any of the eleven monitored boxes has an OrangeRed background. It reads
    ''' only colors and does not parse any text.
    ''' </summary>
    Private Function checkcontroles() As Boolean

        checkcontroles = True

        If TB_EqvM.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_SRS.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_vel00.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_vel01.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_vel02.BackColor = Color.OrangeRed Then checkcontroles = False

        If TB_vel10.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_vel11.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_vel12.BackColor = Color.OrangeRed Then checkcontroles = False

        If TB_vel20.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_vel21.BackColor = Color.OrangeRed Then checkcontroles = False
        If TB_vel22.BackColor = Color.OrangeRed Then checkcontroles = False

    End Function

    ''' <summary>
    ''' Turning hardening on enables the type selector and sets the Bronkhorst inputs for the
    ''' current type. Turning it off only disables the selector and leaves the Bronkhorst inputs as
    ''' they were. update_panels runs in both cases.
    ''' </summary>
    Private Sub CB_hardening_CheckedChanged(sender As Object, e As EventArgs) Handles CB_hardening.CheckedChanged

        If CB_hardening.Checked Then

            CB_HardeningTypes.Enabled = True
            Select Case CB_HardeningTypes.Text
                Case "Bronkhorst hardening"
                    NUD_Bronk_ap.Enabled = True
                    NUD_Bronk_Tausat.Enabled = True
                    NUD_Bronk_h0.Enabled = True
                Case "Cell hardening"
                    NUD_Bronk_ap.Enabled = False
                    NUD_Bronk_Tausat.Enabled = False
                    NUD_Bronk_h0.Enabled = False
                Case Else
            End Select
        Else
            CB_HardeningTypes.Enabled = False
        End If
        update_panels()

    End Sub

    ''' <summary>
    ''' Choosing cell hardening disables the Bronkhorst inputs. It opens the cell_hardening form
    ''' only while hardening is checked, so picking the type while hardening is off does not open
    ''' the form.
    ''' </summary>
    Private Sub CB_HardeningTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_HardeningTypes.SelectedIndexChanged
        Select Case CB_HardeningTypes.Text
            Case "Bronkhorst hardening"
                NUD_Bronk_ap.Enabled = True
                NUD_Bronk_Tausat.Enabled = True
                NUD_Bronk_h0.Enabled = True
            Case "Cell hardening"
                NUD_Bronk_ap.Enabled = False
                NUD_Bronk_Tausat.Enabled = False
                NUD_Bronk_h0.Enabled = False
                If CB_hardening.Checked Then
                    cell_hardening.Show()
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' The chosen .vel file replaces vpsc\velgrad.dat, with any old copy deleted and overwrite
    ''' allowed.
    ''' </summary>
    Private Sub btn_velgrad_Click(sender As Object, e As EventArgs) Handles btn_velgrad.Click

        OpenFileDialog_velgrad.Filter = "Velocity Gradient files (*.vel)|*.vel"
        OpenFileDialog_velgrad.FileName = "*.vel"

        If OpenFileDialog_velgrad.ShowDialog() = DialogResult.OK Then
            Modulepublicfunction.deletefichier(mypath + "\vpsc\velgrad.dat")
            My.Computer.FileSystem.CopyFile(OpenFileDialog_velgrad.FileName, mypath + "\vpsc\velgrad.dat", True)

            Using FILEREADER As System.IO.StreamReader = New System.IO.StreamReader(mypath + "\vpsc\velgrad.dat")
            Dim line As String
            ' The first two lines are skipped. The step count is taken from the first token of the
            ' third line, which is split on semicolons, tabs, spaces, colons, slashes and commas.
            FILEREADER.ReadLine()
            FILEREADER.ReadLine()
            line = FILEREADER.ReadLine()

            Dim words As String() = line.Split(New Char() {";"c,
                                                            ControlChars.Tab,
                                                            " "c,
                                                            ":"c,
                                                            "/"c,
                                                            ","c},
                                                            StringSplitOptions.RemoveEmptyEntries)

            NUD_nbincrem.Value = CInt(words(0))
            ' The increment box is locked because the step count now comes from the file.
            NUD_nbincrem.Enabled = False

            FILEREADER.Close()
            End Using

            ' This selects the file-driven strain path, so writeCTL writes code 2 instead of a
            ' constant path.
            RB_UseVelGrad.Checked = True
            lbl_velgrad_file.Text = "File: " + System.IO.Path.GetFileName(OpenFileDialog_velgrad.FileName)

            Dim RETOURSB As DialogResult

            RETOURSB = (New MessageBox("The velocity gradient file has been loaded", False, False, "succes")).ShowDialog

        End If

    End Sub

End Class

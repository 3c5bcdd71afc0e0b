' Builds the sc.ctl control file in the vpsc subfolder of mypath from the values currently set on
' the form. Each line starts with a value and is followed by a label describing it. The single
' method reads text boxes, numeric up-downs, check boxes and radio buttons in a fixed order. It
' then writes slip-system data taken from form-level tables (nbcomp, tab_nb_slip_fam,
' PRM_comp_strength, PRM_comp_twin) and from the rows of DataGridView1. Those tables and grid rows
' must be filled before the call. As a side effect it also sets the current phase's hexa_conv and
' space group and stores its symmetry matrices in LesMatSymsvpsc(0).
Imports System.ComponentModel
Imports System.IO
Imports System.Data
Imports System.IO.Compression
Imports System.Text.Encoding
Imports System.Data.OleDb
Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    'param_VPSC_EBSD.txt---------------------------------------------

#Region "writing files"
    ''' <summary>
    ''' Values are positional, one per line, so adding, removing or reordering a WriteLine shifts
    ''' every later value in the file.
    ''' </summary>
    Private Sub writeCTL_EBSD()


        '--------Begin-writing-of-the-file-SC.CTL---------------------------------------------------
        Dim SW As StreamWriter
        ' The constructor overwrites any existing sc.ctl; because it sits outside the Try, a
        ' failure here (for example a missing vpsc folder) throws before Finally has a writer to
        ' close.
        SW = New StreamWriter(mypath & "\vpsc\" & "sc.ctl")
        Try


        ' Writes the inverse of the entered rate sensitivity, e.g. "0.02" gives 50; CSng parses
        ' with the current culture and throws on non-numeric text, while "0" yields Infinity
        ' rather than an error.
        Dim rate_sensitivity As Single = (1) / CSng(TB_SRS.Text) '0.02
        SW.WriteLine(rate_sensitivity.ToString & "                             (RATE SENSITIVITY 1/m)")

        SW.WriteLine(CSng(NUD_alfa.Value).ToString & "                             alfa parameter in interaction equation")
        ' Hardening code is 1 or 2 only when the box is checked and the combo text matches
        ' exactly; any other text, or an unchecked box, writes 0.
        If CB_hardening.Checked = True Then
            Select Case CB_HardeningTypes.Text
                Case "Bronkhorst hardening"
                    SW.WriteLine("1                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case "Cell hardening"
                    SW.WriteLine("2                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case Else
                    SW.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
            End Select
        Else
            SW.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        End If

        ' Three rows of the 3x3 matrix from the TB_sh boxes, written row by row with single spaces
        ' between entries.
        SW.WriteLine(CSng(TB_sh00.Text).ToString & " " & CSng(TB_sh01.Text).ToString & " " & CSng(TB_sh02.Text).ToString)
        SW.WriteLine(CSng(TB_sh10.Text).ToString & " " & CSng(TB_sh11.Text).ToString & " " & CSng(TB_sh12.Text).ToString)
        SW.WriteLine(CSng(TB_sh20.Text).ToString & " " & CSng(TB_sh21.Text).ToString & " " & CSng(TB_sh22.Text).ToString)

        ' The constant-path flag is written as 1, and anything else as 2, which per its label
        ' means the path is read from velgrad.dat.
        If RB_constantSP.Checked = True Then
            SW.WriteLine("1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        Else
            SW.WriteLine("2                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        End If
        ' TB_EqvM is written as raw text without CSng, so it is neither validated nor reformatted
        ' like the neighbouring numbers.
        SW.WriteLine(TB_EqvM.Text & "                             ! strain increment in the maximum velgrad component for constant strain path")
        SW.WriteLine(NUD_nbincrem.Value.ToString & "                             ! number of increments in constant strain path")
        ' The velocity gradient rows follow the same row-major layout as the matrix above.
        SW.WriteLine(CSng(TB_vel00.Text).ToString & " " & CSng(TB_vel01.Text).ToString & " " & CSng(TB_vel02.Text).ToString)
        SW.WriteLine(CSng(TB_vel10.Text).ToString & " " & CSng(TB_vel11.Text).ToString & " " & CSng(TB_vel12.Text).ToString)
        SW.WriteLine(CSng(TB_vel20.Text).ToString & " " & CSng(TB_vel21.Text).ToString & " " & CSng(TB_vel22.Text).ToString)


        ' If the label matches none of the three cases, no symmetry line is written at all and
        ' every following value moves up one line.
        Select Case Label_lasym.Text
            Case "Cubic"
                SW.WriteLine("0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Hexagonal"
                SW.WriteLine("1                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Orthorombic"
                SW.WriteLine("2                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
        End Select

        ' The simulation mode is always written as 0.
        SW.WriteLine("0     !enter 0 texture simulation, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")

        If RB_Taylor.Checked = True Then
            SW.WriteLine("1     1:taylor model, 2:self consistent model")
        Else
            SW.WriteLine("2     1:taylor model, 2:self consistent model")
        End If

        SW.WriteLine(CSng(NUD_Bronk_Tausat.Value).ToString & "  " & CSng(NUD_Bronk_h0.Value).ToString & "   " & CSng(NUD_Bronk_ap.Value).ToString & "     Bronkhorst hardening parameters (TAUSAT,h0,ap) ")
        If CB_cluster.Checked = True Then
            SW.WriteLine("1     0: cluster effects are not considered, 1: considered ")
        Else
            SW.WriteLine("0     0: cluster effects are not considered, 1: considered ")
        End If

        SW.WriteLine(CSng(NUD_mu.Value).ToString & "                             this is an sc iteration parameter (mu) change only in case there is no convergence")
        ' Choosing the Taylor model forces the shape flag to 0 regardless of the ellipse radio
        ' button.
        If RB_Taylor.Checked = True Then
            SW.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            If RB_Shape_Ellip.Checked = True Then
                SW.WriteLine("1     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
            Else
                SW.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
            End If
        End If

        SW.WriteLine("0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")

        ' Prepares the current phase so matrices_de_sym can build its symmetry matrices; the label
        ' text is mapped to the argument passed to space_group_from_crystal_sym.
        la_phase_courante.hexa_conv = "X_in_A"
        Select Case Label_lasym.Text
            Case "Cubic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Cubic")
            Case "Hexagonal"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Hexagonal")
            Case "Orthorombic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Orthorhombic")
        End Select
        LesMatSymsvpsc(0) = matrices_de_sym(la_phase_courante)
        Dim nbsym As Integer = LesMatSymsvpsc(0).Rows.Count
        Dim slip_systems(9, 5000) As slipsystem
        Dim nb_tot_system As Integer
        Dim nbmatge As Integer
        Dim strtemp As String = "" 'variable to create the line of data for SC.CTL file
        'writing down of the slip systems.
        Dim nb_slip_fam(nbcomp - 1) As Integer 'number of slip families
        Dim type_system(9, 0) As String
        Dim type_glissement(nbcomp - 1) As Integer


        SW.WriteLine(" slip systems:")
        ' The header line holds the system and family totals, with nbcomp as the number of
        ' families.
        SW.WriteLine(nb_tot_SS_and_TW.ToString & "  " & nb_tot_TW.ToString & "   " & nbcomp.ToString & "   " & nb_tot_Fam_TW.ToString & "     : tot.nr.syst., tot.nr.tw.syst., nr.families.tot., nr.tw.fam.")

        strtemp = ""
        ' Each family's system count is appended with two spaces, giving one count per family on a
        ' single line.
        For j As Integer = 0 To nbcomp - 1 'nr.syst. in fam(i)
            strtemp = strtemp & tab_nb_slip_fam(j).ToString & "  "
        Next
        SW.WriteLine(strtemp & "     : nr.syst.in.fam(i)  ")

        strtemp = ""
        For j As Integer = 0 To nbcomp - 1 'nr.syst. in fam(i)
            strtemp = strtemp & PRM_comp_twin(j).ToString & "  "
        Next
        SW.WriteLine(strtemp & "    : amount of shear in family (i) for twinning  ")


        ' The lattice parameters a, b, c and the three angles come from the phase picked by
        ' NUD_cryst_plast_phase, whose value is 1-based, hence the -1.
        SW.WriteLine(lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).latt_a.ToString & "  " & lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).Latt_b.ToString & "  " & lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).latt_c.ToString & "  " & lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).latt_al.ToString & "  " & lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).latt_be.ToString & "  " & lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).latt_ga.ToString & "  ")
        SW.WriteLine(CSng(nud_q1.Value).ToString & "  " & CSng(nud_q2.Value).ToString & "  " & CSng(nud_q3.Value).ToString & "  " & CSng(nud_q4.Value).ToString & "   q1,q2,q3,q4: hardening param. ")

        ' nb_tot_system is a running offset into DataGridView1; family j uses the rows from that
        ' offset up to offset+count-1, e.g. counts 12 and 12 map to rows 0-11 and 12-23.
        nb_tot_system = 0
        For j As Integer = 0 To nbcomp - 1 'nr.syst. in fam(i)
            ' The family header repeats PRM_comp_strength twice after the system count.
            SW.WriteLine(tab_nb_slip_fam(j).ToString & "  " & PRM_comp_strength(j).ToString & "  " & PRM_comp_strength(j).ToString & "    total nr. of slips : initial reference strength [MPa]")

            nbmatge = 0 'nb de matrices de symmetrie generees pour un plan ou direction donnee.

            For i As Integer = nb_tot_system To nb_tot_system + tab_nb_slip_fam(j) - 1 'number de systems d'une famille
                Select Case Label_lasym.Text
                    Case "Cubic"
                        ' For cubic crystals, grid cells 3 to 5 and 8 to 10 are written as six
                        ' values in that order.
                        SW.WriteLine(DataGridView1.Rows(i).Cells(3).Value.ToString() & " " & DataGridView1.Rows(i).Cells(4) _
                                         .Value.ToString() & " " & DataGridView1.Rows(i).Cells(5).Value.ToString() _
                                         & " " & DataGridView1.Rows(i).Cells(8).Value.ToString() & " " & DataGridView1 _
                                         .Rows(i).Cells(9).Value.ToString() & " " & DataGridView1.Rows(i).Cells(10) _
                                         .Value.ToString())
                    Case "Hexagonal"
                        ' For hexagonal crystals, a third index is inserted as the negated sum of
                        ' the first two, after cells 3 and 4 and again after cells 8 and 9, e.g. 1
                        ' and 0 give -1; an empty or non-numeric cell makes CSng throw.
                        SW.WriteLine(DataGridView1.Rows(i).Cells(3).Value.ToString() & " " & DataGridView1.Rows(i).Cells(4).Value.ToString() & " " & (-CSng(DataGridView1.Rows(i).Cells(3).Value) - CSng(DataGridView1.Rows(i).Cells(4).Value)).ToString & " " & DataGridView1.Rows(i).Cells(5).Value.ToString() _
                                         & " " & DataGridView1.Rows(i).Cells(8).Value.ToString() & " " & DataGridView1.Rows(i).Cells(9).Value.ToString() & " " & (-CSng(DataGridView1.Rows(i).Cells(8).Value) - CSng(DataGridView1.Rows(i).Cells(9).Value)).ToString & " " & DataGridView1.Rows(i).Cells(10).Value.ToString())
                    ' Orthorombic systems write no per-system line, so only the family header
                    ' lines appear for them.
                    Case "Orthorombic"
                End Select
            Next i
            nb_tot_system = nb_tot_system + tab_nb_slip_fam(j)
        Next j
        Finally
        ' Close flushes the buffered text to disk and releases the file even when an exception was
        ' raised above.
        SW.Close()
        SW.Dispose()
        End Try
        '--------End-writing-of-the-file-SC.CTL---------------------------------------------------

    End Sub

#End Region

End Class

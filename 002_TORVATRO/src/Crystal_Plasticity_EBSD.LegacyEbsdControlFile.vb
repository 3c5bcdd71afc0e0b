' Writes the plain-text control file sc_EBSD.ctl under the vpsc folder of mypath for a crystal
' plasticity run, mostly one parameter per line followed by a label text. Values come from the
' form's controls and from shared counters and tables (nbcomp, tab_nb_slip_fam, PRM_comp_strength,
' PRM_comp_twin, nb_tot_SS_and_TW, nb_tot_TW, nb_tot_Fam_TW), which the code reads and so expects
' to be filled before the call. The line order is fixed: rate sensitivity, hardening, matrices,
' strain path, symmetry, model, cluster and shape flags, then the slip system block. It also sets
' the current phase's hexagonal convention and space group, and stores that phase's symmetry
' matrices in LesMatSymsvpsc(0).
Imports System.IO
Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations
Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form
    '#####################################################################################################################################################################################################
    '   VERSION 2017: OPTIMISEE POUR L'EBSD
    '#####################################################################################################################################################################################################

    Private Sub writeCTL_EBSD_old()

        ' The writer is opened before Try, so the Finally block only runs once the file exists. It
        ' then closes the file even when a conversion below throws partway through the writing.
        Dim cible As New IO.StreamWriter(mypath & "\vpsc\sc_EBSD.ctl")
        Try

        ' The file takes 1/m, not m: a sensitivity of 0.05 typed in TB_SRS is written as 20. CSng
        ' throws on text that is not a number.
        Dim invRateSens As Single = 1.0F / CSng(TB_SRS.Text)

        cible.WriteLine(CType(invRateSens, Single).ToString & "                             (RATE SENSITIVITY 1/m)")
        cible.WriteLine(CType(NUD_alfa.Value, Single).ToString & "                             alfa parameter in interaction equation")

        ' The hardening code is 1 or 2 only when the box is ticked and the combo text matches
        ' exactly. Any other text, or an unticked box, writes 0.
        If CB_hardening.Checked = True Then


            Select Case CB_HardeningTypes.Text
                Case Is = "Bronkhorst hardening"
                    cible.WriteLine("1                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")

                Case Is = "Cell hardening"
                    cible.WriteLine("2                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")

                Case Else
                    cible.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")

            End Select

        Else
            cible.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        End If


        ' Three rows of the 3x3 matrix from TB_sh00 to TB_sh22, first index for the row and second
        ' for the column. Each value passes through Single, so its text is parsed in the current
        ' culture.
        cible.WriteLine(CType(TB_sh00.Text, Single).ToString & " " & CType(TB_sh01.Text, Single).ToString & " " & CType(TB_sh02.Text, Single).ToString)
        cible.WriteLine(CType(TB_sh10.Text, Single).ToString & " " & CType(TB_sh11.Text, Single).ToString & " " & CType(TB_sh12.Text, Single).ToString)
        cible.WriteLine(CType(TB_sh20.Text, Single).ToString & " " & CType(TB_sh21.Text, Single).ToString & " " & CType(TB_sh22.Text, Single).ToString)

        ' Flag 1 selects the constant path given below and 2 selects velgrad.dat. The increment,
        ' count and gradient lines follow in both cases, so the later line positions do not depend
        ' on this choice.
        If RB_constantSP.Checked = True Then
            cible.WriteLine("1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        Else
            cible.WriteLine("2                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        End If
        ' TB_EqvM is copied as typed, without the Single conversion applied to the values around
        ' it.
        cible.WriteLine(TB_EqvM.Text & "                             ! strain increment in the maximum velgrad component for constant strain path")
        cible.WriteLine(NUD_nbincrem.Value.ToString & "                             ! number of increments in constant strain path")
        ' Velocity gradient rows from TB_vel00 to TB_vel22, in the same row-by-row layout as the
        ' matrix above.
        cible.WriteLine(CType(TB_vel00.Text, Single).ToString & " " & CType(TB_vel01.Text, Single).ToString & " " & CType(TB_vel02.Text, Single).ToString)
        cible.WriteLine(CType(TB_vel10.Text, Single).ToString & " " & CType(TB_vel11.Text, Single).ToString & " " & CType(TB_vel12.Text, Single).ToString)
        cible.WriteLine(CType(TB_vel20.Text, Single).ToString & " " & CType(TB_vel21.Text, Single).ToString & " " & CType(TB_vel22.Text, Single).ToString)
        '_____________________________________________________________________CRYSTAL AND SAMPLE SYMMETRY____________________________________________________________________________

        Select Case Label_lasym.Text
            ' The symmetry code follows the exact label text: Cubic gives 0, Hexagonal gives 1 and
            ' Orthorombic gives 2.
            Case Is = "Cubic"
                cible.WriteLine("0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case Is = "Hexagonal"
                cible.WriteLine("1                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case Is = "Orthorombic"
                cible.WriteLine("2                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")

        End Select

        ' Always 0, the uniform strain path mode.
        cible.WriteLine("0     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")

        '_____________________________________________________________MODELS_________________________________________________________________
        If RB_Taylor.Checked = True Then
            ' The Taylor radio button gives model 1. Any other choice writes 2, the
            ' self-consistent model.
            cible.WriteLine("1     1:taylor model, 2:self consistent model")
        Else
            cible.WriteLine("2     1:taylor model, 2:self consistent model")

        End If

        '_______________________________________________________________________CLUSTER________________________________________________________________

        'pour ecrire les params Bronkhorst

        cible.WriteLine(CType(NUD_Bronk_Tausat.Value, Single).ToString & "  " & CType(NUD_Bronk_h0.Value, Single).ToString & "   " & CType(NUD_Bronk_ap.Value, Single).ToString & "     Bronkhorst hardening parameters (TAUSAT,h0,ap) ")


        ' The cluster flag mirrors CB_cluster: 1 when checked, 0 otherwise.
        If CB_cluster.Checked = True Then
            cible.WriteLine("1     0: cluster effects are not considered, 1: considered ")
        Else
            cible.WriteLine("0     0: cluster effects are not considered, 1: considered ")
        End If

        cible.WriteLine(CType(NUD_mu.Value, Single).ToString & "                             this is an sc iteration parameter (mu) change only in case there is no convergence")
        ' Under the Taylor model the shape flag is always 0, whatever RB_Shape_Ellip says. Only
        ' the self-consistent model can write 1.
        If RB_Taylor.Checked = True Then
            cible.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            If RB_Shape_Ellip.Checked = True Then
                cible.WriteLine("1     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
            Else
                cible.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
            End If
        End If

        ' Always 0, meaning no per-grain initial shape file is read.
        cible.WriteLine("0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")

        Dim Temp_Hexa_Conv As String
        Temp_Hexa_Conv = "X_in_A"
        ' The convention is stored on the shared phase object before matrices_de_sym receives it.
        la_phase_courante.hexa_conv = Temp_Hexa_Conv
        'il faut définir les matrices de symetrie dans le trièdre cristallin
        Select Case Label_lasym.Text
            Case Is = "Cubic"
                la_phase_courante.Spatial_Grp = Public_Functions.space_group_from_crystal_sym("Cubic")
            Case Is = "Hexagonal"
                la_phase_courante.Spatial_Grp = Public_Functions.space_group_from_crystal_sym("Hexagonal")
            Case Is = "Orthorombic"
                ' The label is spelled Orthorombic, but the name passed to
                ' space_group_from_crystal_sym is Orthorhombic.
                la_phase_courante.Spatial_Grp = Public_Functions.space_group_from_crystal_sym("Orthorhombic")
        End Select
        ' Slot 0 of LesMatSymsvpsc receives the matrices built from the phase as just updated, so
        ' the Select above must run first.
        LesMatSymsvpsc(0) = Public_Functions.matrices_de_sym(la_phase_courante)
        Dim Tensor_total_Nr As Integer
        Tensor_total_Nr = LesMatSymsvpsc(0).Rows.Count
        Dim tabSS(9, 5000) As ModulepublicDeclarations.slipsystem
        Dim tabcss(nbcomp - 1) As Integer
        Dim cptr As Integer = 0
        '_____________________________________________________________CHECK IF TW ARE SELECTED____________________________

        Dim tablabelsS(9, 0) As String
        Dim tabcsss(nbcomp - 1) As Integer

        'remettre a zero les compteur
        cptr = 0
        '-----------------------------------------------
        ReDim Preserve tablabelsS(9, cptr - 1)

        '-------------------------------------------------------

        cible.WriteLine(" slip systems:")
        ' Header of the slip block: the total number of systems including twins, the number of
        ' twin systems, the number of families, and the number of twin families.
        cible.WriteLine((nb_tot_SS_and_TW).ToString + "  " + (nb_tot_TW).ToString + "   " + (nbcomp).ToString + "   " + (nb_tot_Fam_TW).ToString + "     : tot.nr.syst., tot.nr.tw.syst., nr.families.tot., nr.tw.fam.")
        Dim txt0 As String = ""
        For j0 As Integer = 0 To nbcomp - 1
            ' Per-family system counts, each followed by two spaces. For example, families of 12
            ' and 24 produce the text "12  24  ".
            txt0 = txt0 & (tab_nb_slip_fam(j0)).ToString + "  "
        Next
        cible.WriteLine(txt0 + "     : nr.syst.in.fam(i)  ")
        txt0 = ""
        For j0 As Integer = 0 To nbcomp - 1
            ' Twin shear of each family, in the same order as the counts above.
            txt0 = txt0 & CType(PRM_comp_twin(j0), Single).ToString + "  "
        Next
        cible.WriteLine(txt0 + "    : amount of shear in family (i) for twinning  ")
        ' Donnees pour OIM
        cible.WriteLine((lo_EBSD.les_phases(Convert.ToInt32(NUD_cryst_plast_phase.Value - 1)).latt_a).ToString + "  " + (lo_EBSD.les_phases(Convert.ToInt32(NUD_cryst_plast_phase.Value - 1)).Latt_b).ToString + "  " + (lo_EBSD.les_phases(Convert.ToInt32(NUD_cryst_plast_phase.Value - 1)).latt_c).ToString + "  " + (lo_EBSD.les_phases(Convert.ToInt32(NUD_cryst_plast_phase.Value - 1)).latt_al).ToString + "  " + (lo_EBSD.les_phases(Convert.ToInt32(NUD_cryst_plast_phase.Value - 1)).latt_be).ToString + "  " + (lo_EBSD.les_phases(Convert.ToInt32(NUD_cryst_plast_phase.Value - 1)).latt_ga).ToString)

        ' The four hardening parameters q1 to q4 go on one line.
        cible.WriteLine(CType(nud_q1.Value, Single).ToString + "  " + CType(nud_q2.Value, Single).ToString + "  " + CType(nud_q3.Value, Single).ToString + "  " + CType(nud_q4.Value, Single).ToString + "   q1,q2,q3,q4: hardening param. ")

        ' tcss is the DataGridView1 row where the current family starts. With families of 12 and
        ' 24 systems, rows 0 to 11 are read first, then rows 12 to 35.
        Dim tcss As Integer = 0
        For i As Integer = 0 To (nbcomp - 1)

            ' Each family header gives its system count and then PRM_comp_strength twice, once for
            ' each of the two strength columns.
            cible.WriteLine(((tab_nb_slip_fam(i)).ToString + "  " + CType(PRM_comp_strength(i), Single).ToString + "  " + CType(PRM_comp_strength(i), Single).ToString + "    total nr. of slips : initial reference strength [MPa]"))
            For jss = 0 To ((tab_nb_slip_fam(i)) - 1)

                '##################################################################################
                'ecriture des mca
                Select Case Label_lasym.Text
                    Case Is = "Cubic"
                        ' Cubic systems write cells 3 to 5 and then cells 8 to 10 of the row, as
                        ' stored.
                        cible.WriteLine(DataGridView1.Rows(tcss + jss).Cells(3).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(4).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(5).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(8).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(9).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(10).Value.ToString)
                    Case Is = "Hexagonal"
                        ' Hexagonal systems get four-index form by inserting a third index equal
                        ' to minus the sum of the first two, for both triples. For example, cells
                        ' 3 and 4 holding 1 and 0 are written as 1 0 -1, followed by cell 5.
                        cible.WriteLine(DataGridView1.Rows(tcss + jss).Cells(3).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(4).Value.ToString + " " + CType((-CType(DataGridView1.Rows(tcss + jss).Cells(3).Value, Single) - CType(DataGridView1.Rows(tcss + jss).Cells(4).Value, Single)), Single).ToString + " " + DataGridView1.Rows(tcss + jss).Cells(5).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(8).Value.ToString + " " + DataGridView1.Rows(tcss + jss).Cells(9).Value.ToString + " " + CType((-CType(DataGridView1.Rows(tcss + jss).Cells(8).Value, Single) - CType(DataGridView1.Rows(tcss + jss).Cells(9).Value, Single)), Single).ToString + " " + DataGridView1.Rows(tcss + jss).Cells(10).Value.ToString)

                    Case Is = "Orthorombic"

                End Select
                '#############################################################
            Next
            ' Advancing by the family size keeps the grid rows aligned with the next family's
            ' systems.
            tcss += (tab_nb_slip_fam(i))

        Next

        Finally
        ' Closing flushes what was buffered, so the file is only complete on disk after this line.
        cible.Close()
        cible.Dispose()
        End Try
    End Sub

End Class

' Writes the text input files for an external crystal plasticity solver from the form's current
' data, then restores or builds its control files. Orientation files share one layout: a free
' header line, two filler lines, a "B  count" line, and then one line per orientation giving phi1,
' Phi and phi2 in degrees and a weight. The sources are the selected phase of the EBSD map (pixel
' by pixel or grain by grain), the ORLI orientation list, or a regular angular grid for the energy
' map. writeCTL_Energy turns the form's settings and slip system families into sc.ctl. The header
' count must equal the number of lines that follow, so each writer counts before it writes.
Imports System
Imports System.IO
Imports System.Threading.Thread
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Imports System.Math
Imports HDF.PInvoke
Imports TORVATRO.Constants
Imports System.Management
Imports System.Windows.Forms.VisualStyles

Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form
    Public Sub writesmtebsd(ByVal nomfichier As String)
        ' write the euler angles in the EBSD reference frame for the selected phase.
        Dim C As System.IO.StreamWriter

        ' The count in the header comes from nbpoint_selectedphase, not from the loop below, so
        ' that field must already equal the number of pixels whose phase is laphase_selectionnee.
        C = New System.IO.StreamWriter(nomfichier)
        C.WriteLine(" file created from " & Me.datafilefull_texin & " file")
        C.WriteLine("  TORVATRO-software")
        C.WriteLine("  ")
        C.WriteLine("B  " & nbpoint_selectedphase.ToString)

        ' X is the outer loop and Y the inner one, so pixels are written column by column. Angles
        ' are stored in radians and converted to degrees; for example PI/2 is written as 90. Every
        ' pixel gets weight 1.0.
        For n = 0 To lo_EBSD.NbpixX - 1
            For m = 0 To lo_EBSD.NbpixY - 1
                If (lo_EBSD.Phase(n, m) = laphase_selectionnee) Then
                    C.WriteLine((lo_EBSD.Phi1(n, m) * 180 / PI).ToString & "  " & (lo_EBSD.Phi0(n, m) * 180 / PI).ToString & "  " & (lo_EBSD.Phi2(n, m) * 180 / PI).ToString & "  " & "1.0")
                End If

            Next
        Next
        C.Close()
    End Sub
    Public Function writesmt_EBSD(nomfichier As String) As Boolean
        Dim nbgrains_selectedphase As Integer = 0
        ' In grain mode, one line is written per grain, weighted by its surface. Otherwise one
        ' line is written per pixel with weight 1. The function returns True on every path.
        If RB_On_Grains.Checked Then
            ' If no Grain Detection was perfomed until now, launch it.
            If IsNothing(GrSize) Then
                Dim LeGrDet As New Grain_Detection

                ' These counters are set just before detectgr and reset to zero after it, so later
                ' code finds them at zero.
                N_Step_G = 5
                I_Step_G = 0
                LeGrDet.detectgr(False, True, False, True)

                N_Step_G = 0
                I_Step_G = 0

            End If
            ' count how many grains belong to the phase
            For m = 0 To nbgrain - 1
                ' The count is taken in a separate pass because the header line must carry the
                ' number before any grain line is written.
                If GrPhase(m) = NUD_cryst_plast_phase.Value Then nbgrains_selectedphase += 1
            Next m
            ' write the euler angles in the EBSD reference frame for the selected phase.

            Dim C As System.IO.StreamWriter

            C = New System.IO.StreamWriter(nomfichier)
            C.WriteLine(" file created from " & Me.datafilefull_texin & " file")
            C.WriteLine(" TORVATRO Software ")
            C.WriteLine("  ")
            C.WriteLine("B  " & nbgrains_selectedphase.ToString)

            For m = 0 To nbgrain - 1
                If GrPhase(m) = NUD_cryst_plast_phase.Value Then
                    ' The surface of each grain is its weight, so larger grains weigh more in the
                    ' solver.
                    C.WriteLine((GrEul(m).fi1 * 180 / PI).ToString & "  " & (GrEul(m).fi * 180 / PI).ToString & "  " & (GrEul(m).fi2 * 180 / PI).ToString & "  " & surface(m).ToString)
                End If
            Next
            C.Close()
        Else
            ' First pass: count the pixels of the selected phase so the header can state the total
            ' before the data lines.
            For n = 0 To lo_EBSD.NbpixX - 1
                For m = 0 To lo_EBSD.NbpixY - 1
                    If (lo_EBSD.Phase(n, m) = NUD_cryst_plast_phase.Value) Then
                        nbgrains_selectedphase += 1
                    End If

                Next m
            Next n
            ' write the euler angles in the EBSD reference frame for the selected phase.
            Dim C As System.IO.StreamWriter
            C = New System.IO.StreamWriter(nomfichier)
            C.WriteLine(" file created from " & Me.datafilefull_texin & " file")
            C.WriteLine(" TORVATRO Software ")
            C.WriteLine("  ")
            C.WriteLine("B  " & nbgrains_selectedphase.ToString)
            ' indicegr counts the lines written so far. It starts at -1 so the first pixel written
            ' goes into slot 0 of loc_indice_pix.
            Dim indicegr As Integer = -1
            For n = 0 To lo_EBSD.NbpixX - 1
                For m = 0 To lo_EBSD.NbpixY - 1
                    ' Phase 0 pixels are skipped, and LesSyms is indexed with Phase-1 because
                    ' phases are numbered from 1.
                    If lo_EBSD.Phase(n, m) > 0 Then

                        ' For a hexagonal phase with the x-in-a option checked, 30 degrees is
                        ' added to phi2. Every other case writes the angles unchanged.
                        If EBSD_Interface.RB_x_in_a.Checked And lo_EBSD.LesSyms(lo_EBSD.Phase(n, m) - 1) = "HEXAGONAL" Then
                            If lo_EBSD.Phase(n, m) = NUD_cryst_plast_phase.Value Then
                                indicegr += 1
                                C.WriteLine((lo_EBSD.Phi1(n, m) * 180 / PI).ToString & "  " & (lo_EBSD.Phi0(n, m) * 180 / PI).ToString & "  " & ((lo_EBSD.Phi2(n, m) * 180 / PI) + 30).ToString & "   1")
                                ' Stores the linear pixel index of this line, with x varying
                                ' fastest: with NbpixX = 100, pixel n = 3, m = 2 gives 203. This
                                ' lets results that come back line by line be placed on the map.
                                loc_indice_pix(indicegr) = m * lo_EBSD.NbpixX + n
                            End If
                        Else
                            If lo_EBSD.Phase(n, m) = NUD_cryst_plast_phase.Value Then
                                indicegr += 1
                                C.WriteLine((lo_EBSD.Phi1(n, m) * 180 / PI).ToString & "  " & (lo_EBSD.Phi0(n, m) * 180 / PI).ToString & "  " & (lo_EBSD.Phi2(n, m) * 180 / PI).ToString & "   1")
                                loc_indice_pix(indicegr) = m * lo_EBSD.NbpixX + n
                            End If
                        End If
                    End If
                Next
            Next

            C.Close()
        End If
        Return (True)

    End Function
    ''' <summary>
    ''' Writes the ORLI orientation list, with volfrac as the weight of each orientation.
    ''' </summary>
    Public Sub writesmt(ByVal nomfichier As String)
        ' Lists longer than 200000 entries are cut by lowering nbpoint_orli itself, so the header
        ' count and the loop below both stop at 200000. The dialog is only informative, since both
        ' reply branches are empty.
        If lo_ORLI.nbpoint_orli > 200000 Then
            lo_ORLI.nbpoint_orli = 200000
            Dim mes As String = "The number Of orientations exceeds the maximum. Only the 200000 first orientations will be considered.)"
            Dim msgreply As DialogResult
            Dim aa As New MessageBox(mes, False, False, "info")
            msgreply = aa.ShowDialog

            If msgreply = vbYes Then

            ElseIf msgreply = vbNo Then

            End If

        End If

        Dim C As System.IO.StreamWriter
        C = New System.IO.StreamWriter(nomfichier)
        C.WriteLine(" file created from " & Me.datafilefull_texin & " file")
        C.WriteLine("  ")
        C.WriteLine("  ")
        C.WriteLine("B  " & lo_ORLI.nbpoint_orli.ToString)
        For n = 0 To lo_ORLI.nbpoint_orli - 1
            C.WriteLine((lo_ORLI.phi1(n) * 180 / PI).ToString & "  " & (lo_ORLI.phi0(n) * 180 / PI).ToString & "  " & (lo_ORLI.phi2(n) * 180 / PI).ToString & "  " & lo_ORLI.volfrac(n).ToString)
        Next
        C.Close()
    End Sub
    Private Sub RB_UseVelGrad_CheckedChanged(sender As Object, e As EventArgs) Handles RB_UseVelGrad.CheckedChanged
        Dim isChecked As Boolean = RB_UseVelGrad.Checked

    End Sub
    Private Sub Label6_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Opens the help PDF with the system's default handler for the address.
        System.Diagnostics.Process.Start("http://www.texture-docs.example/help/MCA87.pdf")
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.texture-docs.example/help/MCA87.pdf")
    End Sub
    ''' <summary>
    ''' Restores the default control files by deleting each current one and then copying its default
    ''' over it. The delete has to come first, because My.Computer.FileSystem.CopyFile without the
    ''' overwrite flag throws when the target exists. initctrl then reloads the form from the
    ''' restored files.
    ''' </summary>
    Private Sub btn_default_Click(sender As Object, e As EventArgs) Handles btn_default_settings.Click
        clear_SS()
        deletefichier(mypath & "\vpsc\sc_EBSD.ctl")
        My.Computer.FileSystem.CopyFile(mypath & "\vpsc\sc_default_EBSD.ctl", mypath & "\vpsc\sc_EBSD.ctl")
        deletefichier(mypath & "\vpsc\cell.ctl")
        My.Computer.FileSystem.CopyFile(mypath & "\vpsc\cell_default.ctl", mypath & "\vpsc\cell.ctl")

        initctrl()
    End Sub

    ''' <summary>
    ''' Writes a regular grid of orientations covering phi1 from 0 to 360 and Phi and phi2 from 0 to
    ''' 90, in 5 degree steps.
    ''' </summary>
    Public Sub writesmt_Energy(ByVal nomfichier As String)

        ' for the energy map; for now this is always done from an ebsd file.
        Dim C As System.IO.StreamWriter
        C = New System.IO.StreamWriter(nomfichier)
        Dim stepsize, phistep, phi1stop, phistop, phi2stop As Single
        phistep = 5 ' max step should be at least 5 degres not finer than EBSD grid size.
        stepsize = 360.0
        phi1stop = 90
        phistop = 90
        phi2stop = 90
        Dim nbpointtot As Long
        ' Number of grid lines: (360/5+1)*(90/5+1)*(90/5+1) = 73*19*19 = 26353. This matches the
        ' nested loops, whose inclusive bounds give 73, 19 and 19 values.
        nbpointtot = (stepsize / phistep + 1) * (phistop / phistep + 1) * (phi2stop / phistep + 1)
        ' no symmetry considered. (but symmetry is included)
        C.WriteLine(" file created from " & Me.datafilefull_texin & " file")
        C.WriteLine("  TORVATRO-software")

        C.WriteLine("  for Energy Map")

        C.WriteLine("B  " & nbpointtot.ToString)
        ' to avoid zero weight and unused orientations added 1.1 but code can be adapted.
        For n = 0 To stepsize Step phistep
            For m = 0 To phistop Step phistep
                For k = 0 To phi2stop Step phistep
                    ' Each angle is shifted by 1.1 degrees, so the first line is 1.1 1.1 1.1 and
                    ' the last is 361.1 91.1 91.1. Every line has weight 1.0.
                    C.WriteLine((n + 1.1).ToString & "  " & (m + 1.1).ToString & "  " & (k + 1.1).ToString & "  " & "1.0")
                Next
            Next
        Next
        C.Close()
    End Sub
    ''' <summary>
    ''' Builds sc.ctl line by line in the fixed order the solver reads it. Each value is followed by
    ''' a label that the reader skips.
    ''' </summary>
    Private Sub writeCTL_Energy()
        Dim C As StreamWriter
        C = New StreamWriter(mypath & "\vpsc\sc.ctl")
        ' The writer is opened before the Try, so an error while opening leaves this method at
        ' once. Once it is open, the Finally closes the file even when CSng throws on a text box
        ' that is not numeric.
        Try
        Dim srs As Single
        ' save the crystal plasticity paramters. Only implementation for VPSC model.
        srs = 1 / CSng(TB_SRS.Text)
        C.WriteLine(srs.ToString & "                             (RATE SENSITIVITY 1/m)")
        C.WriteLine(CSng(NUD_alfa.Value).ToString & "                             alfa parameter in interaction equation")

        ' 0: no hardening
        ' 1: grain-scale hardening: Bronkhorst type
        ' 2: cell-scale hardening: Voce type
        If CB_hardening.Checked Then
            ' Hardening code: 1 and 2 for the two named types. Any other text, or an unchecked
            ' box, gives 0, which means no hardening.
            Select Case CB_HardeningTypes.Text
                Case "Bronkhorst hardening"
                    C.WriteLine("1                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case "Cell hardening"
                    C.WriteLine("2                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case Else
                    C.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
            End Select
        Else
            C.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        End If
        '0.     1.   0.     : first strain path velocity gradient tensor
        ' 0.    0.    1.     : second strain path velocity gradient tensor
        ' 1.0     0.    0.      : third strain path velocity gradient tensor
        C.WriteLine(CSng(TB_sh00.Text).ToString & " " & CSng(TB_sh01.Text).ToString & " " & CSng(TB_sh02.Text).ToString)
        C.WriteLine(CSng(TB_sh10.Text).ToString & " " & CSng(TB_sh11.Text).ToString & " " & CSng(TB_sh12.Text).ToString)
        C.WriteLine(CSng(TB_sh20.Text).ToString & " " & CSng(TB_sh21.Text).ToString & " " & CSng(TB_sh22.Text).ToString)
        ' The strain path is always written as constant, using the velocity gradient below and a
        ' single increment whose size is taken from TB_EqvM as typed.
        C.WriteLine("1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        C.WriteLine(TB_EqvM.Text & "                             ! strain increment in the maximum velgrad component for constant strain path")
        C.WriteLine("1                             ! number of increments in constant strain path")
        '         1.   0.   0. : first strain-path velocity gradient tensor
        ' 0.    0.5  0. : second strain-path velocity gradient tensor
        ' 0.    0.    -0.5 : third strain-path velocity gradient tensor
        C.WriteLine(CSng(TB_vel00.Text).ToString & " " & CSng(TB_vel01.Text).ToString & " " & CSng(TB_vel02.Text).ToString)
        C.WriteLine(CSng(TB_vel10.Text).ToString & " " & CSng(TB_vel11.Text).ToString & " " & CSng(TB_vel12.Text).ToString)
        C.WriteLine(CSng(TB_vel20.Text).ToString & " " & CSng(TB_vel21.Text).ToString & " " & CSng(TB_vel22.Text).ToString)
        ' Crystal symmetry code: 0 for cubic, 1 for hexagonal, 2 for orthorhombic, chosen from the
        ' combo box text.
        Select Case CB_symcrys.Text
            Case "Cubic"
                C.WriteLine("0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Hexagonal"
                C.WriteLine("1                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Orthorombic"
                C.WriteLine("2                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
        End Select
        If RB_Taylor.Checked Then

            C.WriteLine("1     1:taylor model, 2:self consistent model")
        Else

            C.WriteLine("2     1:taylor model, 2:self consistent model")
        End If
        '10.000000    1000.00   1.7500000        Bronkhorst hardening parameters (TAUSAT,h0,ap)
        C.WriteLine(CSng(NUD_Bronk_Tausat.Value).ToString & "  " & CSng(NUD_Bronk_h0.Value).ToString & "   " & CSng(NUD_Bronk_ap.Value).ToString & "     Bronkhorst hardening parameters (TAUSAT,h0,ap) ")
        '    0     0 : cluster effects are not considered, 1 : considered 
        '1      1.    : 1:PPC, 2:PSC.and mu in PPC            
        If CB_cluster.Checked Then
            C.WriteLine("1     0: cluster effects are not considered, 1: considered ")
        Else
            C.WriteLine("0     0: cluster effects are not considered, 1: considered ")
        End If
        C.WriteLine(CSng(NUD_mu.Value).ToString & "                             this is an sc iteration parameter (mu) change only in case there is no convergence")
        ' 0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) 
        ' 1.00              ********* for evolving grain shape **********
        If RB_Taylor.Checked Then
            C.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            If RB_Shape_Ellip.Checked Then
                C.WriteLine("1     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
            Else
                C.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
            End If
        End If
        C.WriteLine("0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")

        ' The hexagonal convention is set before the symmetry matrices are built, so
        ' matrices_de_sym uses the x-in-a setting. The space group is taken from the label, not
        ' from the combo box used above.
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
        Dim nsym = LesMatSymsvpsc(0).Rows.Count
        Dim iss As Integer = 0

        ' The fixed bounds allow at most 10 families (index 0 to 9) and 5001 systems per family,
        ' so nbcomp must not exceed 10.
        Dim SystemSlip(9, 5000) As slipsystem
        Dim nbSSparcomp(nbcomp - 1) As Integer
        Dim slipsyst_tot As Integer = 0
        Dim name_slip_sys(9, 0) As String
        Dim nrtwsyst As Integer = 0
        Dim numbertwfam As Integer = 0
        ReDim nbSSparcomp(nbcomp - 1)
        slipsyst_tot = 0

        For indice = 0 To nbcomp - 1
            Dim h As Single = PRM_comp_hkl(0, indice)
            Dim k As Single = PRM_comp_hkl(1, indice)
            Dim l As Single = PRM_comp_hkl(2, indice)
            Dim u As Single = PRM_comp_uvw(0, indice)
            Dim v As Single = PRM_comp_uvw(1, indice)
            Dim w As Single = PRM_comp_uvw(2, indice)

            Dim hk As Double = h / k
            Dim hl As Double = h / l
            Dim kl As Double = k / l
            ' conversion from the orthonormal system to the reciprocal one for the hexagonal one unit cell Fortran needs to have orthononal system.
            ' Needs to be done here; will then be reconverted to the hexagonal one for storage into SS variables.
            ' Needs to be done here as SS taken as in the structure as hkl and uvw.
            If CB_symcrys.Text = "Hexagonal" Then
                Dim utemp, vtemp, wtemp As Single
                utemp = u
                vtemp = v
                wtemp = w

                u = 1.5 * utemp
                v = (utemp / 2 + vtemp) * Sqrt(3.0)
                w = wtemp * (lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a)


                utemp = h
                vtemp = k
                wtemp = l
                h = utemp
                k = utemp + 2 * vtemp
                l = wtemp
                k /= Sqrt(3.0)

                l /= (lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a)
            End If

            ' Plane normal and direction are scaled to unit length before the equivalent systems
            ' are searched, so the input vector's length does not matter.
            Dim norm As Single = Sqrt(h * h + k * k + l * l)
            ' Re-normalizing the plane and direction vectors
            h = h / norm
            k = k / norm
            l = l / norm
            norm = Sqrt(u * u + v * v + w * w)
            u = u / norm
            v = v / norm
            w = w / norm

            Dim slsy As slipsystem() = TrouveEquivalent_SS(0, u, v, w, h, k, l)
            ' The length of the returned array becomes this family's system count, so the totals
            ' written later follow the symmetry search.
            nbSSparcomp(indice) = slsy.Length

            For indice2 = 0 To nbSSparcomp(indice) - 1
                SystemSlip(indice, indice2) = slsy(indice2)
            Next
            slipsyst_tot += nbSSparcomp(indice)
            ' Any family with a positive twinning shear counts as one twin family, and all of its
            ' systems count as twin systems.
            If PRM_comp_twin(indice) > 0 Then
                numbertwfam += 1
                nrtwsyst += nbSSparcomp(indice)
            End If
            ' Only the last dimension can be preserved in a ReDim, so the columns grow to the
            ' running total. That keeps every index nss of the current family in range.
            ReDim Preserve name_slip_sys(9, slipsyst_tot - 1)
            For nss = 0 To nbSSparcomp(indice) - 1
                Dim hkl(2) As Single
                Dim uvw(2) As Single

                hkl(0) = SystemSlip(indice, nss).h
                hkl(1) = SystemSlip(indice, nss).k
                hkl(2) = SystemSlip(indice, nss).l
                uvw(0) = SystemSlip(indice, nss).u
                uvw(1) = SystemSlip(indice, nss).v
                uvw(2) = SystemSlip(indice, nss).w

                ' The divisor is the smallest nonzero absolute component, which rescales a unit
                ' vector back to integer indices. (0.577,0.577,0.577) gives 0.577 and prints 1 1
                ' 1. (0.707,0.707,0) gives 0.707 and prints 1 1 0.
                Dim offset_hkl As Single = Max(Max(Abs(hkl(0)), Abs(hkl(1))), Abs(hkl(2)))
                Dim offset_uvw As Single = Max(Max(Abs(uvw(0)), Abs(uvw(1))), Abs(uvw(2)))

                Dim min_xy As Single = Min(Abs(hkl(0)), Abs(hkl(1)))
                Dim min_xz As Single = Min(Abs(hkl(0)), Abs(hkl(2)))
                Dim min_yz As Single = Min(Abs(hkl(1)), Abs(hkl(2)))


                If min_xy = 0 Then
                    offset_hkl = Min(Abs(min_xz), Abs(min_yz))
                    If offset_hkl = 0 Then
                        offset_hkl = Max(Abs(min_xz), Abs(min_yz))
                    End If
                ElseIf min_xz = 0 Then
                    offset_hkl = Min(Abs(min_xy), Abs(min_yz))
                    If offset_hkl = 0 Then
                        offset_hkl = Max(Abs(min_xy), Abs(min_yz))
                    End If
                ElseIf min_yz = 0 Then
                    offset_hkl = Min(Abs(min_xy), Abs(min_xz))
                    If offset_hkl = 0 Then
                        offset_hkl = Max(Abs(min_xy), Abs(min_xz))
                    End If
                Else
                    offset_hkl = Min(Abs(min_xy), Abs(min_xz))
                    offset_hkl = Min(offset_hkl, Abs(min_yz))
                End If
                ' When the pairwise minima leave zero, as for (0,0,1), the largest component is
                ' used, which prints 0 0 1.
                If offset_hkl = 0 Then
                    offset_hkl = Max(Max(Abs(hkl(0)), Abs(hkl(1))), Abs(hkl(2)))
                End If

                Dim min_xy_uvw As Single = Min(Abs(uvw(0)), Abs(uvw(1)))
                Dim min_xz_uvw As Single = Min(Abs(uvw(0)), Abs(uvw(2)))
                Dim min_yz_uvw As Single = Min(Abs(uvw(1)), Abs(uvw(2)))


                ' The same smallest-nonzero rule is applied to the direction; for example
                ' (0.707,0,-0.707) gives 0.707 and prints 1 0 -1.
                If min_xy_uvw = 0 Then
                    offset_uvw = Min(Abs(min_xz_uvw), Abs(min_yz_uvw))
                    If offset_uvw = 0 Then
                        offset_uvw = Max(Abs(min_xz_uvw), Abs(min_yz_uvw))
                    End If
                ElseIf min_xz_uvw = 0 Then
                    offset_uvw = Min(min_xy_uvw, min_yz_uvw)
                    If offset_uvw = 0 Then
                        offset_uvw = Max(Abs(min_xy_uvw), Abs(min_yz_uvw))
                    End If
                ElseIf min_yz_uvw = 0 Then
                    offset_uvw = Min(Abs(min_xy_uvw), Abs(min_xz_uvw))
                    If offset_uvw = 0 Then
                        offset_uvw = Max(Abs(min_xy_uvw), Abs(min_xz_uvw))
                    End If
                Else
                    offset_uvw = Min(Abs(min_xy_uvw), Abs(min_xz_uvw))
                    offset_uvw = Min(offset_uvw, Abs(min_yz_uvw))
                End If
                If offset_uvw = 0 Then
                    offset_uvw = Max(Max(Abs(uvw(0)), Abs(uvw(1))), Abs(uvw(2)))
                End If

                name_slip_sys(indice, nss) = "" & CInt(hkl(0) / offset_hkl).ToString & " " & CInt(hkl(1) / offset_hkl).ToString & " " & CInt(hkl(2) / offset_hkl).ToString & _
                                   " " & CInt(uvw(0) / offset_uvw).ToString & " " & CInt(uvw(1) / offset_uvw).ToString & " " & CInt(uvw(2) / offset_uvw).ToString


                ' For hexagonal crystals the name is replaced by a four-index form built from the
                ' stored components without the divisor. The third index is -(first+second); for
                ' example 1 0 gives 1 0 -1.
                If CB_symcrys.Text = "Hexagonal" Then
                    name_slip_sys(indice, nss) = "" & (hkl(0)).ToString & " " & _
                        (hkl(1)).ToString & " " & (-hkl(0) - hkl(1)).ToString & " " & (hkl(2)).ToString & "     " & (uvw(0)).ToString & " " & _
                        (uvw(1)).ToString & " " & (-uvw(0) - uvw(1)).ToString & " " & (uvw(2)).ToString

                End If

                ' iss counts every system processed across all families.
                iss += 1
            Next

        Next
        ReDim Preserve name_slip_sys(9, slipsyst_tot - 1)

        C.WriteLine(" slip systems:")

        ' the first value written corresponds to the symmetrie_ctl%nogr in the c code.
        ' Attention Wrong in the code we should write slipsyst_tot as it is the total number of slip systems.
        ' If the value written is different it leads to the distribution of seeds.bin in MPI to be divided into three groups instead of two and this numebr always instead of 6 should be 7
        C.WriteLine(slipsyst_tot.ToString & "  " & nrtwsyst.ToString & "   " & nbcomp.ToString & "   " & numbertwfam.ToString & "     : tot.nr.syst., tot.nr.tw.syst.,nr.families.tot.,nr.tw.fam.")
        Dim ecriture_string As String = ""

        ' One count per family on a single line, in family order. The same order is used for the
        ' shear line and the system blocks below.
        For indice = 0 To nbcomp - 1
            ecriture_string += "" & nbSSparcomp(indice).ToString & "  "
        Next
        C.WriteLine(ecriture_string & "     : nr.syst.in.fam(i)  ")
        ecriture_string = ""
        For indice = 0 To nbcomp - 1
            ecriture_string += "" & PRM_comp_twin(indice).ToString & "  "
        Next
        C.WriteLine(ecriture_string & "    : amount of shear in family (i) for twinning  ")
        C.WriteLine(CSng(nud_q1.Value).ToString & "  " & CSng(nud_q2.Value).ToString & "  " & CSng(nud_q3.Value).ToString & "  " & CSng(nud_q4.Value).ToString & "   q1,q2,q3,q4: hardening param. ")
        ' here the center should be given by the corresponding number for the first subfamily.
        ' the first number nbSSparcomp(indice), is the total number of slip system associated to this family. the reference strength contains as many couple as the number of subfamiliy

        For indice = 0 To nbcomp - 1
            ' Each family block starts with its system count and its reference strength written
            ' twice, followed by one line per system as built above.
            C.WriteLine(nbSSparcomp(indice).ToString & "  " & PRM_comp_strength(indice).ToString & "  " & PRM_comp_strength(indice).ToString & "    total nr. of slips : initial reference strength [MPa]")
            ' index starts at one not zero in VPSC but we start at zero here.

            For nb = 0 To nbSSparcomp(indice) - 1
                C.WriteLine(name_slip_sys(indice, nb))
            Next

        Next

        Finally
        C.Close()
        C.Dispose()
        End Try
    End Sub

End Class

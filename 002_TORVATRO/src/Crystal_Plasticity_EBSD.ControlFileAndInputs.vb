' Builds the control file for the VPSC solver from the form's inputs, and keeps the Run button in
' step with whether those inputs are valid. writeCTL writes sc.ctl line by line in a fixed order:
' rate sensitivity, hardening choice and parameters, strain path and velocity gradient, crystal
' symmetry, model options, and last the slip-system block. That block is derived from each
' component's plane and direction through symmetry matrices built from the current phase. Each
' TextChanged handler checks one text box against a range, then asks checkcontroles, which reads
' the OrangeRed background of every box, whether all inputs pass. The hardening controls enable or
' disable the Bronkhorst fields, and btn_velgrad_Click puts a chosen gradient file at
' vpsc\velgrad.dat, the file that strain path type 2 points to.
Imports System.IO
Imports System.IO.Compression.ZipFile
Imports System.Math
Imports Accord
Imports Accord.Math
Imports Accord.Video
Imports Accord.Video.DirectShow

Imports PureHDF
Imports TORVATRO.Schmid_factor

Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes vpsc\sc.ctl under mypath, each line a value followed by its label. Lines come out in
    ''' the same order whatever options are chosen, so the cell hardening matrix and the Bronkhorst
    ''' parameters are written even when that hardening is off. Text fields go through CSng, so
    ''' non-numeric text throws, and the Finally block still closes the writer. The class fields
    ''' nbcomp, PRM_comp_hkl, PRM_comp_uvw, PRM_comp_twin and PRM_comp_strength must be filled for
    ''' every component before this runs.
    ''' </summary>
    Private Sub writeCTL()
        Dim writer As System.IO.StreamWriter
        ' The writer is created before Try, so if the file cannot be created (for example when the
        ' vpsc folder does not exist) the exception is thrown without reaching Finally.
        writer = New System.IO.StreamWriter(mypath & "\vpsc\sc.ctl")
        ' The first line stores the inverse of the entered rate sensitivity: TB_SRS = 0.05 gives
        ' 20 and TB_SRS = 1 gives 1, the limits that TB_SRS_TextChanged allows.
        Try
        ' 1/m, strain rate senstivity, in VPSC same value for all slip families
        writer.WriteLine((1 / CSng(TB_SRS.Text)).ToString & "                             (RATE SENSITIVITY 1/m)")
        'strain sensitivity, in VPSC same value for all slip families
        writer.WriteLine(CSng(NUD_alfa.Value).ToString & "                             alfa parameter in interaction equation")
        ' taylor hardening, between slip families
        ' type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening
        If CB_hardening.Checked Then
            ' Hardening code is 1 for Bronkhorst and 2 for cell hardening. Any other combo text,
            ' or an unchecked CB_hardening, writes 0.
            Select Case CB_HardeningTypes.Text
                Case "Bronkhorst hardening"
                    writer.WriteLine("1" & "                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case "Cell hardening"
                    writer.WriteLine("2" & "                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
                Case Else
                    writer.WriteLine("0" & "                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
            End Select
        Else
            writer.WriteLine("0" & "                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        End If
        ' cell hardening elements
        writer.WriteLine(CSng(TB_sh00.Text).ToString & " " & CSng(TB_sh01.Text).ToString & " " & CSng(TB_sh02.Text).ToString)
        ' Three rows of three values, written row by row from TB_sh00 to TB_sh22, form the cell
        ' hardening matrix.
        writer.WriteLine(CSng(TB_sh10.Text).ToString & " " & CSng(TB_sh11.Text).ToString & " " & CSng(TB_sh12.Text).ToString)
        writer.WriteLine(CSng(TB_sh20.Text).ToString & " " & CSng(TB_sh21.Text).ToString & " " & CSng(TB_sh22.Text).ToString)
        ' comment:
        '             cell hardening elem.: h(ib+ss*6, ib+ss*6), SIG=SIGO(ib) + h*Eps_dot, SIGO(ib) does not change
        ' type of control strains (one for each i and j 1-6): 1: strain rate control, 2: stress rate control
        If RB_constantSP.Checked Then
            ' Strain path 1 uses the constant gradient written below. Strain path 2 tells the
            ' solver to read velgrad.dat, the file that btn_velgrad_Click copies into place.
            writer.WriteLine("1" & "                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        Else
            writer.WriteLine("2" & "                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        End If

        ' TB_EqvM text is written exactly as typed, without CSng, so its number format is whatever
        ' the user entered. Its range is only enforced through TB_EqvM_TextChanged.
        writer.WriteLine(TB_EqvM.Text & "                             ! strain increment in the maximum velgrad component for constant strain path")

        ' amount of total strain and number of steps
        writer.WriteLine(NUD_nbincrem.Value.ToString & "                             ! number of increments in constant strain path")

        ' velocity gradient for the code
        writer.WriteLine(CSng(TB_vel00.Text).ToString & " " & CSng(TB_vel01.Text).ToString & " " & CSng(TB_vel02.Text).ToString)
        ' Each row of the velocity gradient tensor goes on its own line, from TB_vel00 to
        ' TB_vel22.
        writer.WriteLine(CSng(TB_vel10.Text).ToString & " " & CSng(TB_vel11.Text).ToString & " " & CSng(TB_vel12.Text).ToString)
        writer.WriteLine(CSng(TB_vel20.Text).ToString & " " & CSng(TB_vel21.Text).ToString & " " & CSng(TB_vel22.Text).ToString)


        ' symmetry of the plastic strain tensor, the stress tensor, and the slip systems (elastic anisotropy submatrix symmetry)
        Select Case CB_symcrys.Text
            ' Symmetry code from CB_symcrys: Cubic 0, Hexagonal 1, Orthorombic 2. The symmetry
            ' matrices further down are chosen from Label_lasym, not from this combo.
            Case "Cubic"
                writer.WriteLine("0" & "                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Hexagonal"
                writer.WriteLine("1" & "                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
            Case "Orthorombic"
                writer.WriteLine("2" & "                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
        End Select

        ' Model flag is 1 for Taylor and 2 for self-consistent.
        If RB_Taylor.Checked Then
            ' sc model (another possibility is sc model (2nd line))
            writer.WriteLine("1" & "     1:taylor model, 2:self consistent model")
        Else
            writer.WriteLine("2" & "     1:taylor model, 2:self consistent model")
        End If

        ' VPSC shear criterion only
        ' critical resolved shear stress per system (=TAUSAT in Hutchinson)
        ' initial hardening rate
        ' ratio between final and initial hardening rate
        writer.WriteLine(CSng(NUD_Bronk_Tausat.Value).ToString & "  " & CSng(NUD_Bronk_h0.Value).ToString & "   " & CSng(NUD_Bronk_ap.Value).ToString & "     Bronkhorst hardening parameters (TAUSAT,h0,ap) ")

        ' cluster effects are not considered?
        If CB_cluster.Checked Then
            ' Cluster flag is 1 when CB_cluster is checked, 0 otherwise.
            writer.WriteLine("1" & "     0: cluster effects are not considered, 1: considered ")
        Else
            writer.WriteLine("0" & "     0: cluster effects are not considered, 1: considered ")
        End If
        'iteration parameter  (0.5 - 1.5)
        writer.WriteLine(CSng(NUD_mu.Value).ToString & "                             this is an sc iteration parameter (mu) change only in case there is no convergence")

        ' how do the grains change shape?
        If RB_Taylor.Checked Then
            ' With the Taylor model the shape flag is 0 whatever RB_Shape_Ellip says. Only the
            ' self-consistent model with the ellipse option writes 1.
            writer.WriteLine("0" & "     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        ElseIf RB_Shape_Ellip.Checked Then
            writer.WriteLine("1" & "     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            writer.WriteLine("0" & "     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        End If
        ' initial grain shapes?
        writer.WriteLine("0" & "     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")

        '**************************************************************************
        'controle de la symétrie de la phase:
        la_phase_courante.hexa_conv = "X_in_A"

        ' calcul des matrices de symétrie
        Select Case Label_lasym.Text
            ' The space group is picked from Label_lasym, and the Orthorombic label is passed on
            ' spelled "Orthorhombic". hexa_conv is set to X_in_A before matrices_de_sym reads the
            ' phase.
            Case "Cubic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Cubic")
            Case "Hexagonal"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Hexagonal")
            Case "Orthorombic"
                la_phase_courante.Spatial_Grp = space_group_from_crystal_sym("Orthorhombic")
        End Select

        ' The symmetry matrices are stored in slot 0 of LesMatSymsvpsc before the component loop,
        ' which calls TrouveEquivalent_SS with the same index 0.
        LesMatSymsvpsc(0) = matrices_de_sym(la_phase_courante)
        Dim nbmat As Integer = LesMatSymsvpsc(0).Rows.Count
        '*********************************************************************************

        ' liste des systemes de glissement définie par composante

        Dim hu, kv, lw, h, k, l As Single
        Dim jj As Integer = 0
        Dim equivalentiel_SS() As slipsystem
        ' Fixed bounds: at most 10 components (rows 0–9) and 5001 equivalent systems per
        ' component.
        Dim Les_SS(9, 5000) As slipsystem ' , j signifie le nombre de composantes, c est le nombre de SS equivalents et le triplet de miller est determinant le slipsystem

        Dim nbSS(nbcomp - 1) As Integer
        Dim nbcomp_tot_SS As Integer = 0
        ' Slip_Syst keeps 10 rows. ReDim Preserve can only grow the last dimension, so the columns
        ' are widened to the running total of systems, which is never smaller than any single
        ' component's count.
        Dim Slip_Syst(9, 0) As String

        ' nbSStot adds up the systems of twinning components only, and nbTWtot counts those
        ' components. Both feed the header line.
        Dim nbSStot As Integer = 0
        Dim nbTWtot As Integer = 0

        ReDim nbSS(nbcomp - 1)
        nbcomp_tot_SS = 0
        ' Remplissage de la liste de tous les slip systemes par composantes
        '************************************************************************
        For ib = 0 To nbcomp - 1

            ' hu, kv, lw receive PRM_comp_hkl and h, k, l receive PRM_comp_uvw, so the variable
            ' letters and the array letters are crossed.
            hu = PRM_comp_hkl(0, ib) ' h
            kv = PRM_comp_hkl(1, ib) ' k
            lw = PRM_comp_hkl(2, ib) ' l
            h = PRM_comp_uvw(0, ib) ' u
            k = PRM_comp_uvw(1, ib) ' v
            l = PRM_comp_uvw(2, ib) ' w

            Dim aratio As Single = hu / kv
            Dim bratio As Single = hu / lw
            Dim cratio As Single = kv / lw
            ' Code VPSC UVTW format, en AtoG ou Y@A
            If CB_symcrys.Text = "Hexagonal" Then
                ' passage de hv de Y@A à X_in_A
                Dim hdv, kdv, ldv, hvsa3, kvsa3, lvsa3 As Single
                ' For hexagonal crystals the direction is mapped to orthogonal axes: h' = 1.5h, k'
                ' = (h/2 + k)·√3, l' = l·c/a, using the lattice ratio of phase 0 of lo_EBSD.
                ' Example: direction (1,0,0) becomes (1.5, 0.866, 0) before normalisation.
                hdv = h
                kdv = k
                ldv = l
                h = 1.5F * hdv
                k = (hdv) / 2.0F + kdv
                l = ldv
                k = CSng(k * Sqrt(3))
                l = l * (lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a)

                ' The plane uses the matching mapping: h is unchanged, k' = (h + 2k)/√3, l' =
                ' l·a/c. Example: plane (1,0,0) becomes (1, 0.577, 0).
                hvsa3 = hu
                kvsa3 = kv
                lvsa3 = lw

                hu = hvsa3
                kv = hvsa3 + 2.0F * kvsa3
                lw = lvsa3
                kv = CSng(kv / Sqrt(3))
                lw = lw / (lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a)
            End If


            ' Both vectors are scaled to unit length before the equivalents are generated. An
            ' all-zero triple gives NaN components here.
            Dim pmm As Single
            pmm = CSng(Sqrt(hu * hu + kv * kv + lw * lw))
            hu = hu / pmm
            kv = kv / pmm
            lw = lw / pmm

            pmm = CSng(Sqrt(h * h + k * k + l * l))
            h = h / pmm
            k = k / pmm
            l = l / pmm

            ' genération et recupértion des SS équivalents
            equivalentiel_SS = TrouveEquivalent_SS(0, h, k, l, hu, kv, lw)

            ' chargement du tableau de sortie avec le nombre de SS équivalents
            nbSS(ib) = equivalentiel_SS.Length


            ' The equivalents of component ib are stored in row ib of Les_SS, and nbSS(ib) holds
            ' how many were returned.
            For i = 0 To nbSS(ib) - 1

                Les_SS(ib, i) = equivalentiel_SS(i)

            Next
            ' This running total sizes Slip_Syst and is written as the total number of systems.
            nbcomp_tot_SS = nbcomp_tot_SS + nbSS(ib)

            ' A component counts as twinning when its PRM_comp_twin shear is above zero.
            If PRM_comp_twin(ib) > 0 Then
                nbTWtot = nbTWtot + 1
                nbSStot = nbSStot + nbSS(ib)
            End If
            ReDim Preserve Slip_Syst(9, nbcomp_tot_SS - 1)
            For j = 0 To nbSS(ib) - 1

                Dim points(2), Poles(2) As Single
                Dim aa, bb, cc, dd, facteur, facteur2 As Single


                points(0) = Les_SS(ib, j).h
                points(1) = Les_SS(ib, j).k
                points(2) = Les_SS(ib, j).l

                Poles(0) = Les_SS(ib, j).u
                Poles(1) = Les_SS(ib, j).v
                Poles(2) = Les_SS(ib, j).w

                ' aa and bb are the largest magnitudes in the plane and in the direction; they
                ' serve as fallback divisors.
                aa = Max(Max(Abs(points(0)), Abs(points(1))), Abs(points(2)))
                bb = Max(Max(Abs(Poles(0)), Abs(Poles(1))), Abs(Poles(2)))
                ' cc, dd and ee are pairwise minima of the plane magnitudes. The branches below
                ' pick the smallest non-zero magnitude as the divisor, so the printed indices come
                ' out as small integers. Example: (0.707, 0.707, 0) gives cc = 0.707 and dd = ee =
                ' 0, so the dd branch takes Max(cc, ee) = 0.707 and prints 1 1 0.
                cc = Min(Abs(points(0)), Abs(points(1)))
                dd = Min(Abs(points(0)), Abs(points(2)))
                Dim ee As Single = Min(Abs(points(1)), Abs(points(2)))
                If cc = 0 Then
                    facteur = Min(Abs(dd), Abs(ee))

                    ' With one zero component, the minimum of the other two pair minima is zero,
                    ' so the larger of them is taken; that is the smaller of the two non-zero
                    ' magnitudes.
                    If facteur = 0 Then
                        facteur = Max(Abs(dd), Abs(ee))
                    End If
                ElseIf dd = 0 Then
                    facteur = Min(Abs(cc), Abs(ee))
                    If facteur = 0 Then
                        facteur = Max(Abs(cc), Abs(ee))
                    End If
                ElseIf ee = 0 Then
                    facteur = Min(Abs(cc), Abs(dd))
                    If facteur = 0 Then
                        facteur = Max(Abs(cc), Abs(dd))
                    End If
                Else
                    facteur = Min(Abs(cc), Abs(dd))
                    facteur = Min(facteur, Abs(ee))

                End If
                ' When two components are zero every minimum is zero, so the largest magnitude is
                ' used: (0, 0, 1) is divided by 1 and prints 0 0 1.
                If facteur = 0 Then facteur = aa


                ' The direction gets the same divisor selection: (0.577, 0.577, 0.577) has all
                ' pairwise minima equal to 0.577 and prints 1 1 1.
                Dim ff As Single = Min(Abs(Poles(0)), Abs(Poles(1)))
                Dim gg As Single = Min(Abs(Poles(0)), Abs(Poles(2)))
                Dim hh As Single = Min(Abs(Poles(1)), Abs(Poles(2)))
                If ff = 0 Then
                    facteur2 = Min(Abs(gg), Abs(hh))
                    If facteur2 = 0 Then
                        facteur2 = Max(Abs(gg), Abs(hh))
                    End If
                ElseIf gg = 0 Then
                    ' Abs is left out in this branch, which changes nothing because ff and hh are
                    ' already magnitudes.
                    facteur2 = Min(ff, hh)
                    If facteur2 = 0 Then
                        facteur2 = Max(Abs(ff), Abs(hh))
                    End If
                ElseIf hh = 0 Then
                    facteur2 = Min(Abs(ff), Abs(gg))
                    If facteur2 = 0 Then
                        facteur2 = Max(Abs(ff), Abs(gg))
                    End If
                Else
                    facteur2 = Min(Abs(ff), Abs(gg))
                    facteur2 = Min(facteur2, Abs(hh))
                End If
                If facteur2 = 0 Then facteur2 = bb

                ' Each system line is the plane indices followed by the direction indices, each
                ' divided by its own divisor and rounded with CInt, which rounds halves to even.
                Slip_Syst(ib, j) = CStr(CInt(points(0) / facteur)) & " " & CStr(CInt(points(1) / facteur)) & " " & CStr(CInt(points(2) / facteur)) & " " & CStr(CInt(Poles(0) / facteur2)) & " " & CStr(CInt(Poles(1) / facteur2)) & " " & CStr(CInt(Poles(2) / facteur2))
                ' For hexagonal crystals the line is replaced by a four-index form built from the
                ' unscaled unit components. The third index is −(first + second), and wider
                ' spacing separates the plane from the direction.
                If CB_symcrys.Text = "Hexagonal" Then
                    Slip_Syst(ib, j) = points(0).ToString & " " & points(1).ToString & " " & (-points(0) - points(1)).ToString & " " & points(2).ToString & "     " & Poles(0).ToString & " " & Poles(1).ToString & " " & (-Poles(0) - Poles(1)).ToString & " " & Poles(2).ToString
                End If

                jj = jj + 1
            Next
        Next

        ReDim Preserve Slip_Syst(9, nbcomp_tot_SS - 1)

        writer.WriteLine(" slip systems:")
        ' Header values: total systems, systems in twinning components, number of components,
        ' number of twinning components.
        writer.WriteLine(nbcomp_tot_SS.ToString & "  " & nbSStot.ToString & "   " & nbcomp.ToString & "   " & nbTWtot.ToString & "     : tot.nr.syst., tot.nr.tw.syst.,nr.families.tot.,nr.tw.fam.")

        'The number of systems in composant ic of the current family
        Dim tamp As String = ""

        ' One count per component, in the same component order as the per-component blocks written
        ' below.
        For i = 0 To nbcomp - 1
            tamp = tamp & nbSS(i).ToString & "  "
        Next

        writer.WriteLine(tamp & "     : nr.syst.in.fam(i)  ")

        tamp = ""
        ' Twin shear per component, written on one line.
        For i = 0 To nbcomp - 1
            tamp = tamp & PRM_comp_twin(i).ToString & "  "
        Next

        writer.WriteLine(tamp & "    : amount of shear in family (i) for twinning  ")

        ' The four hardening parameters q1 to q4 are written on one line from the NumericUpDown
        ' controls.
        writer.WriteLine(CSng(nud_q1.Value).ToString & "  " & CSng(nud_q2.Value).ToString & "  " & CSng(nud_q3.Value).ToString & "  " & CSng(nud_q4.Value).ToString & "   q1,q2,q3,q4: hardening param. ")
        For ib = 0 To nbcomp - 1

            ' Each component block starts with its system count and its reference strength written
            ' twice, followed by one line per system taken from Slip_Syst.
            writer.WriteLine(nbSS(ib).ToString & "  " & PRM_comp_strength(ib).ToString & "  " & PRM_comp_strength(ib).ToString & "    total nr. of slips : initial reference strength [MPa]")

            For isl = 0 To nbSS(ib) - 1
                writer.WriteLine(Slip_Syst(ib, isl))

            Next
        Next
        Finally
        ' Runs on success or failure, so the file handle is released even when a CSng conversion
        ' throws.
        writer.Close()
        writer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Enables Run only when the strain increment lies within 0.0001–0.05001 according to checkTB
    ''' and checkcontroles returns True. And does not short-circuit, so both calls always run,
    ''' checkTB first.
    ''' </summary>
    Private Sub TB_EqvM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_EqvM.TextChanged

        If checkTB(TB_EqvM.Text, 0.0001F, 0.05001F, TB_EqvM) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Accepts rate sensitivities from about 0.05 to 1, which keeps the 1/m value written by
    ''' writeCTL between 1 and 20.
    ''' </summary>
    Private Sub TB_SRS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_SRS.TextChanged

        If checkTB(TB_SRS.Text, 0.0499999F, 1.00001F, TB_SRS) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Velocity gradient components are accepted between −100000 and 100000, and the same check is
    ''' repeated in each of the nine gradient handlers.
    ''' </summary>
    Private Sub TB_vel00_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel00.TextChanged

        If checkTB(TB_vel00.Text, -100000, 100000, TB_vel00) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    Private Sub TB_vel01_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel01.TextChanged

        If checkTB(TB_vel01.Text, -100000, 100000, TB_vel01) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub
    Private Sub TB_vel02_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel02.TextChanged

        If checkTB(TB_vel02.Text, -100000, 100000, TB_vel02) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub
    Private Sub TB_vel10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel10.TextChanged

        If checkTB(TB_vel10.Text, -100000, 100000, TB_vel10) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub
    Private Sub TB_vel11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel11.TextChanged

        If checkTB(TB_vel11.Text, -100000, 100000, TB_vel11) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub
    Private Sub TB_vel12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel12.TextChanged

        If checkTB(TB_vel12.Text, -100000, 100000, TB_vel12) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub
    Private Sub TB_vel20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel20.TextChanged

        If checkTB(TB_vel20.Text, -100000, 100000, TB_vel20) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub
    Private Sub TB_vel21_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel21.TextChanged

        If checkTB(TB_vel21.Text, -100000, 100000, TB_vel21) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub
    Private Sub TB_vel22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_vel22.TextChanged

        If checkTB(TB_vel22.Text, -100000, 100000, TB_vel22) And checkcontroles() Then
            Btn_Run_Simu.Enabled = True
        Else
            Btn_Run_Simu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns False if any of the eleven monitored boxes has an OrangeRed background. Every box is
    ''' checked, with no early exit.
    ''' </summary>
    Private Function checkcontroles() As Boolean

        checkcontroles = True
        If TB_EqvM.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_SRS.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel00.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel01.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel02.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel10.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel11.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel12.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel20.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel21.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
        If TB_vel22.BackColor = Color.OrangeRed Then
            checkcontroles = False
        End If
    End Function

    ''' <summary>
    ''' Checking the box enables the hardening-type combo and sets the Bronkhorst fields to match
    ''' the current type. Unchecking it disables only the combo and leaves the Bronkhorst fields as
    ''' they were.
    ''' </summary>
    Private Sub CB_hardening_CheckedChanged(sender As Object, e As EventArgs) Handles CB_hardening.CheckedChanged
        If CB_hardening.Checked = True Then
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
            End Select
        Else
            CB_HardeningTypes.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Choosing cell hardening disables the Bronkhorst fields, and it opens the cell_hardening
    ''' window only when hardening is switched on.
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
                If CB_hardening.Checked = True Then
                    cell_hardening.Show()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies the chosen .vel file to vpsc\velgrad.dat and then shows a confirmation dialog. The
    ''' old file is deleted first because CopyFile without the overwrite flag throws when the target
    ''' already exists.
    ''' </summary>
    Private Sub btn_velgrad_Click(sender As Object, e As EventArgs) Handles btn_velgrad.Click
        OpenFileDialog_velgrad.Filter = "Velocity Gradient files (*.vel)|*.vel"
        OpenFileDialog_velgrad.FileName = "*.vel"
        If OpenFileDialog_velgrad.ShowDialog() = DialogResult.OK Then

            deletefichier(mypath + "\vpsc\velgrad.dat")
            My.Computer.FileSystem.CopyFile(OpenFileDialog_velgrad.FileName, mypath & "\vpsc\velgrad.dat")

            Dim message As String = "The velocity gradient file has been loaded"
            Dim succes As New MessageBox(message, False, False, "succes")
            Dim result As DialogResult
            result = succes.ShowDialog
            If result = DialogResult.Yes Then


            Else
                If result = DialogResult.No Then


                End If
            End If
        End If
    End Sub

End Class

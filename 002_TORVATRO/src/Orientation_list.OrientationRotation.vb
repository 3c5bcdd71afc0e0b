' Rotates stored crystal orientations (the list lo_ORLI, the per-population results in lo_VPSC and
' the EBSD map lo_EBSD) by a rotation entered on this form. Each routine reads an angle and an
' axis from numeric controls and normalizes the axis. It builds a rotation matrix with ROTW, turns
' each orientation's Euler angles into a matrix with EULER, multiplies the two, and converts the
' result back with MatToEul. The sample-rotation paths can take the rotation as Euler angles
' instead; these are first reduced to an axis and an angle, with Axe_demi_tour covering
' half-turns. Work runs between debut_PGB and fin_PGB, ends in a save or a dialog, and the radio
' handler sets what the three input fields mean.
Partial Public Class ORIENTATION_LIST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rotates every orientation of lo_ORLI in place by one sample rotation taken from the NUD_CLMN
    ''' controls. It then saves the list when CB_create_atmROT is checked, or shows a dialog
    ''' otherwise.
    ''' </summary>
    Private Sub vazyrotate()
        Cursor = Cursors.WaitCursor
        Call debut_PGB("Rotating data", 0, 0)
        Dim omega, urot, vrot, wrot, L As Single
        Dim matrot_tmp(2, 2), matrot(2, 2), matrot1(2, 2) As Single
        ' In Euler mode the three axis fields hold phi1, Phi and phi2 in degrees, as set by the
        ' radio handler, and the values read here are replaced below.
        omega = NUD_CLMN_Rot_Angle_ebsd.Value
        urot = NUD_CLMN_Rot_Axe_X_ebsd.Value
        vrot = NUD_CLMN_Rot_Axe_Y_ebsd.Value
        wrot = NUD_CLMN_Rot_Axe_Z_ebsd.Value
        If Rb_Euler_Angle_ebsd.Checked = True Then
            Dim AX_EU(2, 2) As Single
            Dim AXIS(3) As Single
            Dim val1 As Single
            ' Degrees to radians before EULER, for example 90 gives about 1.5708.
            Dim Phi11 As Single = (CDbl(NUD_CLMN_Rot_Axe_X_ebsd.Value) * Math.PI) / 180
            Dim Phii As Single = (CDbl(NUD_CLMN_Rot_Axe_Y_ebsd.Value) * Math.PI) / 180
            Dim Phi22 As Single = (CDbl(NUD_CLMN_Rot_Axe_Z_ebsd.Value) * Math.PI) / 180
            AX_EU = EULER(Phi11, Phii, Phi22)
            ' The rotation axis comes from the antisymmetric part of the Euler matrix (or from its
            ' diagonal when that part is zero or mere rounding noise, as for a half-turn), and the
            ' angle comes from its trace using cos(omega) = (trace - 1) / 2. For example, a trace
            ' of 1 gives acos(0) = 90 degrees, and the identity matrix (trace 3) gives 0.
            val1 = Math.Sqrt((AX_EU(1, 2) - AX_EU(2, 1)) ^ 2 + (AX_EU(2, 0) - AX_EU(0, 2)) ^ 2 + (AX_EU(0, 1) - AX_EU(1, 0)) ^ 2)
            ' Below 1e-4 the division that follows would amplify noise or divide by zero. For the
            ' identity val1 is 0, and Axe_demi_tour returns (1,1,1) with angle acos(1) = 0, so
            ' nothing is rotated later.
            If val1 < 0.0001 Then
                Axe_demi_tour(AX_EU, AXIS)
            Else
                AXIS(0) = (AX_EU(1, 2) - AX_EU(2, 1)) / val1
                AXIS(1) = (AX_EU(2, 0) - AX_EU(0, 2)) / val1
                AXIS(2) = (AX_EU(0, 1) - AX_EU(1, 0)) / val1
            End If
            AXIS(3) = Math.Acos((AX_EU(0, 0) + AX_EU(1, 1) + AX_EU(2, 2) - 1) / 2)
            ' The axis is rounded to 3 decimals and the angle, in degrees, to 2; the rounded
            ' strings are converted back into the Single variables.
            urot = Math.Round(AXIS(0), 3).ToString()
            vrot = Math.Round(AXIS(1), 3).ToString()
            wrot = Math.Round(AXIS(2), 3).ToString()
            omega = Math.Round((AXIS(3) * 180 / Math.PI), 2).ToString()
        End If
        ' In axis mode this happens when all three fields are 0. The progress bar is closed and
        ' the method leaves before any orientation is touched.
        If urot = 0 And vrot = 0 And wrot = 0 Then
            If (Rb_Euler_Angle_ebsd.Checked = True) Then
                MsgBox("Check your Euler angles please", MsgBoxStyle.Information, "A T E X - Info")
            End If
            If (Rb_Axis_Angle_ebsd.Checked = True) Then
                MsgBox("Check the rotation axis please", MsgBoxStyle.Information, "A T E X - Info")
            End If
            Cursor = Cursors.Default
            Call fin_PGB()
            Exit Sub
        End If

        ' Normalizes the axis for ROTW, for example (1,1,0) becomes (0.707,0.707,0); a zero length
        ' cannot reach here because of the check above.
        Dim n As Single = Math.Sqrt(urot * urot + vrot * vrot + wrot * wrot)
        urot /= n
        vrot /= n
        wrot /= n
        ' An angle within 1e-6 degrees leaves the orientations unchanged, but the save or the
        ' dialog below still runs.
        If Math.Abs(omega) > 0.000001 Then
            omega = omega * Math.PI / 180
            matrot_tmp = ROTW(urot, vrot, wrot, omega)
            For i = 0 To lo_ORLI.nbpoint_orli - 1
                active_PGB(i, lo_ORLI.nbpoint_orli - 1, 0, 0)
                matrot1 = EULER(lo_ORLI.phi1(i), lo_ORLI.phi0(i), lo_ORLI.phi2(i))           'phi to g 
                For p1 = 0 To 2
                    For p2 = 0 To 2
                        matrot(p1, p2) = 0
                        For p3 = 0 To 2
                            ' matrot1 is indexed (p2,p3), so this is the ROTW matrix times the
                            ' transpose of the orientation matrix.
                            matrot(p1, p2) += matrot_tmp(p1, p3) * matrot1(p2, p3)
                        Next p3
                    Next p2
                Next p1
                Dim victor As TripletEuler
                ' The new angles overwrite point i, so the loaded list itself is what changes.
                victor = MatToEul(matrot)             'g to phi
                lo_ORLI.phi1(i) = victor.fi1
                lo_ORLI.phi0(i) = victor.fi
                lo_ORLI.phi2(i) = victor.fi2
            Next i
        End If
        ' Save_un_dataset_h5 gets True; otherwise every dialog answer leads to the same code.
        If CB_create_atmROT.Checked = True Then
            Call Save_un_dataset_h5(lo_ORLI, True) 'reecriture
        Else
            Dim leretour As DialogResult
            Dim result_MDI_FEN As New MessageBox("Data have been rotated, you can re-calculate your texture", False, False, "succes")
            leretour = result_MDI_FEN.ShowDialog()
            If leretour = DialogResult.Yes Then

                'keep on
            ElseIf leretour = DialogResult.No Then

            Else

            End If
        End If
        Cursor = Cursors.Default
        Call fin_PGB()
    End Sub

    ''' <summary>
    ''' Axis of a half-turn, whose antisymmetric part is zero or mere rounding noise: taken from
    ''' the diagonal and signed by the symmetric part of the Euler matrix.
    ''' </summary>
    Private Sub Axe_demi_tour(AX_EU(,) As Single, AXIS() As Single)
        ' A half-turn matrix equals 2nnT - I, so each diagonal entry is 2n_i^2 - 1 and |n_i| =
        ' sqrt((R_ii+1)/2); Max clamps small negative rounding. Example: a half-turn about
        ' (1,1,0)/sqrt2 has diagonal (0,0,-1), which gives (0.707,0.707,0).
        AXIS(0) = Math.Sqrt(Math.Max(0.0F, (AX_EU(0, 0) + 1) / 2))
        AXIS(1) = Math.Sqrt(Math.Max(0.0F, (AX_EU(1, 1) + 1) / 2))
        AXIS(2) = Math.Sqrt(Math.Max(0.0F, (AX_EU(2, 2) + 1) / 2))
        ' Each off-diagonal sum R_ij+R_ji equals 4 n_i n_j, so its sign gives the relative sign of
        ' the two components. The first nonzero component stays positive because n and -n give the
        ' same half-turn. In the example R01+R10 = 2, so both signs stay positive.
        If AXIS(0) > 0 Then
            If AX_EU(0, 1) + AX_EU(1, 0) < 0 Then AXIS(1) = -AXIS(1)
            If AX_EU(0, 2) + AX_EU(2, 0) < 0 Then AXIS(2) = -AXIS(2)
        ElseIf AX_EU(1, 2) + AX_EU(2, 1) < 0 Then
            AXIS(2) = -AXIS(2)
        End If
    End Sub
    ''' <summary>
    ''' Applies the same sample rotation to the orientations of every VPSC population, then tags and
    ''' saves lo_VPSC. The inputs are re-read and re-derived on each population pass, giving the
    ''' same values each time.
    ''' </summary>
    Private Sub vazyrotate_VPSC()
        Call debut_PGB("Rotating data", 0, 0)
        For i = 0 To lo_VPSC.Nb_Orli - 1
            active_PGB(i, lo_VPSC.Nb_Orli - 1, 0, 0)
            Cursor = Cursors.WaitCursor
            Dim omega, urot, vrot, wrot, L As Single
            Dim matrot_tmp(2, 2), matrot(2, 2), matrot1(2, 2) As Single
            omega = NUD_CLMN_Rot_Angle_ebsd.Value
            urot = NUD_CLMN_Rot_Axe_X_ebsd.Value
            vrot = NUD_CLMN_Rot_Axe_Y_ebsd.Value
            wrot = NUD_CLMN_Rot_Axe_Z_ebsd.Value
            If Rb_Euler_Angle_ebsd.Checked = True Then
                Dim AX_EU(2, 2) As Single
                Dim AXIS(3) As Single
                Dim val1 As Single
                Dim Phi11 As Single = (CDbl(NUD_CLMN_Rot_Axe_X_ebsd.Value) * Math.PI) / 180
                Dim Phii As Single = (CDbl(NUD_CLMN_Rot_Axe_Y_ebsd.Value) * Math.PI) / 180
                Dim Phi22 As Single = (CDbl(NUD_CLMN_Rot_Axe_Z_ebsd.Value) * Math.PI) / 180
                AX_EU = EULER(Phi11, Phii, Phi22)
                val1 = Math.Sqrt((AX_EU(1, 2) - AX_EU(2, 1)) ^ 2 + (AX_EU(2, 0) - AX_EU(0, 2)) ^ 2 + (AX_EU(0, 1) - AX_EU(1, 0)) ^ 2)
                If val1 < 0.0001 Then
                    Axe_demi_tour(AX_EU, AXIS)
                Else
                    AXIS(0) = (AX_EU(1, 2) - AX_EU(2, 1)) / val1
                    AXIS(1) = (AX_EU(2, 0) - AX_EU(0, 2)) / val1
                    AXIS(2) = (AX_EU(0, 1) - AX_EU(1, 0)) / val1
                End If
                AXIS(3) = Math.Acos((AX_EU(0, 0) + AX_EU(1, 1) + AX_EU(2, 2) - 1) / 2)
                urot = Math.Round(AXIS(0), 3).ToString()
                vrot = Math.Round(AXIS(1), 3).ToString()
                wrot = Math.Round(AXIS(2), 3).ToString()
                omega = Math.Round((AXIS(3) * 180 / Math.PI), 2).ToString()
            End If
            If urot = 0 And vrot = 0 And wrot = 0 Then
                If (Rb_Euler_Angle_ebsd.Checked = True) Then
                    MsgBox("Check your Euler angles please", MsgBoxStyle.Information, "A T E X - Info")
                End If
                If (Rb_Axis_Angle_ebsd.Checked = True) Then
                    MsgBox("Check the rotation axis please", MsgBoxStyle.Information, "A T E X - Info")
                End If
                Cursor = Cursors.Default
                Call fin_PGB()
                ' The jump skips the tagging and the save, so nothing is written; since the inputs
                ' are identical on every pass, this happens on the first population.
                GoTo fin
            End If

            Dim n As Single = Math.Sqrt(urot * urot + vrot * vrot + wrot * wrot)
            urot /= n
            vrot /= n
            wrot /= n
            If Math.Abs(omega) > 0.000001 Then
                omega = omega * Math.PI / 180
                matrot_tmp = ROTW(urot, vrot, wrot, omega)
                ' Each orientation k of population i is rotated in place, with the same product as
                ' in vazyrotate.
                For k = 0 To lo_VPSC.Lo_Resultats_Simu(i).Nb_Orientations - 1
                    matrot1 = EULER(lo_VPSC.Lo_Resultats_Simu(i).phi1(k), lo_VPSC.Lo_Resultats_Simu(i).phi0(k), lo_VPSC.Lo_Resultats_Simu(i).phi2(k))           'phi to g 
                    For p1 = 0 To 2
                        For p2 = 0 To 2
                            matrot(p1, p2) = 0
                            For p3 = 0 To 2
                                matrot(p1, p2) += matrot_tmp(p1, p3) * matrot1(p2, p3)
                            Next p3
                        Next p2
                    Next p1
                    Dim victor As TripletEuler
                    victor = MatToEul(matrot)             'g to phi
                    lo_VPSC.Lo_Resultats_Simu(i).phi1(k) = victor.fi1
                    lo_VPSC.Lo_Resultats_Simu(i).phi0(k) = victor.fi
                    lo_VPSC.Lo_Resultats_Simu(i).phi2(k) = victor.fi2
                Next k
            End If
        Next i
        fin_PGB()
        ' With zero populations the loop does not run, yet the dataset is still tagged and saved.
        lo_VPSC.Origine = lo_VPSC.Origine & " Rotated"
        Save_un_dataset_h5(lo_VPSC, True)
        Cursor = Cursors.Default
        Call fin_PGB()
fin:
    End Sub

    ''' <summary>
    ''' Rotates VPSC orientations about an axis given in crystal coordinates (NUD_rot_*). For each
    ''' orientation and each chosen symmetry row, the axis is mapped by that row, then by the
    ''' orientation's EULERtrans matrix, before ROTW builds the rotation.
    ''' </summary>
    Sub vazyrotate_crystal_VPSC()
        Cursor = Cursors.WaitCursor
        Call debut_PGB("Rotating data", 0, 0)
        Dim omega, urot, vrot, wrot, L As Single
        Dim matrot_tmp(2, 2), matrot(2, 2), matrot1(2, 2), matt_sym_tmp(2, 2) As Single
        Dim victor As TripletEuler
        Dim Bvec(2) As Single
        omega = NUD_rot_om.Value
        urot = NUD_rot_u.Value
        vrot = NUD_rot_v.Value
        wrot = NUD_rot_w.Value

        Dim cx_z As Integer = 1
        If My.Forms.EBSD_Interface.RB_x_in_a.Checked = True Then cx_z = 2
        Dim taxe1 As vecteur
        taxe1 = calculnormal(urot, vrot, wrot, lo_ORLI.laphase, cx_z)

        Bvec(0) = taxe1.X
        Bvec(1) = taxe1.Y
        Bvec(2) = taxe1.Z

        ' A zero axis shows the failure dialog and leaves without saving, whatever the answer.
        If urot = 0 And vrot = 0 And wrot = 0 Then
            Dim result_MDI As New MessageBox("Check your axis please", False, False, "echec")
            Dim leretour As DialogResult
            leretour = result_MDI.ShowDialog()
            If leretour = DialogResult.Yes Then

                'keep on
            ElseIf leretour = DialogResult.No Then

            Else

            End If
            Cursor = Cursors.Default
            Call fin_PGB()
            Exit Sub
        End If

        Dim n As Single = Math.Sqrt(urot * urot + vrot * vrot + wrot * wrot)
        urot /= n
        vrot /= n
        wrot /= n
        If Math.Abs(omega) > 0.000001 Then
            Dim s_tab(0) As DataTable
            Dim s As Single
            Dim matt_sym(2, 2) As Single
            s_tab(0) = matrices_de_sym(lo_VPSC.laphase)
            ' s is the number of symmetry rows for the phase; with CB_equivalent unchecked only
            ' row 0 is used.
            s = s_tab(0).Rows.Count
            If CB_equivalent.Checked = False Then s = 1
            omega = omega * Math.PI / 180
            For pop = 0 To lo_VPSC.Nb_Orli - 1
                active_PGB(pop, lo_VPSC.Nb_Orli - 1, 0, 0)
                ' yy counts written entries per population and advances once per symmetry pass;
                ' with s = 1 it equals k, so each orientation is replaced in place.
                Dim yy As Integer = -1
                For k = 0 To lo_VPSC.Lo_Resultats_Simu(pop).Nb_Orientations - 1
                    matrot1 = EULER(lo_VPSC.Lo_Resultats_Simu(pop).phi1(k), lo_VPSC.Lo_Resultats_Simu(pop).phi0(k), lo_VPSC.Lo_Resultats_Simu(pop).phi2(k))           'phi to g 
                    matt_sym_tmp = EULERtrans(lo_VPSC.Lo_Resultats_Simu(pop).phi1(k), lo_VPSC.Lo_Resultats_Simu(pop).phi0(k), lo_VPSC.Lo_Resultats_Simu(pop).phi2(k))           'phi to g 
                    For j = 0 To s - 1
                        yy += 1
                        ' The normalized input axis is restored on each pass because the products
                        ' below replace Bvec; without this, row j would act on the previous pass's
                        ' transformed axis.
                        Bvec(0) = urot 'attention
                        Bvec(1) = vrot
                        Bvec(2) = wrot
                        Bvec = MULTVECtable(Bvec, s_tab(0), j)

                        ' The symmetry-mapped axis is multiplied by this orientation's EULERtrans
                        ' matrix, and ROTW then uses it with omega already in radians.
                        Bvec = MULTMATVEC(matt_sym_tmp, Bvec, 2)
                        matrot_tmp = ROTW(Bvec(0), Bvec(1), Bvec(2), omega)
                        For p1 = 0 To 2
                            For p2 = 0 To 2
                                matrot(p1, p2) = 0
                                For p3 = 0 To 2
                                    'attention
                                    matrot(p1, p2) += matrot_tmp(p1, p3) * matrot1(p2, p3)
                                Next p3
                            Next p2
                        Next p1
                        victor = MatToEul(matrot)             'g to phi
                        lo_VPSC.Lo_Resultats_Simu(pop).phi1(yy) = victor.fi1
                        lo_VPSC.Lo_Resultats_Simu(pop).phi0(yy) = victor.fi
                        lo_VPSC.Lo_Resultats_Simu(pop).phi2(yy) = victor.fi2
                    Next j
                Next k
            Next pop
        End If
        Call fin_PGB()
        ' The dataset's origin text gets " Rotated" before it is saved.
        lo_VPSC.Origine = lo_VPSC.Origine & " Rotated"
        Call Save_un_dataset_h5(lo_VPSC, True)
        Cursor = Cursors.Default
        Call fin_PGB()
    End Sub
    ''' <summary>
    ''' lecas chooses the EBSD map or the orientation list. Any other value leaves angle and axis at
    ''' 0, which leads to the "Check your axis" dialog and an early exit.
    ''' </summary>
    Sub vazyrotate_crystal(ByVal lecas As String)
        Cursor = Cursors.WaitCursor
        Call debut_PGB("Rotating data", 0, 0)
        Dim omega, urot, vrot, wrot, L As Single
        Dim matrot_tmp(2, 2), matrot(2, 2), matrot1(2, 2), matt_sym_tmp(2, 2) As Single
        Dim victor As TripletEuler
        Dim Bvec(2) As Single
        Select Case lecas
            Case "EBSD"
                omega = NUD_rot_om.Value
                urot = NUD_rot_u.Value
                vrot = NUD_rot_v.Value
                wrot = NUD_rot_w.Value
            Case "ORLI"
                omega = NUD_rot_om.Value
                urot = NUD_rot_u.Value
                vrot = NUD_rot_v.Value
                wrot = NUD_rot_w.Value

                Dim cx_z As Integer = 1
                If My.Forms.EBSD_Interface.RB_x_in_a.Checked = True Then cx_z = 2
                Dim taxe1 As vecteur
                taxe1 = calculnormal(urot, vrot, wrot, lo_ORLI.laphase, cx_z)

                Bvec(0) = taxe1.X
                Bvec(1) = taxe1.Y
                Bvec(2) = taxe1.Z
        End Select
        If urot = 0 And vrot = 0 And wrot = 0 Then
            Dim result_MDI As New MessageBox("Check your axis please", False, False, "echec")
            Dim leretour As DialogResult
            leretour = result_MDI.ShowDialog()
            If leretour = DialogResult.Yes Then

                'keep on
            ElseIf leretour = DialogResult.No Then

            Else

            End If
            Cursor = Cursors.Default
            Call fin_PGB()
            Exit Sub
        End If

        Dim n As Single = Math.Sqrt(urot * urot + vrot * vrot + wrot * wrot)
        urot /= n
        vrot /= n
        wrot /= n
        Select Case lecas
            Case "EBSD"
                If Math.Abs(omega) > 0.000001 Then

                    omega = omega * Math.PI / 180
                    matrot_tmp = ROTW(urot, vrot, wrot, omega)
                    ' EBSD: one ROTW matrix serves all pixels, and each pixel's angles are
                    ' overwritten in place; progress follows the columns p1.
                    For p1 = 0 To lo_EBSD.NbpixX - 1
                        active_PGB(p1, lo_EBSD.NbpixX, 0, 0)
                        For p2 = 0 To lo_EBSD.NbpixY - 1
                            matrot1 = EULER(lo_EBSD.Phi1(p1, p2), lo_EBSD.Phi0(p1, p2), lo_EBSD.Phi2(p1, p2))           'phi to g 
                            For k1 = 0 To 2
                                For k2 = 0 To 2
                                    matrot(k1, k2) = 0
                                    For k3 = 0 To 2
                                        ' Transpose of the Euler matrix times ROTW: the axis is
                                        ' taken in each pixel's crystal frame, as the "ORLI" case
                                        ' does with its transformed axis.
                                        matrot(k1, k2) += matrot1(k3, k1) * matrot_tmp(k3, k2)
                                    Next k3
                                Next k2
                            Next k1
                            victor = MatToEul(matrot)             'g to phi
                            lo_EBSD.Phi1(p1, p2) = victor.fi1
                            lo_EBSD.Phi0(p1, p2) = victor.fi
                            lo_EBSD.Phi2(p1, p2) = victor.fi2
                        Next p2
                    Next p1
                End If
                ' When checked, the map gets the user names and the label "ROTATED DATA" and is
                ' saved; the success dialog follows in both cases.
                If CB_create_atmROT.Checked = True Then
                    Dim TAB_ORIENT_file As String = DirName_TORVATRO & "\" & FileSansExt & "_ROTATED" & ".ebsd.torvatro"
                    Dim point_ebsd(,) As Integer = New Integer(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}
                    For i1 As Integer = 0 To lo_EBSD.NbpixX - 1
                        For i2 As Integer = 0 To lo_EBSD.NbpixY - 1
                            point_ebsd(i1, i2) = 1
                        Next i2
                    Next i1
                    lo_EBSD.UserName = NomUTILISATEUR + " " + NomUTILISATEUR2
                    lo_EBSD.Project_label = "ROTATED DATA"
                    Call Save_un_dataset_h5(lo_EBSD, True)
                End If
                Dim leretour As DialogResult
                Dim result_MDI_FEN As New MessageBox("Data have been rotated, only new maps will be affected", False, False, "succes")
                leretour = result_MDI_FEN.ShowDialog()
                If leretour = DialogResult.Yes Then

                    'keep on
                ElseIf leretour = DialogResult.No Then

                ElseIf leretour = DialogResult.Cancel Then

                End If

            Case "ORLI"

                ' ORLI: the rotated orientations go into a separate list holding s entries per
                ' source orientation, and lo_ORLI keeps its angles.
                Dim lo_orli_rot As New ORLI
                If Math.Abs(omega) > 0.000001 Then
                    Dim s_tab(0) As DataTable
                    Dim s As Single
                    Dim matt_sym(2, 2) As Single
                    s_tab(0) = matrices_de_sym(lo_ORLI.laphase)
                    s = s_tab(0).Rows.Count
                    If CB_equivalent.Checked = False Then s = 1

                    ' Size example: 10 points with 24 symmetry rows give 240 entries. Pass j of
                    ' point k lands at yy = k*s + j, for example k = 2, j = 5 gives 53.
                    lo_orli_rot.nbpoint_orli = lo_ORLI.nbpoint_orli * s
                    lo_orli_rot.laphase = lo_ORLI.laphase
                    ReDim lo_orli_rot.phi1(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.phi0(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.phi2(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.volfrac(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.C1(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.C2(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.C3(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.C4(lo_orli_rot.nbpoint_orli - 1)
                    ReDim lo_orli_rot.C5(lo_orli_rot.nbpoint_orli - 1)
                    omega = omega * Math.PI / 180

                    Dim yy As Integer = -1
                    For k = 0 To lo_ORLI.nbpoint_orli - 1
                        active_PGB(k, lo_ORLI.nbpoint_orli - 1, 0, 0)
                        matrot1 = EULER(lo_ORLI.phi1(k), lo_ORLI.phi0(k), lo_ORLI.phi2(k))           'phi to g 
                        matt_sym_tmp = EULERtrans(lo_ORLI.phi1(k), lo_ORLI.phi0(k), lo_ORLI.phi2(k))           'phi to g 
                        For j = 0 To s - 1
                            yy += 1
                            Bvec(0) = urot 'attention
                            Bvec(1) = vrot
                            Bvec(2) = wrot
                            Bvec = MULTVECtable(Bvec, s_tab(0), j)

                            Bvec = MULTMATVEC(matt_sym_tmp, Bvec, 2)
                            matrot_tmp = ROTW(Bvec(0), Bvec(1), Bvec(2), omega)
                            For p1 = 0 To 2
                                For p2 = 0 To 2
                                    matrot(p1, p2) = 0
                                    For p3 = 0 To 2
                                        'attention
                                        matrot(p1, p2) += matrot_tmp(p1, p3) * matrot1(p2, p3)
                                    Next p3
                                Next p2
                            Next p1
                            victor = MatToEul(matrot)             'g to phi
                            lo_orli_rot.phi1(yy) = victor.fi1
                            lo_orli_rot.phi0(yy) = victor.fi
                            lo_orli_rot.phi2(yy) = victor.fi2
                            ' Each copy gets volume fraction 1 and inherits C1 to C5 from its
                            ' source point k.
                            lo_orli_rot.volfrac(yy) = 1
                            lo_orli_rot.C1(yy) = lo_ORLI.C1(k)
                            lo_orli_rot.C2(yy) = lo_ORLI.C2(k)
                            lo_orli_rot.C3(yy) = lo_ORLI.C3(k)
                            lo_orli_rot.C4(yy) = lo_ORLI.C4(k)
                            lo_orli_rot.C5(yy) = lo_ORLI.C5(k)
                        Next j
                    Next k

                End If
                ' A zero angle builds no list: the list as it is is the rotated one.
                If lo_orli_rot.nbpoint_orli = 0 Then lo_orli_rot = lo_ORLI
                ' lo_orli_rot is local, so the rotated list persists only through this branch: a
                ' text list using lo_ORLI's lattice parameters and an HDF5 save.
                If CB_create_atmROT.Checked = True Then

                    Call write_text_orilist(lo_orli_rot.phi1, lo_orli_rot.phi0, lo_orli_rot.phi2, lo_orli_rot.volfrac, lo_orli_rot.nbpoint_orli, lo_ORLI.laphase.latt_a, lo_ORLI.laphase.Latt_b, lo_ORLI.laphase.latt_c, lo_ORLI.laphase.latt_al, lo_ORLI.laphase.latt_be, lo_ORLI.laphase.latt_ga, DirName_TORVATRO & "\" & FileSansExt & "_ROTATED" & ".orli.torvatro.txt")

                    Call Save_un_dataset_h5(lo_orli_rot, True)
                Else
                    Dim leretour As DialogResult
                    Dim result_MDI_FEN As New MessageBox("Data have been rotated, you can re-calculate your texture", False, False, "succes")
                    leretour = result_MDI_FEN.ShowDialog()
                    If leretour = DialogResult.Yes Then

                        'keep on
                    ElseIf leretour = DialogResult.No Then

                    Else

                    End If
                End If
        End Select
        Cursor = Cursors.Default
        Call fin_PGB()
    End Sub
    ''' <summary>
    ''' Switches the three numeric fields between a sample axis (integers, -1000 to 1000) and Euler
    ''' angles (2 decimals, -360 to 360), which vazyrotate reads back.
    ''' </summary>
    Private Sub Rb_Axis_Angle_ebsd_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_Axis_Angle_ebsd.CheckedChanged
        If Rb_Axis_Angle_ebsd.Checked = True Then
            Lbl_X_Phi1_ebsd.Text = "Sample Rot. Axis X:"
            Lbl_Y_Phi0_ebsd.Text = "Sample Rot. Axis Y:"
            Lbl_Z_Phi2_ebsd.Text = "Sample Rot. Axis Z:"
            Lbl_Rot_Axis_Angle_ebsd.Enabled = True
            NUD_CLMN_Rot_Angle_ebsd.Enabled = True
            NUD_CLMN_Rot_Axe_X_ebsd.Increment = 1
            ' Each Value is set before its range changes. The values 0 and 1 lie inside both
            ' ranges, so NumericUpDown raises no out-of-range error in either direction. The
            ' default axis (0,0,1) avoids the zero-axis warning.
            NUD_CLMN_Rot_Axe_X_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_X_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_X_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_X_ebsd.DecimalPlaces = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Y_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_Y_ebsd.DecimalPlaces = 0
            NUD_CLMN_Rot_Axe_Z_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Value = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_Z_ebsd.DecimalPlaces = 0
        Else
            ' The angle field is disabled because the angle comes from the Euler angles. The
            ' defaults 0,0,0 give the identity, which vazyrotate reduces to angle 0, so it changes
            ' nothing.
            Lbl_X_Phi1_ebsd.Text = "Euler Phi1:"
            Lbl_Y_Phi0_ebsd.Text = "Euler Phi:"
            Lbl_Z_Phi2_ebsd.Text = "Euler Phi2:"
            Lbl_Rot_Axis_Angle_ebsd.Enabled = False
            NUD_CLMN_Rot_Angle_ebsd.Enabled = False
            NUD_CLMN_Rot_Axe_X_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_X_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_X_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_X_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_X_ebsd.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Y_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Y_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_Y_ebsd.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Z_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_Z_ebsd.DecimalPlaces = 2
        End If
    End Sub
End Class

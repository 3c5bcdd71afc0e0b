' Converts one crystal orientation between four linked forms shown in numeric controls: Miller
' indices (hkl)(uvw), Euler angles in degrees, a quaternion, and an axis with an angle. Each FROM_
' routine reads the form the user typed, derives the others through the PROF_Fit_Param routines,
' and writes them back rounded. When CB_add_second_orientation is checked, it repeats the same
' chain on the "_2" controls for a second orientation. The routines share class-level work arrays
' (hkl, uvw, Eul, Quat, AA and the Res_ arrays), so every step overwrites what the previous step
' left there. Writing an Euler control raises the phi ValueChanged handler, which redraws every
' projection and the 3D view.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.Imaging
Imports Accord.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting


Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Windows.Media.Effects

Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Starts from the Miller indices and fills the quaternion, Euler and axis-angle controls, all
    ''' derived from one Euler triple computed from (hkl) and (uvw).
    ''' </summary>
    Private Sub FROM_MILLER()
        ' Any exception ends the update without a message, including one from setting a
        ' NumericUpDown value outside its Minimum to Maximum range, so controls later in the
        ' sequence keep their old values.
        Try
            ' calcul des resultats
            hkl(0) = CSng(NUD_Mh.Value)
            ' The plane normal goes in hkl and the direction in uvw; the first orientation's six
            ' controls fill indices 0 to 2 of each.
            hkl(1) = CSng(NUD_Mk.Value)
            hkl(2) = CSng(NUD_Ml.Value)
            uvw(0) = CSng(NUD_Mu.Value)
            uvw(1) = CSng(NUD_Mv.Value)
            uvw(2) = CSng(NUD_Mw.Value)

            Res_Eul = CType(PROF_Fit_Param.Miller_To_Euler(hkl, uvw), Single())
            Res_Quat = CType(PROF_Fit_Param.Euler_To_Quat(Res_Eul), Single())
            ' Quaternion components are shown to 3 decimals, angles to 2; a Single argument widens
            ' to Double for Math.Round, and CDec then gives the Decimal a NumericUpDown needs.
            NUD_q1.Value = CDec(Math.Round(Res_Quat(0), 3))
            NUD_q2.Value = CDec(Math.Round(Res_Quat(1), 3))
            NUD_q3.Value = CDec(Math.Round(Res_Quat(2), 3))
            NUD_q4.Value = CDec(Math.Round(Res_Quat(3), 3))

            Res_Eul = CType(PROF_Fit_Param.Miller_To_Euler(hkl, uvw), Single())
            ' Each of these three writes can raise NUD_phi1_ValueChanged, so the projections
            ' redraw up to three times, the first two using a mix of new and old angles.
            NUD_phi1.Value = CDec(Math.Round(Res_Eul(0), 2))
            NUD_phi0.Value = CDec(Math.Round(Res_Eul(1), 2))
            NUD_phi2.Value = CDec(Math.Round(Res_Eul(2), 2))

            Dim gi(2, 2) As Single
            ' The rotation matrix built from the degree triple is the common route to axis-angle
            ' form here and in FROM_EULER.
            gi = PROF_Fit_Param.EULtomat(Res_Eul)
            Res_AA = CType(PROF_Fit_Param.MatToAA(gi), Single())
            NUD_AA1.Value = CDec(Math.Round(Res_AA(0), 3))
            NUD_AA2.Value = CDec(Math.Round(Res_AA(1), 3))
            NUD_AA3.Value = CDec(Math.Round(Res_AA(2), 3))
            ' MatToAA returns the angle in radians at index 3; for example 1.5708 rad becomes
            ' 1.5708 * 180 / PI = 90.00 degrees for display.
            NUD_AA4.Value = CDec(Math.Round(Res_AA(3) * 180 / PI, 2))

            ' The second orientation goes through the same chain with its own "_2" controls,
            ' reusing the shared arrays, so the first orientation's results no longer sit in them
            ' afterwards.
            If CB_add_second_orientation.Checked Then
                'redirection des resultats des controles
                'calcul
                hkl(0) = CSng(NUD_Mh_2.Value)
                ' Index 0 of hkl and uvw was just replaced from the "_2" controls; the rest
                ' follow.
                hkl(1) = CSng(NUD_Mk_2.Value)
                hkl(2) = CSng(NUD_Ml_2.Value)
                uvw(0) = CSng(NUD_Mu_2.Value)
                uvw(1) = CSng(NUD_Mv_2.Value)
                uvw(2) = CSng(NUD_Mw_2.Value)

                Res_Eul = CType(PROF_Fit_Param.Miller_To_Euler(hkl, uvw), Single())
                Res_Quat = CType(PROF_Fit_Param.Euler_To_Quat(Res_Eul), Single())
                NUD_q1_2.Value = CDec(Math.Round(Res_Quat(0), 3))
                NUD_q2_2.Value = CDec(Math.Round(Res_Quat(1), 3))
                NUD_q3_2.Value = CDec(Math.Round(Res_Quat(2), 3))
                NUD_q4_2.Value = CDec(Math.Round(Res_Quat(3), 3))

                Res_Eul = CType(PROF_Fit_Param.Miller_To_Euler(hkl, uvw), Single())

                NUD_phi1_2.Value = CDec(Math.Round(Res_Eul(0), 2))
                NUD_phi0_2.Value = CDec(Math.Round(Res_Eul(1), 2))
                NUD_phi2_2.Value = CDec(Math.Round(Res_Eul(2), 2))
                gi = PROF_Fit_Param.EULtomat(Res_Eul)
                Res_AA = CType(PROF_Fit_Param.MatToAA(gi), Single())
                NUD_AA1_2.Value = CDec(Math.Round(Res_AA(0), 3))
                NUD_AA2_2.Value = CDec(Math.Round(Res_AA(1), 3))
                NUD_AA3_2.Value = CDec(Math.Round(Res_AA(2), 3))
                NUD_AA4_2.Value = CDec(Math.Round(Res_AA(3) * 180 / PI, 2))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts from the Euler angles the user typed and fills the quaternion, Miller and axis-angle
    ''' controls; it writes no Euler control, so it does not raise its own handler again.
    ''' </summary>
    Private Sub FROM_EULER()
        Try
            ' Euler_To_Miller needs the current phase's lattice constants and crystal system, so
            ' they are read before any conversion.
            Dim lat_a, bb, cc, al, be, ga As Single
            Dim Prof_ph As String

            ' recupere aussi contenu des controles
            lat_a = la_phase_courante.latt_a
            ' The six lattice values and the crystal system come from la_phase_courante and serve
            ' both orientations unchanged.
            bb = la_phase_courante.Latt_b
            cc = la_phase_courante.latt_c
            al = la_phase_courante.latt_al
            be = la_phase_courante.latt_be
            ga = la_phase_courante.latt_ga
            Prof_ph = la_phase_courante.SystemCrist
            StrConv(Prof_ph, VbStrConv.Lowercase, 0)

            ' recupere contenu des controles 
            Eul(0) = CSng(NUD_phi1.Value)
            ' Eul(0), Eul(1) and Eul(2) take phi1, the middle angle phi0 and phi2, in degrees as
            ' typed.
            Eul(1) = CSng(NUD_phi0.Value)
            Eul(2) = CSng(NUD_phi2.Value)
            ' The quaternion is derived straight from the degree triple, not through the rotation
            ' matrix.
            Res_Quat = CType(PROF_Fit_Param.Euler_To_Quat(Eul), Single())

            'redirection vers les controles  
            NUD_q1.Value = CDec(Math.Round(Res_Quat(0), 3))
            NUD_q2.Value = CDec(Math.Round(Res_Quat(1), 3))
            NUD_q3.Value = CDec(Math.Round(Res_Quat(2), 3))
            NUD_q4.Value = CDec(Math.Round(Res_Quat(3), 3))

            ' Res_hkluvw comes back with six entries, h, k, l at 0 to 2 and u, v, w at 3 to 5;
            ' RB_x_in_a.Checked is passed on as the routine's last argument.
            Res_hkluvw = CType(PROF_Fit_Param.Euler_To_Miller(Eul, Prof_ph, lat_a, bb, cc, al, be, ga, RB_x_in_a.Checked), Single())

            'redirection vers les controles 

            NUD_Mh.Value = CDec(Math.Round(Res_hkluvw(0), 2))
            NUD_Mk.Value = CDec(Math.Round(Res_hkluvw(1), 2))
            NUD_Ml.Value = CDec(Math.Round(Res_hkluvw(2), 2))
            NUD_Mu.Value = CDec(Math.Round(Res_hkluvw(3), 2))
            NUD_Mv.Value = CDec(Math.Round(Res_hkluvw(4), 2))
            NUD_Mw.Value = CDec(Math.Round(Res_hkluvw(5), 2))



            Dim gi(2, 2) As Single
            ' The same degree triple feeds EULtomat, so the axis-angle result stays consistent
            ' with the quaternion and the Miller indices above.
            gi = PROF_Fit_Param.EULtomat(Eul)
            Res_AA = CType(PROF_Fit_Param.MatToAA(gi), Single())
            NUD_AA1.Value = CDec(Math.Round(Res_AA(0), 3))
            NUD_AA2.Value = CDec(Math.Round(Res_AA(1), 3))
            NUD_AA3.Value = CDec(Math.Round(Res_AA(2), 3))
            NUD_AA4.Value = CDec(Math.Round(Res_AA(3) * 180 / PI, 2))

            ' The second orientation reuses the lattice and crystal system already read, and
            ' converts its own Euler controls in the same order.
            If CB_add_second_orientation.Checked Then
                'récuperation des controle 2 
                Eul(0) = CSng(NUD_phi1_2.Value)
                Eul(1) = CSng(NUD_phi0_2.Value)
                Eul(2) = CSng(NUD_phi2_2.Value)
                Res_Quat = CType(PROF_Fit_Param.Euler_To_Quat(Eul), Single())

                'redirection vers les controles 2
                NUD_q1_2.Value = CDec(Math.Round(Res_Quat(0), 3))
                NUD_q2_2.Value = CDec(Math.Round(Res_Quat(1), 3))
                NUD_q3_2.Value = CDec(Math.Round(Res_Quat(2), 3))
                NUD_q4_2.Value = CDec(Math.Round(Res_Quat(3), 3))
                Res_hkluvw = CType(PROF_Fit_Param.Euler_To_Miller(Eul, Prof_ph, lat_a, bb, cc, al, be, ga, RB_x_in_a.Checked), Single())

                'redirection vers les controles 


                NUD_Mh_2.Value = CDec(Math.Round(Res_hkluvw(0), 2))
                NUD_Mk_2.Value = CDec(Math.Round(Res_hkluvw(1), 2))
                NUD_Ml_2.Value = CDec(Math.Round(Res_hkluvw(2), 2))
                NUD_Mu_2.Value = CDec(Math.Round(Res_hkluvw(3), 2))
                NUD_Mv_2.Value = CDec(Math.Round(Res_hkluvw(4), 2))
                NUD_Mw_2.Value = CDec(Math.Round(Res_hkluvw(5), 2))

                gi = PROF_Fit_Param.EULtomat(Eul)
                Res_AA = CType(PROF_Fit_Param.MatToAA(gi), Single())
                NUD_AA1_2.Value = CDec(Math.Round(Res_AA(0), 3))
                NUD_AA2_2.Value = CDec(Math.Round(Res_AA(1), 3))
                NUD_AA3_2.Value = CDec(Math.Round(Res_AA(2), 3))
                NUD_AA4_2.Value = CDec(Math.Round(Res_AA(3) * 180 / PI, 2))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts from the four quaternion controls, normalises the quaternion, builds one rotation
    ''' matrix and derives the Euler, Miller and axis-angle forms from that matrix.
    ''' </summary>
    Private Sub FROM_QUAT()
        Try
            Dim lat_a, bb, cc, al, be, ga As Single
            Dim Prof_ph As String

            ' recupere aussi contenu des controles
            lat_a = la_phase_courante.latt_a
            bb = la_phase_courante.Latt_b
            cc = la_phase_courante.latt_c
            al = la_phase_courante.latt_al
            be = la_phase_courante.latt_be
            ga = la_phase_courante.latt_ga
            Prof_ph = la_phase_courante.SystemCrist
            StrConv(Prof_ph, VbStrConv.Lowercase, 0)

            ' recupere contenu des controles 
            Quat(0) = CSng(NUD_q1.Value)
            ' The four components are read in the order q1 to q4 into Quat(0) to Quat(3), the
            ' order QuatToMat receives.
            Quat(1) = CSng(NUD_q2.Value)
            Quat(2) = CSng(NUD_q3.Value)
            Quat(3) = CSng(NUD_q4.Value)

            'verifier la norme et inellements si besoin
            Dim mag As Single
            ' Normalising lets the user type any non-zero multiple; for example (1, 1, 1, 1) has
            ' magnitude 2 and becomes (0.5, 0.5, 0.5, 0.5).
            mag = CSng(Math.Sqrt(Quat(0) * Quat(0) + Quat(1) * Quat(1) + Quat(2) * Quat(2) + Quat(3) * Quat(3)))
            ' An all-zero quaternion skips the division, which would otherwise divide by zero, and
            ' passes to QuatToMat unnormalised; the quaternion controls keep the values as typed
            ' in either case.
            If mag <> 0 Then

                Quat(0) = CSng(Quat(0) / mag)
                Quat(1) = CSng(Quat(1) / mag)
                Quat(2) = CSng(Quat(2) / mag)
                Quat(3) = CSng(Quat(3) / mag)
            End If

            'redirection vers les controles 
            Dim gi(2, 2) As Single
            gi = PROF_Fit_Param.QuatToMat(Quat)
            Res_Eul = CType(PROF_Fit_Param.MatToEul_calc(gi), Single())
            ' MatToEul_calc returns radians, while the Euler controls and Euler_To_Miller work in
            ' degrees, so each angle is converted before either use.
            Res_Eul(0) = CSng(Res_Eul(0) * 180 / PI)
            Res_Eul(1) = CSng(Res_Eul(1) * 180 / PI)
            Res_Eul(2) = CSng(Res_Eul(2) * 180 / PI)
            NUD_phi1.Value = CDec(Math.Round(Res_Eul(0), 2))
            NUD_phi0.Value = CDec(Math.Round(Res_Eul(1), 2))
            NUD_phi2.Value = CDec(Math.Round(Res_Eul(2), 2))

            ' Res_Eul is in degrees at this point, the same unit FROM_EULER passes from its
            ' controls.
            Res_hkluvw = CType(PROF_Fit_Param.Euler_To_Miller(Res_Eul, Prof_ph, lat_a, bb, cc, al, be, ga, RB_x_in_a.Checked), Single())

            'redirection vers les controles 

            NUD_Mh.Value = CDec(Math.Round(Res_hkluvw(0), 2))
            NUD_Mk.Value = CDec(Math.Round(Res_hkluvw(1), 2))
            NUD_Ml.Value = CDec(Math.Round(Res_hkluvw(2), 2))
            NUD_Mu.Value = CDec(Math.Round(Res_hkluvw(3), 2))
            NUD_Mv.Value = CDec(Math.Round(Res_hkluvw(4), 2))
            NUD_Mw.Value = CDec(Math.Round(Res_hkluvw(5), 2))


            ' The axis-angle comes from the same gi as the Euler angles, not from a matrix rebuilt
            ' from the rounded Euler values.
            Res_AA = CType(PROF_Fit_Param.MatToAA(gi), Single())
            NUD_AA1.Value = CDec(Math.Round(Res_AA(0), 3))
            NUD_AA2.Value = CDec(Math.Round(Res_AA(1), 3))
            NUD_AA3.Value = CDec(Math.Round(Res_AA(2), 3))
            NUD_AA4.Value = CDec(Math.Round(Res_AA(3) * 180 / PI, 2))

            ' The second quaternion is normalised and converted the same way, with its own
            ' zero-magnitude guard.
            If CB_add_second_orientation.Checked Then
                'récuperation des controle 2 
                Quat(0) = CSng(NUD_q1_2.Value)
                Quat(1) = CSng(NUD_q2_2.Value)
                Quat(2) = CSng(NUD_q3_2.Value)
                Quat(3) = CSng(NUD_q4_2.Value)


                'verifier la norme et inellements si besoin
                mag = CSng(Math.Sqrt(Quat(0) * Quat(0) + Quat(1) * Quat(1) + Quat(2) * Quat(2) + Quat(3) * Quat(3)))
                ' The same rule as for the first orientation: a zero quaternion is left as it is.
                If mag <> 0 Then
                    Quat(0) = CSng(Quat(0) / mag)
                    Quat(1) = CSng(Quat(1) / mag)
                    Quat(2) = CSng(Quat(2) / mag)
                    Quat(3) = CSng(Quat(3) / mag)
                End If
                ' gi is reused; its first-orientation contents are replaced here.
                gi = PROF_Fit_Param.QuatToMat(Quat)
                Res_Eul = CType(PROF_Fit_Param.MatToEul_calc(gi), Single())
                Res_Eul(0) = CSng(Res_Eul(0) * 180 / PI)
                Res_Eul(1) = CSng(Res_Eul(1) * 180 / PI)
                Res_Eul(2) = CSng(Res_Eul(2) * 180 / PI)
                NUD_phi1_2.Value = CDec(Math.Round(Res_Eul(0), 2))
                NUD_phi0_2.Value = CDec(Math.Round(Res_Eul(1), 2))
                NUD_phi2_2.Value = CDec(Math.Round(Res_Eul(2), 2))
                'redirection vers les controles 2


                Res_hkluvw = CType(PROF_Fit_Param.Euler_To_Miller(Res_Eul, Prof_ph, lat_a, bb, cc, al, be, ga, RB_x_in_a.Checked), Single())

                'redirection vers les controles 


                NUD_Mh_2.Value = CDec(Math.Round(Res_hkluvw(0), 2))
                NUD_Mk_2.Value = CDec(Math.Round(Res_hkluvw(1), 2))
                NUD_Ml_2.Value = CDec(Math.Round(Res_hkluvw(2), 2))
                NUD_Mu_2.Value = CDec(Math.Round(Res_hkluvw(3), 2))
                NUD_Mv_2.Value = CDec(Math.Round(Res_hkluvw(4), 2))
                NUD_Mw_2.Value = CDec(Math.Round(Res_hkluvw(5), 2))

                Res_AA = CType(PROF_Fit_Param.MatToAA(gi), Single())
                NUD_AA1_2.Value = CDec(Math.Round(Res_AA(0), 3))
                NUD_AA2_2.Value = CDec(Math.Round(Res_AA(1), 3))
                NUD_AA3_2.Value = CDec(Math.Round(Res_AA(2), 3))
                NUD_AA4_2.Value = CDec(Math.Round(Res_AA(3) * 180 / PI, 2))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts from an axis and an angle in degrees, builds the rotation matrix, and derives the
    ''' Euler angles, then the Miller indices and quaternion from those angles.
    ''' </summary>
    Private Sub FROM_AXISANGLE()
        Try
            Dim lat_a, bb, cc, al, be, ga As Single
            Dim Prof_ph As String

            ' recupere aussi contenu des controles
            lat_a = la_phase_courante.latt_a
            bb = la_phase_courante.Latt_b
            cc = la_phase_courante.latt_c
            al = la_phase_courante.latt_al
            be = la_phase_courante.latt_be
            ga = la_phase_courante.latt_ga
            Prof_ph = la_phase_courante.SystemCrist
            StrConv(Prof_ph, VbStrConv.Lowercase, 0)


            ' recupere contenu des controles 
            AA(0) = CSng(NUD_AA1.Value)
            ' The axis components go in as typed, with no normalisation in this routine.
            AA(1) = CSng(NUD_AA2.Value)
            AA(2) = CSng(NUD_AA3.Value)
            ' AA_to_mat takes the angle in radians; for example 90 degrees becomes 90 * PI / 180 =
            ' 1.5708.
            AA(3) = CSng(NUD_AA4.Value) * PI / 180.0


            Dim gi(2, 2) As Single
            ' The matrix from the axis-angle is the single source for every other form of the
            ' first orientation here.
            gi = PROF_Fit_Param.AA_to_mat(AA)
            ' As in FROM_QUAT, the matrix-to-Euler result is in radians and is converted to
            ' degrees before display and before Euler_To_Miller.
            Res_Eul = CType(PROF_Fit_Param.MatToEul_calc(gi), Single())
            Res_Eul(0) = CSng(Res_Eul(0) * 180 / PI)
            Res_Eul(1) = CSng(Res_Eul(1) * 180 / PI)
            Res_Eul(2) = CSng(Res_Eul(2) * 180 / PI)
            NUD_phi1.Value = CDec(Math.Round(Res_Eul(0), 2))
            NUD_phi0.Value = CDec(Math.Round(Res_Eul(1), 2))
            NUD_phi2.Value = CDec(Math.Round(Res_Eul(2), 2))

            Res_hkluvw = CType(PROF_Fit_Param.Euler_To_Miller(Res_Eul, Prof_ph, lat_a, bb, cc, al, be, ga, RB_x_in_a.Checked), Single())

            'redirection vers les controles 

            NUD_Mh.Value = CDec(Math.Round(Res_hkluvw(0), 2))
            NUD_Mk.Value = CDec(Math.Round(Res_hkluvw(1), 2))
            NUD_Ml.Value = CDec(Math.Round(Res_hkluvw(2), 2))
            NUD_Mu.Value = CDec(Math.Round(Res_hkluvw(3), 2))
            NUD_Mv.Value = CDec(Math.Round(Res_hkluvw(4), 2))
            NUD_Mw.Value = CDec(Math.Round(Res_hkluvw(5), 2))

            ' The quaternion is built from the degree Euler triple rather than from the axis-angle
            ' directly, so it follows the same path as in FROM_MILLER and FROM_EULER.
            Res_Quat = CType(PROF_Fit_Param.Euler_To_Quat(Res_Eul), Single())
            'redirection vers les controles 
            NUD_q1.Value = CDec(Math.Round(Res_Quat(0), 3))
            NUD_q2.Value = CDec(Math.Round(Res_Quat(1), 3))
            NUD_q3.Value = CDec(Math.Round(Res_Quat(2), 3))
            NUD_q4.Value = CDec(Math.Round(Res_Quat(3), 3))

            ' The second axis-angle goes through the same matrix, Euler, Miller and quaternion
            ' order with the "_2" controls.
            If CB_add_second_orientation.Checked Then
                'récuperation des controle 2 
                AA(0) = CSng(NUD_AA1_2.Value)
                AA(1) = CSng(NUD_AA2_2.Value)
                AA(2) = CSng(NUD_AA3_2.Value)
                ' The second orientation's angle is converted from degrees to radians in the same
                ' way.
                AA(3) = CSng(NUD_AA4_2.Value) * PI / 180.0


                gi = PROF_Fit_Param.AA_to_mat(AA)
                Res_Eul = CType(PROF_Fit_Param.MatToEul_calc(gi), Single())
                Res_Eul(0) = CSng(Res_Eul(0) * 180 / PI)
                Res_Eul(1) = CSng(Res_Eul(1) * 180 / PI)
                Res_Eul(2) = CSng(Res_Eul(2) * 180 / PI)
                NUD_phi1_2.Value = CDec(Math.Round(Res_Eul(0), 2))
                NUD_phi0_2.Value = CDec(Math.Round(Res_Eul(1), 2))
                NUD_phi2_2.Value = CDec(Math.Round(Res_Eul(2), 2))
                'redirection vers les controles 2

                Res_hkluvw = CType(PROF_Fit_Param.Euler_To_Miller(Res_Eul, Prof_ph, lat_a, bb, cc, al, be, ga, RB_x_in_a.Checked), Single())

                'redirection vers les controles 


                NUD_Mh_2.Value = CDec(Math.Round(Res_hkluvw(0), 2))
                NUD_Mk_2.Value = CDec(Math.Round(Res_hkluvw(1), 2))
                NUD_Ml_2.Value = CDec(Math.Round(Res_hkluvw(2), 2))
                NUD_Mu_2.Value = CDec(Math.Round(Res_hkluvw(3), 2))
                NUD_Mv_2.Value = CDec(Math.Round(Res_hkluvw(4), 2))
                NUD_Mw_2.Value = CDec(Math.Round(Res_hkluvw(5), 2))

                Res_Quat = CType(PROF_Fit_Param.Euler_To_Quat(Res_Eul), Single())
                'redirection vers les controles 2
                NUD_q1_2.Value = CDec(Math.Round(Res_Quat(0), 3))
                NUD_q2_2.Value = CDec(Math.Round(Res_Quat(1), 3))
                NUD_q3_2.Value = CDec(Math.Round(Res_Quat(2), 3))
                NUD_q4_2.Value = CDec(Math.Round(Res_Quat(3), 3))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles edits to any of the first orientation's three Euler controls, whether typed or
    ''' written by the conversion routines.
    ''' </summary>
    Private Sub NUD_phi1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_phi2.ValueChanged, NUD_phi0.ValueChanged, NUD_phi1.ValueChanged
        ' FROM_EULER runs only in Euler input mode, so writes to these controls made by the other
        ' FROM_ routines redraw the views without converting back over what the user typed.
        If RB_FROM_EULER.Checked Then FROM_EULER()
        ' The redraws run in every mode, after any conversion, so they see the controls as
        ' updated.
        redraw_FDP_proj()
        redraw_IPF_proj()
        Make_odf_section()
        Trace_Euler_Sections("Projection")

        ' The 3D view takes radians; each control value is converted, for example 45 degrees gives
        ' 45 * PI / 180 = 0.7854, and the second orientation's angles are always sent, whether or
        ' not it is enabled.
        Module_Education_3Dview.change_Orientation(CSng(Convert.ToDouble(NUD_phi1.Value) * PI / 180.0), CSng(Convert.ToDouble(NUD_phi0.Value) * PI / 180.0), CSng(Convert.ToDouble(NUD_phi2.Value) * PI / 180.0), la_phase_courante, CSng(Convert.ToDouble(NUD_phi1_2.Value) * PI / 180.0), CSng(Convert.ToDouble(NUD_phi0_2.Value) * PI / 180.0), CSng(Convert.ToDouble(NUD_phi2_2.Value) * PI / 180.0))
    End Sub
End Class

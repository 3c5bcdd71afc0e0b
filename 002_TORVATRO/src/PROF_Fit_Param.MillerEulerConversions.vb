' Converts a crystal orientation typed in one form (Miller indices (hkl)[uvw], Euler angles in
' degrees, a quaternion, or axis-angle) into the other forms and writes them to the result text
' boxes ending in _R. Each button handler parses its inputs into class fields, reaches Euler
' angles and a 3x3 rotation matrix, and derives the other forms from those. Angles move between
' these methods in degrees, except that MatToEul_calc returns radians, which the handlers convert
' right after the call. The crystal system and lattice parameters gathered by read_crystal_sym
' feed Euler_To_Miller, so every handler that outputs Miller indices calls it first.
Imports Accord.Video
Imports Accord.Math
Imports TORVATRO.FormMain
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports TORVATRO.TensileTest
Imports lumenera
Imports Accord.Diagnostics


Partial Public Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the chosen crystal system and the six lattice parameters into the class fields that
    ''' the handlers pass to Euler_To_Miller. With nothing selected in CB_crystal_param,
    ''' SelectedItem.ToString throws, and in the handlers with a Try the Catch then ends the click
    ''' before any box is filled.
    ''' </summary>
    Private Sub read_crystal_sym()
        crystalsym = CB_crystal_param.SelectedItem.ToString()
        aaa = Convert.ToSingle(NUD_aa.Value)
        bbb = Convert.ToSingle(NUD_bb.Value)
        ccc = Convert.ToSingle(NUD_cc.Value)
        alp = Convert.ToSingle(NUD_al.Value)
        bet = Convert.ToSingle(NUD_be.Value)
        gam = Convert.ToSingle(NUD_ga.Value)
    End Sub

    ''' <summary>
    ''' Miller input path; read_crystal_sym is not called because Miller_To_Euler uses only the
    ''' vector components, normalised as if on orthogonal axes. A text that CSng cannot parse throws
    ''' into the empty Catch, so boxes written before that point keep their new values and the rest
    ''' keep their old ones.
    ''' </summary>
    Private Sub btn_From_Miller_Click(sender As Object, e As EventArgs) Handles btn_From_Miller.Click
        Try
            hkl(0) = CSng(TB_Mh.Text)
            hkl(1) = CSng(TB_Mk.Text)
            hkl(2) = CSng(TB_Ml.Text)

            uvw(0) = CSng(TB_Mu.Text)
            uvw(1) = CSng(TB_Mv.Text)
            uvw(2) = CSng(TB_Mw.Text)

            TB_Mh_R.Text = TB_Mh.Text
            TB_Mk_R.Text = TB_Mk.Text
            TB_Ml_R.Text = TB_Ml.Text
            TB_Mu_R.Text = TB_Mu.Text
            TB_Mv_R.Text = TB_Mv.Text
            TB_Mw_R.Text = TB_Mw.Text

            ' Miller_To_Euler returns degrees, which is the unit Euler_To_Quat expects.
            Res_Eul = Miller_To_Euler(hkl, uvw)
            Res_Quat = Euler_To_Quat(Res_Eul)

            TB_q1_R.Text = Math.Round(Res_Quat(0), 3).ToString
            TB_q2_R.Text = Math.Round(Res_Quat(1), 3).ToString
            TB_q3_R.Text = Math.Round(Res_Quat(2), 3).ToString
            TB_q4_R.Text = Math.Round(Res_Quat(3), 3).ToString

            Res_Eul = Miller_To_Euler(hkl, uvw)

            TB_P1_R.Text = Math.Round(Res_Eul(0), 2).ToString
            TB_P0_R.Text = Math.Round(Res_Eul(1), 2).ToString
            TB_P2_R.Text = Math.Round(Res_Eul(2), 2).ToString

            'funciona
            Dim matInit As Single(,) = New Single(2, 2) {}
            matInit = EULtomat(Res_Eul)

            Res_AA = MatToAA(matInit)

            TB_AA1_R.Text = Math.Round(Res_AA(0), 3).ToString
            TB_AA2_R.Text = Math.Round(Res_AA(1), 3).ToString
            TB_AA3_R.Text = Math.Round(Res_AA(2), 3).ToString
            ' Res_AA holds the axis in elements 0 to 2 and the angle in radians in element 3,
            ' which is shown in degrees.
            TB_AA4_R.Text = Math.Round(Res_AA(3) * 180 / PI, 2).ToString

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Euler angles are read in the order phi1, Phi, phi2 and stay in degrees for every call below.
    ''' </summary>
    Private Sub btn_From_Euler_Click(sender As Object, e As EventArgs) Handles btn_From_Euler.Click
        Try
            read_crystal_sym()

            Eul(0) = CSng(TB_P1.Text)
            Eul(1) = CSng(TB_P0.Text)
            Eul(2) = CSng(TB_P2.Text)

            TB_P1_R.Text = TB_P1.Text
            TB_P0_R.Text = TB_P0.Text
            TB_P2_R.Text = TB_P2.Text

            Res_Quat = Euler_To_Quat(Eul)
            TB_q1_R.Text = Math.Round(Res_Quat(0), 3).ToString
            TB_q2_R.Text = Math.Round(Res_Quat(1), 3).ToString
            TB_q3_R.Text = Math.Round(Res_Quat(2), 3).ToString
            TB_q4_R.Text = Math.Round(Res_Quat(3), 3).ToString


            ' rb_calc_ax.Checked is passed as X_para_a and only changes the result when the
            ' crystal system is hexagonal.
            Res_hkluvw = Euler_To_Miller(Eul, crystalsym, aaa, bbb, ccc, alp, bet, gam, rb_calc_ax.Checked)

            TB_Mh_R.Text = Math.Round(Res_hkluvw(0), 2).ToString
            TB_Mk_R.Text = Math.Round(Res_hkluvw(1), 2).ToString
            TB_Ml_R.Text = Math.Round(Res_hkluvw(2), 2).ToString
            TB_Mu_R.Text = Math.Round(Res_hkluvw(3), 2).ToString
            TB_Mv_R.Text = Math.Round(Res_hkluvw(4), 2).ToString
            TB_Mw_R.Text = Math.Round(Res_hkluvw(5), 2).ToString

            Dim matInit As Single(,) = New Single(2, 2) {}
            matInit = EULtomat(Eul)

            Res_AA = MatToAA(matInit)

            TB_AA1_R.Text = Math.Round(Res_AA(0), 3).ToString
            TB_AA2_R.Text = Math.Round(Res_AA(1), 3).ToString
            TB_AA3_R.Text = Math.Round(Res_AA(2), 3).ToString
            TB_AA4_R.Text = Math.Round(Res_AA(3) * 180 / PI, 2).ToString

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_From_Quat_Click(sender As Object, e As EventArgs) Handles btn_From_Quat.Click
        Try
            read_crystal_sym()

            Quat(0) = CSng(TB_q1.Text)
            Quat(1) = CSng(TB_q2.Text)
            Quat(2) = CSng(TB_q3.Text)
            Quat(3) = CSng(TB_q4.Text)

            ' The typed quaternion is scaled to unit length so that QuatToMat gets a pure
            ' rotation; for example (2, 0, 0, 0) has norm 2 and becomes (1, 0, 0, 0).
            Dim norm As Single = CSng(Sqrt(Quat(0) * Quat(0) + Quat(1) * Quat(1) + Quat(2) * Quat(2) + Quat(3) * Quat(3)))

            ' An all-zero quaternion is left unscaled, which avoids dividing by zero, and is
            ' passed on as typed.
            If (0 <> norm) Then
                Quat(0) = Quat(0) / norm
                Quat(1) = Quat(1) / norm
                Quat(2) = Quat(2) / norm
                Quat(3) = Quat(3) / norm
            End If

            TB_q1_R.Text = Math.Round(Quat(0), 3).ToString
            TB_q2_R.Text = Math.Round(Quat(1), 3).ToString
            TB_q3_R.Text = Math.Round(Quat(2), 3).ToString
            TB_q4_R.Text = Math.Round(Quat(3), 3).ToString

            Dim matInit As Single(,) = New Single(2, 2) {}
            matInit = QuatToMat(Quat)

            ' MatToEul_calc gives radians; they are converted here because Euler_To_Miller takes
            ' degrees.
            Res_Eul = MatToEul_calc(matInit)
            Res_Eul(0) = Res_Eul(0) * 180 / PI
            Res_Eul(1) = Res_Eul(1) * 180 / PI
            Res_Eul(2) = Res_Eul(2) * 180 / PI

            TB_P1_R.Text = Math.Round(Res_Eul(0), 2).ToString
            TB_P0_R.Text = Math.Round(Res_Eul(1), 2).ToString
            TB_P2_R.Text = Math.Round(Res_Eul(2), 2).ToString

            Res_hkluvw = Euler_To_Miller(Res_Eul, crystalsym, aaa, bbb, ccc, alp, bet, gam, rb_calc_ax.Checked)

            TB_Mh_R.Text = Math.Round(Res_hkluvw(0), 2).ToString
            TB_Mk_R.Text = Math.Round(Res_hkluvw(1), 2).ToString
            TB_Ml_R.Text = Math.Round(Res_hkluvw(2), 2).ToString
            TB_Mu_R.Text = Math.Round(Res_hkluvw(3), 2).ToString
            TB_Mv_R.Text = Math.Round(Res_hkluvw(4), 2).ToString
            TB_Mw_R.Text = Math.Round(Res_hkluvw(5), 2).ToString

            ' The axis-angle is taken from the same matrix as the Euler angles, so both describe
            ' the quaternion after normalisation.
            Res_AA = MatToAA(matInit)

            TB_AA1_R.Text = Math.Round(Res_AA(0), 3).ToString
            TB_AA2_R.Text = Math.Round(Res_AA(1), 3).ToString
            TB_AA3_R.Text = Math.Round(Res_AA(2), 3).ToString
            TB_AA4_R.Text = Math.Round(Res_AA(3) * 180 / PI, 2).ToString

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Works from the RF field as it currently holds, reading no text box for it. Unlike the other
    ''' handlers it has no Handles clause and no Try, so an exception here reaches its caller.
    ''' </summary>
    Private Sub btn_From_RF_Click(sender As Object, e As EventArgs)
        read_crystal_sym()

        Dim matInit As Single(,) = New Single(2, 2) {}
        matInit = RFToMat(RF)

        Res_Eul = MatToEul_calc(matInit)
        Res_Eul(0) = Res_Eul(0) * 180 / PI
        Res_Eul(1) = Res_Eul(1) * 180 / PI
        Res_Eul(2) = Res_Eul(2) * 180 / PI

        TB_P1_R.Text = Math.Round(Res_Eul(0), 2).ToString
        TB_P0_R.Text = Math.Round(Res_Eul(1), 2).ToString
        TB_P2_R.Text = Math.Round(Res_Eul(2), 2).ToString

        Res_hkluvw = Euler_To_Miller(Res_Eul, crystalsym, aaa, bbb, ccc, alp, bet, gam, rb_calc_ax.Checked)

        TB_Mh_R.Text = Math.Round(Res_hkluvw(0), 2).ToString
        TB_Mk_R.Text = Math.Round(Res_hkluvw(1), 2).ToString
        TB_Ml_R.Text = Math.Round(Res_hkluvw(2), 2).ToString
        TB_Mu_R.Text = Math.Round(Res_hkluvw(3), 2).ToString
        TB_Mv_R.Text = Math.Round(Res_hkluvw(4), 2).ToString
        TB_Mw_R.Text = Math.Round(Res_hkluvw(5), 2).ToString

        ' The quaternion is rebuilt from the degree Euler angles rather than read from the matrix.
        Res_Quat = Euler_To_Quat(Res_Eul)
        TB_q1_R.Text = Math.Round(Res_Quat(0), 3).ToString
        TB_q2_R.Text = Math.Round(Res_Quat(1), 3).ToString
        TB_q3_R.Text = Math.Round(Res_Quat(2), 3).ToString
        TB_q4_R.Text = Math.Round(Res_Quat(3), 3).ToString

        Res_AA = MatToAA(matInit)

        TB_AA1_R.Text = Math.Round(Res_AA(0), 3).ToString
        TB_AA2_R.Text = Math.Round(Res_AA(1), 3).ToString
        TB_AA3_R.Text = Math.Round(Res_AA(2), 3).ToString
        TB_AA4_R.Text = Math.Round(Res_AA(3) * 180 / PI, 2).ToString

    End Sub

    Private Sub btn_From_AA_Click(sender As Object, e As EventArgs) Handles btn_From_AA.Click
        Try
            read_crystal_sym()

            AA(0) = CSng(TB_AA1.Text)
            AA(1) = CSng(TB_AA2.Text)
            AA(2) = CSng(TB_AA3.Text)
            ' The angle is typed in degrees and AA_to_mat gets radians. The axis is passed as
            ' typed and AA_to_mat makes it a unit vector.
            AA(3) = CSng(TB_AA4.Text) * PI / 180
            TB_AA1_R.Text = TB_AA1.Text
            TB_AA2_R.Text = TB_AA2.Text
            TB_AA3_R.Text = TB_AA3.Text
            TB_AA4_R.Text = TB_AA4.Text

            Dim matInit As Single(,) = New Single(2, 2) {}

            matInit = AA_to_mat(AA)


            ' Same radian-to-degree step as the quaternion path, needed before Euler_To_Miller and
            ' Euler_To_Quat.
            Res_Eul = MatToEul_calc(matInit)
            Res_Eul(0) = Res_Eul(0) * 180 / PI
            Res_Eul(1) = Res_Eul(1) * 180 / PI
            Res_Eul(2) = Res_Eul(2) * 180 / PI

            TB_P1_R.Text = Math.Round(Res_Eul(0), 2).ToString
            TB_P0_R.Text = Math.Round(Res_Eul(1), 2).ToString
            TB_P2_R.Text = Math.Round(Res_Eul(2), 2).ToString

            Res_hkluvw = Euler_To_Miller(Res_Eul, crystalsym, aaa, bbb, ccc, alp, bet, gam, rb_calc_ax.Checked)

            TB_Mh_R.Text = Math.Round(Res_hkluvw(0), 2).ToString
            TB_Mk_R.Text = Math.Round(Res_hkluvw(1), 2).ToString
            TB_Ml_R.Text = Math.Round(Res_hkluvw(2), 2).ToString
            TB_Mu_R.Text = Math.Round(Res_hkluvw(3), 2).ToString
            TB_Mv_R.Text = Math.Round(Res_hkluvw(4), 2).ToString
            TB_Mw_R.Text = Math.Round(Res_hkluvw(5), 2).ToString

            Res_Quat = Euler_To_Quat(Res_Eul)
            TB_q1_R.Text = Math.Round(Res_Quat(0), 3).ToString
            TB_q2_R.Text = Math.Round(Res_Quat(1), 3).ToString
            TB_q3_R.Text = Math.Round(Res_Quat(2), 3).ToString
            TB_q4_R.Text = Math.Round(Res_Quat(3), 3).ToString

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Inverts the mapping used in Euler_To_Miller: after normalising, (hkl) is read as the third
    ''' column and [uvw] as the first column of the orientation matrix, and the three angles are
    ''' solved from their components. Returns phi1, Phi, phi2 in degrees.
    ''' </summary>
    Public Function Miller_To_Euler(hh As Single(), uu As Single()) As Array
        Dim Res As Single() = New Single(2) {}
        Dim h As Single = hh(0)
        Dim u, v, w As Single
        Dim k As Single = hh(1)
        Dim l As Single = hh(2)
        u = uu(0)
        v = uu(1)
        w = uu(2)
        Dim ph1, ph, ph2 As Single
        ' A zero vector makes these norms 0, and the Single divisions below then give NaN rather
        ' than throwing, so NaN reaches the results.
        Dim nhkl As Single = CSng(Sqrt(h * h + k * k + l * l))
        Dim nuvw As Single = CSng(Sqrt(u * u + v * v + w * w))
        h = h / nhkl
        k = k / nhkl
        l = l / nhkl
        u = u / nuvw
        v = v / nuvw
        w = w / nuvw

        ' Since l equals cos Phi after normalising, Acos gives Phi in the range 0 to 180 degrees.
        ph = CSng(Acos(l))
        Dim sinPh As Single = CSng(Sin(ph))
        ' Above the 1e-5 threshold, phi1 and phi2 come from the signs of their sine and cosine
        ' terms. Example: (hkl) = (1,0,0) gives l = 0, Phi = 90, and Atan2(-1, -0) + PI = 90 for
        ' phi2, which matches h = sin phi2 sin Phi = 1.
        If Abs(sinPh) > 0.00001 Then
            ' sin and cos of each angle (times sin Phi) give phi1 and phi2 in 0..360.
            ph2 = CSng(Atan2(-h, -k) + PI)
            ph1 = CSng(Atan2(-w, v * h - u * k) + PI)
        Else
            ' When sin Phi is near zero (Phi near 0 or 180) phi1 and phi2 are not separable, so
            ' phi2 is set to 0 and the whole rotation goes to phi1. Acos(u) returns only 0 to 180
            ' and ignores the sign of v. Example: (001)[100] gives 0, 0, 0.
            ph2 = 0
            ph1 = CSng(Acos(u))
        End If

        Res(0) = ph1 * 180 / PI
        Res(1) = ph * 180 / PI
        Res(2) = ph2 * 180 / PI
        Return Res
    End Function

    Public Function Miller_To_Quat(h As Single(), u As Single()) As Array
        Return New Single(3) {}
    End Function

    Public Function Miller_To_RF(h As Single(), u As Single()) As Array
        Return New Single(3) {}
    End Function

    ''' <summary>
    ''' Gives the same vectors as Euler_To_Miller but takes the crystal system from the crystalsym
    ''' field with exact-case names and the axis choice from rb_calc_ax. It uses 1.624 where
    ''' Euler_To_Miller uses cc/aa.
    ''' </summary>
    Public Function Euler_To_Miller_old(E As Single()) As Array
        Dim h1, k1, l1, u1, v1, w1 As Single
        Dim Res As Single() = New Single(5) {}
        Dim u, v, w, h, k, l As Single
        Dim ph1 As Single = CSng(E(0) * PI / 180)
        Dim ph As Single = CSng(E(1) * PI / 180)
        Dim ph2 As Single = CSng(E(2) * PI / 180)

        h = CSng(Sin(ph2) * Sin(ph))
        k = CSng(Cos(ph2) * Sin(ph))
        l = CSng(Cos(ph))
        u = CSng(Cos(ph1) * Cos(ph2) - Sin(ph1) * Sin(ph2) * Cos(ph))
        v = CSng(-Cos(ph1) * Sin(ph2) - Sin(ph1) * Cos(ph2) * Cos(ph))
        w = CSng(Sin(ph1) * Sin(ph))

        Select Case crystalsym
            Case "Cubic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "Hexagonal"
                If rb_calc_ax.Checked Then
                    u1 = u + v / 2
                    v1 = CSng(2 * v / Sqrt(3))
                    w1 = CSng(w / 1.624)
                    h1 = h
                    k1 = CSng(k * Sqrt(3) / 2 - h / 2)
                    l1 = CSng(l * 1.624)
                Else
                    u1 = CSng(2 * u / Sqrt(3))
                    v1 = v + u / 2
                    w1 = CSng(w / 1.624)
                    h1 = CSng(h * Sqrt(3) / 2 - k / 2)
                    k1 = k
                    l1 = CSng(l * 1.624)
                End If
            Case "Tetragonal"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "Orthorhombic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "Monoclinic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "Triclinic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
        End Select

        Res(0) = h1 * 100
        Res(1) = k1 * 100
        Res(2) = l1 * 100
        Res(3) = u1 * 100
        Res(4) = v1 * 100
        Res(5) = w1 * 100
        Return Res
    End Function

    ''' <summary>
    ''' Builds the unit plane normal and unit direction from Bunge Euler angles in degrees, applies
    ''' the crystal-system transform, and returns h, k, l, u, v, w scaled by 100. Of the lattice
    ''' parameters only cc/aa is used, and only in the hexagonal case.
    ''' </summary>
    Public Function Euler_To_Miller(E As Single(), lasym As String, aa As Single, bb As Single, cc As Single, al As Single, be As Single, ga As Single, X_para_a As Boolean) As Array
        Dim h1, k1, l1, u1, v1, w1 As Single
        Dim Res As Single() = New Single(5) {}
        Dim u, v, w, h, k, l As Single
        Dim ph1 As Single = CSng(E(0) * PI / 180)
        Dim ph As Single = CSng(E(1) * PI / 180)
        Dim ph2 As Single = CSng(E(2) * PI / 180)

        ' h, k, l are the third column and u, v, w the first column of the orientation matrix, so
        ' both vectors have unit length and are perpendicular. Example: angles (0, 0, 0) give
        ' (0,0,1) and [1,0,0], returned as 0, 0, 100, 100, 0, 0.
        h = CSng(Sin(ph2) * Sin(ph))
        k = CSng(Cos(ph2) * Sin(ph))
        l = CSng(Cos(ph))
        u = CSng(Cos(ph1) * Cos(ph2) - Sin(ph1) * Sin(ph2) * Cos(ph))
        v = CSng(-Cos(ph1) * Sin(ph2) - Sin(ph1) * Cos(ph2) * Cos(ph))
        w = CSng(Sin(ph1) * Sin(ph))

        ' Matching is case-insensitive. A name that matches none of the cases leaves all primed
        ' values at 0, so every output is 0.
        Select Case StrConv(lasym, VbStrConv.Lowercase)
            Case "cubic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "hexagonal"
                ' Converts Cartesian components to three-index hexagonal ones, with X along a when
                ' X_para_a is set and along the other basal axis otherwise; the c components use
                ' the ratio cc/aa. Example with X along a: [0,1,0] gives u1 = 0.5 and v1 =
                ' 2/sqrt(3), about 1.155.
                If X_para_a Then
                    u1 = u + v / 2
                    v1 = CSng(2 * v / Sqrt(3))
                    w1 = w / (cc / aa)
                    h1 = h
                    k1 = CSng(k * Sqrt(3) / 2 - h / 2)
                    l1 = l * (cc / aa)
                Else
                    u1 = CSng(2 * u / Sqrt(3))
                    v1 = v + u / 2
                    w1 = w / (cc / aa)
                    h1 = CSng(h * Sqrt(3) / 2 - k / 2)
                    k1 = k
                    l1 = l * (cc / aa)
                End If
            ' Tetragonal, orthorhombic, monoclinic and triclinic pass the Cartesian components
            ' through unchanged, just as cubic does.
            Case "tetragonal"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "orthorhombic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "monoclinic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
            Case "triclinic"
                u1 = u
                v1 = v
                w1 = w
                h1 = h
                k1 = k
                l1 = l
        End Select

        ' The factor 100 only scales the unit vectors for display; the results are not reduced to
        ' integer indices.
        Res(0) = h1 * 100
        Res(1) = k1 * 100
        Res(2) = l1 * 100
        Res(3) = u1 * 100
        Res(4) = v1 * 100
        Res(5) = w1 * 100
        Return Res
    End Function

    ''' <summary>
    ''' Returns the quaternion for Bunge Euler angles given in degrees, scalar part first. Example:
    ''' (0, 0, 0) gives (1, 0, 0, 0), and (90, 0, 0) gives about (0.707, 0, 0, 0.707).
    ''' </summary>
    Public Function Euler_To_Quat(E As Single()) As Array
        Dim Res As Single() = New Single(3) {}
        Dim q0, q1, q2, q3 As Single
        Dim ph1 As Single = CSng(E(0) * PI / 180)
        Dim ph As Single = CSng(E(1) * PI / 180)
        Dim ph2 As Single = CSng(E(2) * PI / 180)
        Dim norm As Single
        ' Half-angle form: q0 and q3 depend on the half sum of phi1 and phi2, and q1 and q2 on
        ' their half difference. The negated sine makes q2 equal sin(Phi/2) times sin((phi1 -
        ' phi2)/2).
        Dim sumAng As Single = (ph1 + ph2) / 2
        Dim difAng As Single = (ph2 - ph1) / 2
        Dim halfPh As Single = ph / 2

        q0 = CSng(Cos(halfPh) * Cos(sumAng))
        q1 = CSng(Sin(halfPh) * Cos(difAng))
        q2 = CSng(-Sin(halfPh) * Sin(difAng))
        q3 = CSng(Cos(halfPh) * Sin(sumAng))

        ' The squares sum to 1 in exact arithmetic, so the norm is never zero; dividing only
        ' removes Single rounding.
        norm = CSng(Sqrt(q0 * q0 + q1 * q1 + q2 * q2 + q3 * q3))
        q0 = q0 / norm
        q1 = q1 / norm
        q2 = q2 / norm
        q3 = q3 / norm

        Res(0) = q0
        Res(1) = q1
        Res(2) = q2
        Res(3) = q3
        Return Res
    End Function
End Class

' Converts crystal orientations between Euler angles, rotation matrices, axis–angle pairs,
' quaternions and Rodrigues vectors, and computes the disorientation between two orientations
' entered on the form. The conversions are independent functions working on Single arrays; they do
' not share one angle unit or sign convention, so check each before chaining them. The two event
' handlers turn the structure combo box into a symmetry name in lasym_calc, rebuild
' la_phase_courante from it and refill LesMatSyms_calc. The button handler then reads two Euler
' triplets, builds their matrices and passes them with LesMatSyms_calc to the disorientation
' routines, including AxeDesoFromMat at the end of the class.
Partial Public Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes three angles in degrees. With C1 = cos((φ1+φ2)/2) and c = cos(Φ/2)·C1, R(3) =
    ''' sqrt(1/c² − 1), which is |tan| of the angle whose cosine is c. For (0,0,0), c = 1 and every
    ''' output is 0.
    ''' </summary>
    Public Function Euler_To_RF(ByVal E() As Single) As Array
        ' The local rad holds the first angle in radians. It hides the rad used as a scale factor
        ' in the click handler.
        Dim R(3), rad, phi, teta, Xs, C1, S1, C2, S2 As Single
        rad = E(0) * Math.PI / 180
        phi = E(1) * Math.PI / 180
        teta = E(2) * Math.PI / 180
        Xs = Math.Tan(phi / 2)
        C1 = Math.Cos((rad + teta) / 2)
        S1 = Math.Cos((rad - teta) / 2)
        S2 = Math.Sin((rad - teta) / 2)
        C2 = Math.Tan((rad + teta) / 2)

        R(0) = Xs * S1 / C1
        R(1) = Xs * S2 / C1
        R(2) = C2
        R(3) = Math.Sqrt(1 / (Math.Pow((Math.Cos(phi / 2) * C1), 2)) - 1)
        Euler_To_RF = R
    End Function
    Public Function Quat_To_Miller(ByVal Q() As Single) As Array
        Dim M(5) As Single
        Quat_To_Miller = M
    End Function
    Public Function Quat_To_Euler(ByVal Q() As Single) As Array
        Dim E(2) As Single
        Quat_To_Euler = E
    End Function
    Public Function Quat_To_RF(ByVal Q() As Single) As Array
        Dim R(3) As Single
        Quat_To_RF = R
    End Function
    Public Function RF_To_Miller(ByVal R() As Single) As Array
        Dim M(5) As Single
        RF_To_Miller = M
    End Function
    Public Function RF_To_Euler(ByVal R() As Single) As Array
        Dim E(2) As Single
        RF_To_Euler = E
    End Function
    Public Function RF_To_Quat(ByVal R() As Single) As Array
        Dim Q(3) As Single
        RF_To_Quat = Q
    End Function
    ''' <summary>
    ''' AA holds (x, y, z, angle), with the angle in radians; the axis is normalised to unit length. For
    ''' example, axis (0,0,1) at pi/2 gives mat(0,1) = -1 and mat(1,0) = 1.
    ''' </summary>
    Public Function AA_to_mat(ByVal AA() As Single) As Array
        ' A zero axis makes n zero, so x, y and z become NaN and so does every entry.
        Dim mat(2, 2) As Single
        Dim ct As Single = Math.Cos(AA(3))
        Dim st As Single = Math.Sin(AA(3))
        Dim n As Single = Math.Sqrt(AA(0) * AA(0) + AA(1) * AA(1) + AA(2) * AA(2))
        Dim x As Single = AA(0) / n
        Dim y As Single = AA(1) / n
        Dim z As Single = AA(2) / n
        mat(0, 0) = x * x + (1 - x * x) * ct
        mat(0, 1) = x * y * (1 - ct) - z * st
        mat(0, 2) = x * z * (1 - ct) + y * st
        mat(1, 0) = x * y * (1 - ct) + z * st
        mat(1, 1) = y * y + (1 - y * y) * ct
        mat(1, 2) = y * z * (1 - ct) - x * st
        mat(2, 0) = x * z * (1 - ct) - y * st
        mat(2, 1) = y * z * (1 - ct) + x * st
        mat(2, 2) = z * z + (1 - z * z) * ct
        AA_to_mat = mat
    End Function
    ''' <summary>
    ''' Returns radians in the order (first angle, middle angle, last angle), each wrapped into [0,
    ''' 2π). Arrays are passed by reference, so the clamping below also changes the caller's matrix.
    ''' </summary>
    Public Function MatToEul_calc(ByVal a(,) As Single) As Array
        Dim Q(2) As Single
        ' Rounding can push a(2,2) just outside [−1, 1], where Math.Acos returns NaN. Clamping
        ' first keeps teta defined.
        If a(2, 2) > 1 Then
            a(2, 2) = 1
        End If
        If a(2, 2) < -1 Then
            a(2, 2) = -1
        End If
        Dim teta, S1, S2 As Single
        teta = Math.Acos(a(2, 2))
        Dim s As Single = Math.Sin(teta)

        ' Near θ = 0 or π, sin θ is almost zero and the two outer angles cannot be separated. S1
        ' is set to 0 and the whole in-plane rotation goes into S2, taken from the top-left 2×2
        ' block. For the identity this gives (0, 0, 0).
        If (Math.Abs(a(2, 2))) >= 0.99999 Then
            S1 = 0
            S2 = Math.Atan2(-a(0, 1), a(0, 0))
        Else
            S1 = Math.Atan2(a(2, 0) / s, a(2, 1) / s)
            S2 = Math.Atan2(a(0, 2) / s, -a(1, 2) / s)
        End If
        ' Math.Atan2 returns values in (−π, π]. Adding 2π moves negative results into [0, 2π).
        If S2 < 0 Then S2 = S2 + (2 * Math.PI)
        If teta < 0 Then teta = teta + (2 * Math.PI)
        If S1 < 0 Then S1 = S1 + (2 * Math.PI)
        Q(0) = S2
        Q(1) = teta
        Q(2) = S1
        Return Q
    End Function
    ''' <summary>
    ''' Takes degrees, unlike MatToEul_calc, which returns radians. For example, (0,0,0) gives the
    ''' identity and (90,0,0) gives mat(0,1) = 1 and mat(1,0) = −1.
    ''' </summary>
    Public Function EULtomat(ByVal e() As Single) As Array
        Dim mat(2, 2) As Single
        Dim ph, th, ps, ss, cs, sc, cc As Single
        Dim phi As Single
        phi = e(0) * Math.PI / 180
        th = e(1) * Math.PI / 180
        ps = e(2) * Math.PI / 180

        ss = Math.Sin(th)
        cs = Math.Cos(th)
        sc = Math.Sin(phi)
        cc = Math.Cos(phi)

        ' th and ph are reused from here on: ph becomes sin of the third angle and th becomes its
        ' cosine. The sine and cosine of the middle angle are already held in ss and cs.
        ph = Math.Sin(ps)
        th = Math.Cos(ps)

        mat(0, 0) = cc * th - sc * ph * cs
        mat(0, 1) = sc * th + cc * ph * cs
        mat(0, 2) = ph * ss
        mat(1, 0) = -cc * ph - sc * th * cs
        mat(1, 1) = -sc * ph + cc * th * cs
        mat(1, 2) = th * ss
        mat(2, 0) = sc * ss
        mat(2, 1) = -cc * ss
        mat(2, 2) = cs
        Return mat

    End Function
    ''' <summary>
    ''' The axis comes from the antisymmetric part, whose length X equals 2·sin ω. Example: mat(0,1)
    ''' = 1 and mat(1,0) = −1, with 1 on (2,2), give X = 2, axis (0,0,1) and angle acos((0+0+1−1)/2)
    ''' = π/2.
    ''' </summary>
    Public Function MatToAA(ByVal m(,) As Single) As Array
        Dim X As Single
        Dim aa(3) As Single
        X = Math.Sqrt((Math.Pow((m(1, 2) - m(2, 1)), 2)) + (Math.Pow((m(2, 0) - m(0, 2)), 2)) + (Math.Pow((m(0, 1) - m(1, 0)), 2)))
        ' The identity returns all zeros, including a zero axis. A half-turn, which also has no
        ' antisymmetric part, takes its axis from the symmetric part.
        If X = 0 Then
            aa(0) = 0
            aa(1) = 0
            aa(2) = 0
            aa(3) = 0
            ' With no antisymmetric part the trace is 3 for the identity and −1 for a half-turn,
            ' so a trace below 1 selects the half-turn case.
            If m(0, 0) + m(1, 1) + m(2, 2) < 1 Then
                aa(3) = Math.PI
                SymmetricAxis_from_RotMat(m, aa(3), aa)
                ' The axis from the helper is rescaled to unit length. A zero result would make
                ' this a division by zero.
                X = Math.Sqrt(aa(0) * aa(0) + aa(1) * aa(1) + aa(2) * aa(2))
                For i As Integer = 0 To 2
                    aa(i) = aa(i) / X
                Next
            End If
        Else
            aa(0) = (m(1, 2) - m(2, 1)) / X
            aa(1) = (m(2, 0) - m(0, 2)) / X
            aa(2) = (m(0, 1) - m(1, 0)) / X
            aa(3) = Math.Acos((m(0, 0) + m(1, 1) + m(2, 2) - 1) / 2)
        End If
        Return aa
    End Function
    ''' <summary>
    ''' qq(0) is the scalar part. For (√½, 0, 0, √½) this gives mat(1,0) = 1 and mat(0,1) = −1, the
    ''' same sense as AA_to_mat about +z. A non-unit quaternion scales the matrix by its squared
    ''' norm.
    ''' </summary>
    Public Function QuatToMat(ByVal qq() As Single) As Array
        Dim mat(2, 2) As Single
        Dim L0, L1, L2, L3 As Single
        L0 = qq(0)
        L1 = qq(1)
        L2 = qq(2)
        L3 = qq(3)
        mat(0, 0) = (L0 * L0) + (L1 * L1) - (L2 * L2) - (L3 * L3)
        mat(1, 0) = 2 * ((L1 * L2) + (L0 * L3))
        mat(2, 0) = 2 * ((L3 * L1) - (L0 * L2))
        mat(0, 1) = 2 * ((L1 * L2) - (L0 * L3))
        mat(1, 1) = (L0 * L0) - (L1 * L1) + (L2 * L2) - (L3 * L3)
        mat(2, 1) = 2 * ((L2 * L3) + (L0 * L1))
        mat(0, 2) = 2 * ((L3 * L1) + (L0 * L2))
        mat(1, 2) = 2 * ((L2 * L3) - (L0 * L1))
        mat(2, 2) = ((L0 * L0) - (L1 * L1) - (L2 * L2)) + (L3 * L3)
        Return mat
    End Function
    Public Function RFToMat(ByVal R() As Single) As Array
        'Fonction qui calcule la matrice de rotation a partir du vecteur de Rodrigues R
        'Le vecteur de rodrigues est lui meme définit a partir du quaternion
        Dim psq As Single
        Dim mat(2, 2) As Single
        R(0) = R(0)
        R(1) = R(1)
        R(2) = R(2)

        ' Dividing by 1 + |R|² keeps every entry finite for any R, and R = 0 gives the identity. R
        ' = (0,0,1) gives mat(0,1) = 1 and mat(1,0) = −1, which is the opposite sense to QuatToMat
        ' for the same axis.
        psq = R(0) * R(0) + R(1) * R(1) + R(2) * R(2)
        mat(0, 0) = 1 / (1 + psq) * (1 - psq + 2 * R(0) * R(0))
        mat(1, 1) = 1 / (1 + psq) * (1 - psq + 2 * R(1) * R(1))
        mat(2, 2) = 1 / (1 + psq) * (1 - psq + 2 * R(2) * R(2))
        mat(0, 1) = 1 / (1 + psq) * (2 * R(0) * R(1) + 2 * R(2))
        mat(0, 2) = 1 / (1 + psq) * (2 * R(0) * R(2) - 2 * R(1))
        mat(1, 0) = 1 / (1 + psq) * (2 * R(1) * R(0) - 2 * R(2))
        mat(1, 2) = 1 / (1 + psq) * (2 * R(1) * R(2) + 2 * R(0))
        mat(2, 0) = 1 / (1 + psq) * (2 * R(2) * R(0) + 2 * R(1))
        mat(2, 1) = 1 / (1 + psq) * (2 * R(2) * R(1) - 2 * R(0))
        RFToMat = mat
    End Function
    Private Sub Btn_Disorientation_Click(sender As Object, e As EventArgs) Handles Btn_Disorientation.Click
        Dim a As Single
        Dim AxeDeso As vecteur
        ' Monoclinic is mapped to the Orthorhombic set. For any other entry, lasym_calc keeps its
        ' previous value and the steps below run with it.
        Select Case CB_Structure_calc.SelectedItem.ToString

            Case "Cubic"
                lasym_calc = "Cubic"
            Case "Hexagonal"
                lasym_calc = "Hexagonal"
            Case "Tetragonal"
                lasym_calc = "Tetragonal"
            Case "Orthorhombic"
                lasym_calc = "Orthorhombic"
            Case "Monoclinic"
                lasym_calc = "Orthorhombic"
            Case "Triclinic"
                lasym_calc = "Triclinic"

            Case Else

                MsgBox("The symmetry is not supported by this TORVATRO version", vbInformation, "TORVATRO")
        End Select
        ' Rebuilds the phase and its symmetry matrices on every click, as the combo-box handler
        ' does, so the result matches the current selection.
        la_phase_courante.hexa_conv = "X_in_A"
        la_phase_courante.Spatial_Grp = Public_Functions.space_group_from_crystal_sym(lasym_calc)
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        LesMatSyms_calc = Public_Functions.matrices_de_sym(la_phase_courante)
        Try
            ' Each slot reads a specific box: slot 0 from P1, slot 1 from P0 and slot 2 from P2.
            ' Any text that CSng cannot convert jumps to the Catch block.
            Eul_A(0) = CSng(Tb_P1_A.Text) * rad
            Eul_A(1) = CSng(TB_P0_A.Text) * rad
            Eul_A(2) = CSng(TB_P2_A.Text) * rad
            Eul_B(0) = CSng(TB_P1_B.Text) * rad
            Eul_B(1) = CSng(TB_P0_B.Text) * rad
            Eul_B(2) = CSng(TB_P2_B.Text) * rad

            Dim a1(2, 2), a2(2, 2) As Single
            a1 = Public_Functions.EULER(Eul_A(0), Eul_A(1), Eul_A(2))
            a2 = Public_Functions.EULER(Eul_B(0), Eul_B(1), Eul_B(2))
            ' The angle is divided by rad to undo the scaling applied to the inputs before it is
            ' displayed.
            a = Public_Functions.DesoFromMat(a1, a2, LesMatSyms_calc) / rad
            AxeDeso = AxeDesoFromMat(a1, a2, LesMatSyms_calc)
            ' AxeDesoFromMat returns an axis of length 2·sin ω, so it is normalised before
            ' display.
            AxeDeso = normalisevecteur(AxeDeso.X, AxeDeso.Y, AxeDeso.Z)
            Dim DescMatrix(2, 2) As Single
            DescMatrix = desomatrixFromMat(a1, a2, LesMatSyms_calc)
            Lbl_Angle_Axis.Text = "omega = " & a.ToString("##.00") & "°" & vbNewLine & "   " & vbNewLine & "      x = " & AxeDeso.X.ToString("0.000") & vbNewLine & "      y = " & AxeDeso.Y.ToString("0.000") & vbNewLine & "      z = " & AxeDeso.Z.ToString("0.000")
            lbl_desomat.Text = (Math.Round(DescMatrix(0, 0), 3)).ToString("0.000") & " | " & (Math.Round(DescMatrix(0, 1), 3)).ToString("0.000") & " | " & (Math.Round(DescMatrix(0, 2), 3)).ToString("0.000") + vbLf + (Math.Round(DescMatrix(1, 0), 3)).ToString("0.000") & " | " & (Math.Round(DescMatrix(1, 1), 3)).ToString("0.000") & " | " & (Math.Round(DescMatrix(1, 2), 3)).ToString("0.000") + vbLf + (Math.Round(DescMatrix(2, 0), 3)).ToString("0.000") & " | " & (Math.Round(DescMatrix(2, 1), 3)).ToString("0.000") & " | " & (Math.Round(DescMatrix(2, 2), 3)).ToString("0.000")


        Catch
            ' Any exception in the Try block ends here, so a failure in the symmetry routines
            ' shows the same instructions as a parse error.
            Lbl_Angle_Axis.Text = "1-First set the " + vbCr + " crystal symmetry" + vbCr + "2-Enter Euler Angles"
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same mapping as the button handler and refills LesMatSyms_calc as soon as the
    ''' selection changes.
    ''' </summary>
    Private Sub CB_Structure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Structure_calc.SelectedIndexChanged
        Select Case CB_Structure_calc.SelectedItem.ToString

            Case "Cubic"
                lasym_calc = "Cubic"
            Case "Hexagonal"
                lasym_calc = "Hexagonal"
            Case "Tetragonal"
                lasym_calc = "Tetragonal"
            Case "Orthorhombic"
                lasym_calc = "Orthorhombic"
            Case "Monoclinic"
                lasym_calc = "Orthorhombic"
            Case "Triclinic"
                lasym_calc = "Triclinic"

            Case Else

                MsgBox("The symmetry is not supported by this TORVATRO version", vbInformation, "TORVATRO")

        End Select
        la_phase_courante.hexa_conv = "X_in_A"
        la_phase_courante.Spatial_Grp = Public_Functions.space_group_from_crystal_sym(lasym_calc)
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        LesMatSyms_calc = Public_Functions.matrices_de_sym(la_phase_courante)

    End Sub


    ''' <summary>
    ''' Each row of MAT holds nine numbers read with Val. For each row it forms a candidate product
    ''' with SC1, scores it against SC2, and keeps the antisymmetric vector of the best-scoring
    ''' product.
    ''' </summary>
    Private Function AxeDesoFromMat(ByRef SC1(,) As Single, ByRef SC2(,) As Single, MAT As DataTable) As vecteur
        Dim Deso As Single
        Dim j, k1 As Single
        Dim k2 As Integer
        Dim MiniTeta As vecteur
        Dim Minitetaa As Single = 4000
        Dim MaxiDeso As Single
        Dim Seuil As Single = 0.9999999
        Dim MatTemp(,,), dernier As Single
        j = MAT.Rows.Count
        ReDim MatTemp(j, 2, 2)
        Dim MatTeta(2, 2) As Single
        ' calcul DES OMAT entre les deux orientations
        For k1 = 0 To j - 1
            ' Entry (r,c) is the sum over i of item(r + 3i)·SC1(i,c). Each item triple therefore
            ' walks one column of the stored nine.
            MatTemp(k1, 0, 0) = Val(MAT.Rows(k1).Item(0)) * SC1(0, 0) + Val(MAT.Rows(k1).Item(3)) * SC1(1, 0) + Val(MAT.Rows(k1).Item(6)) * SC1(2, 0)
            MatTemp(k1, 0, 1) = Val(MAT.Rows(k1).Item(0)) * SC1(0, 1) + Val(MAT.Rows(k1).Item(3)) * SC1(1, 1) + Val(MAT.Rows(k1).Item(6)) * SC1(2, 1)
            MatTemp(k1, 0, 2) = Val(MAT.Rows(k1).Item(0)) * SC1(0, 2) + Val(MAT.Rows(k1).Item(3)) * SC1(1, 2) + Val(MAT.Rows(k1).Item(6)) * SC1(2, 2)
            MatTemp(k1, 1, 0) = Val(MAT.Rows(k1).Item(1)) * SC1(0, 0) + Val(MAT.Rows(k1).Item(4)) * SC1(1, 0) + Val(MAT.Rows(k1).Item(7)) * SC1(2, 0)
            MatTemp(k1, 1, 1) = Val(MAT.Rows(k1).Item(1)) * SC1(0, 1) + Val(MAT.Rows(k1).Item(4)) * SC1(1, 1) + Val(MAT.Rows(k1).Item(7)) * SC1(2, 1)
            MatTemp(k1, 1, 2) = Val(MAT.Rows(k1).Item(1)) * SC1(0, 2) + Val(MAT.Rows(k1).Item(4)) * SC1(1, 2) + Val(MAT.Rows(k1).Item(7)) * SC1(2, 2)

            MatTemp(k1, 2, 0) = Val(MAT.Rows(k1).Item(2)) * SC1(0, 0) + Val(MAT.Rows(k1).Item(5)) * SC1(1, 0) + Val(MAT.Rows(k1).Item(8)) * SC1(2, 0)
            MatTemp(k1, 2, 1) = Val(MAT.Rows(k1).Item(2)) * SC1(0, 1) + Val(MAT.Rows(k1).Item(5)) * SC1(1, 1) + Val(MAT.Rows(k1).Item(8)) * SC1(2, 1)
            MatTemp(k1, 2, 2) = Val(MAT.Rows(k1).Item(2)) * SC1(0, 2) + Val(MAT.Rows(k1).Item(5)) * SC1(1, 2) + Val(MAT.Rows(k1).Item(8)) * SC1(2, 2)
        Next

        ' The score is a rotation trace, which cannot fall below −1. Starting at −4 makes the
        ' first row always win its comparison.
        dernier = -4
        For k1 = 0 To j - 1
            ' This is the element-wise sum of MatTemp times SC2, which equals the trace of
            ' MatTemp·SC2ᵀ, that is 1 + 2·cos ω. The largest score therefore belongs to the
            ' smallest misorientation angle. Ties keep the earlier row because the comparison is
            ' strict.
            Minitetaa = (MatTemp(k1, 0, 0) * SC2(0, 0)) + (MatTemp(k1, 0, 1) * SC2(0, 1)) + (MatTemp(k1, 0, 2) * SC2(0, 2)) + (MatTemp(k1, 1, 0) * SC2(1, 0)) + (MatTemp(k1, 1, 1) * SC2(1, 1)) + (MatTemp(k1, 1, 2) * SC2(1, 2)) + (MatTemp(k1, 2, 0) * SC2(2, 0)) + (MatTemp(k1, 2, 1) * SC2(2, 1)) + (MatTemp(k1, 2, 2) * SC2(2, 2))
            If Minitetaa > dernier Then
                dernier = Minitetaa
                For k2 = 0 To 2
                    ' MatTeta is MatTemp·SC2ᵀ for the winning row. Its antisymmetric differences
                    ' below give an axis of length 2·sin ω.
                    MatTeta(k2, 0) = (MatTemp(k1, k2, 0) * SC2(0, 0)) + (MatTemp(k1, k2, 1) * SC2(0, 1)) + (MatTemp(k1, k2, 2) * SC2(0, 2))
                    MatTeta(k2, 1) = (MatTemp(k1, k2, 0) * SC2(1, 0)) + (MatTemp(k1, k2, 1) * SC2(1, 1)) + (MatTemp(k1, k2, 2) * SC2(1, 2))
                    MatTeta(k2, 2) = (MatTemp(k1, k2, 0) * SC2(2, 0)) + (MatTemp(k1, k2, 1) * SC2(2, 1)) + (MatTemp(k1, k2, 2) * SC2(2, 2))
                Next k2
                MiniTeta.X = MatTeta(1, 2) - MatTeta(2, 1)
                MiniTeta.Y = MatTeta(2, 0) - MatTeta(0, 2)
                MiniTeta.Z = MatTeta(0, 1) - MatTeta(1, 0)


            End If
        Next

        ' Turns the best trace back into cos ω. For example, a best trace of 3 gives 1. Values
        ' beyond ±0.9999999 are snapped to exactly ±1 before Acos.
        MaxiDeso = (dernier - 1) / 2
        If Math.Abs(MaxiDeso) > Seuil Then
            MaxiDeso = MaxiDeso / Math.Abs(MaxiDeso)
        End If

        Deso = Math.Abs(Math.Acos(MaxiDeso))

        AxeDesoFromMat = MiniTeta

    End Function

End Class

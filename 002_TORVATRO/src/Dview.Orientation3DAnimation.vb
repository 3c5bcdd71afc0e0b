' Turns a crystal plane given by Miller indices into a Cartesian unit normal and animates a WPF 3D
' rotation that brings that normal onto a target direction R while spinning about R. Set_Phase
' must run first, because change_Orientation3D reads the lattice lengths, angles and system name
' that it stores. change_Orientation3D builds the fixed tilt matrix MatRotH, stores R in axe_R,
' resets omega and starts Timer1. Each tick then composes a spin about axe_R with MatRotH and
' writes the result into myAxisAngleRotation3d. Both routines do nothing while
' myAxisAngleRotation3d is Nothing.
Imports System.Math
Imports System.Windows.Media
Imports Pen = System.Drawing.Pen
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.Cryptography

Imports System.Windows.Media.Media3D

Imports Accord.Math
Imports LiveCharts
Imports LiveCharts.Wpf
Partial Public Class Dview
    Inherits System.Windows.Forms.Form

    Private Sub CB_3D_Lunettes_CheckedChanged(sender As Object, e As EventArgs)
        If CB_3D_Lunettes.Checked Then
            PB_Lunettes.Visible = True
        Else
            PB_Lunettes.Visible = False
        End If
    End Sub

    Public Sub change_Orientation3D(ph As Single, pk As Single, pl As Single, R1 As Single, R2 As Single, R3 As Single, rouge As Integer, vert As Integer, bleu As Integer, text_hkl As String)
        Dim AX_dummy2 As Single
        Dim BY_dummy2 As Single
        Dim CZ_dummy2 As Single

        Dim Sin_alpha As Single
        Dim Sin_beta As Single
        Dim Sin_Gamma As Single
        Dim RM_a As Single
        Dim RM_b As Single
        Dim RM_c As Single

        Dim sizemult As Single

        Dim Vect_R As New Media3D.Vector3D

        If IsNothing(myAxisAngleRotation3d) = False Then
            Lbl_hkl.Text = text_hkl
            Lbl_hkl.Visible = True

            ' Despite the Sin_ names, these hold the lattice angles in radians, not sines.
            Sin_alpha = ph_sym_alpha * Math.PI / 180
            Sin_beta = ph_sym_beta * Math.PI / 180
            Sin_Gamma = ph_sym_gamma * Math.PI / 180

            Select Case lasym
                Case "Cubic", "CUBIC"
                    plan_h = ph
                    plan_k = pk
                    plan_l = pl
                Case "Hexagonal", "HEXAGONAL"
                    AX_dummy2 = ph
                    BY_dummy2 = pk
                    CZ_dummy2 = pl
                    ' Hexagonal indices become Cartesian components with γ in the a-b plane. For
                    ' example, with γ = 120°, h = 1 and k = 0, ph = 0.577/a and pk = 1/a.
                    ph = (-AX_dummy2 / ph_sym_a / Math.Tan(Sin_Gamma) + BY_dummy2 / ph_sym_a / Math.Sin(Sin_Gamma))
                    pk = AX_dummy2 / ph_sym_a
                    pl = CZ_dummy2 / ph_sym_c

                Case "Tetragonal", "TETRAGONAL"
                    ph = ph / ph_sym_a
                    pk = pk / ph_sym_b
                    pl = pl / ph_sym_c

                Case "Orthorhombic", "ORTHORHOMBIC"
                    ph = ph / ph_sym_a
                    pk = pk / ph_sym_b
                    pl = pl / ph_sym_c

                Case "Monoclinic", "MONOCLINIC"
                    AX_dummy2 = ph
                    BY_dummy2 = pk
                    CZ_dummy2 = pl
                    ph = AX_dummy2 / ph_sym_a
                    pk = BY_dummy2 / ph_sym_b
                    ' For monoclinic, only the third component mixes h and l through β. The first
                    ' two components are h/a and k/b.
                    pl = -AX_dummy2 / ph_sym_a / Math.Tan(Sin_beta) + CZ_dummy2 / ph_sym_c / Math.Sin(Sin_beta)


                Case "Triclinic", "TRICLINIC"
                    ' RM_a, RM_b and RM_c are the reciprocal angles α*, β* and γ*, from cos α* =
                    ' (cos β cos γ − cos α)/(sin β sin γ) and its cyclic versions.
                    RM_a = Math.Acos((Cos(Sin_Gamma) * Cos(Sin_beta) - Cos(Sin_alpha)) / Sin(Sin_Gamma) / Sin(Sin_beta))
                    RM_b = Math.Acos((Cos(Sin_alpha) * Cos(Sin_Gamma) - Cos(Sin_beta)) / Sin(Sin_alpha) / Sin(Sin_Gamma))
                    RM_c = Math.Acos((Cos(Sin_beta) * Cos(Sin_alpha) - Cos(Sin_Gamma)) / Sin(Sin_beta) / Sin(Sin_alpha))

                    ' The three factors are the reciprocal lengths a*, b* and c*, for example a* =
                    ' 1/(a sin β sin γ*). Each index is only scaled by its own factor.
                    sizemult = 1 / ph_sym_a / Sin(Sin_beta) / Sin(RM_c)
                    AX_dummy2 = 1 / ph_sym_b / Sin(Sin_Gamma) / Sin(RM_a)
                    BY_dummy2 = 1 / ph_sym_c / Sin(Sin_alpha) / Sin(RM_b)
                    ph = ph * sizemult
                    pk = pk * AX_dummy2
                    pl = pl * BY_dummy2
                Case Else
                    ' After the message, execution continues and the raw indices are normalised as
                    ' if cubic.
                    MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "TORVATRO")

            End Select
            Dim hypothenuse As Single
            hypothenuse = Math.Sqrt(ph * ph + pk * pk + pl * pl)
            plan_h = ph / hypothenuse
            plan_k = pk / hypothenuse
            plan_l = pl / hypothenuse

            ' The dot product is the cosine of the tilt angle only if (R1,R2,R3) already has unit
            ' length.
            alphaanim = Acos(plan_h * R1 + plan_k * R2 + plan_l * R3)

            ' The cross product is the axis that tilts the plane normal onto R. If the normal is
            ' parallel to R, it is zero and an axis perpendicular to R is used instead.
            Vect_R.X = plan_k * R3 - plan_l * R2
            Vect_R.Y = plan_l * R1 - plan_h * R3
            Vect_R.Z = plan_h * R2 - plan_k * R1

            X_dummy = Math.Sqrt(Vect_R.X * Vect_R.X + Vect_R.Y * Vect_R.Y + Vect_R.Z * Vect_R.Z)
            If X_dummy = 0 Then
                ' Either fallback is perpendicular to R: (0,R3,−R2)·R = 0 and (−R3,0,R1)·R = 0.
                ' Testing |R1| < 0.9 keeps the chosen vector from being near zero for a unit R.
                If Abs(R1) < 0.9 Then
                    Vect_R.X = 0
                    Vect_R.Y = R3
                    Vect_R.Z = -R2
                Else
                    Vect_R.X = -R3
                    Vect_R.Y = 0
                    Vect_R.Z = R1
                End If
                X_dummy = Math.Sqrt(Vect_R.X * Vect_R.X + Vect_R.Y * Vect_R.Y + Vect_R.Z * Vect_R.Z)
            End If
            Vect_R.X = Vect_R.X / X_dummy
            Vect_R.Y = Vect_R.Y / X_dummy
            Vect_R.Z = Vect_R.Z / X_dummy

            ' Each colour argument must lie between 0 and 255, or the Byte conversion raises an
            ' OverflowException.
            lacouleur = System.Windows.Media.Color.FromArgb(CType(255, Byte), CType(rouge, Byte), CType(vert, Byte), CType(bleu, Byte))


            sequenceplot()

            If CB_3D_Lunettes.Checked Then sequenceplot_2()

            axe_R.X = R1
            axe_R.Y = R2
            axe_R.Z = R3

            ' Dividing by rad gives the unit Mat_Axe_Angle expects, since that function multiplies
            ' its angle by rad again.
            MatRotH = Mat_Axe_Angle(Vect_R.X, Vect_R.Y, Vect_R.Z, alphaanim / rad)

            ' The first tick adds 5, so omega runs 7.5, 12.5 and so on. From 357.5, the next tick
            ' gives 362.5 mod 360 = 2.5, so the sequence never lands on 0.
            omega = 2.5
            Timer1.Start()

        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim m11 As Single
        If IsNothing(myAxisAngleRotation3d) = False Then

            omega += 5
            omega = omega Mod 360

            MatRotR = Mat_Axe_Angle(axe_R.X, axe_R.Y, axe_R.Z, omega)

            For i = 0 To 2
                For j = 0 To 2
                    ' MatProd = MatRotR × MatRotH. A vector is tilted by MatRotH first, then spun
                    ' about axe_R.
                    MatProd(i, j) = MatRotR(i, 0) * MatRotH(0, j) + MatRotR(i, 1) * MatRotH(1, j) + MatRotR(i, 2) * MatRotH(2, j)
                Next
            Next

            Dim Pa As Single
            Dim Pb As Single
            Dim Pc As Single
            Dim tempnorm As Single
            Dim Angle As Single


            ' The antisymmetric part of a rotation matrix is an axis vector whose length is twice
            ' the sine of the rotation angle.
            Pc = MatProd(2, 1) - MatProd(1, 2) '    Y'Z-Z'Y
            Pa = MatProd(0, 2) - MatProd(2, 0) '    Z'X-X'Z
            Pb = MatProd(1, 0) - MatProd(0, 1) '    X'Y-Y'X

            tempnorm = hypot(Pa, hypot(Pb, Pc))
            ' The trace minus 1 equals twice the cosine. Atan2 of the two values gives the angle
            ' over the full 0–180° range without dividing by the sine.
            m11 = MatProd(0, 0) + MatProd(1, 1) + MatProd(2, 2)
            m11 -= 1

            Angle = Atan2(tempnorm, m11) / rad

            ' The axis is passed unnormalised, with length 2·sin(Angle).
            myAxisAngleRotation3d.Axis = New Vector3D(Pa, Pb, Pc)
            myAxisAngleRotation3d.Angle = Angle
            myRotateTransform3D.Rotation = myAxisAngleRotation3d


        End If
    End Sub

    ''' <summary>
    ''' Builds the Rodrigues rotation matrix for an axis (ux,uy,uz), which is assumed to be of unit
    ''' length. For example, the axis (0,0,1) with cos = 0 and sin = 1 gives rows (0,−1,0), (1,0,0)
    ''' and (0,0,1), which turns X onto Y.
    ''' </summary>
    Public Function Mat_Axe_Angle(ux As Single, uy As Single, uz As Single, angle As Single) As Array
        Dim MatT(2, 2) As Single
        Dim Cosa As Single
        Dim sina As Single

        Cosa = Cos(angle * rad)
        sina = Sin(angle * rad)

        MatT(0, 0) = ux * ux + (1 - ux * ux) * Cosa
        MatT(0, 1) = ux * uy * (1 - Cosa) - uz * sina
        MatT(0, 2) = ux * uz * (1 - Cosa) + uy * sina
        MatT(1, 0) = ux * uy * (1 - Cosa) + uz * sina
        MatT(1, 1) = uy * uy + (1 - uy * uy) * Cosa
        MatT(1, 2) = uy * uz * (1 - Cosa) - ux * sina
        MatT(2, 0) = ux * uz * (1 - Cosa) - uy * sina
        MatT(2, 1) = uy * uz * (1 - Cosa) + ux * sina
        MatT(2, 2) = uz * uz + (1 - uz * uz) * Cosa
        Mat_Axe_Angle = MatT
    End Function

    ''' <summary>
    ''' Scales by the larger magnitude before squaring, so large values do not overflow. For
    ''' example, hypot(3,4): x = 4, ratio = 0.75, 4·√1.5625 = 5.
    ''' </summary>
    Public Function hypot(x As Single, y As Single) As Single
        Dim temp As Single
        Dim ratio As Single
        x = Abs(x)
        y = Abs(y)
        temp = Min(x, y)
        x = Max(x, y)
        ratio = temp / x

        Return x * Sqrt(1 + ratio * ratio)
    End Function

    ''' <summary>
    ''' Copies the lattice constants and the crystal-system name into the form fields that
    ''' change_Orientation3D reads.
    ''' </summary>
    Public Sub Set_Phase(ByVal La_Phase As Structure_Phase)
        ph_sym_a = La_Phase.latt_a
        ph_sym_b = La_Phase.Latt_b
        ph_sym_c = La_Phase.latt_c

        ph_sym_alpha = La_Phase.latt_al
        ph_sym_beta = La_Phase.latt_be
        ph_sym_gamma = La_Phase.latt_ga

        lasym = La_Phase.SystemCrist
    End Sub

End Class

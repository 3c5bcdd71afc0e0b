''' <summary>
''' Converts 3D rotations between rotation matrices and several angle forms: three angles combined
''' as Rz·Ry·Rx (Wij), phi1/phi/phi2 angles combined as Rz(phi1)·Rx(phi)·Rz(phi2), axis-angle pairs,
''' and, in the private region, all twelve three-letter Euler and Tait-Bryan axis orders. Each
''' conversion reads or builds a 3×3 array indexed (row, column) and returns new values. The one
''' exception is SymmetricAxis_from_RotMat, which rewrites the axis array it is given. The public
''' functions compare unit strings with lowercase "deg", while the private order-based routines
''' accept only uppercase "RAD" or "DEG", so the two families do not share unit strings. The module
''' keeps no state of its own; Mat_Axe_Angle is the only routine that reads an outside value, rad.
''' </summary>
Module MOD_Rotation

#Region " STRUCTURES "

    ''' <summary>
    ''' Holds three angles for the Rz(phi1)·Rx(phi)·Rz(phi2) product of Euler_to_RotMat. The
    ''' conversions here compare unit only with lowercase "deg", so any other string, including
    ''' empty or "Deg", is read as radians.
    ''' </summary>
    Public Structure Str_Euler
        Dim phi1 As Double
        Dim phi As Double
        Dim phi2 As Double
        Dim unit As String 'Rad/Deg
    End Structure

    ''' <summary>
    ''' Describes a rotation by angle about the axis (ux, uy, uz). AxisAngle_to_RotMat rescales an
    ''' axis that is not unit length, but AxisAngle_to_Euler uses the components as given. The unit
    ''' field follows the same lowercase "deg" rule as Str_Euler.
    ''' </summary>
    Public Structure Str_Axis_Angle
        Dim ux As Double
        Dim uy As Double
        Dim uz As Double
        Dim angle As Double
        Dim unit As String 'Rad/Deg
    End Structure

#End Region 'STRUCTURES

#Region " CONVERSION "

    ''' <summary>
    ''' Builds Rz(w(2))·Ry(w(1))·Rx(w(0)) from three radian angles and has no unit option; w needs
    ''' at least three elements. Row 3 is (-sin w1, sin w0·cos w1, cos w0·cos w1), and RotMat_to_Wij
    ''' reads it back. Example: w = (0, 0, π/2) gives rows (0,-1,0), (1,0,0), (0,0,1), a quarter
    ''' turn about z.
    ''' </summary>
    Public Function Wij_rad_to_RotMat(w() As Double) As Double(,)
        Dim c1 As Double = Math.Cos(w(0))
        Dim c2 As Double = Math.Cos(w(1))
        Dim c3 As Double = Math.Cos(w(2))
        Dim s1 As Double = Math.Sin(w(0))
        Dim s2 As Double = Math.Sin(w(1))
        Dim s3 As Double = Math.Sin(w(2))
        Dim g(,) As Double = {{c2 * c3, s1 * s2 * c3 - c1 * s3, c1 * s2 * c3 + s1 * s3},
                          {c2 * s3, s1 * s2 * s3 + c1 * c3, c1 * s2 * s3 - s1 * c3},
                          {-s2, s1 * c2, c1 * c2}}

        Return g
    End Function

    ''' <summary>
    ''' Inverts the Wij_rad_to_RotMat layout, where g(2,0) equals -sin w1. Within 1e-7 of +1 the
    ''' middle angle is -π/2, and within 1e-7 of -1 it is +π/2. In both cases only a combination of
    ''' the outer angles survives in the matrix, so w(2) is pinned to 0 and the whole combination is
    ''' read from the first row into w(0). For g(2,0) ≈ +1, g(0,1) and g(0,2) are -sin and -cos of
    ''' w0+w2.
    ''' </summary>
    Public Function RotMat_to_Wij(g(,) As Double, Optional unit As String = "rad") As Double()
        Dim w(2) As Double   ' rotation vector angles radians

        If Math.Abs(g(2, 0) - 1.0) <= 0.0000001 Then
            ' special case g31 = +1
            w(2) = 0.0
            ' gamma
            w(0) = -w(2) + Math.Atan2(-g(0, 1), -g(0, 2))
            ' alpha-gamma
            w(1) = -Math.PI / 2.0
            ' beta -pi/2
        ElseIf Math.Abs(g(2, 0) + 1.0) <= 0.0000001 Then
            ' special case g31 = -1
            w(2) = 0.0
            ' gamma
            w(0) = w(2) + Math.Atan2(g(0, 1), g(0, 2))
            ' alpha+gamma
            w(1) = Math.PI / 2.0
            ' beta pi/2
        Else
            'General solution
            w(1) = -Math.Asin(g(2, 0))
            ' In the general branch w(1) = -Asin(g(2,0)) lies in (-π/2, π/2), so c2 is positive.
            ' Dividing both Atan2 arguments by it only rescales them and never changes the
            ' quadrant.
            Dim c2 As Double = Math.Cos(w(1))
            ' g(2,1) and g(2,2) are sin w0·c2 and cos w0·c2, so Atan2 returns w0 in (-π, π].
            ' Example: the identity gives w = (0, 0, 0), and the z quarter turn above gives w(2) =
            ' Atan2(1, 0) = π/2.
            w(0) = Math.Atan2(g(2, 1) / c2, g(2, 2) / c2)
            w(2) = Math.Atan2(g(1, 0) / c2, g(0, 0) / c2)
        End If

        ' Only the exact string "deg" converts the result. The default "rad" and any other value
        ' return radians.
        If unit = "deg" Then
            w(0) = w(0) * 180 / Math.PI
            w(1) = w(1) * 180 / Math.PI
            w(2) = w(2) * 180 / Math.PI
        End If

        Return w
    End Function

    ''' <summary>
    ''' Builds Rz(phi1)·Rx(phi)·Rz(phi2). The third row and third column carry sin phi times the
    ''' sine or cosine of phi2 and phi1, which the Euler extraction functions read back. Degree
    ''' input is converted into locals only. Example: phi1 = 90, phi = 0, phi2 = 0 with "deg" gives
    ''' rows (0,-1,0), (1,0,0), (0,0,1).
    ''' </summary>
    Public Function Euler_to_RotMat(euler As Str_Euler) As Double(,)
        Dim phi1 As Double = euler.phi1
        Dim phi As Double = euler.phi
        Dim phi2 As Double = euler.phi2
        If euler.unit = "deg" Then
            phi1 = phi1 * Math.PI / 180
            phi = phi * Math.PI / 180
            phi2 = phi2 * Math.PI / 180
        End If

        Dim c1 As Double = Math.Cos(phi1)
        Dim c As Double = Math.Cos(phi)
        Dim c2 As Double = Math.Cos(phi2)
        Dim s1 As Double = Math.Sin(phi1)
        Dim s As Double = Math.Sin(phi)
        Dim s2 As Double = Math.Sin(phi2)

        Dim g(,) As Double = {{c1 * c2 - s1 * c * s2, -c1 * s2 - s1 * c * c2, s * s1},
                          {s1 * c2 + c1 * c * s2, -s1 * s2 + c1 * c * c2, -s * c1},
                          {s * s2, s * c2, c}}
        Return g
    End Function

    ''' <summary>
    ''' phi = Acos(g(2,2)) lies in [0, π]. If g(2,2) drifts outside [-1, 1], Acos returns NaN. The
    ''' result's unit field is set to the requested string before any conversion.
    ''' </summary>
    Public Function RotMat_to_Euler(g(,) As Double, Optional unit As String = "rad") As Str_Euler
        Dim euler As New Str_Euler
        euler.unit = unit
        euler.phi = Math.Acos(g(2, 2))

        ' When phi is at or below 1e-7 the matrix is a pure z rotation by phi1+phi2. phi2 is then
        ' fixed at 0, and phi1 takes the sum from g(0,1) = -sin and g(1,1) = cos of that sum.
        If euler.phi <= 0.0000001 Then
            'special cases
            euler.phi1 = Math.Atan2(-g(0, 1), g(1, 1))
            euler.phi2 = 0.0
        Else
            'general solution
            Dim x As Double = 1.0 / Math.Sin(euler.phi)
            ' x is positive for phi in (0, π), so scaling by it keeps Atan2's quadrant. g(0,2) =
            ' sin phi·sin phi1 and -g(1,2) = sin phi·cos phi1; row 3 gives phi2 in the same way.
            euler.phi1 = Math.Atan2(g(0, 2) * x, -g(1, 2) * x)
            euler.phi2 = Math.Atan2(g(2, 0) * x, g(2, 1) * x)
        End If

        'cases to ensure that euler angles are within [0,2PI]
        If euler.phi1 < 0.0 Then euler.phi1 += 2 * Math.PI
        ' Atan2 returns values in [-π, π], so one added 2π is enough to bring phi1 and phi2 into
        ' [0, 2π]. Example: an Atan2 result of -π/2 becomes 3π/2, or 270 with "deg".
        If euler.phi2 < 0.0 Then euler.phi2 += 2 * Math.PI

        ' Conversion happens after the wrap, so degree results fall in [0, 360].
        If unit = "deg" Then
            euler.phi1 = euler.phi1 * 180 / Math.PI
            euler.phi = euler.phi * 180 / Math.PI
            euler.phi2 = euler.phi2 * 180 / Math.PI
        End If

        Return euler
    End Function

    ''' <summary>
    ''' Mirrors RotMat_to_Euler applied to the axis-angle rotation matrix. It computes only the
    ''' entries it needs straight from the axis and angle, instead of building the full matrix.
    ''' </summary>
    Public Function AxisAngle_to_Euler(axis_angle As Str_Axis_Angle, Optional unit As String = "rad") As Str_Euler
        Dim euler As New Str_Euler
        euler.unit = unit
        ' theta goes straight into Sin and Cos, so it must be in radians. axis_angle.unit is not
        ' read here, and the axis is not normalized.
        Dim theta As Double = axis_angle.angle
        Dim s As Double = Math.Sin(theta)
        Dim c As Double = Math.Cos(theta)
        Dim t As Double = 1 - c
        Dim x As Double = axis_angle.ux
        Dim y As Double = axis_angle.uy
        Dim z As Double = axis_angle.uz
        ' cphi is the (3,3) matrix entry, (1 - z²)cos θ + z². For a unit axis along z it equals 1
        ' for any θ, which sends the call into the special branch.
        Dim cphi As Double = (1 - z * z) * c + z * z
        euler.phi = Math.Acos(cphi)
        If euler.phi <= 0.0000001 Then
            'special case
            Dim xx As Double = x * y * t - z * s
            Dim yy As Double = (1 - y * y) * c + y * y
            euler.phi1 = Math.Atan2(-xx, yy)
            euler.phi2 = 0.0
        Else
            'general cases
            Dim xxxxx As Double = x * z * t + y * s
            Dim yyy As Double = y * z * t - x * s
            Dim cyphi2 As Double = x * z * t - y * s
            Dim sphi2 As Double = y * z * t + x * s
            Dim nsp As Double = 1.0 / Math.Sin(euler.phi)
            euler.phi1 = Math.Atan2(xxxxx * nsp, -yyy * nsp)
            euler.phi2 = Math.Atan2(cyphi2 * nsp, sphi2 * nsp)
        End If

        'cases to ensure that euler angles are within [0,2PI]
        If euler.phi1 < -0.0000001 Then euler.phi1 += 2 * Math.PI
        ' This wrap starts below -1e-7 rather than at 0. A tiny negative rounding result therefore
        ' stays near 0 instead of jumping to almost 2π.
        If euler.phi2 < -0.0000001 Then euler.phi2 += 2 * Math.PI

        If unit = "deg" Then
            euler.phi1 = euler.phi1 * 180 / Math.PI
            euler.phi = euler.phi * 180 / Math.PI
            euler.phi2 = euler.phi2 * 180 / Math.PI
        End If

        Return euler
    End Function

    ''' <summary>
    ''' Applies Rodrigues' formula, g = cos θ·I + (1 - cos θ)·u·uᵀ + sin θ·[u]×, written out entry
    ''' by entry with t = 1 - cos θ.
    ''' </summary>
    Public Function AxisAngle_to_RotMat(axis_angle As Str_Axis_Angle) As Double(,)
        Dim ux As Double = axis_angle.ux
        Dim uy As Double = axis_angle.uy
        Dim uz As Double = axis_angle.uz
        Dim angle As Double = axis_angle.angle

        ' Only lowercase "deg" converts the angle. The axis and angle are locals, so the caller's
        ' structure keeps its values.
        If axis_angle.unit = "deg" Then angle = angle * Math.PI / 180

        Dim c As Double = Math.Cos(angle)
        Dim s As Double = Math.Sin(angle)
        Dim t As Double = 1.0 - c

        Dim g(2, 2) As Double

        ' The norm is taken in Single precision, and the axis is rescaled only when the norm
        ' differs from 1 by more than 1e-4. Example: (0, 0, 2) becomes (0, 0, 1). A zero axis
        ' gives n = 0, and the Double divisions then fill g with NaN.
        Dim n As Single = CSng(Math.Sqrt(ux * ux + uy * uy + uz * uz))
        If Math.Abs(n - 1.0F) > 0.0001 Then
            ux /= n
            uy /= n
            uz /= n
        End If

        ' Example: axis (0,0,1) with angle 90 and "deg" gives c = 0, s = 1, t = 1 and rows
        ' (0,-1,0), (1,0,0), (0,0,1). This matches Wij_rad_to_RotMat for w = (0, 0, π/2).
        g(0, 0) = (1 - ux * ux) * c + ux * ux
        g(0, 1) = ux * uy * t - uz * s
        g(0, 2) = ux * uz * t + uy * s

        g(1, 0) = ux * uy * t + uz * s
        g(1, 1) = (1 - uy * uy) * c + uy * uy
        g(1, 2) = uy * uz * t - ux * s

        g(2, 0) = ux * uz * t - uy * s
        g(2, 1) = uy * uz * t + ux * s
        g(2, 2) = (1 - uz * uz) * c + uz * uz

        Return g
    End Function

    Public Function RotMat_to_AxisAngle(g(,) As Double, Optional unit As String = "rad") As Str_Axis_Angle
        Dim axis_angle As New Str_Axis_Angle
        axis_angle.unit = unit
        ' cos θ is (trace - 1)/2 and selects one of three branches, with a 1e-7 margin at each
        ' end. Only the middle branch calls Acos, so cosfi reaching Acos always lies inside [-1,
        ' 1] and sin θ there is positive.
        Dim cosfi As Double = 0.5 * (g(0, 0) + g(1, 1) + g(2, 2) - 1.0)
        ' theta close to 0
        If cosfi > 1.0 - 0.0000001 Then
            ' At θ ≈ 0 the axis is undefined, so a fixed x axis is returned with angle 0 in either
            ' unit.
            axis_angle.angle = 0.0
            axis_angle.ux = 1.0
            axis_angle.uy = 0.0
            axis_angle.uz = 0.0
        ElseIf cosfi < -1.0 + 0.0000001 Then
            ' theta close to pi: g = 2*u*u^T - I, so the axis comes from the diagonal
            Dim ax As Double = Math.Sqrt(Math.Max(0.0, (g(0, 0) + 1.0) / 2.0))
            Dim ay As Double = Math.Sqrt(Math.Max(0.0, (g(1, 1) + 1.0) / 2.0))
            Dim az As Double = Math.Sqrt(Math.Max(0.0, (g(2, 2) + 1.0) / 2.0))
            ' The largest magnitude stays positive, and the other two are signed against it, so a
            ' near-zero component is never used as the sign reference. Example: g = diag(1,-1,-1)
            ' gives ax = 1, ay = az = 0 and axis (1, 0, 0).
            If ax >= ay And ax >= az Then
                If g(0, 1) + g(1, 0) < 0 Then ay = -ay
                If g(0, 2) + g(2, 0) < 0 Then az = -az
            ElseIf ay >= az Then
                If g(0, 1) + g(1, 0) < 0 Then ax = -ax
                If g(1, 2) + g(2, 1) < 0 Then az = -az
            Else
                If g(0, 2) + g(2, 0) < 0 Then ax = -ax
                If g(1, 2) + g(2, 1) < 0 Then ay = -ay
            End If
            ' For a rotation matrix the squared magnitudes sum to (trace + 3)/2, which is about 1
            ' here. This step only absorbs rounding.
            Dim na As Double = 1.0 / Math.Sqrt(ax * ax + ay * ay + az * az)
            axis_angle.ux = ax * na
            axis_angle.uy = ay * na
            axis_angle.uz = az * na
            If unit = "deg" Then
                axis_angle.angle = 180.0
            Else
                axis_angle.angle = Math.PI
            End If
        Else
            ' theta general case
            Dim angle As Double = Math.Acos(cosfi)
            Dim const_dum As Double = 1 / (2 * Math.Sin(angle))
            Dim ux_dum As Double = (g(2, 1) - g(1, 2)) * const_dum
            Dim uy_dum As Double = (g(0, 2) - g(2, 0)) * const_dum
            Dim uz_dum As Double = (g(1, 0) - g(0, 1)) * const_dum
            ' Normalizing compensates for a matrix that is not exactly orthogonal. As θ nears π
            ' these differences shrink toward zero; SymmetricAxis_from_RotMat derives the axis
            ' from the symmetric part instead.
            Dim n As Double = 1.0 / Math.Sqrt(ux_dum ^ 2 + uy_dum ^ 2 + uz_dum ^ 2)
            axis_angle.ux = ux_dum * n
            axis_angle.uy = uy_dum * n
            axis_angle.uz = uz_dum * n
            ' The returned angle lies in (0, π) radians or (0, 180) degrees. The direction of
            ' rotation is carried by the sign of the axis.
            If unit = "deg" Then
                angle = angle * 180.0 / Math.PI
            End If
            axis_angle.angle = angle
        End If

        Return axis_angle
    End Function

    ''' <summary>
    ''' For an angle past 90° the antisymmetric differences already in axe(0..2) shrink toward zero,
    ''' so the axis is taken from the symmetric part of mt instead: column k of the largest diagonal
    ''' term, signed to agree with the differences. Up to 90° axe is left as it is. Only the
    ''' symmetric part and the diagonal are read, so mt may be given transposed.
    ''' </summary>
    Public Sub SymmetricAxis_from_RotMat(mt(,) As Single, angle As Double, axe() As Single)
        ' angle is in radians. At or below π/2 the caller's axe is left untouched.
        If angle <= Math.PI / 2 Then Exit Sub
        ' A rotation matrix's diagonal is cos θ + (1 - cos θ)·u_k², so the largest diagonal term
        ' marks the largest axis component and gives the best-conditioned column.
        Dim k As Integer = 0
        If mt(1, 1) > mt(k, k) Then k = 1
        If mt(2, 2) > mt(k, k) Then k = 2
        Dim sym(2) As Single
        ' Off the diagonal, mt(i,k) + mt(k,i) = 2(1 - cos θ)·u_i·u_k.
        For i As Integer = 0 To 2
            sym(i) = mt(i, k) + mt(k, i)
        Next
        ' Replacing the diagonal slot with 2(mt(k,k) - cos θ) = 2(1 - cos θ)·u_k² makes sym the
        ' axis scaled by 2(1 - cos θ)·u_k. The result is not normalized.
        sym(k) = 2 * (mt(k, k) - Math.Cos(angle))
        Dim sgn As Single = 1
        ' The sign flips when sym points against the incoming axe, so axe supplies only the
        ' direction sense; a zero dot product keeps sgn = 1. Example: angle π with mt =
        ' diag(1,-1,-1) gives k = 0 and sym = (4, 0, 0).
        If sym(0) * axe(0) + sym(1) * axe(1) + sym(2) * axe(2) < 0 Then sgn = -1
        For i As Integer = 0 To 2
            ' axe is written element by element, so the caller's array holds the new, unnormalized
            ' axis after the call.
            axe(i) = sgn * sym(i)
        Next
    End Sub

#End Region 'CONVERSION

#Region " EULER ANGLES "

    ''' <summary>
    ''' Returns (phi, theta, psi) for a three-letter axis order. The Select maps the order to
    ''' indices i1, j1, k1 and to a family: "EULER" when the first and last letters match,
    ''' "TAIT-BRYAN" otherwise. repete is True for the cyclic triples (0,1,2), (1,2,0) and (2,0,1).
    ''' Example: the identity with "ZXZ" gives theta = 0, takes the locked path with x = 1 and u =
    ''' 0, and returns zeros.
    ''' </summary>
    Private Function EulerAngles_from_RotationMatrix_Sng(ByVal ordre_rotations As String, R(,) As Single, Optional unit As String = "RAD") As Single()
        Dim angles(2) As Single
        ' tbl_rotateur_eulerien
        Dim phi As Single = 0
        Dim psi As Single = 0
        Dim theta As Single = 0
        Dim i1 As Integer = 0
        Dim j1 As Integer = 0
        Dim k1 As Integer = 0
        Dim repete As Boolean = False
        Dim x As Single = 0
        Dim u As Single = 0
        Dim t1 As String = ""
        Select Case ordre_rotations
            Case "XYX"
                t1 = "EULER"
                i1 = 0
                j1 = 1
                k1 = 2
                repete = True
            Case "YZY"
                t1 = "EULER"
                i1 = 1
                j1 = 2
                k1 = 0
                repete = True
            Case "ZXZ"
                t1 = "EULER"
                i1 = 2
                j1 = 0
                k1 = 1
                repete = True
            Case "XZX"
                t1 = "EULER"
                i1 = 0
                j1 = 2
                k1 = 1
                repete = False
            Case "YXY"
                t1 = "EULER"
                i1 = 1
                j1 = 0
                k1 = 2
                repete = False
            Case "ZYZ"
                t1 = "EULER"
                i1 = 2
                j1 = 1
                k1 = 0
                repete = False
            Case "XYZ"
                t1 = "TAIT-BRYAN"
                i1 = 0
                j1 = 1
                k1 = 2
                repete = True
            Case "YZX"
                t1 = "TAIT-BRYAN"
                i1 = 1
                j1 = 2
                k1 = 0
                repete = True
            Case "ZXY"
                t1 = "TAIT-BRYAN"
                i1 = 2
                j1 = 0
                k1 = 1
                repete = True
            Case "XZY"
                t1 = "TAIT-BRYAN"
                i1 = 0
                j1 = 2
                k1 = 1
                repete = False
            Case "YXZ"
                t1 = "TAIT-BRYAN"
                i1 = 1
                j1 = 0
                k1 = 2
                repete = False
            Case "ZYX"
                t1 = "TAIT-BRYAN"
                i1 = 2
                j1 = 1
                k1 = 0
                repete = False
            ' Any other string, including a lowercase order, leaves t1 as "ERROR". Both branches
            ' are then skipped and three zeros are returned.
            Case Else
                t1 = "ERROR"
        End Select
        If t1 = "EULER" Then
            ' theta is Acos of the diagonal entry on the repeated axis, in [0, π]. An entry
            ' outside [-1, 1] yields NaN.
            theta = Math.Acos(R(i1, i1))
            ' Only an entry of exactly ±1 counts as gimbal lock; a value such as 0.9999999 still
            ' takes the general path. Under lock, psi is 0 and phi takes the whole residual
            ' rotation from the j1/k1 block.
            If Math.Abs(R(i1, i1)) < 1 Then
                x = R(i1, k1)
                If repete = True Then
                    x = -x
                End If
                ' Atan2(0, negative) returns +π or -π depending on the sign of the zero. This test
                ' always forces -π, so psi lies in [-π, π); phi gets the same rule below.
                If R(i1, j1) = 0 And x < 0 Then
                    psi = -CSng(Math.PI)
                Else
                    psi = CSng(Math.Atan2(R(i1, j1), x))
                End If
                u = R(j1, i1)
                x = R(k1, i1)
                ' The empty Then keeps R(k1,i1) unchanged for cyclic orders; the other orders
                ' negate it.
                If repete = True Then
                Else
                    x = -x
                End If
            Else
                psi = 0
                x = R(j1, j1)
                u = R(k1, j1)
                If repete = True Then
                    u = -u
                End If
            End If
            If u = 0 And x < 0 Then
                phi = -CSng(Math.PI)
                ' The GoTo skips the Atan2 below, which would otherwise overwrite the forced -π.
                GoTo Sortie
            End If
            phi = CSng(Math.Atan2(u, x))
        ElseIf t1 = "TAIT-BRYAN" Then
            ' For Tait-Bryan orders, theta comes from entry (i1, k1) in [-π/2, π/2] and is negated
            ' for cyclic orders. An entry outside [-1, 1] gives NaN.
            theta = CSng(Math.Asin(R(i1, k1)))
            If repete = True Then
                theta = -theta
            End If
            ' When |R(i1,k1)| is exactly 1, the first and last rotations are coupled. psi is then
            ' 0, and phi is read from the j1/k1 block.
            If Math.Abs(R(i1, k1)) < 1 Then
                u = R(i1, j1)
                If repete = False Then
                    u = -u
                End If
                psi = CSng(Math.Atan2(u, R(i1, i1)))
                u = -R(j1, k1)
                x = R(k1, k1)
            Else
                psi = 0
                u = R(k1, j1)
                x = R(j1, j1)
            End If
            If repete = True Then
                u = -u
            End If
            If u = 0 And x < 0 Then
                phi = -CSng(Math.PI)
            Else
                phi = CSng(Math.Atan2(u, x))
            End If
        End If
' Both families join here. unit must be exactly "RAD" or "DEG", otherwise the array stays all
' zeros. The result order is phi, theta, psi.
Sortie:
        Select Case unit
            Case "RAD"
                angles(0) = phi
                angles(1) = theta
                angles(2) = psi
            Case "DEG"
                angles(0) = CSng(phi * 180 / Math.PI)
                angles(1) = CSng(theta * 180 / Math.PI)
                angles(2) = CSng(psi * 180 / Math.PI)
        End Select
        Return angles
    End Function

    ''' <summary>
    ''' Runs the same algorithm as EulerAngles_from_RotationMatrix_Sng step for step, in Double. The
    ''' same order strings, exact ±1 lock tests, forced -π rule and uppercase unit strings apply.
    ''' </summary>
    Private Function EulerAngles_from_RotationMatrix_Dbl(ByVal ordre_rotations As String, R(,) As Double, Optional unit As String = "RAD") As Double()
        ' tbl_rotateur_eulerien
        Dim angles(2) As Double
        Dim phi As Double = 0
        Dim psi As Double = 0
        Dim theta As Double = 0
        Dim i1 As Integer = 0
        Dim j1 As Integer = 0
        Dim k1 As Integer = 0
        Dim repete As Boolean = False
        Dim x As Double = 0
        Dim u As Double = 0
        Dim t1 As String = ""
        Select Case ordre_rotations
            Case "XYX"
                t1 = "EULER"
                i1 = 0
                j1 = 1
                k1 = 2
                repete = True
            Case "YZY"
                t1 = "EULER"
                i1 = 1
                j1 = 2
                k1 = 0
                repete = True
            Case "ZXZ"
                t1 = "EULER"
                i1 = 2
                j1 = 0
                k1 = 1
                repete = True
            Case "XZX"
                t1 = "EULER"
                i1 = 0
                j1 = 2
                k1 = 1
                repete = False
            Case "YXY"
                t1 = "EULER"
                i1 = 1
                j1 = 0
                k1 = 2
                repete = False
            Case "ZYZ"
                t1 = "EULER"
                i1 = 2
                j1 = 1
                k1 = 0
                repete = False
            Case "XYZ"
                t1 = "TAIT-BRYAN"
                i1 = 0
                j1 = 1
                k1 = 2
                repete = True
            Case "YZX"
                t1 = "TAIT-BRYAN"
                i1 = 1
                j1 = 2
                k1 = 0
                repete = True
            Case "ZXY"
                t1 = "TAIT-BRYAN"
                i1 = 2
                j1 = 0
                k1 = 1
                repete = True
            Case "XZY"
                t1 = "TAIT-BRYAN"
                i1 = 0
                j1 = 2
                k1 = 1
                repete = False
            Case "YXZ"
                t1 = "TAIT-BRYAN"
                i1 = 1
                j1 = 0
                k1 = 2
                repete = False
            Case "ZYX"
                t1 = "TAIT-BRYAN"
                i1 = 2
                j1 = 1
                k1 = 0
                repete = False
            Case Else
                t1 = "ERROR"
        End Select
        If t1 = "EULER" Then
            ' An entry outside [-1, 1] gives NaN here as well; nothing clamps it.
            theta = Math.Acos(R(i1, i1))
            If Math.Abs(R(i1, i1)) < 1.0# Then
                x = R(i1, k1)
                If repete = True Then
                    x = -x
                End If
                If R(i1, j1) = 0.0# And x < 0.0# Then
                    psi = -Math.PI
                Else
                    psi = Math.Atan2(R(i1, j1), x)
                End If
                u = R(j1, i1)
                x = R(k1, i1)
                If repete = True Then
                Else
                    x = -x
                End If
            Else
                psi = 0.0#
                x = R(j1, j1)
                u = R(k1, j1)
                If repete = True Then
                    u = -u
                End If
            End If
            If u = 0.0# And x < 0.0# Then
                phi = -Math.PI
                ' As in the Single version, this jump keeps the forced -π from being replaced by
                ' Atan2.
                GoTo Sortie
            End If
            phi = Math.Atan2(u, x)
        ElseIf t1 = "TAIT-BRYAN" Then
            theta = Math.Asin(R(i1, k1))
            If repete = True Then
                theta = -theta
            End If
            If Math.Abs(R(i1, k1)) < 1.0# Then
                u = R(i1, j1)
                If repete = False Then
                    u = -u
                End If
                psi = Math.Atan2(u, R(i1, i1))
                u = -R(j1, k1)
                x = R(k1, k1)
            Else
                psi = 0.0#
                u = R(k1, j1)
                x = R(j1, j1)
            End If
            If repete = True Then
                u = -u
            End If
            If u = 0.0# And x < 0.0# Then
                phi = -Math.PI
            Else
                phi = Math.Atan2(u, x)
            End If
        End If
' Any unit other than "RAD" or "DEG" returns zeros.
Sortie:
        Select Case unit
            Case "RAD"
                angles(0) = phi
                angles(1) = theta
                angles(2) = psi
            Case "DEG"
                angles(0) = phi * 180 / Math.PI
                angles(1) = theta * 180 / Math.PI
                angles(2) = psi * 180 / Math.PI
        End Select

        Return angles
    End Function

    ''' <summary>
    ''' Builds the product of elementary rotations, left to right: phi about the first letter's
    ''' axis, theta about the second, psi about the third. For example, "XYZ" is
    ''' Rx(phi)·Ry(theta)·Rz(psi), and "ZYX" equals Wij_rad_to_RotMat with w = (psi, theta, phi).
    ''' </summary>
    Private Function RotationMatrix_from_EulerAngles_Sng(ByVal ordre_rotations As String, angles() As Single, Optional unit As String = "RAD") As Single(,)
        Dim R(2, 2) As Single
        Dim phi As Single
        Dim theta As Single
        Dim psi As Single
        Dim cos_phi, cos_theta, cos_psi, sin_phi, sin_theta, sin_psi As Single
        ' A unit other than "RAD" or "DEG" leaves all three angles at 0, so any known order yields
        ' the identity. An unknown order leaves R all zeros.
        Select Case unit
            Case "RAD"
                phi = (angles(0))
                theta = (angles(1))
                psi = (angles(2))
            Case "DEG"
                phi = CSng(angles(0) * Math.PI / 180)
                theta = CSng(angles(1) * Math.PI / 180)
                psi = CSng(angles(2) * Math.PI / 180)
        End Select
        ' The trigonometry runs in Double and is narrowed to Single, so the matrix has Single
        ' precision.
        cos_phi = CSng(Math.Cos(phi))
        cos_theta = CSng(Math.Cos(theta))
        cos_psi = CSng(Math.Cos(psi))
        sin_phi = CSng(Math.Sin(phi))
        sin_theta = CSng(Math.Sin(theta))
        sin_psi = CSng(Math.Sin(psi))
        Select Case ordre_rotations
            ' In the proper Euler orders, cos theta sits on the diagonal of the repeated axis,
            ' e.g. R(0,0) for "XYX".
            Case "XYX"
                R(0, 0) = cos_theta
                R(0, 1) = sin_theta * sin_psi
                R(0, 2) = cos_psi * sin_theta
                R(1, 0) = sin_phi * sin_theta
                R(1, 1) = cos_phi * cos_psi - cos_theta * sin_phi * sin_psi
                R(1, 2) = -cos_phi * sin_psi - cos_theta * cos_psi * sin_phi
                R(2, 0) = -cos_phi * sin_theta
                R(2, 1) = cos_psi * sin_phi + cos_phi * cos_theta * sin_psi
                R(2, 2) = cos_phi * cos_theta * cos_psi - sin_phi * sin_psi
            Case "YZY"
                R(0, 0) = cos_phi * cos_theta * cos_psi - sin_phi * sin_psi
                R(0, 1) = -cos_phi * sin_theta
                R(0, 2) = cos_psi * sin_phi + cos_phi * cos_theta * sin_psi
                R(1, 0) = cos_psi * sin_theta
                R(1, 1) = cos_theta
                R(1, 2) = sin_theta * sin_psi
                R(2, 0) = -cos_phi * sin_psi - cos_theta * cos_psi * sin_phi
                R(2, 1) = sin_phi * sin_theta
                R(2, 2) = cos_phi * cos_psi - cos_theta * sin_phi * sin_psi
            Case "ZXZ"
                R(0, 0) = cos_phi * cos_psi - cos_theta * sin_phi * sin_psi
                R(0, 1) = -cos_phi * sin_psi - cos_theta * cos_psi * sin_phi
                R(0, 2) = sin_phi * sin_theta
                R(1, 0) = cos_psi * sin_phi + cos_phi * cos_theta * sin_psi
                R(1, 1) = cos_phi * cos_theta * cos_psi - sin_phi * sin_psi
                R(1, 2) = -cos_phi * sin_theta
                R(2, 0) = sin_theta * sin_psi
                R(2, 1) = cos_psi * sin_theta
                R(2, 2) = cos_theta
            Case "XZX"
                R(0, 0) = cos_theta
                R(0, 1) = -cos_psi * sin_theta
                R(0, 2) = sin_theta * sin_psi
                R(1, 0) = cos_phi * sin_theta
                R(1, 1) = cos_phi * cos_theta * cos_psi - sin_phi * sin_psi
                R(1, 2) = -cos_psi * sin_phi - cos_phi * cos_theta * sin_psi
                R(2, 0) = sin_phi * sin_theta
                R(2, 1) = cos_phi * sin_psi + cos_theta * cos_psi * sin_phi
                R(2, 2) = cos_phi * cos_psi - cos_theta * sin_phi * sin_psi
            Case "YXY"
                R(0, 0) = cos_phi * cos_psi - cos_theta * sin_phi * sin_psi
                R(0, 1) = sin_phi * sin_theta
                R(0, 2) = cos_phi * sin_psi + cos_theta * cos_psi * sin_phi
                R(1, 0) = sin_theta * sin_psi
                R(1, 1) = cos_theta
                R(1, 2) = -cos_psi * sin_theta
                R(2, 0) = -cos_psi * sin_phi - cos_phi * cos_theta * sin_psi
                R(2, 1) = cos_phi * sin_theta
                R(2, 2) = cos_phi * cos_theta * cos_psi - sin_phi * sin_psi
            Case "ZYZ"
                R(0, 0) = cos_phi * cos_theta * cos_psi - sin_phi * sin_psi
                R(0, 1) = -cos_psi * sin_phi - cos_phi * cos_theta * sin_psi
                R(0, 2) = cos_phi * sin_theta
                R(1, 0) = cos_phi * sin_psi + cos_theta * cos_psi * sin_phi
                R(1, 1) = cos_phi * cos_psi - cos_theta * sin_phi * sin_psi
                R(1, 2) = sin_phi * sin_theta
                R(2, 0) = -cos_psi * sin_theta
                R(2, 1) = sin_theta * sin_psi
                R(2, 2) = cos_theta
            ' In the Tait-Bryan orders, ±sin theta stands alone in one off-diagonal entry, e.g.
            ' R(0,2) = sin theta for "XYZ".
            Case "XYZ"
                R(0, 0) = cos_theta * cos_psi
                R(0, 1) = -cos_theta * sin_psi
                R(0, 2) = sin_theta
                R(1, 0) = cos_phi * sin_psi + cos_psi * sin_phi * sin_theta
                R(1, 1) = cos_phi * cos_psi - sin_phi * sin_theta * sin_psi
                R(1, 2) = -cos_theta * sin_phi
                R(2, 0) = sin_phi * sin_psi - cos_phi * cos_psi * sin_theta
                R(2, 1) = cos_psi * sin_phi + cos_phi * sin_theta * sin_psi
                R(2, 2) = cos_phi * cos_theta
            Case "YZX"
                R(0, 0) = cos_phi * cos_theta
                R(0, 1) = sin_phi * sin_psi - cos_phi * cos_psi * sin_theta
                R(0, 2) = cos_psi * sin_phi + cos_phi * sin_theta * sin_psi
                R(1, 0) = sin_theta
                R(1, 1) = cos_theta * cos_psi
                R(1, 2) = -cos_theta * sin_psi
                R(2, 0) = -cos_theta * sin_phi
                R(2, 1) = cos_phi * sin_psi + cos_psi * sin_phi * sin_theta
                R(2, 2) = cos_phi * cos_psi - sin_phi * sin_theta * sin_psi
            Case "ZXY"
                R(0, 0) = cos_phi * cos_psi - sin_phi * sin_theta * sin_psi
                R(0, 1) = -cos_theta * sin_phi
                R(0, 2) = cos_phi * sin_psi + cos_psi * sin_phi * sin_theta
                R(1, 0) = cos_psi * sin_phi + cos_phi * sin_theta * sin_psi
                R(1, 1) = cos_phi * cos_theta
                R(1, 2) = sin_phi * sin_psi - cos_phi * cos_psi * sin_theta
                R(2, 0) = -cos_theta * sin_psi
                R(2, 1) = sin_theta
                R(2, 2) = cos_theta * cos_psi
            Case "XZY"
                R(0, 0) = cos_theta * cos_psi
                R(0, 1) = -sin_theta
                R(0, 2) = cos_theta * sin_psi
                R(1, 0) = sin_phi * sin_psi + cos_phi * cos_psi * sin_theta
                R(1, 1) = cos_phi * cos_theta
                R(1, 2) = cos_phi * sin_theta * sin_psi - cos_psi * sin_phi
                R(2, 0) = cos_psi * sin_phi * sin_theta - cos_phi * sin_psi
                R(2, 1) = cos_theta * sin_phi
                R(2, 2) = cos_phi * cos_psi + sin_phi * sin_theta * sin_psi
            Case "YXZ"
                R(0, 0) = cos_phi * cos_psi + sin_phi * sin_theta * sin_psi
                R(0, 1) = cos_psi * sin_phi * sin_theta - cos_phi * sin_psi
                R(0, 2) = cos_theta * sin_phi
                R(1, 0) = cos_theta * sin_psi
                R(1, 1) = cos_theta * cos_psi
                R(1, 2) = -sin_theta
                R(2, 0) = cos_phi * sin_theta * sin_psi - cos_psi * sin_phi
                R(2, 1) = cos_phi * cos_psi * sin_theta + sin_phi * sin_psi
                R(2, 2) = cos_phi * cos_theta
            Case "ZYX"
                R(0, 0) = cos_phi * cos_theta
                R(0, 1) = cos_phi * sin_theta * sin_psi - cos_psi * sin_phi
                R(0, 2) = sin_phi * sin_psi + cos_phi * cos_psi * sin_theta
                R(1, 0) = cos_theta * sin_phi
                R(1, 1) = cos_phi * cos_psi + sin_phi * sin_theta * sin_psi
                R(1, 2) = cos_psi * sin_phi * sin_theta - cos_phi * sin_psi
                R(2, 0) = -sin_theta
                R(2, 1) = cos_theta * sin_psi
                R(2, 2) = cos_theta * cos_psi
        End Select
        Return R
    End Function

    ''' <summary>
    ''' Runs a round trip for the six proper Euler orders. Each one extracts degrees from a fixed
    ''' matrix, rebuilds the matrix with RotationMatrix_from_EulerAngles_Sng, and passes rebuilt and
    ''' original to MatrixDIF_Sng. The Tait-Bryan orders are only extracted into phi, theta and psi,
    ''' with no rebuild.
    ''' </summary>
    Private Sub TEST_EulerAngles_from_RotationMatrix()
        Dim angles(2) As Single
        Dim angles_ref(2) As Single
        Dim R_test1(2, 2) As Single
        Dim R_test2(2, 2) As Single
        Dim R_test3(2, 2) As Single
        Dim R_test4(2, 2) As Single
        Dim R_test5(2, 2) As Single
        R_test1 = {{0.707107, 0.612372, -0.353553}, {0.353553, 0.126826, 0.926777}, {0.612372, -0.78033, -0.126827}}
        ' R_test2 has R(0,0) = -1, so "XYX" and "XZX" take the gimbal-lock branch.
        R_test2 = {{-1, 0, 0}, {0, 0.965926, 0.258819}, {0, 0.258819, -0.965926}}
        R_test3 = {{0.353553, 0.612372, -0.707107}, {-0.573223, 0.739199, 0.353553}, {0.739199, 0.28033, 0.612372}}
        ' R_test4 has R(0,2) = -1, which sends "XYZ" into the locked Tait-Bryan branch.
        R_test4 = {{0, 0, -1}, {-0.258819, 0.965926, 0}, {0.965926, 0.258819, 0}}

        angles = EulerAngles_from_RotationMatrix_Sng("XYX", R_test1, "DEG")
        Dim phi = angles(0)
        Dim theta = angles(1)
        Dim psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("XYX", angles, "DEG"), R_test1)

        angles = EulerAngles_from_RotationMatrix_Sng("YZY", R_test1, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("YZY", angles, "DEG"), R_test1)

        angles = EulerAngles_from_RotationMatrix_Sng("ZXZ", R_test1, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("ZXZ", angles, "DEG"), R_test1)

        angles = EulerAngles_from_RotationMatrix_Sng("XZX", R_test1, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("XZX", angles, "DEG"), R_test1)

        angles = EulerAngles_from_RotationMatrix_Sng("YXY", R_test1, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("YXY", angles, "DEG"), R_test1)

        angles = EulerAngles_from_RotationMatrix_Sng("ZYZ", R_test1, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("ZYZ", angles, "DEG"), R_test1)

        angles = EulerAngles_from_RotationMatrix_Sng("XYX", R_test2, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("XYX", angles, "DEG"), R_test2)

        angles = EulerAngles_from_RotationMatrix_Sng("YZY", R_test2, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("YZY", angles, "DEG"), R_test2)

        angles = EulerAngles_from_RotationMatrix_Sng("ZXZ", R_test2, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("ZXZ", angles, "DEG"), R_test2)

        angles = EulerAngles_from_RotationMatrix_Sng("XZX", R_test2, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("XZX", angles, "DEG"), R_test2)

        angles = EulerAngles_from_RotationMatrix_Sng("YXY", R_test2, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("YXY", angles, "DEG"), R_test2)

        angles = EulerAngles_from_RotationMatrix_Sng("ZYZ", R_test2, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        MatrixDIF_Sng(RotationMatrix_from_EulerAngles_Sng("ZYZ", angles, "DEG"), R_test2)

        ' From here the Tait-Bryan orders on R_test3 and R_test4 are extracted only; no matrix is
        ' rebuilt or compared.
        angles = EulerAngles_from_RotationMatrix_Sng("XYZ", R_test3, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("YZX", R_test3, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("ZXY", R_test3, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("XZY", R_test3, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("YXZ", R_test3, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("ZYX", R_test3, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("XYZ", R_test4, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("YZX", R_test4, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("ZXY", R_test4, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("XZY", R_test4, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("YXZ", R_test4, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
        angles = EulerAngles_from_RotationMatrix_Sng("ZYX", R_test4, "DEG")
        phi = angles(0)
        theta = angles(1)
        psi = angles(2)
    End Sub

#End Region 'EULER ANGLES

    ''' <summary>
    ''' Uses the same Rodrigues layout as AxisAngle_to_RotMat, in Single, and returns a 3×3 Single
    ''' matrix typed as Array. The axis is used as given, without normalizing. angle is multiplied
    ''' by rad before Cos and Sin, so its expected unit depends on rad.
    ''' </summary>
    Public Function Mat_Axe_Angle(ux As Single, uy As Single, uz As Single, angle As Single) As Array
        Dim mat(2, 2) As Single
        Dim cos_a As Single = CSng(Math.Cos(angle * rad))
        Dim sin_a As Single = CSng(Math.Sin(angle * rad))
        ' Each diagonal entry is u_i² + (1 - u_i²)·cos a. Each off-diagonal entry pairs (1 - cos
        ' a)·u_i·u_j with ± sin a times the third component, with the same signs as g in
        ' AxisAngle_to_RotMat.
        mat(0, 0) = ux * ux + (1 - ux * ux) * cos_a
        mat(0, 1) = ux * uy * (1 - cos_a) - uz * sin_a
        mat(0, 2) = ux * uz * (1 - cos_a) + uy * sin_a
        mat(1, 0) = ux * uy * (1 - cos_a) + uz * sin_a
        mat(1, 1) = uy * uy + (1 - uy * uy) * cos_a
        mat(1, 2) = uy * uz * (1 - cos_a) - ux * sin_a
        mat(2, 0) = ux * uz * (1 - cos_a) - uy * sin_a
        mat(2, 1) = uy * uz * (1 - cos_a) + ux * sin_a
        mat(2, 2) = uz * uz + (1 - uz * uz) * cos_a
        Return mat
    End Function

End Module

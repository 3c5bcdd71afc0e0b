Imports System.Math


Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the unit normal of plane (ph pk pl) in Cartesian axes, chosen by SystemCrist.
    ''' Conv_Hexa selects the axis setting for the hexagonal and trigonal cases.
    ''' </summary>
    Function calculnormal2ondes(ph As Single, pk As Single, pl As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur
        Dim u, v, w, somme As Single
        Dim alpha, beta, gamma As Single
        Dim a, b, c As Single
        Dim A_h, A_k, A_l As Single
        ' Lattice angles are stored in degrees and converted to radians for the trigonometric
        ' calls.
        alpha = Lo_Phase.latt_al * Math.PI / 180
        beta = Lo_Phase.latt_be * Math.PI / 180
        gamma = Lo_Phase.latt_ga * Math.PI / 180
        a = Lo_Phase.latt_a
        b = Lo_Phase.Latt_b
        c = Lo_Phase.latt_c
        Select Case Lo_Phase.SystemCrist
            Case "Cubic"
                u = ph
                v = pk
                w = pl
            Case "Hexagonal"
                A_h = ph
                A_k = pk
                A_l = pl
                If Conv_Hexa = 1 Then
                    ' Example after normalising: (1 0 0) gives (1, 0, 0), and (0 1 0) gives (-0.5,
                    ' 0.866, 0).
                    u = A_h - A_k / 2
                    v = ((A_k) * Math.Sqrt(3)) / 2
                    w = A_l * c / a
                Else
                    ' Example: (1 0 0) gives (0.866, -0.5, 0) after normalising.
                    u = (A_h * Math.Sqrt(3)) / 2
                    v = A_k - A_h / 2
                    w = A_l * c / a
                End If
            Case "Trigonal"
                ' Motif "R" uses the same general-cell computation as Triclinic. Any other motif
                ' uses hexagonal axes.
                If Lo_Phase.Motif = "R" Then
                    Dim alpha_star As Single
                    Dim beta_star As Single
                    Dim gamma_star As Single

                    Dim p_star As Single
                    Dim q_star As Single
                    Dim r_star As Single

                    ' Reciprocal cell angles from the direct ones. Acos returns NaN for a ratio
                    ' outside [-1, 1]. With all angles at 90° each ratio is 0, so each starred
                    ' angle is 90° and p_star = 1/a, q_star = 1/b, r_star = 1/c.
                    alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                    beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                    gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                    p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                    q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                    r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                    u = ph * p_star
                    v = pk * q_star
                    w = pl * r_star

                Else
                    A_h = ph
                    A_k = pk
                    A_l = pl
                    If Conv_Hexa = 1 Then
                        u = A_k
                        v = (2 * A_h + A_k) / Sqrt(3)
                        w = A_l * a / c
                    Else
                        u = (A_h + 2 * A_k) / Sqrt(3)
                        v = A_h
                        w = A_l * a / c
                    End If
                End If
            Case "Tetragonal"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Orthorhombic"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Monoclinic"
                A_h = ph
                A_k = pk
                A_l = pl
                u = A_h / a / Math.Sin(beta)
                v = A_k / c / Math.Sin(beta)
                w = A_l / b
            Case "Triclinic"
                Dim alpha_star As Single
                Dim beta_star As Single
                Dim gamma_star As Single

                Dim p_star As Single
                Dim q_star As Single
                Dim r_star As Single
                ' Same reciprocal-angle computation as the rhombohedral Trigonal case.
                alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                u = ph * p_star
                v = pk * q_star
                w = pl * r_star

            Case Else
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "A T E X - Info")
        End Select

        somme = Math.Sqrt(u * u + v * v + w * w)
        ' A zero vector comes back as the X axis (1, 0, 0). This covers (0 0 0), and also an
        ' unsupported system, where u, v and w stay at 0 after the message box.
        If somme = 0 Then
            calculnormal2ondes.X = 1
            calculnormal2ondes.Y = 0
            calculnormal2ondes.Z = 0
        Else
            calculnormal2ondes.X = u / somme
            calculnormal2ondes.Y = v / somme
            calculnormal2ondes.Z = w / somme
        End If
    End Function
    Private Sub btn_load_spots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_load_spots.Click
        load_spots()
    End Sub
    Private Sub load_spots()
        Using ofd As New OpenFileDialog()
            ofd.Title = "Ouvrir une image"
            ofd.Filter = "Images (*.png;*.jpg;*.jpeg;*.bmp;*.gif)|*.png;*.jpg;*.jpeg;*.bmp;*.gif|Tous les fichiers (*.*)|*.*"
            ofd.Multiselect = False
            ofd.RestoreDirectory = True

            If ofd.ShowDialog() = DialogResult.OK Then
                Try
                    ' The "*.*" filter lets any file be picked. If it is not a readable image, the
                    ' exception skips every step below, so the previous image and control states
                    ' are kept and no message is shown.
                    image_spots = Image.FromFile(ofd.FileName)
                    ' Zoom scales the image to fit the box while keeping its aspect ratio.
                    PB_Diff_Diag.BackgroundImageLayout = ImageLayout.Zoom

                    ' Set this only after image_spots is assigned. If the box was unchecked, this
                    ' raises CheckedChanged, which then finds an image and redraws instead of
                    ' reopening the dialog through load_spots.
                    CB_show_spots_image.Checked = True
                    ' Needed when the box was already checked, because then no CheckedChanged
                    ' event fires and nothing else redraws.
                    redraw_all()
                    btn_load_spots.BackColor = Color.GreenYellow
                    ' Spot finding is enabled only once an image has loaded.
                    btn_findspots.Enabled = True
                Catch ex As Exception
                End Try
            End If
        End Using
    End Sub
    Private Sub CB_show_spots_image_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_show_spots_image.CheckedChanged
        If CB_show_spots_image.Checked Then
            If Not image_spots Is Nothing Then
                redraw_all()
            Else
                ' Checking the box with no image loaded opens the file dialog. Cancelling it
                ' leaves the box checked with image_spots still Nothing.
                load_spots()
            End If
        Else
            redraw_all()
        End If
    End Sub


    ''' <summary>
    ''' Converts direction [u v w] to a unit Cartesian vector by scaling each index with the
    ''' matching lattice parameters.
    ''' </summary>
    Public Function DirectionToCartesian(ByVal u As Single, ByVal v As Single, ByVal w As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur

        Dim CartesianU, CartesianV, CartesianW As Double
        Dim Norme As Single


        Dim latticeVectorA = Lo_Phase.latt_a
        Dim latticeVectorB = Lo_Phase.Latt_b
        Dim latticeVectorC = Lo_Phase.latt_c

        Dim latticeCellAngleA = Lo_Phase.latt_al * PI / 180
        Dim latticeCellAngleB = Lo_Phase.latt_be * PI / 180
        Dim latticeCellAngleG = Lo_Phase.latt_ga * PI / 180

        Select Case Lo_Phase.SystemCrist
            Case "Cubic"
                CartesianU = latticeVectorA * u
                CartesianV = latticeVectorA * v
                CartesianW = latticeVectorA * w

            Case "Tetragonal"
                CartesianU = latticeVectorA * u
                CartesianV = latticeVectorA * v
                CartesianW = latticeVectorC * w

            Case "Orthorhombic"
                CartesianU = latticeVectorA * u
                CartesianV = latticeVectorB * v
                CartesianW = latticeVectorC * w

            Case "Hexagonal"

                ' Conv_Hexa = 1 puts a along X. Any other value swaps the X and Y components.
                ' Example: [0 1 0] gives (a/2, 0.866·a, 0), which normalises to (0.5, 0.866, 0).
                If Conv_Hexa = 1 Then
                    CartesianU = latticeVectorA * (u + v / 2)
                    CartesianV = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianW = latticeVectorC * w
                Else
                    CartesianU = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianV = latticeVectorA * (u + v / 2)
                    CartesianW = latticeVectorC * w
                End If

            Case "Trigonal"

                If Conv_Hexa = 1 Then
                    CartesianU = latticeVectorA * (u + v / 2)
                    CartesianV = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianW = latticeVectorC * w
                Else
                    CartesianU = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianV = latticeVectorA * (u + v / 2)
                    CartesianW = latticeVectorC * w

                End If
            Case "Monoclinic"
                ' a lies along X, b along Y, and c in the XZ plane at beta from a. With beta = 90°
                ' this reduces to the Orthorhombic case.
                CartesianU = latticeVectorA * u + latticeVectorC * w * Math.Cos(latticeCellAngleB)
                CartesianV = latticeVectorB * v
                CartesianW = latticeVectorC * w * Math.Sin(latticeCellAngleB)

            Case "Triclinic"
                ' a lies along X and b lies in the XY plane at gamma from a. c takes the remaining
                ' direction fixed by alpha and beta.
                Dim ca = latticeCellAngleA, cb = latticeCellAngleB, cg = latticeCellAngleG
                Dim latA = latticeVectorA, latB = latticeVectorB, latC = latticeVectorC

                Dim cos_alpha = Cos(ca), cos_beta = Cos(cb), cos_gamma = Cos(cg)
                Dim sin_alpha = Sin(ca), sin_beta = Sin(cb), sin_gamma = Sin(cg)

                ' Calcul des composantes cartésiennes
                CartesianU = latA * u + latB * cos_gamma * v + latC * cos_beta * w
                CartesianV = latB * sin_gamma * v + latC * (cos_alpha - cos_beta * cos_gamma) / sin_gamma * w
                ' The square root is the cell volume divided by abc. It is 1 when all angles are
                ' 90°, and it becomes NaN if the three angles cannot form a cell.
                CartesianW = latC * Sqrt(1 - cos_alpha ^ 2 - cos_beta ^ 2 - cos_gamma ^ 2 + 2 * cos_alpha * cos_beta * cos_gamma) / sin_gamma * w
        End Select

        ' There is no zero guard here. [0 0 0], or a system not listed above, leaves all
        ' components at 0, so the division is 0 by 0 and the components come back as NaN.
        Norme = Math.Sqrt(CartesianU * CartesianU + CartesianV * CartesianV + CartesianW * CartesianW)
        CartesianU /= Norme
        CartesianV /= Norme
        CartesianW /= Norme
        Return New vecteur With {.X = CartesianU, .Y = CartesianV, .Z = CartesianW}
    End Function

    ''' <summary>
    ''' Converts plane (h k l) to a unit Cartesian normal through reciprocal-lattice components.
    ''' Unknown systems throw.
    ''' </summary>
    Public Function PlaneNormalToCartesian(ByVal h As Single, ByVal k As Single, ByVal l As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur

        Dim KxC, KyC, KzC As Double
        Dim Norme As Single

        Dim latticeVectorA = Lo_Phase.latt_a
        Dim latticeVectorB = Lo_Phase.Latt_b
        Dim latticeVectorC = Lo_Phase.latt_c

        Dim latticeCellAngleA = Lo_Phase.latt_al * PI / 180
        Dim latticeCellAngleB = Lo_Phase.latt_be * PI / 180
        Dim latticeCellAngleG = Lo_Phase.latt_ga * PI / 180

        Select Case Lo_Phase.SystemCrist
            Case "Cubic"
                KxC = h / latticeVectorA
                KyC = k / latticeVectorA
                KzC = l / latticeVectorA

            Case "Tetragonal"
                KxC = h / latticeVectorA
                KyC = k / latticeVectorA
                KzC = l / latticeVectorC

            Case "Orthorhombic"

                KxC = h / latticeVectorA
                KyC = k / latticeVectorB
                KzC = l / latticeVectorC

            Case "Hexagonal"
                ' Conv_Hexa = 1 example: (1 0 0) gives (1/a, 0, 0), which normalises to (1, 0, 0).
                ' (0 1 0) gives (1/(2a), 0.866/a, 0), which normalises to (0.5, 0.866, 0). Any
                ' other Conv_Hexa value swaps X and Y.
                If Conv_Hexa = 1 Then
                    KxC = (2 * h + k) / (2 * latticeVectorA)
                    KyC = Sqrt(3) * k / (2 * latticeVectorA)
                    KzC = l / latticeVectorC

                Else
                    KxC = (Sqrt(3) * k / (2 * latticeVectorA))
                    KyC = ((2 * h + k) / (2 * latticeVectorA))
                    KzC = l / latticeVectorC

                End If
            Case "Trigonal"


                If Conv_Hexa = 1 Then
                    KxC = ((2 * h + k) / (2 * latticeVectorA))
                    KyC = ((Sqrt(3) * k / (2 * latticeVectorA)))
                    KzC = l / latticeVectorC
                Else
                    KxC = (Sqrt(3) * k / (2 * latticeVectorA))
                    KyC = ((2 * h + k) / (2 * latticeVectorA))
                    KzC = l / latticeVectorC

                End If
            Case "Monoclinic"
                ' With beta = 90° the sine is 1 and the cosine is 0. The result then reduces to
                ' (h/a, k/b, l/c), as in the Orthorhombic case.
                Dim denom_m = Sin(latticeCellAngleB)
                Dim cosBeta_m = Cos(latticeCellAngleB)
                Dim V_m = latticeVectorA * latticeVectorB * latticeVectorC * denom_m
                Dim a_star_x = latticeVectorB * latticeVectorC * denom_m / V_m
                Dim b_star_x = latticeVectorA * latticeVectorC / V_m
                Dim c_star_x = latticeVectorA * latticeVectorB * denom_m / V_m

                KxC = a_star_x * h - c_star_x * l * cosBeta_m
                KyC = b_star_x * k
                KzC = c_star_x * l * denom_m
            Case "Triclinic"
                Dim ca_t = latticeCellAngleA, cb_t = latticeCellAngleB, cg_t = latticeCellAngleG
                Dim CA = latticeVectorA, cb = latticeVectorB, cc = latticeVectorC

                Dim cos_alpha = Cos(ca_t), cos_beta = Cos(cb_t), cos_gamma = Cos(cg_t)
                Dim sin_alpha = Sin(ca_t), sin_beta = Sin(cb_t), sin_gamma = Sin(cg_t)

                ' V_t is the cell volume. With all angles at 90° it equals a·b·c.
                Dim V_t = CA * cb * cc * Sqrt(1 - cos_alpha ^ 2 - cos_beta ^ 2 - cos_gamma ^ 2 + 2 * cos_alpha * cos_beta * cos_gamma)

                Dim a_star_y = cb * cc * sin_alpha / V_t
                Dim b_star_y = CA * cc * sin_beta / V_t
                Dim c_star_y = CA * cb * sin_gamma / V_t

                KxC = a_star_y * h + b_star_y * k * cos_gamma + c_star_y * l * cos_beta
                KyC = b_star_y * k * sin_gamma + c_star_y * l * (cos_alpha - cos_beta * cos_gamma) / sin_gamma
                KzC = c_star_y * l * Sqrt(1 - cos_alpha ^ 2 - cos_beta ^ 2 - cos_gamma ^ 2 + 2 * cos_alpha * cos_beta * cos_gamma) / sin_gamma

            Case Else
                ' An unknown system throws here, where calculnormal2ondes shows a message and
                ' returns (1, 0, 0).
                Throw New ArgumentException($"Système cristallin inconnu : {Lo_Phase.SystemCrist}")
        End Select

        Norme = Math.Sqrt(KxC * KxC + KyC * KyC + KzC * KzC)
        KxC /= Norme
        KyC /= Norme
        KzC /= Norme

        Return New vecteur With {.X = KxC, .Y = KyC, .Z = KzC}
    End Function


    ''' <summary>
    ''' Differs from calculnormal2ondes only in the Hexagonal case. Changes to any other case must
    ''' be repeated in both functions.
    ''' </summary>
    Function calculnormal2ondes_ortho(ph As Single, pk As Single, pl As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur
        Dim u, v, w, somme As Single
        Dim alpha, beta, gamma As Single
        Dim a, b, c As Single
        Dim A_h, A_k, A_l As Single
        alpha = Lo_Phase.latt_al * Math.PI / 180
        beta = Lo_Phase.latt_be * Math.PI / 180
        gamma = Lo_Phase.latt_ga * Math.PI / 180
        a = Lo_Phase.latt_a
        b = Lo_Phase.Latt_b
        c = Lo_Phase.latt_c
        Select Case Lo_Phase.SystemCrist
            Case "Cubic"
                u = ph
                v = pk
                w = pl
            Case "Hexagonal"
                A_h = ph
                A_k = pk
                A_l = pl
                If Conv_Hexa = 1 Then
                    u = (A_k + 2 * A_h) / Sqrt(3)
                    v = A_k
                    w = A_l * a / c
                Else
                    u = A_h
                    v = (2 * A_k + A_h) / Sqrt(3)
                    w = A_l * a / c
                End If
            Case "Trigonal"
                If Lo_Phase.Motif = "R" Then
                    Dim alpha_star As Single
                    Dim beta_star As Single
                    Dim gamma_star As Single

                    Dim p_star As Single
                    Dim q_star As Single
                    Dim r_star As Single

                    alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                    beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                    gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                    p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                    q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                    r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                    u = ph * p_star
                    v = pk * q_star
                    w = pl * r_star

                Else
                    A_h = ph
                    A_k = pk
                    A_l = pl
                    If Conv_Hexa = 1 Then
                        u = A_k
                        v = (2 * A_h + A_k) / Sqrt(3)
                        w = A_l * a / c
                    Else
                        u = (A_h + 2 * A_k) / Sqrt(3)
                        v = A_h
                        w = A_l * a / c
                    End If
                End If
            Case "Tetragonal"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Orthorhombic"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Monoclinic"
                A_h = ph
                A_k = pk
                A_l = pl
                u = A_h / a / Math.Sin(beta)
                v = A_k / c / Math.Sin(beta)
                w = A_l / b

            Case "Triclinic"
                Dim alpha_star As Single
                Dim beta_star As Single
                Dim gamma_star As Single

                Dim p_star As Single
                Dim q_star As Single
                Dim r_star As Single
                alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                u = ph * p_star
                v = pk * q_star
                w = pl * r_star

            Case Else
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "A T E X - Info")
        End Select

        somme = Math.Sqrt(u * u + v * v + w * w)
        If somme = 0 Then
            calculnormal2ondes_ortho.X = 1
            calculnormal2ondes_ortho.Y = 0
            calculnormal2ondes_ortho.Z = 0
        Else
            calculnormal2ondes_ortho.X = u / somme
            calculnormal2ondes_ortho.Y = v / somme
            calculnormal2ondes_ortho.Z = w / somme
        End If
    End Function

End Class

' Renders pole figures of the current crystal phase into a PictureBox: draw_PF projects every
' symmetry-equivalent direction of a given (h k l) under one Euler orientation onto a
' stereographic or equal-area disc, and can overlay a second orientation. The orientation passes
' through EULER, a fixed π/2 frame change and mat_rot_frame, and then each operator row of
' la_phase_courante.LesMatSyms(0) yields one pole whose spherical angles become a dot position.
' Form controls such as projection type, axis convention, lattice display and second-orientation
' options are read while drawing. The phase held in ModulepublicDeclarations is shared state that
' must be set before any call. Drawing goes to an off-screen bitmap that replaces the PictureBox
' image only at the end, and redraw_FDP_axes refreshes the axes of three pole-figure boxes from
' their own h, k, l inputs.
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the three Euler angles in degrees, in the order passed on to EULER, the Miller indices
    ''' of the plane and the target PictureBox; the crystal data come from
    ''' ModulepublicDeclarations.la_phase_courante.
    ''' </summary>
    Public Sub draw_PF(ByVal lf1 As Single, ByVal lf0 As Single, ByVal lf2 As Single, ByVal lp As Structure_Phase, ByVal le_h As Integer, ByVal le_k As Integer, ByVal le_l As Integer, ByVal la_PicBox As PictureBox)
        Dim lr_bas As Single
        Dim lr_haut As Single
        Dim lr_gauche As Single
        Dim lr_droit As Single
        Dim lr_position As Single
        Dim lr_sommet As Single
        Dim lr_rond As Rectangle
        Dim EC_point_de_vue As Single
        ' When the current phase has Spatial_Grp 0 the method returns at once and creates no
        ' bitmap, so the PictureBox keeps whatever image it already shows.
        If ModulepublicDeclarations.la_phase_courante.Spatial_Grp = 0 Then Exit Sub
        la_PicBox.Refresh()
        ' From here on lf1, lf0 and lf2 are radians; the hexagonal shift further down adds π/3 in
        ' the same unit.
        lf1 = lf1 * Math.PI / 180
        lf0 = lf0 * Math.PI / 180
        lf2 = lf2 * Math.PI / 180
        Dim LA_bmp As Bitmap
        ' Everything is painted onto this ARGB bitmap of the box's size and only swapped into the
        ' PictureBox at the end, so a half-drawn figure is never shown.
        LA_bmp = New Bitmap(la_PicBox.Width, la_PicBox.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim g_fig As Graphics = Graphics.FromImage(LA_bmp)
        Dim li_taille_point As Integer
        Dim la_pen_axes As Pen
        Dim lr_centre_X As Single
        Dim lr_centre_Y As Single
        Dim lr_h As Single
        Dim lr_k As Single
        Dim lr_l As Single
        Dim lr_theta As Single  '//coordonnees spherique
        Dim lr_phi As Single    '//coordonnes spherique
        Dim lr_kx As Single
        Dim lr_ky As Single
        Dim lr_kz As Single
        Dim lr_norm As Single
        Dim lr_gama As Single
        Dim la_dessin As SolidBrush
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer


        'draw le pole figures
        If CB_show_lattice.Checked = True Then
            ' When lattice display is on, a GreenYellow unit cell is drawn before any pole, so the
            ' pole dots paint over it.
            Dim la_rotEuler_to_Che_1(2, 2) As Single
            Dim la_rot_init(2, 2) As Single
            Dim la_rot_draw(2, 2) As Single
            Dim lr_rot_axis_x As Single
            Dim lr_rot_axis_y As Single
            Dim lr_rot_axis_z As Single
            Dim lr_rot_angle_rad_train As Single

            la_rotEuler_to_Che_1 = EULER(lf1, lf0, lf2)

            lr_rot_axis_x = 1
            lr_rot_axis_y = 0
            lr_rot_axis_z = 0
            lr_rot_angle_rad_train = 0 * rad
            la_rot_init = ROTW(lr_rot_axis_x, lr_rot_axis_y, lr_rot_axis_z, lr_rot_angle_rad_train)
            ' la_rot_draw(i, j) sums la_rot_init(i, k) times la_rotEuler_to_Che_1(j, k), which is
            ' the first matrix times the transpose of the Euler matrix, because the second factor
            ' is indexed (j, k).
            For i = 0 To 2
                For j = 0 To 2
                    la_rot_draw(i, j) = 0
                    For k = 0 To 2
                        la_rot_draw(i, j) = la_rot_draw(i, j) + la_rot_init(i, k) * la_rotEuler_to_Che_1(j, k)
                    Next
                Next
            Next

            MatToEul(la_rot_draw)
            ' drawunitcell_local_info receives the angles as they are at this point, before the
            ' hexagonal π/3 shift further down alters lf2.
            drawunitcell_local_info(-1, -1, lf1, lf0, lf2, g_fig, la_PicBox.Width / 4, la_PicBox.Width / 2, la_PicBox.Width / 2, 64, Color.GreenYellow)
        End If


        ' Lays out the projection disc: a 10 px margin, diameter lr_bas, radius lr_haut and centre
        ' (lr_droit, lr_position), right-aligned in the box. For a 300×200 box, lr_bas = 180,
        ' lr_haut = 90, lr_droit = 300 − 90 − 10 = 200 and lr_position = 100, so the disc spans x
        ' 110–290 and y 10–190.
        EC_point_de_vue = 10
        lr_bas = la_PicBox.Height - 2 * EC_point_de_vue
        lr_haut = lr_bas / 2
        lr_droit = la_PicBox.Width - lr_haut - EC_point_de_vue
        lr_position = la_PicBox.Height / 2

        ' lr_rond first describes the square bounding the disc; inside the pole loops it is reused
        ' as each dot's square.
        lr_gauche = lr_droit - lr_haut
        lr_sommet = lr_position - lr_haut
        lr_rond.X = lr_gauche
        lr_rond.Y = lr_sommet
        lr_rond.Height = lr_bas
        lr_rond.Width = lr_bas

        ' Semi-transparent GhostWhite pen, alpha 96 out of 255, width 1.
        la_pen_axes = New Pen(Color.FromArgb(96, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), 1)


        ', draw figure
        lr_h = le_h
        lr_k = le_k
        lr_l = le_l

        ' Normalises (h k l) to unit length before calculnormal; an all-zero triple gives 0/0,
        ' which in Single arithmetic is NaN, and that NaN is carried into calculnormal.
        lr_norm = Math.Sqrt(lr_h * lr_h + lr_k * lr_k + lr_l * lr_l)
        lr_h = lr_h / lr_norm
        lr_k = lr_k / lr_norm
        lr_l = lr_l / lr_norm


        ' Each dot is the circle inscribed in a 7 px square and is centred by subtracting half
        ' this size from its position.
        li_taille_point = 7
        Dim la_Rot_With_User(2, 2) As Single
        Dim la_equiv(2, 2) As Single
        Dim la_rotEuler_to_Che(2, 2) As Single
        Dim la_rot_norm(2, 2) As Single


        Dim long_a As Single
        Dim long_b As Single
        Dim long_c As Single
        Dim alpha As Single
        Dim beta As Single
        Dim gamma As Single
        Dim choix_uvw As Integer
        Dim leVecteur As vecteur


        ' long_a, long_b and long_c hold the lattice lengths only until the pole loop, which
        ' reuses them for the rotated pole components.
        long_a = ModulepublicDeclarations.la_phase_courante.latt_a
        long_b = ModulepublicDeclarations.la_phase_courante.Latt_b
        long_c = ModulepublicDeclarations.la_phase_courante.latt_c
        alpha = ModulepublicDeclarations.la_phase_courante.latt_al * Math.PI / 180
        beta = ModulepublicDeclarations.la_phase_courante.latt_be * Math.PI / 180
        gamma = ModulepublicDeclarations.la_phase_courante.latt_ga * Math.PI / 180


        ' choix_uvw selects the convention passed to calculnormal: 1 by default and 2 when
        ' RB_x_in_a is checked. The same choice is repeated for the rotation axis and the user
        ' orientation below.
        choix_uvw = 1
        If RB_x_in_a.Checked Then choix_uvw = 2

        ' The returned X, Y and Z replace the normalised indices; from here lr_h, lr_k and lr_l
        ' are the direction that every symmetry operator is applied to.
        leVecteur = calculnormal(lr_h, lr_k, lr_l, ModulepublicDeclarations.la_phase_courante, choix_uvw)
        lr_h = leVecteur.X
        lr_k = leVecteur.Y
        lr_l = leVecteur.Z
        ' With a hexagonal system and RB_y_in_a checked, phi2 is turned by π/3 (60°) before the
        ' orientation matrix is built; the test is an exact string match on SystemCrist.
        If RB_y_in_a.Checked And ModulepublicDeclarations.la_phase_courante.SystemCrist = "Hexagonal" Then
            lf2 = lf2 + (60 / 180 * Math.PI)
        End If

        Dim lc_rot_GLOB_echant_long1(2, 2) As Single

        ' Orientation matrix G of the first grain, built from the three radian angles, including
        ' any hexagonal shift.
        lc_rot_GLOB_echant_long1 = EULER(lf1, lf0, lf2)

        Dim lc_rot_GLOB_long1_long2(2, 2) As Single
        Dim lc_rot_long1_long2_1D(8) As Single
        Dim lc_rot_GLOB_NORMALISE_aff As Array
        Dim lc_rot_long2_echant_long1(,) As Single
        Dim lc_rot_GLOB_long2_aff As Array


        ' F is a fixed matrix from EULER1D(π/2, 0, 0), cleaned by clean_mat_rot with a 1e-6
        ' tolerance and brought to 3×3 form by mat1D_to_mat2D. Reading matmul as a product and
        ' mattrans as a transpose, the lines down to the assignment of la_Rot_With_User build
        ' Rlatᵀ·Fᵀ·G·F·Rlat, where Rlat comes from mat_rot_frame.
        lc_rot_GLOB_long1_long2 = mat1D_to_mat2D(clean_mat_rot(EULER1D(Math.PI / 2, 0, 0), 0.000001))
        lc_rot_GLOB_NORMALISE_aff = matmul(lc_rot_GLOB_echant_long1, lc_rot_GLOB_long1_long2, 2)

        lc_rot_long2_echant_long1 = matmul(mattrans(lc_rot_GLOB_long1_long2, 2), lc_rot_GLOB_NORMALISE_aff, 2)
        Dim la_rot_lattice(2, 2) As Single
        ' mat_rot_frame is read on each call, so a change to it takes effect on the next redraw.
        la_rot_lattice = mat1D_to_mat2D(mat_rot_frame)
        lc_rot_GLOB_long2_aff = matmul(lc_rot_long2_echant_long1, la_rot_lattice, 2)

        la_Rot_With_User = matmul(mattrans(la_rot_lattice, 2), lc_rot_GLOB_long2_aff, 2)

        ' Draws one pole per row of LesMatSyms(0), with MULTMATtable combining the orientation
        ' with operator li_i; dividing by 1 turns the count into a Double to match the loop
        ' variable. With 24 rows li_i runs 0 to 23, and with no rows nothing is drawn for this
        ' grain.
        For li_i As Double = 0 To ModulepublicDeclarations.la_phase_courante.LesMatSyms(0).Rows.Count / 1 - 1
            la_equiv = MULTMATtable(la_Rot_With_User, ModulepublicDeclarations.la_phase_courante.LesMatSyms(0), li_i)
            ' Each component is the dot product of one column of la_equiv with the direction, so
            ' the pole is la_equivᵀ·(h, k, l).
            long_a = la_equiv(0, 0) * lr_h + la_equiv(1, 0) * lr_k + la_equiv(2, 0) * lr_l
            long_b = la_equiv(0, 1) * lr_h + la_equiv(1, 1) * lr_k + la_equiv(2, 1) * lr_l
            long_c = la_equiv(0, 2) * lr_h + la_equiv(1, 2) * lr_k + la_equiv(2, 2) * lr_l
            ' Components below 0.001 in magnitude are replaced so that Atan(ky / kx) never divides
            ' by zero. kx becomes +0.001 whatever its sign, while ky and kz become ±0.001 with
            ' their sign kept, and an exact 0 stays 0 because Math.Sign(0) is 0. For example,
            ' long_b = −0.0004 gives ky = −0.001, but long_a = −0.0004 gives kx = +0.001.
            If Math.Abs(long_a) < 0.001 Then
                lr_kx = 0.001
            Else
                lr_kx = long_a
            End If
            If Math.Abs(long_b) < 0.001 Then
                lr_ky = 0.001 * Math.Sign(long_b)
            Else
                lr_ky = long_b
            End If

            If Math.Abs(long_c) < 0.001 Then
                lr_kz = 0.001 * Math.Sign(long_c)
            Else
                lr_kz = long_c
            End If

            '//calcul coordonnee
            If lr_kz < 0 Then
                lr_theta = Math.PI - Math.Acos(lr_kz)
            Else
                lr_theta = Math.Acos(lr_kz)
            End If
            ' Atan alone covers −π/2…π/2; adding π when kx < 0 extends φ to the full circle.
            If lr_kx < 0 Then
                lr_phi = Math.PI + Math.Atan(lr_ky / lr_kx)
            Else
                lr_phi = Math.Atan(lr_ky / lr_kx)
            End If
            ' Example: k = (1, 0, 0) gives kx = 1, ky = 0 and kz = 0, so θ = π/2 and γ = 0. The
            ' stereographic radius R·tan(π/4) = R and the equal-area radius R·√2·sin(π/4) = R both
            ' place the pole at (lr_droit, lr_position − R), the top of the disc.
            If lr_kz < 0 Then
                lr_gama = (lr_phi + Math.PI)
            Else
                lr_gama = lr_phi
            End If
            ' When checked, the projection is stereographic with radius R·tan(θ/2); otherwise it
            ' is equal-area with radius R·√2·sin(θ/2). Both give R at θ = π/2, so the disc edge is
            ' the equator. The screen offsets are −r·sin γ in x and −r·cos γ in y, so γ = 0 points
            ' up and γ = π/2 points left.
            If RB_stereo.Checked Then

                lr_centre_X = -lr_haut * Math.Tan(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                lr_centre_Y = -lr_haut * Math.Tan(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
            Else
                lr_centre_X = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                lr_centre_Y = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
            End If


            ' A brush is created for each pole and disposed both on the skip path and at the end
            ' of the iteration.
            la_dessin = New SolidBrush(Color.GreenYellow)

            ' Skips a pole whose x position is infinite or NaN, such as one derived from a NaN
            ' direction; only lr_centre_X is tested.
            If Not (IsNumeric(lr_centre_X)) Or Single.IsInfinity(lr_centre_X) Or Single.IsNaN(lr_centre_X) Then
                long_a = long_a
                ' Pas de cas solution
                la_dessin.Dispose()
                Continue For
            End If
            ' Int floors toward negative infinity, and Math.Abs then folds any negative coordinate
            ' back: a centre at x = 1.2 gives Int(−2.3) = −3, so the dot is drawn at 3.
            lr_rond.X = Math.Abs(Int(lr_centre_X - li_taille_point / 2))
            lr_rond.Y = Math.Abs(Int(lr_centre_Y - li_taille_point / 2))
            lr_rond.Width = li_taille_point
            lr_rond.Height = li_taille_point

            g_fig.FillEllipse(la_dessin, lr_rond)

            ' Rounding to two decimals makes this true when θ is within about 0.005 rad of π/2,
            ' which puts the pole on the equator; its antipode on the rim is then drawn too, by
            ' flipping kz and repeating the projection. For kz = 0.001 the flip gives −0.001, θ
            ' stays near π/2 and γ gains π, landing on the opposite side. An exact kz of 0 flips
            ' to −0, which is not < 0, so the second dot lands on the first.
            If Math.Round(Math.Abs(lr_theta - Math.PI / 2), 2) < 0.01 Then 'si z=0
                ' Reflexion par rapp a l'axe x=0
                lr_kz = -lr_kz
                '//calcul coordonnee
                If lr_kz < 0 Then
                    lr_theta = Math.PI - Math.Acos(lr_kz)
                Else
                    lr_theta = Math.Acos(lr_kz)
                End If
                If lr_kx < 0 Then
                    lr_phi = Math.PI + Math.Atan(lr_ky / lr_kx)
                Else
                    lr_phi = Math.Atan(lr_ky / lr_kx)
                End If
                If lr_kz < 0 Then
                    lr_gama = (lr_phi + Math.PI)
                Else
                    lr_gama = lr_phi
                End If
                If RB_stereo.Checked Then

                    lr_centre_X = -lr_haut * Math.Tan(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                    lr_centre_Y = -lr_haut * Math.Tan(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                Else
                    lr_centre_X = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                    lr_centre_Y = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                End If


                lr_rond.X = Math.Abs(Int(lr_centre_X - li_taille_point / 2))
                lr_rond.Y = Math.Abs(Int(lr_centre_Y - li_taille_point / 2))
                lr_rond.Width = li_taille_point
                lr_rond.Height = li_taille_point
                g_fig.FillEllipse(la_dessin, lr_rond)

            End If
            la_dessin.Dispose()
        Next

        ' Overlays a second orientation in OrangeRed, built either by rotating about a user axis
        ' (CB_from_disor) or from Euler angles entered separately.
        If CB_add_second_orientation.Checked Then


            ' This misorientation path reads the base angles from NUD_phi1, NUD_phi0 and NUD_phi2
            ' rather than from the parameters, and applies no hexagonal π/3 shift.
            If CB_from_disor.Checked Then
                '// compute the pole figure for the second orientation
                lf1 = (NUD_phi1.Value * Math.PI / 180)
                lf0 = (NUD_phi0.Value * Math.PI / 180)
                lf2 = (NUD_phi2.Value * Math.PI / 180)
                ' Rotation angle about the axis [u v w], in degrees until it is converted to
                ' radians further down.
                Dim lr_disori_om As Single = (NUD_rot_om.Value)

                ' A rotation angle of magnitude 1e-6° or less draws nothing for the second
                ' orientation on this path.
                If Math.Abs(lr_disori_om) > 0.000001 Then
                    Dim lc_rot_GLOB_echant_O2(2, 2) As Single
                    Dim lc_rot_echant_long1_long2(,) As Single

                    Dim lf_phi1_O2 As Single
                    Dim lf_phi_O2 As Single
                    Dim lf_phi2_O2 As Single


                    ' This repeats the first grain's chain for the NUD angles, so
                    ' lc_rot_echant_long1_long2 ends as Rlatᵀ·Fᵀ·G·F·Rlat for this G.
                    lc_rot_GLOB_echant_O2 = EULER(lf1, lf0, lf2)


                    lc_rot_GLOB_long1_long2 = mat1D_to_mat2D(clean_mat_rot(EULER1D(Math.PI / 2, 0, 0), 0.000001))
                    lc_rot_GLOB_NORMALISE_aff = matmul(lc_rot_GLOB_echant_O2, lc_rot_GLOB_long1_long2, 2)

                    lc_rot_long2_echant_long1 = matmul(mattrans(lc_rot_GLOB_long1_long2, 2), lc_rot_GLOB_NORMALISE_aff, 2)

                    la_rot_lattice = mat1D_to_mat2D(mat_rot_frame)
                    lc_rot_GLOB_long2_aff = matmul(lc_rot_long2_echant_long1, la_rot_lattice, 2)
                    lc_rot_echant_long1_long2 = matmul(mattrans(la_rot_lattice, 2), lc_rot_GLOB_long2_aff, 2)

                    Dim leTripletEuler As TripletEuler

                    leTripletEuler = MatToEul(lc_rot_echant_long1_long2)
                    lf_phi1_O2 = leTripletEuler.fi1
                    lf_phi_O2 = leTripletEuler.fi
                    lf_phi2_O2 = leTripletEuler.fi2
                    Dim la_rot_long1_echant(,) As Single
                    la_rot_long1_echant = EULERtrans(lf_phi1_O2, lf_phi_O2, lf_phi2_O2)
                    ' la_rot_long1_echant ends as the transpose of the conjugated matrix and is
                    ' applied to each symmetry variant of the axis before ROTW.
                    la_rot_long1_echant = mattrans(lc_rot_echant_long1_long2, 2)
                    ' la_Rot_With_User is overwritten here, so the first grain's matrix is no
                    ' longer held past this point.
                    la_Rot_With_User = lc_rot_echant_long1_long2


                    '//Compute poles for a given rotation axis about the next orientation
                    Dim la_rot_O2_to_O1(2, 2) As Single
                    Dim li_eq As Single
                    Dim la_rot_unit_to_O2(2, 2) As Single
                    Dim la_vecteur(2) As Single
                    Dim la_rot_O2_to_unit_tmp(2, 2) As Single

                    ' li_eq is the number of axis variants: every operator row when CB_equivalent
                    ' is checked, otherwise 1, so that only operator index 0 is applied to the
                    ' axis and the second unit cell is drawn.
                    li_eq = ModulepublicDeclarations.la_phase_courante.LesMatSyms(0).Rows.Count
                    lr_disori_om = lr_disori_om * Math.PI / 180
                    If CB_equivalent.Checked = False Then li_eq = 1

                    Dim lr_u As Single
                    Dim lr_v As Single
                    Dim lr_w As Single

                    lr_u = (NUD_rot_u.Value)
                    lr_v = (NUD_rot_v.Value)
                    lr_w = (NUD_rot_w.Value)


                    ' Each axis variant yields a complete set of poles: with 24 operators and
                    ' CB_equivalent checked, 24 × 24 = 576 outlines are drawn.
                    For li_i As Single = 0 To li_eq - 1
                        'rotation from user to normal of the plane

                        la_vecteur(0) = lr_u
                        la_vecteur(1) = lr_v
                        la_vecteur(2) = lr_w

                        choix_uvw = 1
                        If RB_x_in_a.Checked Then choix_uvw = 2

                        ' The axis goes through calculnormal with the same choix_uvw as the plane
                        ' and is then normalised; an all-zero axis gives NaN components.
                        leVecteur = calculnormal(lr_u, lr_v, lr_w, ModulepublicDeclarations.la_phase_courante, choix_uvw)
                        la_vecteur(0) = leVecteur.X
                        la_vecteur(1) = leVecteur.Y
                        la_vecteur(2) = leVecteur.Z
                        lr_norm = Math.Sqrt(la_vecteur(0) * la_vecteur(0) + la_vecteur(1) * la_vecteur(1) + la_vecteur(2) * la_vecteur(2))
                        la_vecteur(0) = la_vecteur(0) / lr_norm
                        la_vecteur(1) = la_vecteur(1) / lr_norm
                        la_vecteur(2) = la_vecteur(2) / lr_norm
                        ' Operator li_i is applied to the axis, the result is mapped by
                        ' la_rot_long1_echant, and ROTW builds the rotation about it by the
                        ' misorientation angle, which is now in radians.
                        la_vecteur = MULTVECtable(la_vecteur, ModulepublicDeclarations.la_phase_courante.LesMatSyms(0), li_i)
                        la_vecteur = MULTMATVEC(la_rot_long1_echant, la_vecteur, 2)
                        la_rot_O2_to_unit_tmp = ROTW(la_vecteur(0), la_vecteur(1), la_vecteur(2), lr_disori_om)


                        Dim leTripletEuler_loc As TripletEuler

                        ' Written out by hand: la_rot_unit_to_O2 is la_rot_O2_to_unit_tmp times
                        ' the transpose of la_Rot_With_User, because the second factor is indexed
                        ' (j, k).
                        For i = 0 To 2
                            For j = 0 To 2
                                la_rot_unit_to_O2(i, j) = 0
                                For k = 0 To 2
                                    la_rot_unit_to_O2(i, j) = la_rot_unit_to_O2(i, j) + la_rot_O2_to_unit_tmp(i, k) * la_Rot_With_User(j, k)
                                Next
                            Next
                        Next

                        ' The matrix is converted to Euler angles and rebuilt with EULER, so the
                        ' poles below use exactly the matrix that EULER gives for that triplet.
                        leTripletEuler_loc = MatToEul(la_rot_unit_to_O2)
                        la_rot_unit_to_O2 = EULER(leTripletEuler_loc.fi1, leTripletEuler_loc.fi, leTripletEuler_loc.fi2)

                        ' The second cell is drawn only when a single axis variant is used, so
                        ' that one cell goes with the one set of OrangeRed poles.
                        If li_eq = 1 Then
                            If CB_show_lattice.Checked = True Then

                                Dim la_rotEuler_to_Che_1(2, 2) As Single

                                Dim lr_rot_axis_x As Single
                                Dim lr_rot_axis_y As Single
                                Dim lr_rot_axis_z As Single
                                Dim lr_rot_angle_rad_train As Single
                                Dim i_loc_draw As Integer
                                Dim j_loc_draw As Integer
                                Dim la_rot_draw(2, 2) As Single
                                Dim la_rot_pole_frame(2, 2) As Single


                                ' The second orientation's matrix, taken back from the pole frame.
                                la_rot_pole_frame = matmul(lc_rot_GLOB_long1_long2, la_rot_lattice, 2)
                                la_rotEuler_to_Che_1 = matmul(la_rot_pole_frame, matmul(la_rot_unit_to_O2, mattrans(la_rot_pole_frame, 2), 2), 2)

                                lr_rot_axis_x = 1
                                lr_rot_axis_y = 0
                                lr_rot_axis_z = 0
                                lr_rot_angle_rad_train = 0 * rad
                                la_rot_O2_to_unit_tmp = ROTW(lr_rot_axis_x, lr_rot_axis_y, lr_rot_axis_z, lr_rot_angle_rad_train)
                                ' Same product pattern as the first cell: the ROTW matrix times
                                ' the transpose of the back-transformed orientation.
                                For i_loc_draw = 0 To 2
                                    For j_loc_draw = 0 To 2
                                        la_rot_draw(i_loc_draw, j_loc_draw) = 0
                                        For k = 0 To 2
                                            la_rot_draw(i_loc_draw, j_loc_draw) = la_rot_draw(i_loc_draw, j_loc_draw) + la_rot_O2_to_unit_tmp(i_loc_draw, k) * la_rotEuler_to_Che_1(j_loc_draw, k)
                                        Next
                                    Next
                                Next

                                ' Unlike the first cell, which is drawn from the input angles,
                                ' this cell is drawn from the Euler angles that MatToEul extracts
                                ' from la_rot_draw.
                                leTripletEuler_loc = MatToEul(la_rot_draw)

                                'draw the second unit cell in the pole figure
                                drawunitcell_local_info(-1, -1, leTripletEuler_loc.fi1, leTripletEuler_loc.fi, leTripletEuler_loc.fi2, g_fig, la_PicBox.Width / 4, la_PicBox.Width / 2, la_PicBox.Width / 2, 64, Color.OrangeRed)


                            End If
                        End If


                        ' Same projection as the first grain's loop, using la_rot_unit_to_O2 and
                        ' the lr_h, lr_k, lr_l that still hold the calculnormal output from the
                        ' top. These poles are drawn as hollow OrangeRed circles, which sets them
                        ' apart from filled dots.
                        For li_j As Double = 0 To ModulepublicDeclarations.la_phase_courante.LesMatSyms(0).Rows.Count / 1 - 1
                            la_equiv = MULTMATtable(la_rot_unit_to_O2, ModulepublicDeclarations.la_phase_courante.LesMatSyms(0), li_j)
                            long_a = la_equiv(0, 0) * lr_h + la_equiv(1, 0) * lr_k + la_equiv(2, 0) * lr_l
                            long_b = la_equiv(0, 1) * lr_h + la_equiv(1, 1) * lr_k + la_equiv(2, 1) * lr_l
                            long_c = la_equiv(0, 2) * lr_h + la_equiv(1, 2) * lr_k + la_equiv(2, 2) * lr_l
                            If Math.Abs(long_a) < 0.001 Then
                                lr_kx = 0.001
                            Else
                                lr_kx = long_a
                            End If
                            If Math.Abs(long_b) < 0.001 Then
                                lr_ky = 0.001 * Math.Sign(long_b)
                            Else
                                lr_ky = long_b
                            End If

                            If Math.Abs(long_c) < 0.001 Then
                                lr_kz = 0.001 * Math.Sign(long_c)
                            Else
                                lr_kz = long_c
                            End If

                            '//calcul coordonnee
                            If lr_kz < 0 Then
                                lr_theta = Math.PI - Math.Acos(lr_kz)
                            Else
                                lr_theta = Math.Acos(lr_kz)
                            End If
                            If lr_kx < 0 Then
                                lr_phi = Math.PI + Math.Atan(lr_ky / lr_kx)
                            Else
                                lr_phi = Math.Atan(lr_ky / lr_kx)
                            End If
                            If lr_kz < 0 Then
                                lr_gama = (lr_phi + Math.PI)
                            Else
                                lr_gama = lr_phi
                            End If
                            If RB_stereo.Checked Then

                                lr_centre_X = -lr_haut * Math.Tan(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                                lr_centre_Y = -lr_haut * Math.Tan(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                            Else
                                lr_centre_X = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                                lr_centre_Y = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                            End If


                            ' Outlines come from the shared system pen Pens.OrangeRed, which is
                            ' not disposed here; only the per-pole brush is.
                            la_dessin = New SolidBrush(Color.OrangeRed)

                            If Not (IsNumeric(lr_centre_X)) Or Single.IsInfinity(lr_centre_X) Or Single.IsNaN(lr_centre_X) Then
                                long_a = long_a
                                ' Pas de cas solution
                                la_dessin.Dispose()
                                Continue For
                            End If
                            lr_rond.X = Math.Abs(Int(lr_centre_X - li_taille_point / 2))
                            lr_rond.Y = Math.Abs(Int(lr_centre_Y - li_taille_point / 2))
                            lr_rond.Width = li_taille_point
                            lr_rond.Height = li_taille_point
                            g_fig.DrawEllipse(Pens.OrangeRed, lr_rond)
                            ' Equator poles also get their antipode outlined, by the same kz flip
                            ' as in the first grain's loop.
                            If Math.Round(Math.Abs(lr_theta - Math.PI / 2), 2) < 0.01 Then 'si z=0
                                ' Reflexion par rapp a l'axe x=0
                                lr_kz = -lr_kz
                                '//calcul coordonnee
                                If lr_kz < 0 Then
                                    lr_theta = Math.PI - Math.Acos(lr_kz)
                                Else
                                    lr_theta = Math.Acos(lr_kz)
                                End If
                                If lr_kx < 0 Then
                                    lr_phi = Math.PI + Math.Atan(lr_ky / lr_kx)
                                Else
                                    lr_phi = Math.Atan(lr_ky / lr_kx)
                                End If
                                If lr_kz < 0 Then
                                    lr_gama = (lr_phi + Math.PI)
                                Else
                                    lr_gama = lr_phi
                                End If
                                If RB_stereo.Checked Then

                                    lr_centre_X = -lr_haut * Math.Tan(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                                    lr_centre_Y = -lr_haut * Math.Tan(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                                Else
                                    lr_centre_X = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                                    lr_centre_Y = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                                End If


                                lr_rond.X = Math.Abs(Int(lr_centre_X - li_taille_point / 2))
                                lr_rond.Y = Math.Abs(Int(lr_centre_Y - li_taille_point / 2))
                                lr_rond.Width = li_taille_point
                                lr_rond.Height = li_taille_point
                                g_fig.DrawEllipse(Pens.OrangeRed, lr_rond)

                            End If
                            la_dessin.Dispose()
                        Next

                    Next

                End If
            Else 'from user
                '// compute the pole figure for the second orientation
                lf1 = (NUD_phi1_2.Value * Math.PI / 180)
                lf0 = (NUD_phi0_2.Value * Math.PI / 180)
                lf2 = (NUD_phi2_2.Value * Math.PI / 180)

                If CB_show_lattice.Checked = True Then

                    Dim la_rotEuler_to_Che_1(2, 2) As Single
                    Dim la_rot_init(2, 2) As Single
                    Dim la_rot_draw(2, 2) As Single
                    Dim lr_rot_axis_x As Single
                    Dim lr_rot_axis_y As Single
                    Dim lr_rot_axis_z As Single
                    Dim lr_rot_angle_rad_train As Single
                    Dim i_loc_draw As Integer
                    Dim j_loc_draw As Integer


                    la_rotEuler_to_Che_1 = EULER(lf1, lf0, lf2)

                    lr_rot_axis_x = 1
                    lr_rot_axis_y = 0
                    lr_rot_axis_z = 0
                    lr_rot_angle_rad_train = 0 * rad
                    la_rot_init = ROTW(lr_rot_axis_x, lr_rot_axis_y, lr_rot_axis_z, lr_rot_angle_rad_train)
                    For i_loc_draw = 0 To 2
                        For j_loc_draw = 0 To 2
                            la_rot_draw(i_loc_draw, j_loc_draw) = 0
                            For k = 0 To 2
                                la_rot_draw(i_loc_draw, j_loc_draw) = la_rot_draw(i_loc_draw, j_loc_draw) + la_rot_init(i_loc_draw, k) * la_rotEuler_to_Che_1(j_loc_draw, k)
                            Next
                        Next
                    Next

                    Dim leTripletEuler_loc As TripletEuler
                    leTripletEuler_loc = MatToEul(la_rot_draw)

                    ' This cell also gets the angles before the hexagonal π/3 shift is applied.
                    drawunitcell_local_info(-1, -1, lf1, lf0, lf2, g_fig, la_PicBox.Width / 4, la_PicBox.Width / 2, la_PicBox.Width / 2, 64, Color.OrangeRed)

                End If

                ' Recomputes the disc layout from the same PictureBox, which gives the same values
                ' as at the top.
                EC_point_de_vue = 10
                lr_bas = la_PicBox.Height - 2 * EC_point_de_vue
                lr_haut = lr_bas / 2
                lr_droit = la_PicBox.Width - lr_haut - EC_point_de_vue
                lr_position = la_PicBox.Height / 2

                lr_gauche = lr_droit - lr_haut
                lr_sommet = lr_position - lr_haut
                lr_rond.X = lr_gauche
                lr_rond.Y = lr_sommet
                lr_rond.Height = lr_bas
                lr_rond.Width = lr_bas

                ' h, k and l restart from the integer inputs because lr_h, lr_k and lr_l still
                ' hold calculnormal output; passing that back into calculnormal would transform
                ' the direction twice.
                lr_h = le_h
                lr_k = le_k
                lr_l = le_l

                lr_norm = Math.Sqrt(lr_h * lr_h + lr_k * lr_k + lr_l * lr_l)
                lr_h = lr_h / lr_norm
                lr_k = lr_k / lr_norm
                lr_l = lr_l / lr_norm

                ' As above, long_a to long_c hold the lattice lengths only until the loop
                ' overwrites them.
                long_a = ModulepublicDeclarations.la_phase_courante.latt_a
                long_b = ModulepublicDeclarations.la_phase_courante.Latt_b
                long_c = ModulepublicDeclarations.la_phase_courante.latt_c
                alpha = ModulepublicDeclarations.la_phase_courante.latt_al * Math.PI / 180
                beta = ModulepublicDeclarations.la_phase_courante.latt_be * Math.PI / 180
                gamma = ModulepublicDeclarations.la_phase_courante.latt_ga * Math.PI / 180


                choix_uvw = 1
                If RB_x_in_a.Checked Then choix_uvw = 2

                leVecteur = calculnormal(lr_h, lr_k, lr_l, ModulepublicDeclarations.la_phase_courante, choix_uvw)
                lr_h = leVecteur.X
                lr_k = leVecteur.Y
                lr_l = leVecteur.Z
                ' The hexagonal π/3 shift applies to this user orientation too, unlike the
                ' misorientation path.
                If RB_y_in_a.Checked And ModulepublicDeclarations.la_phase_courante.SystemCrist = "Hexagonal" Then
                    lf2 = lf2 + (60 / 180 * Math.PI)
                End If

                lc_rot_GLOB_echant_long1 = EULER(lf1, lf0, lf2)


                lc_rot_GLOB_long1_long2 = mat1D_to_mat2D(clean_mat_rot(EULER1D(Math.PI / 2, 0, 0), 0.000001))

                lc_rot_GLOB_NORMALISE_aff = matmul(lc_rot_GLOB_echant_long1, lc_rot_GLOB_long1_long2, 2)

                lc_rot_long2_echant_long1 = matmul(mattrans(lc_rot_GLOB_long1_long2, 2), lc_rot_GLOB_NORMALISE_aff, 2)

                la_rot_lattice = mat1D_to_mat2D(mat_rot_frame)
                lc_rot_GLOB_long2_aff = matmul(lc_rot_long2_echant_long1, la_rot_lattice, 2)


                ' Same conjugation Rlatᵀ·Fᵀ·G·F·Rlat as for the first grain, now with the second
                ' grain's G.
                la_Rot_With_User = matmul(mattrans(la_rot_lattice, 2), lc_rot_GLOB_long2_aff, 2)


                ' Same pole loop as the first grain, differing only in the dot colour.
                For li_i As Double = 0 To ModulepublicDeclarations.la_phase_courante.LesMatSyms(0).Rows.Count / 1 - 1
                    la_equiv = MULTMATtable(la_Rot_With_User, ModulepublicDeclarations.la_phase_courante.LesMatSyms(0), li_i)
                    long_a = la_equiv(0, 0) * lr_h + la_equiv(1, 0) * lr_k + la_equiv(2, 0) * lr_l
                    long_b = la_equiv(0, 1) * lr_h + la_equiv(1, 1) * lr_k + la_equiv(2, 1) * lr_l
                    long_c = la_equiv(0, 2) * lr_h + la_equiv(1, 2) * lr_k + la_equiv(2, 2) * lr_l
                    If Math.Abs(long_a) < 0.001 Then
                        lr_kx = 0.001
                    Else
                        lr_kx = long_a
                    End If
                    If Math.Abs(long_b) < 0.001 Then
                        lr_ky = 0.001 * Math.Sign(long_b)
                    Else
                        lr_ky = long_b
                    End If

                    If Math.Abs(long_c) < 0.001 Then
                        lr_kz = 0.001 * Math.Sign(long_c)
                    Else
                        lr_kz = long_c
                    End If

                    '//calcul coordonnee
                    If lr_kz < 0 Then
                        lr_theta = Math.PI - Math.Acos(lr_kz)
                    Else
                        lr_theta = Math.Acos(lr_kz)
                    End If
                    If lr_kx < 0 Then
                        lr_phi = Math.PI + Math.Atan(lr_ky / lr_kx)
                    Else
                        lr_phi = Math.Atan(lr_ky / lr_kx)
                    End If
                    If lr_kz < 0 Then
                        lr_gama = (lr_phi + Math.PI)
                    Else
                        lr_gama = lr_phi
                    End If
                    If RB_stereo.Checked Then

                        lr_centre_X = -lr_haut * Math.Tan(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                        lr_centre_Y = -lr_haut * Math.Tan(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                    Else
                        lr_centre_X = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                        lr_centre_Y = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                    End If


                    la_dessin = New SolidBrush(Color.OrangeRed)

                    If Not (IsNumeric(lr_centre_X)) Or Single.IsInfinity(lr_centre_X) Or Single.IsNaN(lr_centre_X) Then
                        long_a = long_a
                        ' Pas de cas solution
                        la_dessin.Dispose()
                        Continue For
                    End If
                    lr_rond.X = Math.Abs(Int(lr_centre_X - li_taille_point / 2))
                    lr_rond.Y = Math.Abs(Int(lr_centre_Y - li_taille_point / 2))
                    lr_rond.Width = li_taille_point
                    lr_rond.Height = li_taille_point
                    g_fig.FillEllipse(la_dessin, lr_rond)
                    ' Equator antipodes are drawn as in the first loop.
                    If Math.Round(Math.Abs(lr_theta - Math.PI / 2), 2) < 0.01 Then 'si z=0
                        ' Reflexion par rapp a l'axe x=0
                        lr_kz = -lr_kz
                        '//calcul coordonnee
                        If lr_kz < 0 Then
                            lr_theta = Math.PI - Math.Acos(lr_kz)
                        Else
                            lr_theta = Math.Acos(lr_kz)
                        End If
                        If lr_kx < 0 Then
                            lr_phi = Math.PI + Math.Atan(lr_ky / lr_kx)
                        Else
                            lr_phi = Math.Atan(lr_ky / lr_kx)
                        End If
                        If lr_kz < 0 Then
                            lr_gama = (lr_phi + Math.PI)
                        Else
                            lr_gama = lr_phi
                        End If
                        If RB_stereo.Checked Then

                            lr_centre_X = -lr_haut * Math.Tan(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                            lr_centre_Y = -lr_haut * Math.Tan(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                        Else
                            lr_centre_X = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Sin(lr_gama) + lr_droit
                            lr_centre_Y = -lr_haut * Math.Sqrt(2) * Math.Sin(lr_theta / 2) * Math.Cos(lr_gama) + lr_position
                        End If


                        lr_rond.X = Math.Abs(Int(lr_centre_X - li_taille_point / 2))
                        lr_rond.Y = Math.Abs(Int(lr_centre_Y - li_taille_point / 2))
                        lr_rond.Width = li_taille_point
                        lr_rond.Height = li_taille_point
                        g_fig.FillEllipse(la_dessin, lr_rond)

                    End If
                    la_dessin.Dispose()
                Next


            End If




        End If


        ' The Graphics is released before the bitmap is handed over. The old image is kept in a
        ' local and disposed only after the PictureBox points at the new one, so the control never
        ' references a disposed image while it repaints.
        g_fig.Dispose()
        Dim lo_ancienne_image As Image = la_PicBox.Image
        la_PicBox.Image = LA_bmp
        If lo_ancienne_image IsNot Nothing Then lo_ancienne_image.Dispose()
    End Sub

    ''' <summary>
    ''' Redraws the axes of the three pole-figure boxes PB_FDP_1 to PB_FDP_3, each with the h, k, l
    ''' of its own NUD_PF controls, passing each control's Decimal Value as it is.
    ''' </summary>
    Private Sub redraw_FDP_axes()
        ' Any exception is swallowed; one thrown for the first or second box also skips the boxes
        ' after it.
        Try
            draw_axes_PF(PB_FDP_1, NUD_PF1_H.Value, NUD_PF1_K.Value, NUD_PF1_L.Value)
            draw_axes_PF(PB_FDP_2, NUD_PF2_H.Value, NUD_PF2_K.Value, NUD_PF2_L.Value)
            draw_axes_PF(PB_FDP_3, NUD_PF3_H.Value, NUD_PF3_K.Value, NUD_PF3_L.Value)
        Catch ex As Exception

        End Try
    End Sub

End Class
